/*
 * Renders a text box, an image button and a hidden calendar as one date-entry control that uses
 * Anthem callbacks. The selected date and every display setting are kept in view state.
 * CreateChildControls configures and adds the three children, and Render wraps them in table
 * markup together with a positioned div and iframe. Clicking the button toggles the calendar and
 * sends client script that shows or hides the div. Picking a day, or typing a date that differs
 * from the stored one, updates DateValue and raises SelectionChanged.
 */
using System;
using System.ComponentModel;
using System.Web;
using System.Web.UI;
using System.Web.UI.WebControls;
using AnthemExtensions;
using System.Drawing;

namespace Privetec.Web.Controls
{
    #region Global Declarations
    // Validators read the TextValue property, so they check the raw text in the box rather than
    // the parsed DateValue.
    [
    ToolboxData("<{0}:DatePicker runat=server></{0}:DatePicker>"),
    DefaultProperty("Text"),    
    ValidationProperty("TextValue"),
    DefaultEvent("SelectionChanged")
    ]
    #endregion	
	public class DatePicker : WebControl, INamingContainer
	{	
        #region Private Members

        /// <summary>
        /// The children are created along with the control, so they exist before
        /// CreateChildControls configures them and adds them to Controls. Setters such as
        /// CausesValidation can therefore touch them at any time.
        /// </summary>
        public Anthem.TextBox txtDate = new Anthem.TextBox();

        /// <summary>
        /// Starts out hidden. btnDate_Click and calDate_SelectionChanged switch it on and off, and
        /// Render always writes it inside the absolutely positioned div.
        /// </summary>
        public AnthemExtensions.Calendar calDate = new AnthemExtensions.Calendar();

        /// <summary>
        /// Its ImageUrl swaps between ExpandButtonURL and CollapseButtonURL to show whether the
        /// calendar is open.
        /// </summary>
        public Anthem.ImageButton btnDate = new Anthem.ImageButton();

        /// <summary>
        /// The shown code never configures this panel or adds it to Controls.
        /// </summary>
        public Anthem.Panel pnlCalendar = new Anthem.Panel();


        #endregion

        #region Enums Members

        /// <summary>
        /// Each member name, converted with ToString(), becomes the view state key. For example,
        /// CalendarPosition is stored under the key "CalendarPosition".
        /// </summary>
        private enum ViewStateConstants { ValidationGroup = 0, RegularExpression, ErrorMessage, RegExText, CalendarPosition, FormatString, ExpandLabel, CollapseLabel, ApplyDefaultStyle, CausesValidation, CalendarImgPrevURL, CalendarImgNextURL }
        /// <summary>
        /// Only the first four members have their own values, 0 to 3. Every other name is an alias
        /// for one of them: Bottom_Left equals DisplayBelow and RightDown equals DisplayRight. The
        /// four-case switch in Render therefore covers every named member.
        /// </summary>
        public enum CalendarDisplay { DisplayOver, DisplayLeft, DisplayRight, DisplayBelow, Down = DisplayBelow, Bottom_Left = DisplayBelow, Bottom = DisplayBelow, Under = DisplayBelow, RightDown = DisplayRight, layBottom = DisplayBelow, Left = DisplayLeft, Up = DisplayOver }

        #endregion

        #region Constructors

        /// <summary>
        /// All setup happens in the field initializers and in CreateChildControls.
        /// </summary>
        public DatePicker() { }

        #endregion

        #region Public Properties
        /// <summary>
        /// Selects which of the four layouts in Render's switch is used.
        /// </summary>
        [ Localizable(true), Category("Behaviour")]
        
        public CalendarDisplay CalendarPosition
        {
            // Reading the property is enough to write the default into view state, so DisplayRight
            // is stored from then on.
            get
            {
                // Used to persist the value between round trips.
                if (ViewState[ViewStateConstants.CalendarPosition.ToString()] == null)
                {
                    ViewState[ViewStateConstants.CalendarPosition.ToString()] = CalendarDisplay.DisplayRight;
                }
                return (CalendarDisplay)ViewState[ViewStateConstants.CalendarPosition.ToString()];
            }
            set
            {
                ViewState[ViewStateConstants.CalendarPosition.ToString()] = value;
            }
        }

        /// <summary>
        /// Read-only text of the box, exposed so that validation can work on it.
        /// </summary>
        public string TextValue
        {
            get
            {
                // The text box joins the tree first (here and where DateValue sets it), so its text
                // is kept in its view state and read back even when the box is not posted (disabled).
                EnsureChildControls();
                return txtDate.Text;
            }
        }

