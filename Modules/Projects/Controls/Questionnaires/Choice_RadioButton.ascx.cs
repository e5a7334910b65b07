/*
 * Moves a question's choices between a FormDataDetail kept in view state and an
 * ExtendRadioButtonList. SetChoiceList fills the list from QuestionData, choosing orientation and
 * check type, and for some associated treatment codes it adds a link per choice to the event sheet
 * page. GetChoiceList copies the items back into QuestionData by position, so it expects an entry
 * at each list index, as after SetChoiceList ran on the same data. The ASP class at the end builds
 * the control tree and supplies ExtendRadioButtonList1.
 */
#region Namespaces

using System;

using System.Web.UI;
using System.Web.UI.WebControls;

using Resources;

#endregion
namespace Modules.Projects.Controls.Questionnaires
{
    public class Modules_Projects_Controls_Questionnaires_Choice_RadioButton : UserControl
    {
        /// <summary>
        /// Assigned by the ASP subclass when its control tree is built; both choice-list methods
        /// work through it.
        /// </summary>
        protected Privetec.Web.Controls.Choices.ExtendRadioButtonList ExtendRadioButtonList1;

        /// <summary>
        /// Hides the inherited Profile with the typed ProfileCommon; a non-null profile of any
        /// other type makes the cast throw.
        /// </summary>
        protected new ProfileCommon Profile
        {
            get { return (ProfileCommon)Context.Profile; }
        }
        protected new ASP.global_asax ApplicationInstance
        {
            get { return (ASP.global_asax)Context.ApplicationInstance; }
        }

        /// <summary>
        /// Backed by view state under the key FormDataDetail, so the question data survives
        /// postbacks. When nothing non-null is stored, reading creates, stores and returns an empty
        /// FormDataDetail, so the getter never returns null.
        /// </summary>
        public Objects.Projects.FormDataDetail QuestionData
        {
            get
            {
                if (this.ViewState["FormDataDetail"] != null)
                {
                    return (Objects.Projects.FormDataDetail)this.ViewState["FormDataDetail"];
                }
                else
                {
                    this.ViewState["FormDataDetail"] = new Objects.Projects.FormDataDetail();
                    return (Objects.Projects.FormDataDetail)this.ViewState["FormDataDetail"];
                }
            }
            set
            {
                this.ViewState["FormDataDetail"] = value;
            }
        }
        
        protected void Page_Load(object sender, EventArgs e)
        {
            
        }

