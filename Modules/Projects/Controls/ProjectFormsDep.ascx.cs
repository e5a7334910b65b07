/*
 * Shows the treatments that depend on a project form, using the codes from the query string on the
 * first load. FillDep fetches the dependency list and groups it by module code. Within each module
 * it ranks the treatments by their dependency order, then adds one HTML line per treatment to
 * LblDep, styled by that rank. Nummodule and GetTreatmentByModule both sort the fetched list in
 * place, and GetTreatmentPus overwrites each treatment's Orderdep, so the list is changed while it
 * is rendered. The cancel button closes the browser window.
 */
namespace Modules.Projects.Controls
{
    using System;
    using System.Collections.Generic;
    using System.Web;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using Objects.Commun;

    /// <summary>
    /// The class modules_projects_controls_project_forms_dependance_ascx.
    /// </summary>
    public class Modules_Projects_Controls_ProjectFormsDep : UserControl
    {
        /// <summary>
        /// Cancel button
        /// </summary>
        protected ImageButton ImgBtnCancel;

        /// <summary>
        /// Menu panel
        /// </summary>
        protected Panel PnlMenu;

        /// <summary>
        /// Dependency label
        /// </summary>
        protected Anthem.Label LblDep;

        /// <summary>
        /// Dependency panel
        /// </summary>
        protected Anthem.Panel PnlDep;

        /// <summary>
        /// Detail panel
        /// </summary>
        protected Panel PnlDetail;

        /// <summary>
        /// Get the profile
        /// </summary>
        protected ProfileCommon Profile
        {
            get
            {
                // The cast throws if the context's profile is not a ProfileCommon.
                return (ProfileCommon)this.Context.Profile;
            }
        }

        /// <summary>
        /// Get ApplicationInstance
        /// </summary>
        protected ASP.global_asax ApplicationInstance
        {
            get
            {
                return (ASP.global_asax)this.Context.ApplicationInstance;
            }
        }

        /// <summary>
        /// Page Load
        /// </summary>
        /// <param name="sender">Source</param>
        /// <param name="e">Arguments</param>
        protected void Page_Load(object sender, EventArgs e)
        {
            // Data is fetched only on the first request, and only when both query values are
            // present; the key passed on is the two codes joined by a hyphen, so P1 and F2 give
            // P1-F2.
            if (!this.IsPostBack && Request.QueryString["ProjectCode"] != null && Request.QueryString["FormCode"] != null)
            {
                this.FillDep(Request.QueryString["ProjectCode"].ToString() + "-" + Request.QueryString["FormCode"].ToString(), "QUESTIONAIRECODE");
            }
        }

        /// <summary>
        /// Numéros de module
        /// </summary>
        /// <param name="lstobjtreat">Objects treatment liste</param>
        /// <returns>Objects treatment liste</returns>
        private List<string> Nummodule(List<Treatment> lstobjtreat)
        {
            // This sorts the caller's list in place, so FillDep's list is reordered as a side
            // effect. The Contains check then keeps each module code once, in first-seen order: A,
            // A, B gives A, B.
            lstobjtreat.Sort(new TreatmentCollection("ModuleCode", SortDirection.Ascending.ToString()));
            List<string> list = new List<string>();
            foreach (Treatment item in lstobjtreat)
            {
                if (!list.Contains(item.ModuleCode))
                {
                    list.Add(item.ModuleCode);
                }
            }

            return list;
        }

        /// <summary>
        /// Get treatment by module
        /// </summary>
        /// <param name="lstobjtreat">Objects treatment liste</param>
        /// <param name="module">Module</param>
        /// <returns>Objects treatment liste</returns>
        private List<Treatment> GetTreatmentByModule(List<Treatment> lstobjtreat, string module)
        {
            lstobjtreat.Sort(new TreatmentCollection(SortDirection.Ascending.ToString(), "ModuleCode"));
            List<Treatment> list = new List<Treatment>();
            foreach (Treatment item in lstobjtreat)
            {
                // The match is exact. The result is a new list, but it holds the same Treatment
                // objects, so the later renumbering of Orderdep also shows through the caller's
                // list.
                if (item.ModuleCode == module)
                {
                    list.Add(item);
                }
            }

            return list;
        }