        /// <summary>
        /// Gets or sets the date value to use.
        /// </summary>
        [ Bindable(true, BindingDirection.TwoWay), Localizable(true), Category("Behaviour")]
        public DateTime DateValue
        {
            // The cast to DateTime only runs when the entry is not null, because || stops at the
            // first true test. A missing entry is stored as DateTime.MinValue, which is this
            // control's marker for "no date".
            get
            {
                // If the view state variable "DateValue" is null or blank, we passed back the .NET minimum value.
                if ((ViewState["DateValue"] == null) || ((DateTime)ViewState["DateValue"] == DateTime.MinValue))
                {
                    ViewState["DateValue"] = DateTime.MinValue;
                }

                // Otherwise, pass back the value that we have set in the Set accessor of this DateValue property.
                return (DateTime)ViewState["DateValue"];
            }
            // The text box and view state are updated together, so Render and txtDate_TextChanged
            // find matching values. EnsureChildControls runs first so that the text assigned here
            // is not overwritten when the children are set up later.
            set
            {
                EnsureChildControls();
                // Set our underlying TextBox value to our date value.
                if (value == DateTime.MinValue)
                {
                    // A MinValue date shows as an empty box rather than the year-one date.
                    txtDate.Text = "";
                    ViewState["DateValue"] = DateTime.MinValue;
                }
                else
                {
                    // The short date format depends on the current culture. txtDate_TextChanged
                    // compares against this same format to tell whether the user changed anything.
                    txtDate.Text = value.ToShortDateString();
                    ViewState["DateValue"] = value;
                }
                                
            }
        }

        /// <summary>
        /// Stored in view state only. The shown code does not pass it on to any child.
        /// </summary>
        [Category("Behavior")]
        [Themeable(false)]
        [DefaultValue("")]
        public virtual string ValidationGroup
        {
            get
            {
                // Used to persist the value between round trips.
                if (ViewState[ViewStateConstants.ValidationGroup.ToString()] == null)
                {
                    // Returns an empty string when nothing has been set, without writing a default
                    // into view state.
                    return (string.Empty);
                }
                else
                {
                    return ((string)ViewState[ViewStateConstants.ValidationGroup.ToString()]);
                }
            }
            set
            {
                // Used to persist the value between round trips.
                ViewState[ViewStateConstants.ValidationGroup.ToString()] = value;
            }
        }

        /// <summary>
        /// Gets or sets the url of the expansion button
        /// </summary>
        [ Bindable(true), Localizable(true), Category("Appearance"), DefaultValue("")]
        
        public string ExpandButtonURL
        {
            // The image shown on btnDate while the calendar is closed. It is applied in
            // CreateChildControls and whenever the calendar collapses. An empty string is returned
            // when the value is unset.
            get
            {
                // Used to persist the value between round trips.
                string expandButtonLabel = (string)ViewState[ViewStateConstants.ExpandLabel.ToString()];
                return ((expandButtonLabel == null) ? "" : expandButtonLabel);
            }
            set
            {
                // Used to persist the value between round trips.
                ViewState[ViewStateConstants.ExpandLabel.ToString()] = value;
            }
        }

        /// <summary>
        /// Gets or sets the url of the contraction button
        /// </summary>
        [ Bindable(true), Localizable(true), Category("Appearance"), DefaultValue("")]
      
        public string CollapseButtonURL
        {
            // The image shown on btnDate while the calendar is open. btnDate_Click applies it when
            // it expands the calendar.
            get
            {
                // Used to persist the value between round trips.
                string collapseButtonLabel = (string)ViewState[ViewStateConstants.CollapseLabel.ToString()];
                return ((collapseButtonLabel == null) ? "" : collapseButtonLabel);
            }
            set
            {
                // Used to persist the value between round trips.
                ViewState[ViewStateConstants.CollapseLabel.ToString()] = value;
            }
        }

        /// <summary>
        /// Gets or sets the url of the next button calendar
        /// </summary>
        [ Bindable(true), Localizable(true), Category("Appearance"), DefaultValue("")]
        
        public string CalendarImgNextURL
        {
            // Inserted as the src of an img tag that becomes the calendar's next-month link text.
            // This happens only when ApplyDefaultStyle is true.
            get
            {
                // Used to persist the value between round trips.
                string NextButton = (string)ViewState[ViewStateConstants.CalendarImgNextURL.ToString()];
                return ((NextButton == null) ? "" : NextButton);
            }
            set
            {
                // Used to persist the value between round trips.
                ViewState[ViewStateConstants.CalendarImgNextURL.ToString()] = value;
            }
        }

        /// <summary>
        /// Gets or sets the url of the previous button calendar
        /// </summary>
        [ Bindable(true), Localizable(true), Category("Appearance"), DefaultValue("")]
        
        public string CalendarImgPrevURL
        {
            // Used like CalendarImgNextURL, but for the previous-month link.
            get
            {
                // Used to persist the value between round trips.
                string PrevButton = (string)ViewState[ViewStateConstants.CalendarImgPrevURL.ToString()];
                return ((PrevButton == null) ? "" : PrevButton);
            }
            set
            {
                // Used to persist the value between round trips.
                ViewState[ViewStateConstants.CalendarImgPrevURL.ToString()] = value;
            }
        }

