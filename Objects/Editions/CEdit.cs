/*
 * Defines export column types and an interface for a selection code with a begin and end period.
 */
using System;

namespace Objects.Editions
{
    /// <summary>
    /// Only three distinct values exist; every other name is an alias, so Int equals Float and Date
    /// equals TypeDate.
    /// </summary>
    public enum ExportDataType { Numerique, String, DateTime,
        Text = String, FromString = String, Header = String, DT_STRING = String, Menu = String,
        Int = Numerique, Integer = Numerique, Number = Numerique, Float = Numerique, DT_CURRENCY = Numerique,
        Date = DateTime, Tdate = DateTime, TypeDate = DateTime }

    public interface IPartageEditSelection
    {
        string SelectionCode { get; set; }

        System.DateTime BeginPeriod { get; set; }

        System.DateTime EndPeriod { get; set; }
  }
}