        /// <summary>
        /// Get Treatment Pus
        /// </summary>
        /// <param name="lstobjtreat">Objects treatment liste</param>
        private void GetTreatmentPus(List<Treatment> lstobjtreat)
        {
            // Turns ascending Orderdep values into dense ranks, with val rising by one each time a
            // value exceeds the one before it. Tracing 0, 0, 2, 5, 5 gives 0, 0, 1, 2, 2. Because
            // prev starts at 0, a list starting at 3 begins with rank 1, so the first rank is 0
            // only when the smallest value is 0 or below.
            int val = 0;
            int prev = 0;
            foreach (Treatment item in lstobjtreat)
            {
                if (item.Orderdep > prev)
                {
                    val++;
                }

                // prev must take the raw value before the next line overwrites it; otherwise the
                // next comparison would use ranks instead of raw orders.
                prev = item.Orderdep;

                item.Orderdep = val;
            }
        }

        /// <summary>
        /// Fill dependency
        /// </summary>
        /// <param name="code">Project code and form code</param>
        /// <param name="keyWord">keyWord</param>
        private void FillDep(string code, string keyWord)
        {
            List<Treatment> objtreat = new List<Treatment>();

            objtreat = Commun.DependencyList("00", keyWord, code, this.Profile.Culture);

            // An empty result shows the empty-dependency message instead of the header.
            if (objtreat.Count > 0)
            {
                List<string> moduleCodes = new List<string>();
                moduleCodes = this.Nummodule(objtreat);
                this.LblDep.Text = "<span style='color: #993333'><strong>" + Resources.Commun.LblNbUsedTreat + ": </strong></span></BR>";
                List<Treatment> lsttreat;

                // Modules come in ascending code order, each listing its own treatments under the
                // single header.
                foreach (string item in moduleCodes)
                {
                    lsttreat = new List<global::Objects.Commun.Treatment>();
                    lsttreat = this.GetTreatmentByModule(objtreat, item);
                    // This sort must come before GetTreatmentPus, which only ranks correctly on an
                    // ascending list.
                    lsttreat.Sort(new TreatmentCollection(SortDirection.Ascending.ToString(), "Orderdep"));
                    this.GetTreatmentPus(lsttreat);

                    foreach (Treatment byModule in lsttreat)
                    {
                        // Ranks 0 to 3 get lighter colours in turn, with rank 0 bold and
                        // unindented. A treatment ranked 4 or higher matches no case and is not
                        // shown. Labels are HTML-encoded because they are joined into raw markup.
                        switch (byModule.Orderdep)
                        {
                            case 0:
                                this.LblDep.Text = this.LblDep.Text + "<span style='color: #7E8296'><strong>-" + HttpUtility.HtmlEncode(byModule.TreatmentLabel) + "</strong></span></BR>";
                                break;

                            case 1:
                                this.LblDep.Text = this.LblDep.Text + "<span style='color: #7E8296'>&nbsp;-" + HttpUtility.HtmlEncode(byModule.TreatmentLabel) + "</span></BR>";
                                break;

                            case 2:
                                this.LblDep.Text = this.LblDep.Text + "<span style='color: #999EB6'>&nbsp;-" + HttpUtility.HtmlEncode(byModule.TreatmentLabel) + "</span></BR>";
                                break;

                            case 3:
                                this.LblDep.Text = this.LblDep.Text + "<span style='color: #BFC5E4'>&nbsp;-" + HttpUtility.HtmlEncode(byModule.TreatmentLabel) + "</span></BR>";
                                break;
                        }
                    }
                }
            }
            else
            {
                this.LblDep.Text = Resources.Messages.EmptyDepandancy;
            }
        }

        /// <summary>
        /// Event for btn cancel (closes the window)
        /// </summary>
        /// <param name="sender">Source</param>
        /// <param name="e">Arguments</param>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            // Writes a script that closes the browser window on the client side; no server state
            // is changed.
            Response.Write("<body><script>window.close();</script></body>");
        }
    }
}