        /// <summary>
        /// Gets or sets whether to apply the default style (true or false)
        /// </summary>
        [ Localizable(true), Category("Appearance"), DefaultValue(true)]
    
        public bool ApplyDefaultStyle
        {
            // The default of true is written into view state on first read. When this is false,
            // CreateChildControls leaves the calendar's colors, fonts, size and month-link images
            // at the calendar's own settings.
            get
            {
                // Used to persist the value between round trips.
                if (ViewState[ViewStateConstants.ApplyDefaultStyle.ToString()] == null)
                {
                    ViewState[ViewStateConstants.ApplyDefaultStyle.ToString()] = true;
                }
                return (bool)ViewState[ViewStateConstants.ApplyDefaultStyle.ToString()];
            }
            set
            {
                // Used to persist the value between round trips.
                ViewState[ViewStateConstants.ApplyDefaultStyle.ToString()] = value;
            }
        }
        

        /// <summary>
        /// Gets or sets whether the validation method will cause other validation controls on your form in the same validation group.
        /// </summary>
        [ Localizable(false), Category("Appearance"), DefaultValue(false)]
		
        public bool CausesValidation
        {
            // The default of false is written into view state on first read, like
            // ApplyDefaultStyle.
            get
            {
                // Used to persist the value between round trips.
                if (ViewState[ViewStateConstants.CausesValidation.ToString()] == null)
                {
                    ViewState[ViewStateConstants.CausesValidation.ToString()] = false;
                }
                return (bool)ViewState[ViewStateConstants.CausesValidation.ToString()];
            }
            // The setter forwards the value to btnDate straight away. CreateChildControls copies
            // the stored value again when the children are built, so both orders of setup end up
            // the same.
            set
            {
                // Used to persist the value between round trips.
                ViewState[ViewStateConstants.CausesValidation.ToString()] = value;
                
                //set the underlying validation property of the imagebutton
                btnDate.CausesValidation = value;
            }
        }

        /// <summary>
        /// These style properties are plain strings and ints in view state, each with its own
        /// fallback. They are only read in CreateChildControls when ApplyDefaultStyle is true, and
        /// each color string is handed to Color.FromName there.
        /// </summary>
        [Category("Style"), DefaultValue("")]
        [Localizable(true)]
        [Bindable(true)]
        public string BackColor
        {
            get
            {
                string _backColor = (string)ViewState["BackColor"];
                return (_backColor == null ? "#FFFFFF" : _backColor);
            }
            set
            {
                ViewState["BackColor"] = value;
            }
        }

        /// <summary>
        /// Falls back to "#AAAAAA" when unset and becomes the calendar's BorderColor.
        /// </summary>
        [Category("Style"), DefaultValue("")]
        [Localizable(true)]
        [Bindable(true)]
        public string BorderColor
        {
            get
            {
                string _borderColor = (string)ViewState["BorderColor"];
                return (_borderColor == null ? "#AAAAAA" : _borderColor);
            }
            set
            {
                ViewState["BorderColor"] = value;
            }
        }

        /// <summary>
        /// Falls back to "Verdana". It applies to the calendar only, because the text box font is
        /// fixed in CreateChildControls.
        /// </summary>
        [Category("Style"), DefaultValue("")]
        [Localizable(true)]
        [Bindable(true)]
        public string FontName
        {
            get
            {
                string _fontName = (string)ViewState["FontName"];
                return (_fontName == null ? "Verdana" : _fontName);
            }
            set
            {
                ViewState["FontName"] = value;
            }
        }

        /// <summary>
        /// Both a missing entry and a stored 0 fall back to 10. A size of 0 therefore cannot be
        /// set, and setting 0 restores the default. CreateChildControls turns the value into
        /// pixels, so 12 becomes "12px".
        /// </summary>
        [Category("Style"), DefaultValue("")]
        [Localizable(true)]
        [Bindable(true)]
        public int FontSize
        {
            get
            {
                int _fontSize = ViewState["FontSize"] == null ? 0 : (int)ViewState["FontSize"];
                return (_fontSize == 0 ? 10 : _fontSize);
            }
            set
            {
                ViewState["FontSize"] = value;
            }
        }

        [Category("Style"), DefaultValue("")]
        [Localizable(true)]
        [Bindable(true)]
        public string ForeColor
        {
            get
            {
                string _foreColor = (string)ViewState["ForeColor"];
                return (_foreColor == null ? "#000000" : _foreColor);
            }
            set
            {
                ViewState["ForeColor"] = value;
            }
        }

        /// <summary>
        /// The background color of the row of day names, falling back to "#90d7f5".
        /// </summary>
        [Category("Style"), DefaultValue("")]
        [Localizable(true)]
        [Bindable(true)]
        public string DayHeaderStyleBackColor
        {
            get
            {
                string _backColor = (string)ViewState["DayHeaderStyleBackColor"];
                return (_backColor == null ? "#90d7f5" : _backColor);
            }
            set
            {
                ViewState["DayHeaderStyleBackColor"] = value;
            }
        }

