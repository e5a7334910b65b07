// Part of the stand-in for the Crystal Reports run time: writes a report document (its texts, its
// data as a table, then each subreport the same way) as an HTML fragment for the viewer, as an
// HTML document for the Excel and Word exports, or as a plain PDF with the rows as text lines.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Text;
using System.Web;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;

namespace CrystalDecisions
{
    /// <summary>
    /// Turns a report document into what an export or the viewer shows: Sections walks the report
    /// and then its subreports depth first, keeping for each one its non-empty text objects and its
    /// bound data as tables, and Write or Html then renders that list. Unlike Crystal Reports,
    /// which lays out the designed sections, field objects, formulas and grouping, this shows only
    /// the text objects, the subreport names and the raw rows of the data source in column order.
    /// </summary>
    internal static class ReportWriter
    {
        private sealed class Table
        {
            public readonly List<string> Columns = new List<string>();
            public readonly List<string[]> Rows = new List<string[]>();
        }

        // One section per report and subreport that has something to show.
        private sealed class Section
        {
            public string Heading = "";
            public readonly List<string> Texts = new List<string>();
            public readonly List<Table> Tables = new List<Table>();
        }

        internal static void Write(ReportDocument report, ExportFormatType format, Stream stream)
        {
            List<Section> sections = Sections(report);
            string title = Path.GetFileNameWithoutExtension(report.FileName);
            switch (format)
            {
                case ExportFormatType.PortableDocFormat:
                    WritePdf(sections, title, stream);
                    break;
                // Excel and Word exports both come out as this same UTF-8 HTML document with a
                // byte order mark. Crystal Reports writes native spreadsheet and word-processor
                // files instead.
                default:
                    StringBuilder html = new StringBuilder();
                    html.Append("<html><head><meta http-equiv=\"Content-Type\" content=\"text/html; charset=utf-8\" /><title>")
                        .Append(HttpUtility.HtmlEncode(title)).Append("</title></head><body>\r\n");
                    AppendHtml(html, sections);
                    html.Append("</body></html>\r\n");
                    byte[] bytes = new UTF8Encoding(true).GetPreamble();
                    stream.Write(bytes, 0, bytes.Length);
                    bytes = Encoding.UTF8.GetBytes(html.ToString());
                    stream.Write(bytes, 0, bytes.Length);
                    break;
            }
        }

        /// <summary>The report as an HTML fragment (for the viewer).</summary>
        internal static string Html(ReportDocument report)
        {
            StringBuilder html = new StringBuilder();
            AppendHtml(html, Sections(report));
            return html.ToString();
        }

        private static List<Section> Sections(ReportDocument report)
        {
            List<Section> sections = new List<Section>();
            AddSections(report, sections);
            return sections;
        }

        private static void AddSections(ReportDocument report, List<Section> sections)
        {
            Section section = new Section();
            section.Heading = report.SubreportName ?? "";
            foreach (ReportObject o in report.ReportDefinition.ReportObjects.All)
            {
                TextObject text = o as TextObject;
                if (text != null && !string.IsNullOrEmpty(text.Text))
                {
                    section.Texts.Add(text.Text);
                }
            }
            AddTables(report.DataSource, section.Tables);
            if (section.Texts.Count > 0 || section.Tables.Count > 0)
            {
                sections.Add(section);
            }
            foreach (ReportDocument sub in report.Subreports.All)
            {
                AddSections(sub, sections);
            }
        }

        private static void AddTables(object source, List<Table> tables)
        {
            if (source == null)
            {
                return;
            }
            DataSet set = source as DataSet;
            if (set != null)
            {
                foreach (DataTable t in set.Tables)
                {
                    tables.Add(FromDataView(t.DefaultView));
                }
                return;
            }
            DataTable dataTable = source as DataTable;
            if (dataTable != null)
            {
                tables.Add(FromDataView(dataTable.DefaultView));
                return;
            }
            DataView view = source as DataView;
            if (view != null)
            {
                tables.Add(FromDataView(view));
                return;
            }
            IEnumerable list = source as IEnumerable;
            if (list != null && !(source is string))
            {
                Table table = FromObjects(list);
                if (table.Columns.Count > 0)
                {
                    tables.Add(table);
                }
            }
        }

        private static Table FromDataView(DataView view)
        {
            Table table = new Table();
            foreach (DataColumn c in view.Table.Columns)
            {
                table.Columns.Add(c.Caption);
            }
            foreach (DataRowView row in view)
            {
                string[] cells = new string[table.Columns.Count];
                for (int i = 0; i < cells.Length; i++)
                {
                    cells[i] = Format(row[i]);
                }
                table.Rows.Add(cells);
            }
            return table;
        }

