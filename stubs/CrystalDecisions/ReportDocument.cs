// Stand-in for CrystalDecisions.CrystalReports.Engine (Crystal Reports run time): the report
// document and its parts, with only the members the site uses. There is no report engine: Load
// records the .rpt path (the file need not exist), the report's text objects and subreports come
// into being when the code names them, SetDataSource keeps the data handed to it, and Export
// (or the viewer) writes the texts and the data as a simple document.
using System;
using System.Collections.Generic;
using System.IO;
using CrystalDecisions.Shared;

namespace CrystalDecisions.CrystalReports.Engine
{
    /// <summary>A named object of a report's layout.</summary>
    public class ReportObject
    {
        private readonly string name;

        internal ReportObject(string name)
        {
            this.name = name;
        }

        internal string ObjectName
        {
            get { return name; }
        }
    }

    /// <summary>A text of the report's layout (title, captions, filter values).</summary>
    public class TextObject : ReportObject
    {
        internal TextObject(string name) : base(name)
        {
            Text = "";
        }

        public string Text { get; set; }
    }

    /// <summary>The report's objects by name, in the order they were first named.</summary>
    public class ReportObjects
    {
        private readonly List<ReportObject> objects = new List<ReportObject>();

        /// <summary>The object of that name; a text object is made for a name not yet known.</summary>
        public ReportObject this[string name]
        {
            get
            {
                foreach (ReportObject o in objects)
                {
                    if (string.Equals(o.ObjectName, name, StringComparison.OrdinalIgnoreCase))
                    {
                        return o;
                    }
                }
                TextObject text = new TextObject(name);
                objects.Add(text);
                return text;
            }
        }

        internal IEnumerable<ReportObject> All
        {
            get { return objects; }
        }

        internal void Clear()
        {
            objects.Clear();
        }
    }

    public class ReportDefinition
    {
        private readonly ReportObjects reportObjects = new ReportObjects();

        public ReportObjects ReportObjects
        {
            get { return reportObjects; }
        }
    }

    /// <summary>
    /// The subreports of a report, by position or by name. A position or name not yet known makes
    /// a new, empty subreport (positions up to the one asked for are filled with unnamed ones).
    /// </summary>
    public class Subreports
    {
        private readonly List<ReportDocument> reports = new List<ReportDocument>();

        public ReportDocument this[int index]
        {
            get
            {
                if (index < 0)
                {
                    throw new ArgumentOutOfRangeException("index");
                }
                while (reports.Count <= index)
                {
                    reports.Add(new ReportDocument(""));
                }
                return reports[index];
            }
        }

        public ReportDocument this[string name]
        {
            get
            {
                foreach (ReportDocument r in reports)
                {
                    if (string.Equals(r.SubreportName, name, StringComparison.OrdinalIgnoreCase))
                    {
                        return r;
                    }
                }
                ReportDocument report = new ReportDocument(name);
                reports.Add(report);
                return report;
            }
        }

        internal IEnumerable<ReportDocument> All
        {
            get { return reports; }
        }

        internal void Clear()
        {
            reports.Clear();
        }
    }

    /// <summary>A report (or subreport): its texts, its data and its subreports.</summary>
    public class ReportDocument : IDisposable
    {
        private readonly ReportDefinition reportDefinition = new ReportDefinition();
        private readonly Subreports subreports = new Subreports();
        private readonly ExportOptions exportOptions = new ExportOptions();
        private readonly string subreportName;
        private string fileName = "";
        private object dataSource;

        public ReportDocument()
        {
        }

        internal ReportDocument(string subreportName)
        {
            this.subreportName = subreportName;
        }

        internal string SubreportName
        {
            get { return subreportName; }
        }

        internal string FileName
        {
            get { return fileName; }
        }

        internal object DataSource
        {
            get { return dataSource; }
        }

        public ReportDefinition ReportDefinition
        {
            get { return reportDefinition; }
        }

        public Subreports Subreports
        {
            get { return subreports; }
        }

        /// <summary>The document's own export settings, read by Export.</summary>
        public ExportOptions ExportOptions
        {
            get { return exportOptions; }
        }

        /// <summary>Takes the report file's path (it is not read) and starts from an empty report.</summary>
        public void Load(string filename)
        {
            Clear();
            fileName = filename ?? "";
        }

        /// <summary>Keeps the data to report: a DataSet, DataTable, DataView or list of objects.</summary>
        public void SetDataSource(object val)
        {
            dataSource = val;
        }

        /// <summary>Writes the report where and as ExportOptions say.</summary>
        public void Export()
        {
            DiskFileDestinationOptions disk = exportOptions.DestinationOptions as DiskFileDestinationOptions;
            if (exportOptions.ExportDestinationType != ExportDestinationType.DiskFile || disk == null || string.IsNullOrEmpty(disk.DiskFileName))
            {
                throw new InvalidOperationException("Export needs a DiskFileDestinationOptions with a DiskFileName.");
            }
            using (FileStream stream = new FileStream(disk.DiskFileName, FileMode.Create, FileAccess.Write))
            {
                ReportWriter.Write(this, exportOptions.ExportFormatType, stream);
            }
        }

        /// <summary>Unloads the report: the path, texts, data and subreports are let go.</summary>
        public void Close()
        {
            Clear();
            fileName = "";
        }

        public void Dispose()
        {
            Close();
        }

        private void Clear()
        {
            reportDefinition.ReportObjects.Clear();
            subreports.Clear();
            dataSource = null;
        }
    }
}
