/*
 * Declares interfaces exposing the codes that identify an interface-information record.
 */
using System;

namespace Objects.Interfaces
{
  public interface IPartageInterfaceInformation
  {
    string LunchCode { get; set; }

    string TaskCode { get; set; }

    string ProjectCode { get; set; }

    string OtherCode { get; set; }
  }

  /// <summary>
  /// Repeats the four codes of IPartageInterfaceInformation instead of extending it, and adds error
  /// label, request and type.
  /// </summary>
  public interface IPartageInterfaceInformationSuivie
  {
    string ErrorLabel { get; set; }

    string Request { get; set; }

    string Type { get; set; }

    string LunchCode { get; set; }

    string TaskCode { get; set; }

    string ProjectCode { get; set; }

    string OtherCode { get; set; }
  }

  public interface IPartageInterfaceProjectCode
  {
    string ProjectCode { get; set; }
  }
}