        /// <summary>
        /// Like FontSize, but 0 or unset gives 9, which becomes "9px" for the day-name row.
        /// </summary>
        [Category("Style"), DefaultValue("")]
        [Localizable(true)]
        [Bindable(true)]
        public int DayHeaderStyleFontSize
        {
            get
            {
                int _fontSize = ViewState["DayHeaderStyleFontSize"] == null ? 0 : (int)ViewState["DayHeaderStyleFontSize"];
                return (_fontSize == 0 ? 9 : _fontSize);

            }
            set
            {
                ViewState["DayHeaderStyleFontSize"] = value;
            }
        }

        /// <summary>
        /// The background color of the month title bar, falling back to "#38ABE8".
        /// </summary>
        [Category("Style"), DefaultValue("")]
        [Localizable(true)]
        [Bindable(true)]
        public string TitleStyleBackColor
        {
            get
            {
                string _titilebackColor = (string)ViewState["TitleStyleBackColor"];
                return (_titilebackColor == null ? "#38ABE8" : _titilebackColor);
            }
            set
            {
                ViewState["TitleStyleBackColor"] = value;
            }
        }

        /// <summary>
        /// The text color of the month title bar, falling back to "#FFFFFF".
        /// </summary>
        [Category("Style"), DefaultValue("")]
        [Localizable(true)]
        [Bindable(true)]
        public string TitleStyleForeColor
        {
            get
            {
                string _titleforeColor = (string)ViewState["TitleStyleForeColor"];
                return (_titleforeColor == null ? "#FFFFFF" : _titleforeColor);
            }
            set
            {
                ViewState["TitleStyleForeColor"] = value;
            }
        }

        /// <summary>
        /// The background color of weekend cells, falling back to "#ADD6EB".
        /// </summary>
        [Category("Style"), DefaultValue("")]
        [Localizable(true)]
        [Bindable(true)]
        public string WeekendDayStyleBackColor
        {
            get
            {
                string _backColor = (string)ViewState["WeekendDayStyleBackColor"];
                return (_backColor == null ? "#ADD6EB" : _backColor);
            }
            set
            {
                ViewState["WeekendDayStyleBackColor"] = value;
            }
        }

        /// <summary>
        /// The background color of today's cell, falling back to "#38ABE8".
        /// </summary>
        [Category("Style"), DefaultValue("")]
        [Localizable(true)]
        [Bindable(true)]
        public string TodayDayStyleBackColor
        {
            get
            {
                string _todaybackColor = (string)ViewState["TodayDayStyleBackColor"];
                return (_todaybackColor == null ? "#38ABE8" : _todaybackColor);
            }
            set
            {
                ViewState["TodayDayStyleBackColor"] = value;
            }
        }

        #endregion
        

        #region "Events"
        /// <summary>
        /// The delegate list behind SelectionChanged. It is only changed through the add and remove
        /// accessors below and is read in OnSelectionChanged.
        /// </summary>
        private CommandEventHandler __onpagechanged;
        /// <summary>
        /// Raised after the user picks a day in the calendar, or after typed text parses to a date
        /// that differs from the stored one. The CommandName tells the two sources apart.
        /// </summary>
        public event CommandEventHandler SelectionChanged
        {
            // Builds a new combined delegate and swaps it in with CompareExchange. If another
            // thread replaced the field between the read and the swap, the loop retries with the
            // newer value, so no subscription is lost.
            add
            {
                CommandEventHandler onpagechanged;
                CommandEventHandler value2 = __onpagechanged;
                do
                {
                    // On a retry, value2 holds whatever CompareExchange found in the field, which
                    // becomes the new base for the combination.
                    onpagechanged = value2;
                    CommandEventHandler value3 = (CommandEventHandler)System.Delegate.Combine(onpagechanged, value);
                    // CompareExchange returns the value that was in the field. The swap happened
                    // only when that value is the same object as onpagechanged.
                    value2 = System.Threading.Interlocked.CompareExchange<CommandEventHandler>(ref __onpagechanged, value3, onpagechanged);
                }
                while ((object)value2 != (object)onpagechanged);
            }
            // Works the same way as add, but uses Delegate.Remove. Removing a handler that was
            // never added leaves the list unchanged.
            remove
            {
                CommandEventHandler onpagechanged;
                CommandEventHandler value2 = __onpagechanged;
                do
                {
                    onpagechanged = value2;
                    CommandEventHandler value3 = (CommandEventHandler)System.Delegate.Remove(onpagechanged, value);
                    value2 = System.Threading.Interlocked.CompareExchange<CommandEventHandler>(ref __onpagechanged, value3, onpagechanged);
                }
                while ((object)value2 != (object)onpagechanged);
            }
        }

