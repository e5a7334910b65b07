using System;
using System.Web;
using System.Web.Security;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using System.Collections.Generic;
using Privetec.Web.Controls;
using Privetec.Web;
using System.Data.SqlClient;
using AnthemExtensions;
// BEGIN USER CODE
using System.Net.Mail;
using skmValidators;
using System.Security.Cryptography;
using Microsoft.Practices.EnterpriseLibrary.Data;
using System.Data.Common;

using skmMenu;


using AnthemExtensions; // Extension of grid view and datagrid
using Anthem; // Ajax libray

using System.Globalization; //Gestion des cultures (Dates etc)


// END USER CODE


namespace Modules.Projects.Controls
{
	public partial class Modules_Projects_Controls_PatientAdvancedParameter : System.Web.UI.UserControl
	{
		
#region "Private variables declaration"

// BEGIN USER CODE

List<String> StructList; //Lits des sructures

/// <summary>
/// Static, so one value is shared by every instance of this control and every request in the
/// application domain, not kept per patient or per user.
/// </summary>
static string StructCode; // Code de la structure dans le chaine de jointure (patient Responsabilty).

//Ste textes
static String MnuPatientAdvancedParameter_MenuItem1_mnemonic;
static String MnuPatientAdvancedParameter_MenuItem2_mnemonic;

/// <summary>
/// Like the menu texts above, these validator and grid button texts are static and shared across
/// all requests once assigned.
/// </summary>
static String TxtCityRequiredFieldValidator_mnemonic;
static String TxtEmailRegularExpressionValidator_mnemonic;
static String TxtEmailRegularExpressionValidator_ErrorMessage;
static String TxtFaxRegularExpressionValidator_mnemonic;
static String TxtWebSiteRegularExpressionValidator_mnemonic;

/// <summary>
/// Button-type texts for the grid's edit column. Static like the rest, so a value set for one
/// request is what later requests read until it is assigned again.
/// </summary>
static String IntervenningProductDataGrid_EditCommandColumn_ChangeButtonType;
static String IntervenningProductDataGrid_EditCommandColumn_ResponsibilityButtonType;
static String IntervenningProductDataGrid_EditCommandColumn_EditButtonType;
static String IntervenningProductDataGrid_EditCommandColumn_SuppressButtonType;
static String IntervenningProductDataGrid_EditCommandColumn_SaveButtonType;
static String IntervenningProductDataGrid_EditCommandColumn_CancelButtonType;
static String IntervenningProductDataGrid_EditCommandColumn_UpdateButtonType;

// Modification des instances dans le cadre du paramétrage pour chaque patient de nouveau format des sens dies
string IntensityInstanceCode = string.Empty;
/// <summary>
/// Instance fields, unlike the statics above: each starts empty on every request and is not kept
/// between postbacks.
/// </summary>
string PriseInstanceCode = string.Empty;
string HourNDayPriseInstanceCode = string.Empty;
string QuantityNIntensityInstanceCode = string.Empty;
string FrequencyInstanceCode = string.Empty;
string PRNInstanceCode = string.Empty;

// END USER CODE

#endregion

		
		public Modules_Projects_Controls_PatientAdvancedParameter() {
			// Sets the path the control is addressed by, matching the .ascx markup file.
			AppRelativeVirtualPath = "~/Modules/Projects/Controls/PatientAdvancedParameter.ascx";
		}
		
		 
#region "Event handler declaration"


		
		/// <summary>
		///RaiseCallbackEvent
		///</summary>
		public  string RaisedCallbackEventResult;
		///<summary>If this delegate of type "System.EventHandler" is addressed to an event handler, it will catch the event Callback_ValueChanged when raised.
		///<para>This event is raised when a control calls the javascript WebForm_DoPostBackWithOptions() method (for example by using a SelectionChanged event handler with AutoPostBack = true.</para>
		///</summary>
		public System.EventHandler Callback_ValueChanged;


        /// <summary>
        /// Static events: a handler attached here stays subscribed for the life of the application
        /// domain, past the control instance that attached it, and receives raises from every
        /// instance.
        /// </summary>
        public static event ObjectEventHandler RecordSaved;

        public static event ObjectEventHandler NewObject;

        public static event ObjectEventHandler EditObject;

        public static event ObjectEventHandler DeleteObject;


        public static event ObjectEventHandler PatientPrintDocument;

        public static event ObjectEventHandler ForumEntry;

        public static event ObjectEventHandler PatientIndicatorParameterRequested;


# endregion

	}
}
