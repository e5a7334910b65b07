// Stand-in for CrystalDecisions.Shared (Crystal Reports run time): the export settings, with
// only the members the site uses.
namespace CrystalDecisions.Shared
{
    public enum ExportFormatType
    {
        /// <summary>PDF document.</summary>
        PortableDocFormat,
        /// <summary>Spreadsheet (written as an HTML table, which Excel opens).</summary>
        Excel,
        /// <summary>Word document (written as HTML, which Word opens).</summary>
        WordForWindows
    }

    public enum ExportDestinationType
    {
        /// <summary>A file named by DiskFileDestinationOptions.DiskFileName.</summary>
        DiskFile
    }

    public class DiskFileDestinationOptions
    {
        public string DiskFileName { get; set; }
    }

    /// <summary>What ReportDocument.Export writes, and where.</summary>
    public class ExportOptions
    {
        public ExportFormatType ExportFormatType { get; set; }
        public ExportDestinationType ExportDestinationType { get; set; }

        /// <summary>For ExportDestinationType.DiskFile, a DiskFileDestinationOptions.</summary>
        public object DestinationOptions { get; set; }
    }
}