        // Columns are the public properties of the items (binary ones left out); a column that is
        // empty or zero in every row is left out too, as the general-purpose holder classes the
        // site hands over carry many unused fields.
        private static Table FromObjects(IEnumerable list)
        {
            List<object> items = new List<object>();
            foreach (object item in list)
            {
                if (item != null)
                {
                    items.Add(item);
                }
            }
            Table table = new Table();
            if (items.Count == 0)
            {
                return table;
            }
            List<PropertyInfo> used = new List<PropertyInfo>();
            foreach (PropertyInfo p in items[0].GetType().GetProperties(BindingFlags.Public | BindingFlags.Instance))
            {
                if (!p.CanRead || p.GetIndexParameters().Length > 0 || p.PropertyType == typeof(byte[]))
                {
                    continue;
                }
                foreach (object item in items)
                {
                    if (!IsBlank(p.GetValue(item, null)))
                    {
                        used.Add(p);
                        break;
                    }
                }
            }
            foreach (PropertyInfo p in used)
            {
                table.Columns.Add(p.Name);
            }
            foreach (object item in items)
            {
                string[] cells = new string[used.Count];
                for (int i = 0; i < cells.Length; i++)
                {
                    cells[i] = Format(used[i].GetValue(item, null));
                }
                table.Rows.Add(cells);
            }
            return table;
        }

        private static bool IsBlank(object value)
        {
            if (value == null || value is DBNull)
            {
                return true;
            }
            string s = value as string;
            if (s != null)
            {
                return s.Length == 0;
            }
            if (value is ValueType)
            {
                return value.Equals(Activator.CreateInstance(value.GetType()));
            }
            return false;
        }

        private static string Format(object value)
        {
            if (value == null || value is DBNull)
            {
                return "";
            }
            return Convert.ToString(value, CultureInfo.CurrentCulture);
        }

        private static void AppendHtml(StringBuilder html, List<Section> sections)
        {
            foreach (Section section in sections)
            {
                html.Append("<div>\r\n");
                if (section.Heading.Length > 0)
                {
                    html.Append("<h3>").Append(HttpUtility.HtmlEncode(section.Heading)).Append("</h3>\r\n");
                }
                foreach (string text in section.Texts)
                {
                    html.Append("<p>").Append(HttpUtility.HtmlEncode(text)).Append("</p>\r\n");
                }
                foreach (Table table in section.Tables)
                {
                    html.Append("<table border=\"1\" cellspacing=\"0\" cellpadding=\"2\">\r\n<tr>");
                    foreach (string c in table.Columns)
                    {
                        html.Append("<th>").Append(HttpUtility.HtmlEncode(c)).Append("</th>");
                    }
                    html.Append("</tr>\r\n");
                    foreach (string[] row in table.Rows)
                    {
                        html.Append("<tr>");
                        foreach (string cell in row)
                        {
                            html.Append("<td>").Append(HttpUtility.HtmlEncode(cell)).Append("</td>");
                        }
                        html.Append("</tr>\r\n");
                    }
                    html.Append("</table>\r\n");
                }
                html.Append("</div>\r\n");
            }
        }

        // PDF: A4 pages of Helvetica 9pt text lines; texts, then each table as a header line and
        // one line per row (cells separated by " | "); long lines wrap.
        private const int LinesPerPage = 62;
        private const int CharsPerLine = 110;