        /// <summary>
        /// Invokes all subscribers with the sender and arguments it is given. When nobody has
        /// subscribed, it does nothing.
        /// </summary>
        protected virtual void OnSelectionChanged(object sender, CommandEventArgs e)
        {
            // The field is read twice here. The shown code takes no local copy between the check
            // and the call.
            if (__onpagechanged != null)
                __onpagechanged(sender, e);
        }
        #endregion	

        #region "Control Events" 

        /// <summary>
        /// Toggles the calendar: what happens depends entirely on whether calDate is visible at the
        /// moment of the click.
        /// </summary>
        protected void btnDate_Click(object sender, ImageClickEventArgs e)
        {
            // Opening: the text box is locked while the calendar is shown, and the button switches
            // to the collapse image.
            if (calDate.Visible == false)
            {
                // Making the calendar visible on the server only affects the markup. The client
                // still needs the positionDiv script below to make the surrounding div visible.
                calDate.Visible = true;
              
                //make the original client-serverside textbox disabled
                txtDate.Enabled = false;

                // CollapseButtonURL is read again on each click, so a change made between requests
                // takes effect at the next toggle.
                btnDate.ImageUrl = CollapseButtonURL;

                //if a value is entered in the datetimebox, set the 
                //calendars display to that value hence correspondingly
                //set the value of the serverside original textbox
                if (DateValue != DateTime.MinValue)
                {
                    // Opens the calendar on the stored date when there is one. For example, a
                    // stored date of 15 March shows March with the 15th selected.
                    calDate.SelectedDate = DateValue;
                 
                    //make the calendar show the entered date value
                    calDate.VisibleDate = DateValue;
                }
                else
                {
                    // Without a stored date, today is selected and shown. Its text is written into
                    // the box, but DateValue stays MinValue until a day is actually picked.
                    calDate.SelectedDate = DateTime.Now;
                  
                    //make the calendar show the current date value
                    calDate.VisibleDate = DateTime.Now;

                    //bind its value to the original textbox
                    txtDate.Text = DateTime.Now.ToShortDateString();
                }

                //show the floating frame and calendar
                Anthem.Manager.AddScriptForClientSideEval("positionDiv('" + this.ClientID + "_result_div', '" + this.ClientID + "_frameid');");
            }
            else
            {
                //collapse the calendar
                calDate.Visible = false;

                //enable back the original client-serverside textbox
                txtDate.Enabled = true;

                //change back the button image
                btnDate.ImageUrl = ExpandButtonURL;

                //hide back the floating frame and calendar
                Anthem.Manager.AddScriptForClientSideEval("HiddenDiv('" + this.ClientID + "_result_div', '" + this.ClientID + "_frameid');");
            }
        }

        /// <summary>
        /// Runs when a day in the calendar is clicked. It closes the calendar, restores the text
        /// box and button, stores the date, and then raises SelectionChanged.
        /// </summary>
        protected void calDate_SelectionChanged(object sender, EventArgs e)
        {
            //collapse the calendar
            calDate.Visible = false;
            //make it back visible
            txtDate.Visible = true;

            //change back the button image
            btnDate.ImageUrl = ExpandButtonURL;

            //enable back the original client-serverside textbox
            txtDate.Enabled = true;
            
            //hide back the floating frame and calendar
            Anthem.Manager.AddScriptForClientSideEval("HiddenDiv('" + this.ClientID + "_result_div', '" + this.ClientID + "_frameid');");

            //set our date value to our calendar's selected date
            this.DateValue = calDate.SelectedDate;
                     
            // The CommandName marks the calendar as the source, and the original EventArgs travels
            // along as the CommandArgument. The sender passed on is the calendar itself.
            CommandEventArgs myArg = new CommandEventArgs("calDate_SelectionChanged", e);
            OnSelectionChanged(sender, myArg);                

        }

        /// <summary>
        /// Runs when an Anthem callback posts changed text. It parses the text, and only raises
        /// SelectionChanged when the parsed date differs from the stored one in short-date form.
        /// </summary>
        protected void txtDate_TextChanged(object sender, EventArgs e)
        {
            // A parse failure, or an exception from any SelectionChanged handler called inside
            // this block, lands in the catch below.
            try
            {
                //set our date value to our text boxes date value.
                if (this.DateValue.ToShortDateString() != txtDate.Text)
                {
                    // Convert.ToDateTime parses the text with the current culture. Empty text
                    // throws a FormatException here. It does not reach this point as MinValue,
                    // because MinValue's short-date text never equals "".
                    this.DateValue = Convert.ToDateTime(txtDate.Text);
                    CommandEventArgs myArg = new CommandEventArgs("txtDate_TextChanged", e);
                    OnSelectionChanged(sender, myArg);                
                }

            }
            catch
            {
                // Invalid text such as "31/31/2020" resets the date to MinValue, which also
                // empties the box. No event is raised in this case.
                this.DateValue = DateTime.MinValue;
            }
        }

