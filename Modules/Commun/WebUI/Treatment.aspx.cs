/*
 * Marks the session as handling treatments and configures an Anthem progress bar on each load.
 * UpdateCounter is exposed to client callbacks.
 */
using System;
using System.Threading;
using System.Web.UI;

namespace Modules.Commun.WebUI
{
    public partial class Modules_Parameters_WebUI_Treatment : System.Web.UI.Page
    {
        protected AnthemExtensions.ProgressBar ProgressBar1;
        protected void Page_Load(object sender, EventArgs e)
        {
            Anthem.Manager.Register(this);
            ProgressBar1.BackGroundColor = "yellow";
            ProgressBar1.CallBackInterval = 200;
            ProgressBar1.BarWidth = 150;
            ProgressBar1.Multiplier = 3;
            Session["Numtraitement"] = Objects.Commun.Commun.TREATMENT;
        }

        public override void VerifyRenderingInServerForm(Control control)
        {
        }

        /// <summary>
        /// Anthem exposes this method to client callbacks. Each call sleeps 100 ms and returns the
        /// counter plus one, so 4 becomes 5.
        /// </summary>
        [Anthem.Method]
        public int UpdateCounter(int iCounter)
        {
            Thread.Sleep(100);
            iCounter++;
            return iCounter;
        }
    }
}