        /// <summary>
        /// Nothing of the report's page design reaches this PDF: each row becomes a wrapped text
        /// line on fixed 62-line A4 pages. Crystal Reports' PDF export reproduces the designed
        /// page.
        /// </summary>
        private static void WritePdf(List<Section> sections, string title, Stream stream)
        {
            List<string> lines = new List<string>();
            foreach (Section section in sections)
            {
                if (lines.Count > 0)
                {
                    lines.Add("");
                }
                if (section.Heading.Length > 0)
                {
                    AddWrapped(lines, section.Heading);
                }
                foreach (string text in section.Texts)
                {
                    AddWrapped(lines, text);
                }
                foreach (Table table in section.Tables)
                {
                    AddWrapped(lines, string.Join(" | ", table.Columns.ToArray()));
                    foreach (string[] row in table.Rows)
                    {
                        AddWrapped(lines, string.Join(" | ", row));
                    }
                }
            }

            List<List<string>> pages = new List<List<string>>();
            for (int i = 0; i < lines.Count; i += LinesPerPage)
            {
                pages.Add(lines.GetRange(i, Math.Min(LinesPerPage, lines.Count - i)));
            }
            if (pages.Count == 0)
            {
                pages.Add(new List<string>());
            }

            // Objects: 1 catalog, 2 pages, 3 font, 4 info, then per page a page object and its content.
            List<byte[]> objects = new List<byte[]>();
            StringBuilder kids = new StringBuilder();
            for (int p = 0; p < pages.Count; p++)
            {
                kids.Append(5 + 2 * p).Append(" 0 R ");
            }
            objects.Add(Latin("<< /Type /Catalog /Pages 2 0 R >>"));
            objects.Add(Latin("<< /Type /Pages /Kids [ " + kids + "] /Count " + pages.Count + " >>"));
            objects.Add(Latin("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>"));
            MemoryStream info = new MemoryStream();
            Append(info, Latin("<< /Title ("));
            Append(info, PdfString(title));
            Append(info, Latin(") /Producer (report stand-in) >>"));
            objects.Add(info.ToArray());
            for (int p = 0; p < pages.Count; p++)
            {
                MemoryStream content = new MemoryStream();
                Append(content, Latin("BT /F1 9 Tf 12 TL 40 800 Td\n"));
                foreach (string line in pages[p])
                {
                    Append(content, Latin("("));
                    Append(content, PdfString(line));
                    Append(content, Latin(") Tj T*\n"));
                }
                Append(content, Latin("ET\n"));
                byte[] body = content.ToArray();
                objects.Add(Latin("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " + (6 + 2 * p) + " 0 R >>"));
                MemoryStream streamObject = new MemoryStream();
                Append(streamObject, Latin("<< /Length " + body.Length + " >>\nstream\n"));
                Append(streamObject, body);
                Append(streamObject, Latin("\nendstream"));
                objects.Add(streamObject.ToArray());
            }

            MemoryStream pdf = new MemoryStream();
            Append(pdf, Latin("%PDF-1.4\n"));
            Append(pdf, new byte[] { (byte)'%', 0xE2, 0xE3, 0xCF, 0xD3, (byte)'\n' });
            long[] offsets = new long[objects.Count];
            for (int i = 0; i < objects.Count; i++)
            {
                offsets[i] = pdf.Position;
                Append(pdf, Latin((i + 1) + " 0 obj\n"));
                Append(pdf, objects[i]);
                Append(pdf, Latin("\nendobj\n"));
            }
            long xref = pdf.Position;
            StringBuilder trailer = new StringBuilder();
            trailer.Append("xref\n0 ").Append(objects.Count + 1).Append("\n0000000000 65535 f \n");
            foreach (long offset in offsets)
            {
                trailer.Append(offset.ToString("D10", CultureInfo.InvariantCulture)).Append(" 00000 n \n");
            }
            trailer.Append("trailer\n<< /Size ").Append(objects.Count + 1).Append(" /Root 1 0 R /Info 4 0 R >>\nstartxref\n")
                .Append(xref.ToString(CultureInfo.InvariantCulture)).Append("\n%%EOF\n");
            Append(pdf, Latin(trailer.ToString()));
            pdf.WriteTo(stream);
        }

        private static void AddWrapped(List<string> lines, string text)
        {
            foreach (string raw in text.Replace("\r\n", "\n").Split('\n'))
            {
                string line = raw;
                while (line.Length > CharsPerLine)
                {
                    int cut = line.LastIndexOf(' ', CharsPerLine);
                    if (cut <= 0)
                    {
                        cut = CharsPerLine;
                    }
                    lines.Add(line.Substring(0, cut));
                    line = line.Substring(cut).TrimStart(' ');
                }
                lines.Add(line);
            }
        }

        private static byte[] Latin(string s)
        {
            return Encoding.ASCII.GetBytes(s);
        }

        private static void Append(Stream stream, byte[] bytes)
        {
            stream.Write(bytes, 0, bytes.Length);
        }

        // A PDF literal string body in WinAnsiEncoding: \ ( ) escaped, characters it lacks as '?'.
        private static byte[] PdfString(string s)
        {
            List<byte> bytes = new List<byte>();
            foreach (char c in s ?? "")
            {
                int b = WinAnsi(c);
                if (b == '\\' || b == '(' || b == ')')
                {
                    bytes.Add((byte)'\\');
                }
                bytes.Add((byte)b);
            }
            return bytes.ToArray();
        }

        private static int WinAnsi(char c)
        {
            if (c == '\t')
            {
                return ' ';
            }
            if (c >= 0x20 && c < 0x7F || c >= 0xA0 && c <= 0xFF)
            {
                return c;
            }
            switch (c)
            {
                case '\u20AC': return 0x80;
                case '\u2026': return 0x85;
                case '\u0152': return 0x8C;
                case '\u2018': return 0x91;
                case '\u2019': return 0x92;
                case '\u201C': return 0x93;
                case '\u201D': return 0x94;
                case '\u2022': return 0x95;
                case '\u2013': return 0x96;
                case '\u2014': return 0x97;
                case '\u0153': return 0x9C;
                default: return '?';
            }
        }
    }
}
