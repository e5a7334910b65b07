/*
 * Builds the checkbox choice control found under FormulaireExceptional, and also holds the
 * text-box choice control. When the ASP class initializes, it creates one ExtendCheckBoxList,
 * stores it in the inherited ExtendCheckBoxList1 field, applies the page skin and adds it as the
 * control's only child, so the base class's SetChoiceList and GetChoiceList find it ready. The
 * text-box control keeps one FormDataDetail in ViewState. Its SetChoiceList turns the details into
 * ExtendTextBox items sized by response type, and its GetChoiceList copies the entered text and
 * precision back into the same details. Both controls disable input when the session's form header
 * is Nulle or its project is not Open.
 */
#pragma warning disable 1591

using System;
using Objects.Projects;
using Privetec.Web.Controls.Choices;

namespace ASP {
    
    
    /// <summary>
    /// modules_projects_controls_formulaireexceptional_choice_checkbox_ascx
    /// </summary>
    [global::System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()]
    public class modules_projects_controls_formulaireexceptional_choice_checkbox_ascx : global::Modules.Projects.Controls.FormulaireExceptional.Modules_Projects_Controls_FormulaireExceptional_Choice_CheckBox {
        
        #line default
        #line hidden
        /// <summary>
        /// Static, so every instance in the application domain shares it; the constructor sets it
        /// to true the first time any instance is built, and nothing shown resets it.
        /// </summary>
        private static bool @__initialized;
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public modules_projects_controls_formulaireexceptional_choice_checkbox_ascx() {
            // Set before anything else runs. The base class's HeaderSessionKey looks for
            // "/FormulaireExceptional/" in this path, so this control reads the
            // FormDataHeaderExceptional session entry.
            this.AppRelativeVirtualPath = "~/Modules/Projects/Controls/FormulaireExceptional/Choice_CheckBox.ascx";
            if ((global::ASP.modules_projects_controls_formulaireexceptional_choice_checkbox_ascx.@__initialized == false)) {
                global::ASP.modules_projects_controls_formulaireexceptional_choice_checkbox_ascx.@__initialized = true;
            }
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private global::Privetec.Web.Controls.Choices.ExtendCheckBoxList __BuildControlExtendCheckBoxList1() {
            global::Privetec.Web.Controls.Choices.ExtendCheckBoxList @__ctrl;
            #line 1 "..\..\..\..\Modules\Projects\Controls\FormulaireExceptional\Choice_CheckBox.ascx"
            @__ctrl = new global::Privetec.Web.Controls.Choices.ExtendCheckBoxList();
            #line default
            #line hidden
            // The field the base class uses is assigned right after creation, so GetChoiceList and
            // SetChoiceList work on this exact list instance.
            this.ExtendCheckBoxList1 = @__ctrl;
            #line 1 "..\..\..\..\Modules\Projects\Controls\FormulaireExceptional\Choice_CheckBox.ascx"
            // Applies the page's style sheet theme skin, if one exists, before the ID is set and
            // before the list joins the control tree.
            @__ctrl.ApplyStyleSheetSkin(this.Page);
            #line default
            #line hidden
            @__ctrl.ID = "ExtendCheckBoxList1";
            return @__ctrl;
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private void __BuildControlTree(global::ASP.modules_projects_controls_formulaireexceptional_choice_checkbox_ascx __ctrl) {
            global::Privetec.Web.Controls.Choices.ExtendCheckBoxList @__ctrl1 = this.__BuildControlExtendCheckBoxList1();
            #line 1 "..\..\..\..\Modules\Projects\Controls\FormulaireExceptional\Choice_CheckBox.ascx"
            // Going through the parser interface appends the list to this control's Controls
            // collection as its single child.
            global::System.Web.UI.IParserAccessor @__parser = ((global::System.Web.UI.IParserAccessor)(__ctrl));
            #line default
            #line hidden
            @__parser.AddParsedSubObject(@__ctrl1);
        }
        
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        protected override void FrameworkInitialize() {
            base.FrameworkInitialize();
            // Runs after the base initialization so the child list exists once the tree is set up;
            // any code that reads ExtendCheckBoxList1 before this call sees null.
            this.__BuildControlTree(this);
        }
    }
}
namespace Modules.Projects.Controls.FormulaireExceptional{
/// <summary>
/// Text-box variant of the choice controls: one ExtendTextBox shows one text field per detail, each
/// with an optional precision field.
/// </summary>
public class Modules_Projects_Controls_FormulaireExceptional_Choice_TextBox : System.Web.UI.UserControl
{
        /// <summary>Form in use: the same control answers the scheduled call's form (Formulaire/).</summary>
        protected string HeaderSessionKey { get { return AppRelativeVirtualPath.Contains("/FormulaireExceptional/") ? "FormDataHeaderExceptional" : "FormDataHeader"; } }
        protected ExtendTextBox ExtendTextBox1;
        /// <summary>
        /// Casts the request's profile to the typed profile; SetChoiceList reads its Culture to
        /// choose French or English.
        /// </summary>
        protected ProfileCommon Profile { get { return (ProfileCommon)Context.Profile; } }

#region "property"

	
        /// <summary>
        /// Kept in ViewState so the detail set survives postbacks, which means the stored value
        /// must be serializable for ViewState to save it.
        /// </summary>
        public Objects.Projects.FormDataDetail QuestionData
        {
            set
            {
                ViewState["FormDataDetail"] = value;

            }
            get
            {
                if (ViewState["FormDataDetail"] != null)
                    return (Objects.Projects.FormDataDetail)ViewState["FormDataDetail"];
                else
                {
                    // The getter never returns null: on the first read it stores an empty
                    // FormDataDetail, so later edits made through the indexer also land in
                    // ViewState.
                    ViewState["FormDataDetail"] = new Objects.Projects.FormDataDetail();
                    return (Objects.Projects.FormDataDetail)ViewState["FormDataDetail"];
                }
            }
        }

