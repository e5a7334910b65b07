using System;
using System.IO;
using System.Web;
using System.Collections.Generic;
using Objects.Editions;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;

namespace BLL
{
    /// <summary>
    /// Report exports of a list, through the report engine (the part of EditionManager that needs
    /// CrystalDecisions).
    /// </summary>
    public partial class EditionManager
    {
        /// <summary>
        /// Exports the list prepared by Edition.InitDataExport with its report (Session["Path"]):
        /// "WORD" or "PDF" into /SitePath/Upload/Temp/fileName, then opened (or handed to
        /// JoinMail.aspx when join is set); "RPT" opens the report viewer page instead. Without
        /// color the rows carry the theme WHITE (DataField10), which the reports print uncoloured.
        /// </summary>
        public static void ExportReport(bool join, string fileName, string exportType, bool color)
        {
            List<EditionData> lstEditionData = (List<EditionData>)HttpContext.Current.Session["LstEditionData"];
            if (lstEditionData != null)
            {
                foreach (EditionData data in lstEditionData)
                {
                    data.DataField10 = color ? HttpContext.Current.Profile["Theme"].ToString() : "WHITE";
                }
            }

            if (exportType == "RPT")
            {
                Anthem.Manager.AddScriptForClientSideEval("gobjWin=window.open(\"/" + HttpContext.Current.Session["SitePath"].ToString() + "/Modules/Editions/WebUI/Export.aspx\",'Export','left=0,top=0,width=1000,height=700,toolbar=0,status=0,directories=0,menubar=0,location=0,scrollbars=0,resizable=1');");
                return;
            }

            string strFileName = "/" + HttpContext.Current.Session["SitePath"].ToString() + "/Upload/Temp/" + fileName;
            string strPathName = HttpContext.Current.Server.MapPath(strFileName);
            Directory.CreateDirectory(Path.GetDirectoryName(strPathName));

            Edition edition = new Edition();
            ReportDocument etat = edition.LoadReport();
            edition.FillData(etat, "");
            edition.FillFilters(etat);

            ExportOptions exportOptions = etat.ExportOptions;
            if (exportType == "WORD")
                exportOptions.ExportFormatType = ExportFormatType.WordForWindows;
            else
                exportOptions.ExportFormatType = ExportFormatType.PortableDocFormat;
            exportOptions.ExportDestinationType = ExportDestinationType.DiskFile;
            DiskFileDestinationOptions diskOptions = new DiskFileDestinationOptions();
            diskOptions.DiskFileName = strPathName;
            exportOptions.DestinationOptions = diskOptions;
            etat.Export();

            OpenFile(strFileName, fileName, join);
        }
    }
}