        public void GetChoiceList()
        {
            // Walks the list items by index and writes each one into the QuestionData entry at the
            // same index; with no items nothing is written, not even the displayed count.
            for (int i = 0; i < ExtendRadioButtonList1.ExtendListItem.Count; i++)
            {
                ExtendRadioButtonList1.GetExtendListItem(i);
                // This is written on every pass with the same source value, so the result is the
                // list's current ExtendDisplayedChoiceNumber whenever at least one item exists.
                QuestionData.DisplayedResponseNumber = ExtendRadioButtonList1.ExtendDisplayedChoiceNumber;
                QuestionData[i].ChoiceCode = ExtendRadioButtonList1.ExtendListItem[i].CheckValue;
                QuestionData[i].ChoiceLabel = ExtendRadioButtonList1.ExtendListItem[i].CheckText;
                // Checked state is stored as the string "1" or "0", the same encoding
                // SetChoiceList reads back from DefaultValue.
                if (ExtendRadioButtonList1.ExtendListItem[i].Checked == true)
                {
                    QuestionData[i].DefaultValue = "1";
                }
                else
                {
                    QuestionData[i].DefaultValue = "0";
                }
                QuestionData[i].PrecisionLabel = ExtendRadioButtonList1.ExtendListItem[i].PrecisionLabel;
                QuestionData[i].DefaultPrecisionValue = ExtendRadioButtonList1.ExtendListItem[i].PrecisionValue;
                QuestionData[i].PrecisionFlag = ExtendRadioButtonList1.ExtendListItem[i].PrecisionVisible;
            }
        }
        /// <summary>
        /// Rebuilds the list from scratch: the existing items are cleared, fixed layout values are
        /// applied, and then one item is appended per QuestionData entry in order. As a result,
        /// list index i lines up with QuestionData[i] for GetChoiceList.
        /// </summary>
        public void SetChoiceList()
        {
            ExtendRadioButtonList1.ExtendListItem.Clear();
            ExtendRadioButtonList1.ExtendHeighItem = 21;
            ExtendRadioButtonList1.ExtendListItem.SizePixelPrecisionLabel = 8;
            ExtendRadioButtonList1.ExtendListItem.SizePixelCheckText = 9;
            ExtendRadioButtonList1.ExtendWidthPrecisionValue = 120;
            ExtendRadioButtonList1.ExtendPrecisionMaxLength = 50;

            // Vertical is the default, and only an explicit Horizontal orientation switches it, so
            // any other orientation value renders vertically.
            ExtendRadioButtonList1.ExtendRepeatDirection = Privetec.Web.Controls.Choices.ExtendRadioButtonList.EnumExtendRepeatDirection.Vertical;
            if (QuestionData.P_OrientationCode == Objects.Projects.Question.EnumExtendRepeatDirection.Horizontal)
            {
                ExtendRadioButtonList1.ExtendRepeatDirection = Privetec.Web.Controls.Choices.ExtendRadioButtonList.EnumExtendRepeatDirection.Horizontal;
            }
            // Likewise radio buttons are the default, and only the checkbox check type changes it.
            ExtendRadioButtonList1.ExtendCheckType = Privetec.Web.Controls.Choices.ExtendRadioButtonList.EnumExtendCheckType.radiobutton;
            if (QuestionData.P_CheckType == Objects.Projects.Question.EnumExtendCheckType.checkbox)
            {
                ExtendRadioButtonList1.ExtendCheckType = Privetec.Web.Controls.Choices.ExtendRadioButtonList.EnumExtendCheckType.checkbox;
            }
            ExtendRadioButtonList1.ExtendDisplayedChoiceNumber = QuestionData.DisplayedResponseNumber;
            for (int i = 0; i < QuestionData.Count; i++)
            {
                Privetec.Web.Controls.Choices.ExtendListItem ItemExtendRadioItem = new Privetec.Web.Controls.Choices.ExtendListItem();

                ItemExtendRadioItem.CheckText = QuestionData[i].ChoiceLabel;
                ItemExtendRadioItem.CheckValue = QuestionData[i].ChoiceCode;
                ItemExtendRadioItem.PrecisionValue = QuestionData[i].DefaultPrecisionValue;
                ItemExtendRadioItem.PrecisionLabel = QuestionData[i].PrecisionLabel;
                ItemExtendRadioItem.PrecisionValueCssClass = "ExtendRadioButtonList_PrecisionValue";
                ItemExtendRadioItem.PrecisionLabelCssClass = "ExtendRadioButtonList_PrecisionLabel";
                ItemExtendRadioItem.CheckCssClass = "ExtendRadioButtonList_Check";
                // Only the exact string "1" checks an item; "0", an empty string or null all leave
                // it unchecked. PrecisionFlagCode follows the same rule for the precision box.
                if (QuestionData[i].DefaultValue == "1")
                {
                    ItemExtendRadioItem.Checked = true;
                }
                else
                {
                    ItemExtendRadioItem.Checked = false;
                }
                if (QuestionData[i].PrecisionFlagCode == "1")
                {
                    ItemExtendRadioItem.PrecisionVisible = true;
                }
                else
                {
                    ItemExtendRadioItem.PrecisionVisible = false;
                }
                // Treatment code "03" links only the choices for which IsLinkedToFEI is true, with
                // FEITYPE=STOP; "04" links every choice with FEITYPE=EFFECT; any other code,
                // including null, gives no link.
                if (QuestionData.AssociatedTreatmentCode == "03")
                {
                    if (QuestionData[i].IsLinkedToFEI())
                    {
                        ItemExtendRadioItem.HaveUrl = true;
                        // Session["SitePath"] must be set, or ToString throws. Example: SitePath
                        // "site", ProjectCode "P1" and label "Head ache" give a URL beginning
                        // /site/Modules/Projects/WebUI/EventSheetManagement.aspx?Nature=AUTO&FEITYPE=STOP&ProjectCode=P1&PatientCode=&EventCode=Head+ache;
                        // only the label goes through UrlEncode.
                        ItemExtendRadioItem.Url = "/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventSheetManagement.aspx?Nature=AUTO&FEITYPE=STOP&ProjectCode=" + QuestionData.ProjectCode + "&PatientCode=&EventCode=" + Server.UrlEncode(QuestionData[i].ChoiceLabel) + "&Mode=New02\" ";
                    }
                    else
                    {
                        ItemExtendRadioItem.HaveUrl = false;
                        ItemExtendRadioItem.Url = "";
                    }
                }

                else if (QuestionData.AssociatedTreatmentCode == "04")
                {
                    ItemExtendRadioItem.HaveUrl = true;
                    // Same URL shape as the "03" case, but with FEITYPE=EFFECT and no
                    // IsLinkedToFEI check.
                    ItemExtendRadioItem.Url = "/" + Session["SitePath"].ToString() + "/Modules/Projects/WebUI/EventSheetManagement.aspx?Nature=AUTO&FEITYPE=EFFECT&ProjectCode=" + QuestionData.ProjectCode + "&PatientCode=&EventCode=" + Server.UrlEncode(QuestionData[i].ChoiceLabel) + "&Mode=New02\" ";
                }
                else
                {
                    ItemExtendRadioItem.HaveUrl = false;
                    ItemExtendRadioItem.Url = "";
                }
                ExtendRadioButtonList1.ExtendListItem.Add(ItemExtendRadioItem);
            }
        }
    }
}
namespace ASP
{
    /// <summary>
    /// Builds the radio-button control's tree. The constructor sets the path and reads the shared
    /// string resource once per process, and FrameworkInitialize attaches that resource before
    /// adding the list.
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_questionnaires_choice_radiobutton_ascx : global::Modules.Projects.Controls.Questionnaires.Modules_Projects_Controls_Questionnaires_Choice_RadioButton
    {
        private static bool __initialized;
        
        private static object __stringResource;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_questionnaires_choice_radiobutton_ascx()
        {
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/Questionnaires/Choice_RadioButton.ascx";
            if ((global::ASP.modules_projects_controls_questionnaires_choice_radiobutton_ascx.__initialized == false))
            {
                global::ASP.modules_projects_controls_questionnaires_choice_radiobutton_ascx.__stringResource = this.ReadStringResource();
                global::ASP.modules_projects_controls_questionnaires_choice_radiobutton_ascx.__initialized = true;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Privetec.Web.Controls.Choices.ExtendRadioButtonList __BuildControlExtendRadioButtonList1()
        {
            global::Privetec.Web.Controls.Choices.ExtendRadioButtonList @__ctrl;
            @__ctrl = new global::Privetec.Web.Controls.Choices.ExtendRadioButtonList();
            this.ExtendRadioButtonList1 = @__ctrl;
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            @__ctrl.ID = "ExtendRadioButtonList1";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(global::ASP.modules_projects_controls_questionnaires_choice_radiobutton_ascx __ctrl)
        {
            global::Privetec.Web.Controls.Choices.ExtendRadioButtonList @__ctrl1 = this.__BuildControlExtendRadioButtonList1();
            global::System.Web.UI.IParserAccessor __parser = ((global::System.Web.UI.IParserAccessor)(__ctrl));
            __parser.AddParsedSubObject(@__ctrl1);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize()
        {
            base.FrameworkInitialize();
            this.SetStringResourcePointer(global::ASP.modules_projects_controls_questionnaires_choice_radiobutton_ascx.__stringResource, 0);
            this.__BuildControlTree(this);
        }
    }
}
