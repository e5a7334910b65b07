/*
 * Turns provider DataSets into selection header and detail objects, forwards inserts, updates and
 * deletes to EditionsProvider, returns raw report rows, and writes list exports as HTML tables
 * that Excel opens. Both ExportToExcel overloads build markup in one StringBuilder: BeginSheet
 * first, then AddRow calls, then EndSheet, which closes the table and page. WriteAndOpen saves the
 * text under the site's Upload/Temp folder, and OpenFile queues a client script that opens it or
 * passes it to the mail page. ExportReport also uses OpenFile. Every export path reads
 * Session["SitePath"], so that value must be set before any export runs.
 */
using System;
using System.Data;
using System.IO;
using System.Text;
using System.Web;
using System.Collections.Generic;
using Objects.Editions;
using Privetec.Providers;

namespace BLL
{
    /// <summary>
    /// Business facade over EditionsProvider: saved report selections (headers and their detail
    /// lists), the report data, and the file exports of a list.
    /// </summary>
    public partial class EditionManager
    {
        #region EditSelectionHeaders
        /// <summary>
        /// Selections of a report that a user may use (mode "EditionCode").
        /// </summary>
        public static List<EditSelectionHeader> EditSelectionHeaderList(string mode, string editionCode, string selectionTypeCode, string createdBy, string culture)
        {
            List<EditSelectionHeader> headers = new List<EditSelectionHeader>();
            DataSet ds = new DataSet();
            // The empty DataSet is passed to the provider, and whatever it returns replaces the
            // local reference; the rows below come from that returned set.
            ds = EditionsProvider.Instance.EditSelectionHeadersList(ds, mode, editionCode, selectionTypeCode, createdBy);
            // When no table comes back, the method returns an empty list instead of throwing.
            if (ds.Tables.Count > 0)
            {
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    EditSelectionHeader objHeader = new EditSelectionHeader();
                    objHeader.EditionCode = dr["EditionCode"].ToString();
                    objHeader.SelectionCode = dr["SelectionCode"].ToString();
                    objHeader.SelectionTypeCode = dr["SelectionTypeCode"].ToString();
                    objHeader.SelectionLabel = dr["SelectionLabel"].ToString();
                    objHeader.StartDate = dr["StartDate"].ToString();
                    objHeader.EndDate = dr["EndDate"].ToString();
                    if (dr["CreatedDate"] != DBNull.Value)
                    {
                        // A null CreatedDate becomes the current time when the rows are read, so
                        // such a header looks just created. The two date checks below work the
                        // same way.
                        objHeader.CreatedDate = Convert.ToDateTime(dr["CreatedDate"]);
                    }
                    else
                    {
                        objHeader.CreatedDate = DateTime.Now;
                    }
                    objHeader.CreatedBy = dr["CreatedBy"].ToString();
                    if (dr["ModifiedDate"] != DBNull.Value)
                    {
                        objHeader.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"]);
                    }
                    else
                    {
                        objHeader.ModifiedDate = DateTime.Now;
                    }
                    objHeader.ModifiedBy = dr["ModifiedBy"].ToString();
                    if (dr["LastUpdate"] != DBNull.Value)
                    {
                        objHeader.LastUpdate = Convert.ToDateTime(dr["LastUpdate"]);
                    }
                    else
                    {
                        objHeader.LastUpdate = DateTime.Now;
                    }
                    // Culture does not come from the row; every header gets the caller's culture.
                    objHeader.Culture = culture;
                    headers.Add(objHeader);
                }
            }
            // The headers hold copied strings and dates, not DataRows, so the DataSet can be
            // cleared and disposed before returning.
            ds.Clear();
            ds.Dispose();
            return headers;
        }
        public static void EditSelectionHeaderInsert(string mode, EditSelectionHeader objHeader)
        {
            EditionsProvider.Instance.EditSelectionHeadersInsert(mode, objHeader.EditionCode, objHeader.SelectionCode,
                objHeader.SelectionTypeCode, objHeader.SelectionLabel, objHeader.StartDate, objHeader.EndDate,
                objHeader.CreatedDate, objHeader.CreatedBy, objHeader.ModifiedDate, objHeader.ModifiedBy, objHeader.LastUpdate);
        }
        /// <summary>
        /// Mode "MajSelctDate" saves the period (StartDate, EndDate) of a selection.
        /// </summary>
        public static void EditSelectionHeaderUpdate(string mode, EditSelectionHeader objHeader)
        {
            // CreatedDate is not passed, so an update cannot change when the selection was
            // created.
            EditionsProvider.Instance.EditSelectionHeadersUpdate(mode, objHeader.EditionCode, objHeader.SelectionCode,
                objHeader.SelectionTypeCode, objHeader.SelectionLabel, objHeader.StartDate, objHeader.EndDate,
                objHeader.CreatedBy, objHeader.ModifiedDate, objHeader.ModifiedBy, objHeader.LastUpdate);
        }
        /// <summary>
        /// Mode "SelectionCode" removes the selection with its detail rows.
        /// </summary>
        public static void EditSelectionHeaderDelete(string mode, EditSelectionHeader objHeader)
        {
            // Only EditionCode, SelectionCode and CreatedBy are sent; the other header fields play
            // no part in the delete.
            EditionsProvider.Instance.EditSelectionHeadersDelete(mode, objHeader.EditionCode, objHeader.SelectionCode, objHeader.CreatedBy);
        }
        /// <summary>
        /// As CommunManager's counts: true unless the Count returned is "0". Mode "SelectionLabel"
        /// tells whether the user already has a selection of that title for the report.
        /// </summary>
        public static bool EditSelectionHeaderCount(string mode, string editionCode, string selectionCode, string selectionLabel, string createdBy)
        {
            // Starts as true, so an empty result (no table or no rows) reports that the item
            // exists.
            bool isThere = true;
            DataSet ds = new DataSet();
            ds = EditionsProvider.Instance.EditSelectionHeadersCount(ds, mode, editionCode, selectionCode, selectionLabel, createdBy);
            if (ds.Tables.Count > 0)
            {
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    // This is a text comparison, so only a Count that prints exactly "0" clears
                    // the flag. With several rows, one "0" is enough: "3", "0" gives false.
                    if (dr["Count"].ToString() == "0") isThere = false;
                }
            }
            ds.Clear();
            ds.Dispose();
            return isThere;
        }
        #endregion

        #region EditSelectionDetails
        /// <summary>
        /// Items of a selection: "SelectionListTypeCode" (stored rows of one list type), or the
        /// projects / coordinators / educators derived from the selection's own type
        /// ("ProjectListBySelectionListTypeCode"...), whose labels the caller fills.
        /// </summary>
        public static List<EditSelectionDetail> EditSelectionDetailList(string mode, string editionCode, string selectionCode, string selectionListTypeCode, string createdBy, string culture)
        {
            List<EditSelectionDetail> details = new List<EditSelectionDetail>();
            DataSet ds = new DataSet();
            // Same pattern as the header list: the provider fills the DataSet and returns it, and
            // each row becomes one detail object.
            ds = EditionsProvider.Instance.EditSelectionDetailsList(ds, mode, editionCode, selectionCode, selectionListTypeCode, createdBy);
            if (ds.Tables.Count > 0)
            {
                foreach (DataRow dr in ds.Tables[0].Rows)
                {
                    EditSelectionDetail objDetail = new EditSelectionDetail();
                    objDetail.EditionCode = dr["EditionCode"].ToString();
                    objDetail.SelectionCode = dr["SelectionCode"].ToString();
                    objDetail.SelectionListTypeCode = dr["SelectionListTypeCode"].ToString();
                    objDetail.Code = dr["Code"].ToString();
                    objDetail.Label = dr["Label"].ToString();
                    if (dr["CreatedDate"] != DBNull.Value)
                    {
                        objDetail.CreatedDate = Convert.ToDateTime(dr["CreatedDate"]);
                    }
                    else
                    {
                        // Missing dates become the current time, as in the header list.
                        objDetail.CreatedDate = DateTime.Now;
                    }
                    objDetail.CreatedBy = dr["CreatedBy"].ToString();
                    if (dr["ModifiedDate"] != DBNull.Value)
                    {
                        objDetail.ModifiedDate = Convert.ToDateTime(dr["ModifiedDate"]);
                    }
                    else
                    {
                        objDetail.ModifiedDate = DateTime.Now;
                    }
                    objDetail.ModifiedBy = dr["ModifiedBy"].ToString();
                    if (dr["LastUpdate"] != DBNull.Value)
                    {
                        objDetail.LastUpdate = Convert.ToDateTime(dr["LastUpdate"]);
                    }
                    else
                    {
                        objDetail.LastUpdate = DateTime.Now;
                    }
                    details.Add(objDetail);
                }
            }
            ds.Clear();
            ds.Dispose();
            return details;
        }
        public static void EditSelectionDetailInsert(string mode, EditSelectionDetail objDetail)
        {
            // All detail fields go to the provider exactly as set on objDetail; nothing is checked
            // or defaulted here.
            EditionsProvider.Instance.EditSelectionDetailsInsert(mode, objDetail.EditionCode, objDetail.SelectionCode,
                objDetail.SelectionListTypeCode, objDetail.Code, objDetail.Label,
                objDetail.CreatedDate, objDetail.CreatedBy, objDetail.ModifiedDate, objDetail.ModifiedBy, objDetail.LastUpdate);
        }
        #endregion

        #region Edition data
        /// <summary>
        /// Rows of one report; mode and editionCode are the report's treatment number. Returns the
        /// provider's first table as is.
        /// </summary>
        public static DataTable EditionDataList(string mode, string editionCode, string selectionCode, string selectionTypeCode,
            string userName, string projectCode, string coordinatorKey, string educatorKey, string eventCode,
            string sourceRoleCode, string destinationRoleCode, DateTime beginPeriod, DateTime endPeriod, string culture)
        {
            DataSet ds = new DataSet();
            ds = EditionsProvider.Instance.EditionDataList(ds, mode, editionCode, selectionCode, selectionTypeCode,
                userName, projectCode, coordinatorKey, educatorKey, eventCode,
                sourceRoleCode, destinationRoleCode, beginPeriod, endPeriod, culture);
            // If the provider returns no table, Tables[0] throws. The returned DataTable stays
            // attached to a DataSet that is never disposed here.
            return ds.Tables[0];
        }
        #endregion

        #region Excel export
        /// <summary>
        /// Writes the list prepared by Edition.InitDataExport as a spreadsheet (an HTML table, which
        /// Excel opens) under Upload/Temp: title (Commun.title), filter text (Commun.filter), the
        /// non-column entries two by two, the column headers with their filters, then one row per
        /// item. Column i is DataField i; DataField10 holds the theme, so columns from the tenth on
        /// are read one field further.
        /// </summary>
        public static void ExportToExcel(List<EditionData> lstEditionData, List<EditionFilter> lstEditionFilter, string fileName, bool join)
        {
            StringBuilder sb = new StringBuilder();
            // The title and filter text are static fields, so they are read from Commun at call
            // time, not passed in.
            BeginSheet(sb, Objects.Commun.Commun.title);
            if (!string.IsNullOrEmpty(Objects.Commun.Commun.filter))
                AddRow(sb, new string[] { Objects.Commun.Commun.filter }, false);

            List<string> headers = new List<string>();
            List<string> filters = new List<string>();
            List<string> entries = new List<string>();
            // The filter row is written only if at least one column has a non-empty filter value.
            bool isFiltered = false;
            // A null filter list is treated as empty, which gives a header row with no cells and
            // data rows with no cells.
            foreach (EditionFilter f in lstEditionFilter ?? new List<EditionFilter>())
            {
                if (f.IsField)
                {
                    headers.Add(f.FieldLabel);
                    filters.Add(f.FilterValue);
                    if (!string.IsNullOrEmpty(f.FilterValue)) isFiltered = true;
                }
                else
                {
                    entries.Add(f.FieldLabel);
                }
            }
            for (int i = 0; i < entries.Count; i += 2)
            {
                // Non-column entries go two per row. For 5 entries: GetRange(0,2), GetRange(2,2),
                // then GetRange(4, Math.Min(2, 1)), so the last row has one cell.
                AddRow(sb, entries.GetRange(i, Math.Min(2, entries.Count - i)).ToArray(), false);
            }
            // The header row is always written, even when it has no cells.
            AddRow(sb, headers.ToArray(), true);
            if (isFiltered) AddRow(sb, filters.ToArray(), false);
            // A null data list writes no item rows, but the sheet is still saved and opened.
            foreach (EditionData data in lstEditionData ?? new List<EditionData>())
            {
                // Each item row has exactly one cell per field column. Data fields beyond the
                // column count are not written.
                string[] cells = new string[headers.Count];
                for (int i = 0; i < headers.Count; i++)
                {
                    // Skips DataField10. For example, i = 0 reads DataField1, i = 8 reads
                    // DataField9, and i = 9 reads DataField11. A thirteenth or later column asks
                    // for 15 or more, which GetDataField returns as "".
                    cells[i] = GetDataField(data, i < 9 ? i + 1 : i + 2);
                }
                AddRow(sb, cells, false);
            }
            EndSheet(sb);
            WriteAndOpen(sb, fileName, join);
        }
        /// <summary>
        /// Writes every table of the DataSet (column names, then rows) as a spreadsheet under
        /// Upload/Temp.
        /// </summary>
        public static void ExportToExcel(DataSet ds, string fileName, bool join)
        {
            StringBuilder sb = new StringBuilder();
            BeginSheet(sb, "");
            // ds must not be null. Each table writes its column names as a header row, then its
            // rows, all into the same HTML table.
            foreach (DataTable dt in ds.Tables)
            {
                // The one cells array is reused for the names and every row. AddRow appends the
                // text at once, so no earlier values carry over.
                string[] cells = new string[dt.Columns.Count];
                for (int i = 0; i < dt.Columns.Count; i++)
                {
                    cells[i] = dt.Columns[i].ColumnName;
                }
                AddRow(sb, cells, true);
                foreach (DataRow dr in dt.Rows)
                {
                    for (int i = 0; i < dt.Columns.Count; i++)
                    {
                        cells[i] = dr[i].ToString();
                    }
                    AddRow(sb, cells, false);
                }
                // A one-cell blank row separates consecutive tables, and one also follows the last
                // table.
                AddRow(sb, new string[] { "" }, false);
            }
            EndSheet(sb);
            WriteAndOpen(sb, fileName, join);
        }
        private static void BeginSheet(StringBuilder sb, string title)
        {
            // The UTF-8 meta tag matches the Encoding.UTF8 used when WriteAndOpen saves the file,
            // so accented labels are read back correctly.
            sb.Append("<html><head><meta http-equiv=\"Content-Type\" content=\"text/html; charset=utf-8\"></head><body>");
            if (!string.IsNullOrEmpty(title))
                sb.Append("<h3>").Append(HttpUtility.HtmlEncode(title)).Append("</h3>");
            sb.Append("<table border=\"1\">");
        }
        private static void AddRow(StringBuilder sb, string[] cells, bool isHeader)
        {
            string tag = isHeader ? "th" : "td";
            sb.Append("<tr>");
            foreach (string cell in cells)
            {
                // Null cells become empty cells. HtmlEncode keeps characters such as < and & in
                // the data from breaking the table markup.
                sb.Append("<").Append(tag).Append(">").Append(HttpUtility.HtmlEncode(cell ?? "")).Append("</").Append(tag).Append(">");
            }
            sb.Append("</tr>");
        }
        private static void EndSheet(StringBuilder sb)
        {
            sb.Append("</table></body></html>");
        }
        /// <summary>
        /// Maps 1 through 14 to the matching DataField. Any other index, such as 15, gives "",
        /// which keeps extra columns blank instead of failing.
        /// </summary>
        private static string GetDataField(EditionData data, int index)
        {
            switch (index)
            {
                case 1: return data.DataField1;
                case 2: return data.DataField2;
                case 3: return data.DataField3;
                case 4: return data.DataField4;
                case 5: return data.DataField5;
                case 6: return data.DataField6;
                case 7: return data.DataField7;
                case 8: return data.DataField8;
                case 9: return data.DataField9;
                case 10: return data.DataField10;
                case 11: return data.DataField11;
                case 12: return data.DataField12;
                case 13: return data.DataField13;
                case 14: return data.DataField14;
                default: return "";
            }
        }
        /// <summary>
        /// Saves the file as /SitePath/Upload/Temp/fileName, then opens it in a new window, or,
        /// when join is set, hands it to JoinMail.aspx (attach to a mail).
        /// </summary>
        private static void WriteAndOpen(StringBuilder sb, string fileName, bool join)
        {
            // This site-relative path serves both as the URL opened in the browser and, through
            // MapPath, as the disk location. fileName is appended as given.
            string strFileName = "/" + HttpContext.Current.Session["SitePath"].ToString() + "/Upload/Temp/" + fileName;
            string strPathName = HttpContext.Current.Server.MapPath(strFileName);
            // CreateDirectory does nothing when the folder already exists, so repeated exports
            // need no check first.
            Directory.CreateDirectory(Path.GetDirectoryName(strPathName));
            // WriteAllText replaces any file with the same name, so reusing a fileName replaces
            // the earlier export.
            File.WriteAllText(strPathName, sb.ToString(), Encoding.UTF8);
            OpenFile(strFileName, fileName, join);
        }
        /// <summary>
        /// Shared by the spreadsheet exports and by ExportReport. It only queues script through
        /// Anthem, which runs in the browser once the callback returns.
        /// </summary>
        private static void OpenFile(string strFileName, string fileName, bool join)
        {
            if (!join)
            {
                // Opens the exported file by its site-relative URL in a window named 'Excel'.
                // Because the window has a fixed name, a later export reuses the same window.
                Anthem.Manager.AddScriptForClientSideEval("window.open (\"" + strFileName + " \",'Excel','left=0,top=0,width=1000,height=700,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=1');");
            }
            else
            {
                // JoinMail.aspx gets only the bare fileName, not the full path. The 10-by-10
                // window placed at 10000,10000 keeps this page out of view.
                Anthem.Manager.AddScriptForClientSideEval("window.open(\"/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/JoinMail.aspx?FileName=" + fileName + "\",'JoinMail','left=10000,top=10000,width=10,height=10,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=0');");
            }
        }
        #endregion
    }
}
