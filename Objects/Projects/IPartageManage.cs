/*
 * Declares small interfaces grouping the codes and keys that identify project-related records,
 * each as read-write properties. Every property is a string except CallDate in
 * IPartageEventReport. Several interfaces reuse names such as ProjectCode, PatientCode and
 * InterveningKey, so a class implementing more than one of them satisfies each shared name with a
 * single implicit property.
 */
namespace Objects.Projects
{
  public interface IPartageAccesKey
  {
    string InterveningKey { get; set; }

    string AccesKey { get; set; }
  }

  /// <summary>
  /// Pairs a source and a destination, each with a key and a label, alongside project and patient
  /// codes.
  /// </summary>
  public interface IPartageCallCenter
  {
    string ProjectCode { get; set; }

    string PatientCode { get; set; }

    string SourceKey { get; set; }

    string DestinationKey { get; set; }

    string SourceLabel { get; set; }

    string DestinationLabel { get; set; }
  }

  public interface IPartageDocumant
  {
    string Name { get; set; }
  }

  public interface IPartageEventKey
  {
    string EventKey { get; set; }
  }

  public interface IPartageEventReport
  {
    string FicheTypeCode { get; set; }

    string ProjectCode { get; set; }

    string PatientCode { get; set; }

    string ReportCode { get; set; }

    string EventCode { get; set; }

    /// <summary>
    /// The only non-string member among these interfaces.
    /// </summary>
    System.DateTime CallDate { get; set; }
  }

  public interface IPartageFormCode
  {
    string ProjectCode { get; set; }

    string FormCode { get; set; }
  }

  public interface IPartagePatientCode
  {
    string ProjectCode { get; set; }

    string PatientCode { get; set; }
  }

  public interface IPartageProduct
  {
    string ProductCode { get; set; }
  }

  public interface IPartageProductComposition
  {
    string ProductCode { get; set; }

    string ChimicalCode { get; set; }
  }

  public interface IPartageProject
  {
    string ProjectCode { get; set; }

    string ProductCode { get; set; }
  }

  public interface IPartageProjectCode
  {
    string ProjectCode { get; set; }
  }

  public interface IPartageQuestionCode
  {
    string QuestionCode { get; set; }
  }

  public interface IPartageQuotasCode
  {
    string ProjectCode { get; set; }

    string InterveningKey { get; set; }
  }

  public interface IPartageSectorCode
  {
    string SectorCode { get; set; }
  }

  public interface IPartageStructCode
  {
    string StructCode { get; set; }
  }

  public interface IPartageTherapeuticClass1Code
  {
    string TherapeuticClass1Code { get; set; }
  }

  /// <summary>
  /// The widest interface here: Mode plus nine string codes and keys, from ProjectCode to
  /// FollowupCode.
  /// </summary>
  public interface IPartageVisibility
  {
    string Mode { get; set; }

    string ProjectCode { get; set; }

    string PatientCode { get; set; }

    string InterveningKey { get; set; }

    string InterveningRole { get; set; }

    string SectorCode { get; set; }

    string StructCode { get; set; }

    string FormCode { get; set; }

    string ActionCode { get; set; }

    string FollowupCode { get; set; }
  }

  /// <summary>
  /// Shares InterveningKey with IPartageAccesKey and IPartageQuotasCode, and AdrCode with
  /// IPartageAddress.
  /// </summary>
  public interface IPartageWorkPlace
  {
    string InterveningKey { get; set; }

    string AdrCode { get; set; }
  }
}