        #endregion
# region "event"
        protected void Page_Load(object sender, EventArgs e)
        {

        }

        #endregion
/// <summary>
/// Copies each text item's entered value back into the detail at the same index, setting the
/// default and the current value to match. The loop is bounded by the control's item count, so
/// QuestionData must hold at least that many details; SetChoiceList builds one item per detail,
/// which keeps the two counts equal.
/// </summary>
public void GetChoiceList()
{
    for (int i = 0; (i < this.ExtendTextBox1.ExtendListItem.Count); i++)
    {
        // Called for index i before that item's Text and PrecisionValue are read.
        this.ExtendTextBox1.GetExtendListItem(i);

        QuestionData[i].DefaultValue = this.ExtendTextBox1.ExtendListItem[i].Text;
        QuestionData[i].ChoiceValue = QuestionData[i].DefaultValue;
        QuestionData[i].DefaultPrecisionValue = this.ExtendTextBox1.ExtendListItem[i].PrecisionValue;
        QuestionData[i].PrecisionValue = this.ExtendTextBox1.ExtendListItem[i].PrecisionValue;
    }
}

public void SetChoiceList()
{
     // Reinitialize

    this.ExtendTextBox1.ExtendListItem.Clear();
    // Fixed sizes for every question: the precision field is 120 wide and holds up to 50
    // characters, and the answer holds up to 100.
    this.ExtendTextBox1.ExtendWidthPrecisionValue = 120;
    this.ExtendTextBox1.ExtendEnabled = true;
    this.ExtendTextBox1.ExtendPrecisionMaxLength = 50;
    this.ExtendTextBox1.ExtendMaxLength = 100;
    

    // Only the exact string "FR" selects French; any other culture, including null, falls through
    // to English.
    if (Profile.Culture == "FR")
    {  this.ExtendTextBox1.Culture = ExtendTextBox.EnumCulture.FR; }
    else
    {  this.ExtendTextBox1.Culture = ExtendTextBox.EnumCulture.EN;}



    // Picks field size and input kind from the question's data type; for example, Numeric gives a
    // 150 by 20 field typed Numerique. Any other type keeps whatever earlier calls or the
    // control's defaults set.
    switch (QuestionData.P_ResponseDataType)
    {
        case Question.ResponseDataType.String:
            this.ExtendTextBox1.ExtendTextHeight = 20;
            this.ExtendTextBox1.ExtendTextWidth = 100;
            this.ExtendTextBox1.ResponseDataType = ExtendTextBox.EnumResponseDataType.TextCourt;
            break;
        case Question.ResponseDataType.Numeric:
            this.ExtendTextBox1.ExtendTextHeight = 20;
            this.ExtendTextBox1.ExtendTextWidth = 150;
            this.ExtendTextBox1.ResponseDataType = ExtendTextBox.EnumResponseDataType.Numerique;
            break;
        case Question.ResponseDataType.TextArea:
            this.ExtendTextBox1.ExtendTextHeight = 50;
            this.ExtendTextBox1.ExtendTextWidth = 250;
            this.ExtendTextBox1.ResponseDataType = ExtendTextBox.EnumResponseDataType.TextLong;
            break;
    }

    // One item per detail, in detail order, so item i maps back to QuestionData[i] in
    // GetChoiceList.
    for (int i = 0; i < QuestionData.Count; i++)
    {
        ExtendListItem _ExtendListItem = new ExtendListItem();
        _ExtendListItem.CheckText = QuestionData[i].ChoiceLabel;
        _ExtendListItem.CheckValue = QuestionData[i].ChoiceCode;
        _ExtendListItem.Text = QuestionData[i].DefaultValue;
        _ExtendListItem.PrecisionValue = QuestionData[i].PrecisionValue;
        _ExtendListItem.PrecisionLabel = QuestionData[i].PrecisionLabel;
        _ExtendListItem.PrecisionValueCssClass = "ExtendTextBox_PrecisionValue"  ;
        _ExtendListItem.PrecisionLabelCssClass = "ExtendTextBox_PrecisionLabel"  ;
        _ExtendListItem.TxtCssClass = "ExtendTextBox_TextResponse";

        // Only the flag code "1" shows the precision field; any other code, including null, hides
        // it.
        if (QuestionData[i].PrecisionFlagCode == "1")
        {
            _ExtendListItem.PrecisionVisible = true;
        }
        else
        {
            _ExtendListItem.PrecisionVisible = false;
        }

        this.ExtendTextBox1.ExtendListItem.Add(_ExtendListItem);
    }
    // Requires a FormDataHeader under the session key; if the entry is missing, the cast yields
    // null and the property read throws. Input stays enabled only when the header is not Nulle and
    // the project is Open.
    if (((Objects.Projects.FormDataHeader)Session[HeaderSessionKey]).FormDataHeaderType == Objects.Projects.FormDataHeader.EnumDataHeaderType.Nulle || ((Objects.Projects.FormDataHeader)Session[HeaderSessionKey]).ProjectStatusCode != Objects.Projects.FormDataHeader.EnumProjectStatus.Open)
    { this.ExtendTextBox1.Enabled = false; }
    else
    { this.ExtendTextBox1.Enabled = true; }
}
}
}
