/*
 * Serves an image as a GIF response, chosen by the NumTraitement query value: an intervening's
 * picture, a project's logo, or otherwise a treatment's image. Page_Load fetches the record
 * through the BLL managers in the profile culture. It then passes the record's bytes and a
 * fallback file path to WriteGif, which decodes the bytes or loads the fallback and re-encodes the
 * result as GIF. A request without NumTraitement returns before any image is written.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;

namespace Modules.Commun.WebUI
{
    public partial class Modules_Commun_WebUI_ParameterPhoto : System.Web.UI.Page
    {
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }
        protected void Page_Load(object sender, EventArgs e)
        {
            string numTraitement = Request.QueryString["NumTraitement"];
            string mode = Request.QueryString["Mode"];
            if (numTraitement == null)
            {
                return;
            }

            switch (numTraitement)
            {
                case "ImgInterv":
                    string interveningKey = "";
                    if (Request.QueryString["InterveningKey"] != null)
                    {
                        interveningKey = Request.QueryString["InterveningKey"].ToString();
                    }
                    // The result is used without a null check, so the lookup must return an object
                    // even for an unknown or missing key.
                    Objects.Commun.Intervening intervening = BLL.CommunManager.InterveningGet("Code", interveningKey, Profile.Culture);
                    WriteGif(intervening.Image, "~/Images/Unknow/img_UserUnknown.gif");
                    break;

                case "ImgProject":
                    string projectCode = Request.QueryString["ProjectCode"];
                    Objects.Projects.Project project = BLL.ProjectManager.ProjectsGet("ProjectCode", projectCode, "", Profile.Culture);
                    WriteGif(project.Logo, "~/Images/Logo/img_UnChnowProject.gif");
                    break;

                default:
                    Objects.Commun.Treatment treatment = new Objects.Commun.Treatment();
                    // Any Mode other than "0", including a missing Mode, looks the treatment up
                    // under the profile's theme. Mode "0" takes the theme from the session's
                    // treatment list instead.
                    if (mode != "0")
                    {
                        treatment = BLL.CommunManager.TreatmentsGet("TreatmentCode", numTraitement, Profile.Theme, Profile.Culture);
                    }
                    else
                    {
                        // Expects TreatmentList and TreatmentCurrentIndex to be set in session
                        // beforehand; an empty list keeps the newly constructed Treatment.
                        List<Objects.Commun.Treatment> treatmentList = (List<Objects.Commun.Treatment>)Session["TreatmentList"];
                        if (treatmentList.Count > 0)
                        {
                            string themeCode = treatmentList[(int)Session["TreatmentCurrentIndex"]].ThemeCode;
                            treatment = BLL.CommunManager.TreatmentsGet("TreatmentCode", numTraitement, themeCode, Profile.Culture);
                        }
                    }
                    WriteGif(treatment.Image, "~/Images/img_DefaultImage.gif");
                    break;
            }
        }

        /// <summary>
        /// Whatever format the stored bytes hold, the decoded Bitmap is always re-encoded as GIF.
        /// </summary>
        private void WriteGif(byte[] image, string defaultImagePath)
        {
            Bitmap bitmap;
            if (image != null && image.Length != 0)
            {
                MemoryStream stream = new MemoryStream();
                stream.Write(image, 0, image.Length);
                // Rewinds after writing so the Bitmap constructor reads from the first byte rather
                // than the end of the stream.
                stream.Position = 0;
                bitmap = new Bitmap(stream);
            }
            else
            {
                // The fallback is an app-relative path, turned into a physical file path by
                // Server.MapPath.
                bitmap = new Bitmap(Server.MapPath(defaultImagePath));
            }
            // The content type is set before the image is saved to the output stream.
            Response.ContentType = "image/gif";
            bitmap.Save(Response.OutputStream, ImageFormat.Gif);
        }
    }
}