        #endregion

        #region "Render/Create Controls"

        /// <summary>
        /// Configures the fields created with the control and adds them as children in the order
        /// text box, button, calendar. DateValue and TextValue call this through
        /// EnsureChildControls, so it can run before the usual point in the page life cycle.
        /// </summary>
        protected override void CreateChildControls()
        {
            #region "btnDate"
            //set the url of the imagebutton for expanding calendar
            btnDate.ImageUrl = ExpandButtonURL;
            // Copies the value already held in view state, for the case where CausesValidation was
            // set before the button existed.
            btnDate.CausesValidation = CausesValidation;
            // AutoUpdateAfterCallBack makes Anthem send each child's new markup back after a
            // callback, so changes to ImageUrl, Visible or Enabled reach the browser.
            btnDate.AutoUpdateAfterCallBack = true;
            #endregion
            #region "txtDate"
            // The fixed IDs combine with this control's naming container to give unique client
            // IDs, so several pickers can sit on one page.
            txtDate.ID = "txtDate";
            txtDate.Font.Name = "Verdana";
            // The text box always uses Verdana at 9px, whatever FontName and FontSize are set to.
            txtDate.Font.Size = System.Web.UI.WebControls.FontUnit.Parse("9px");
            txtDate.Width = new Unit(130, UnitType.Pixel);
            // Cancels any keypress whose code lies outside 47 to 57. In ASCII those codes are the
            // slash and the digits 0 to 9. The check relies on window.event being available in the
            // browser.
            txtDate.Attributes.Add("onkeypress", "if(window.event.keyCode != 47 &&" +
                    "window.event.keyCode != 48 && window.event.keyCode != 49  " +                    
                    "&& window.event.keyCode != 50 && window.event.keyCode != 51 &&" +
                    " window.event.keyCode != 52 && window.event.keyCode != 53" +
                    " && window.event.keyCode != 54 && window.event.keyCode != 55" +
                    " && window.event.keyCode != 56 && window.event.keyCode != 57" +
                    ") {return false;}");
                    //set the ajax property to true
            txtDate.AutoUpdateAfterCallBack = true;
            // Every text change starts a callback, which then runs txtDate_TextChanged on the
            // server.
            txtDate.AutoCallBack = true;
            // Keeps the box disabled while a callback is in progress, so the text cannot change
            // again before the server replies.
            txtDate.EnabledDuringCallBack = false;            
            //attch event handler
            txtDate.TextChanged += new EventHandler(txtDate_TextChanged);
            #endregion
            #region "calDate"
            // The calendar is refreshed after callbacks too, which lets btnDate_Click show and
            // hide it without a full postback.
            calDate.AutoUpdateAfterCallBack = true;
            calDate.EnabledDuringCallBack = false;
            //set the calendar id
            calDate.ID = "calDate";
            //hide the calendar
            calDate.Visible = false;            
           
            #endregion
            #region "Default styles"
            // Each value comes from the style properties above, which fall back to built-in colors
            // and sizes when unset.
            if (ApplyDefaultStyle)
            {
                
                // The color strings go to Color.FromName unchanged, in whatever form the style
                // properties hold them, such as "#FFFFFF".
                calDate.BackColor = Color.FromName(BackColor);
                calDate.BorderColor = Color.FromName(BorderColor);
                calDate.CellPadding = 2;
                calDate.DayNameFormat = System.Web.UI.WebControls.DayNameFormat.FirstTwoLetters;
                calDate.Font.Name = FontName;
                // A FontSize of 10 builds "10px", which FontUnit.Parse reads as a pixel size.
                calDate.Font.Size = System.Web.UI.WebControls.FontUnit.Parse(FontSize.ToString() + "px");
                calDate.ForeColor = Color.FromName(ForeColor);
                // The calendar takes this control's own Height and Width. When those are unset,
                // the calendar is unset as well.
                calDate.Height = this.Height;
                calDate.Width = this.Width;
                calDate.DayHeaderStyle.BackColor = Color.FromName(DayHeaderStyleBackColor);
                calDate.DayHeaderStyle.Font.Size = System.Web.UI.WebControls.FontUnit.Parse(DayHeaderStyleFontSize.ToString() + "px");
                calDate.TitleStyle.Font.Bold = true;
                calDate.TitleStyle.BackColor = Color.FromName(TitleStyleBackColor);
                calDate.TitleStyle.ForeColor = Color.FromName(TitleStyleForeColor);
                calDate.WeekendDayStyle.BackColor = Color.FromName(WeekendDayStyleBackColor);
                calDate.TodayDayStyle.BackColor = Color.FromName(TodayDayStyleBackColor);
                
                // The month links become img tags built from the image URLs. An unset URL gives an
                // img tag whose src is empty.
                calDate.NextMonthText = "<img src='" + CalendarImgNextURL + "' style='border:0px' />";
                calDate.PrevMonthText = "<img src='" + CalendarImgPrevURL + "' style='border:0px' />";
                
                }
            #endregion

            //call attach event handlers manually
            ConnectEventHandlers();

            //add the controls to the page controls
            Controls.Add(txtDate);
            Controls.Add(btnDate);
            // Only these three children are added. Render places them by hand rather than through
            // the default child rendering.
            Controls.Add(calDate);                          

            //call the base children controls created method
            base.CreateChildControls();
        }


