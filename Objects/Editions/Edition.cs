/*
 * Prepares a Crystal Reports document and fills it from values kept in the ASP.NET session. A page
 * first calls one of the static InitDataExport overloads, which store the title, the filter list,
 * the data list and the report file path under fixed session keys. A later Edition instance calls
 * LoadReport to open the report file at that stored path, then the Fill methods to write title and
 * filter text into named text objects and to bind the session lists as data sources, on the main
 * report or on its CellsInLine subreport. The session is the only state these steps share, so the
 * Fill methods need the same session that InitDataExport wrote.
 */
using System.Web;
using System.Collections.Generic;
using Objects.Editions;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;
using System.IO;

namespace Objects.Editions
{
    public class Edition
    {
        /// <summary>
        /// Last document opened by LoadReport, kept so that the next call can close it; the Fill
        /// methods work on the document passed to them instead.
        /// </summary>
        ReportDocument etat;

        /// <summary>
        /// Stores the edition title twice, under EditionTitle and Title, and also records the
        /// labels and file name; EditionMode is reset to 0 on every call.
        /// </summary>
        public static void InitDataExport(string editionTitle, List<EditionData> lstEditionData, List<EditionFilter> lstEditionFilter, string path, string filterLabel, string filterLabelPdf, string fileName)
        {

            HttpContext.Current.Session["EditionTitle"] = editionTitle;
            HttpContext.Current.Session["LstEditionData"] = lstEditionData;
            HttpContext.Current.Session["LstEditionFilter"] = lstEditionFilter;
            HttpContext.Current.Session["Title"] = editionTitle;
            HttpContext.Current.Session["FilterLabel"] = filterLabel;
            HttpContext.Current.Session["FilterLabelPdf"] = filterLabelPdf;
            HttpContext.Current.Session["FileName"] = fileName;
            HttpContext.Current.Session["Path"] = path;
            HttpContext.Current.Session["EditionMode"] = 0;

        }
        /// <summary>
        /// Writes only five keys, so Title, FilterLabel, FilterLabelPdf and FileName keep whatever
        /// an earlier call left in the same session.
        /// </summary>
        public static void InitDataExport(string editionTitle, List<EditionData> lstEditionData, List<EditionFilter> lstEditionFilter, string path)
        {

            HttpContext.Current.Session["EditionTitle"] = editionTitle;
            HttpContext.Current.Session["LstEditionData"] = lstEditionData;
            HttpContext.Current.Session["LstEditionFilter"] = lstEditionFilter;
            HttpContext.Current.Session["Path"] = path;
            HttpContext.Current.Session["EditionMode"] = 0;

        }
        public ReportDocument LoadReport()
        {
            // Any exception is caught and ignored, including a missing Path key or a failed Load,
            // so the caller may get a new document that holds no report.
            try
            {
                // The previous document is closed and disposed before a new one replaces it.
                if (etat != null)
                {
                    etat.Close();
                    etat.Dispose();
                    etat = null;
                }
                // After the block above etat is always null, so every call builds a new document.
                if (etat == null)
                {
                    etat = new ReportDocument();
                }
                etat.Load(HttpContext.Current.Session["Path"].ToString());
            }
            catch
            {
            }
            return etat;

        }

        public void FillFilters(ReportDocument etat)
        {
            // Title text object on the main report; it is left unchanged when no EditionTitle is
            // stored.
            TextObject tt = ((TextObject)(etat.ReportDefinition.ReportObjects["TitlePage"]));
            if (HttpContext.Current.Session["EditionTitle"] != null)
            {
                tt.Text = HttpContext.Current.Session["EditionTitle"].ToString();
            }      

            // Slots are numbered from 1: the first filter goes to FieldName1 and FilterName1, the
            // third to FieldName3 and FilterName3.
            int i = 0;
            // A null LstEditionFilter throws here, outside the per-filter catch.
            foreach (EditionFilter f in (List<EditionFilter>)HttpContext.Current.Session["LstEditionFilter"])
            {
                try
                {
                    // The counter moves before any lookup, so a filter that fails still uses up
                    // its slot and later filters keep their numbers; filters beyond the layout's
                    // slots are skipped by the catch.
                    i++;
                    TextObject t = (TextObject)(etat.ReportDefinition.ReportObjects["FieldName" + i.ToString()]);
                    t.Text = f.FieldLabel;
                    t = (TextObject)(etat.ReportDefinition.ReportObjects["FilterName" + i.ToString()]);
                    t.Text = f.FilterValue;
                }
                catch
                {
                }
            }
        }

        public void FillSubFilters(ReportDocument etat)
        {
            int i = 0;
            foreach (EditionFilter f in (List<EditionFilter>)HttpContext.Current.Session["LstEditionFilter"])
            {
                try
                {
                    i++;
                    // Same numbering as FillFilters, but in the CellsInLine subreport; a null
                    // label or value makes ToString throw, and the catch then skips the rest of
                    // that slot.
                    TextObject t = (TextObject)(etat.Subreports["CellsInLine"].ReportDefinition.ReportObjects["FieldName" + i.ToString()]);
                    t.Text = f.FieldLabel.ToString();
                    t = (TextObject)(etat.Subreports["CellsInLine"].ReportDefinition.ReportObjects["FilterName" + i.ToString()]);
                    t.Text = f.FilterValue.ToString();
                }
                catch
                {
                }
            }
        }

        public void FillData(ReportDocument etat)
        {

            // Binds LstHeaderData, a key that neither InitDataExport overload writes.
            etat.SetDataSource(HttpContext.Current.Session["LstHeaderData"]);
        }

        public void FillData(ReportDocument etat, string mode)
        {
            // Binds the edition data list to the main report.
            etat.SetDataSource(HttpContext.Current.Session["LstEditionData"]);
        }

        public void FillSubData(ReportDocument etat)
        {
            // Binds the same edition data list to the CellsInLine subreport, which FillSubFilters
            // also fills.
            etat.Subreports["CellsInLine"].SetDataSource(HttpContext.Current.Session["LstEditionData"]);
        }

    }
}