        /// <summary>
        /// Writes the client script, copies DateValue into the box, and then lays out the children
        /// for the selected CalendarPosition. Base rendering is never called, so no outer tag or
        /// WebControl attributes are written for the control itself.
        /// </summary>
        protected override void Render(HtmlTextWriter output)
        {
            //write the JavaScript that shows and hides the floating calendar.
            string script = "<script language='JavaScript'>" +
                    "function positionDiv(divid, frmid){" +
	                "\tvar div = document.getElementById(divid);" +
	                "div.style.visibility='visible';" +
	                "positionIFrame(divid, frmid);" +
                            "var count = document.forms[0].elements.length;" +
                            "for (i=0; i<count; i++) {" +
                            "var element = document.forms[0].elements[i];" + " if(element.id.indexOf('Drp')!=-1" +
                            " && element.id.indexOf('Drp_')==-1)  element.disabled=true; " +
                            "}" +
                            "}" +                                                      
                    "function positionIFrame(divid, frmid){" +
	                "var div = document.getElementById(divid);" +
	                "var frm = document.getElementById(frmid);" +
	                "frm.style.height = div.offsetHeight;" +
	                "frm.style.width = div.offsetWidth;" +
	                "frm.style.visibility='visible';" +
                    "}" +
                    "function HiddenDiv(divid, frmid){" +
	                "var div = document.getElementById(divid);" +
	                "div.style.visibility='hidden';" +
	                "HiddenFrame(frmid);" +
                        "var count = document.forms[0].elements.length;" +
                        "for (i=0; i<count; i++) {" +
                        "var element = document.forms[0].elements[i];" +
                            "if(element.id.indexOf('Drp')!=-1 && element.id.indexOf('Drp_')==-1)  element.disabled=false; " +
                            "}" +
                    "}" +                                        
                    "function HiddenFrame(frmid){" +
	                "\tvar frm = document.getElementById(frmid);" +
	                "frm.style.visibility='hidden';" +
                    "}" +
                    "</script>";
            // The script block is written on every render of every picker. positionDiv shows the
            // div, sizes the iframe to match it, and disables form elements whose id contains
            // "Drp" but not "Drp_". HiddenDiv hides both again and re-enables those elements.
            output.Write(script);

            //make our textbox value reflect our date value.
            if (DateValue != DateTime.MinValue)
                txtDate.Text = DateValue.ToShortDateString();
            // The ids written below are this.ClientID plus "_frameid" and "_result_div". For a
            // ClientID of "form_dp1", that gives "form_dp1_result_div". These must match the ids
            // used in the scripts from btnDate_Click and calDate_SelectionChanged.
            switch (CalendarPosition)
            {
                // The row holds the text box, then the button, then a cell containing the hidden
                // iframe and div. The 25px top margin drops the calendar below the row, starting
                // at that last cell.
                case CalendarDisplay.DisplayRight:
                    #region "case right"
                        output.Write("<table border='0' cellpadding='0' cellspacing='0'>");
                    output.Write("<tr>");
                        #region "Date Textbox"
                        output.Write("<td style='width: 130px; height:20px'  valign='middle' >");
                        txtDate.RenderControl(output);
                        output.Write("</td>");
                        #endregion
                        #region "Show next the Date calendar dropdowns"
                        output.Write("<td style='width: 20px; height:20px'  valign='middle' >");
                        btnDate.RenderControl(output);
                        output.Write("</td>");
                        #endregion
                        #region "Calendar Control"
                        output.Write("<td style='height:20px'  valign='top' >");
                        // The iframe sits at z-index 998, directly under the div at 999.
                        // positionIFrame gives it the div's size when the calendar opens.
                        output.Write("<iframe id='" + this.ClientID + "_frameid'  src='' style='visibility:hidden;z-index:998;position:absolute;;margin-top:25px;border-width:0px'></iframe>");                        
                        output.Write("<div  id='" + this.ClientID + "_result_div'  style='visibility:hidden;" +
                            "z-index:999;position:absolute;margin-top:25px'>");
                        calDate.RenderControl(output);
                        output.Write("</div>");
                        output.Write("</td>");
                        #endregion
                    output.Write("</tr>");
                        output.Write("</table>");                    
                    #endregion
                    break;
                // Same pieces as DisplayRight, but the 150px calendar cell comes first, so the
                // calendar opens at the left of the text box.
                case CalendarDisplay.DisplayLeft:
                    #region "case left"                    
                    output.Write("<table border='0' cellpadding='0' cellspacing='0'>");
                    output.Write("<tr>");
                    #region "Calendar Control"
                        // This cell is always 150px wide, even while the calendar is hidden, so
                        // the text box is pushed right by that much.
                        output.Write("<td style='width: 150px;height:20px'  valign='top' >");
                        output.Write("<iframe id='" + this.ClientID + "_frameid'  src='' style='visibility:hidden;z-index:998;position:absolute;;margin-top:25px;border-width:0px'></iframe>");
                        output.Write("<div  id='" + this.ClientID + "_result_div'  style='visibility:hidden;" +
                            "z-index:999;position:absolute;margin-top:25px'>");
                        calDate.RenderControl(output);
                        output.Write("</div>");
                        output.Write("</td>");
                        #endregion
                        #region "Date Textbox"
                        output.Write("<td style='width: 130px; height:20px'  valign='middle' >");
                        txtDate.RenderControl(output);
                        output.Write("</td>");
                        #endregion
                        #region "Show next the Date calendar dropdowns"
                        output.Write("<td style='width: 20px; height:20px'  valign='middle' >");
                        btnDate.RenderControl(output);
                        output.Write("</td>");
                        #endregion
                        output.Write("</tr>");
                        output.Write("</table>");
                    #endregion
                    break;
                // The iframe and div are written before the table instead of inside a cell. The
                // 25px margin places the calendar below the text box row.
                case CalendarDisplay.DisplayBelow:
                    #region "case below"
                    // Because the div is absolutely positioned without left or top, it starts
                    // where it falls in the flow, just before the table.
                    output.Write("<iframe id='" + this.ClientID + "_frameid'  src='' style='visibility:hidden;z-index:998;position:absolute;;margin-top:25px;border-width:0px'></iframe>");
                    output.Write("<div  id='" + this.ClientID + "_result_div'  style='visibility:hidden;" +
                        "z-index:999;position:absolute;margin-top:25px'>");
                    calDate.RenderControl(output);
                    output.Write("</div>");
                    output.Write("<table border='0' cellpadding='0' cellspacing='0'>");
                    output.Write("<tr>");
                    #region "Date Textbox"
                    output.Write("<td style='width: 130px; height:20px'  valign='middle' >");
                    txtDate.RenderControl(output);
                    output.Write("</td>");
                    #endregion
                    #region "Show next the Date calendar dropdowns"
                    output.Write("<td style='width: 20px; height:20px'  valign='middle' >");
                    btnDate.RenderControl(output);
                    output.Write("</td>");
                    #endregion
                    
                    output.Write("</tr>");
                    output.Write("</table>");
                    #endregion 
                    break;
                // Same order as DisplayBelow, but a -135px top margin lifts the calendar above the
                // text box instead of below it.
                case CalendarDisplay.DisplayOver:
                    #region "case over"
                    // The iframe takes the same negative margin as the div, so the two stay
                    // stacked in the same spot.
                    output.Write("<iframe id='" + this.ClientID + "_frameid'  src='' style='visibility:hidden;z-index:998;position:absolute;;margin-top:-135px;border-width:0px'></iframe>");
                    output.Write("<div  id='" + this.ClientID + "_result_div'  style='visibility:hidden;" +
                        "z-index:999;position:absolute;margin-top:-135px'>");
                    calDate.RenderControl(output);
                    output.Write("</div>");
                    output.Write("<table border='0' cellpadding='0' cellspacing='0'>");
                    output.Write("<tr>");
                    #region "Date Textbox"
                    output.Write("<td style='width: 130px; height:20px'  valign='middle' >");
                    txtDate.RenderControl(output);
                    output.Write("</td>");
                    #endregion
                    #region "Show next the Date calendar dropdowns"
                    output.Write("<td style='width: 20px; height:20px'  valign='middle' >");
                    btnDate.RenderControl(output);
                    output.Write("</td>");
                    #endregion
                    
                    output.Write("</tr>");
                    output.Write("</table>");
                    #endregion
                    break;
            }            
	    }
        #endregion

        #region Event Handlers

        /// <summary>
        /// This method attaches event handlers to events for the controls within this composite <br />
        /// control that need in order for this control to function properly.
        /// </summary>
        private void ConnectEventHandlers()
        {            
            // These handlers are attached in CreateChildControls, before the children are added to
            // Controls. That way the button click and day selection are wired up before any
            // postback events are raised for them.
            this.btnDate.Click += new ImageClickEventHandler(this.btnDate_Click);
            // The text box handler is attached in CreateChildControls itself, so all three child
            // events reach this control.
            calDate.SelectionChanged += new EventHandler(calDate_SelectionChanged);
        }
        #endregion
    }
}    
