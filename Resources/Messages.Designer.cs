namespace Resources {
    /// <summary>
    ///   Une classe de ressource fortement typée destinée, entre autres, à la consultation des chaînes localisées.
    /// </summary>
    // Cette classe a été générée automatiquement par la classe StronglyTypedResourceBuilder
    // à l'aide d'un outil, tel que ResGen ou Visual Studio.
    // Pour ajouter ou supprimer un membre, modifiez votre fichier .ResX, puis réexécutez ResGen
    // avec l'option /str ou régénérez votre projet VS.
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")]
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    public class Messages {
        
        private static global::System.Resources.ResourceManager resourceMan;
        
        private static global::System.Globalization.CultureInfo resourceCulture;
        
        [global::System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
        internal Messages() {
        }
        
        /// <summary>
        ///   Retourne l'instance ResourceManager mise en cache utilisée par cette classe.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        public static global::System.Resources.ResourceManager ResourceManager {
            get {
                if (object.ReferenceEquals(resourceMan, null)) {
                    global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("Resources.Messages", typeof(Messages).Assembly);
                    resourceMan = temp;
                }
                return resourceMan;
            }
        }
        
        /// <summary>
        ///   Remplace la propriété CurrentUICulture du thread actuel pour toutes
        ///   les recherches de ressources à l'aide de cette classe de ressource fortement typée.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        public static global::System.Globalization.CultureInfo Culture {
            get {
                return resourceCulture;
            }
            set {
                resourceCulture = value;
            }
        }
        
        public static string BtnJoin {
            get {
                return ResourceManager.GetString("BtnJoin", resourceCulture);
            }
        }
        
        public static string BtnJoin1 {
            get {
                return ResourceManager.GetString("BtnJoin1", resourceCulture);
            }
        }
        
        public static string EmptyDepandancy {
            get {
                return ResourceManager.GetString("EmptyDepandancy", resourceCulture);
            }
        }
        
        public static string EmptyDepandancy1 {
            get {
                return ResourceManager.GetString("EmptyDepandancy1", resourceCulture);
            }
        }
        
        public static string LblCanNotDeleteQuestion {
            get {
                return ResourceManager.GetString("LblCanNotDeleteQuestion", resourceCulture);
            }
        }
        
        public static string LblCanNotDeleteQuestion1 {
            get {
                return ResourceManager.GetString("LblCanNotDeleteQuestion1", resourceCulture);
            }
        }
        
        public static string LblCanNotInsertDoubleQuestion {
            get {
                return ResourceManager.GetString("LblCanNotInsertDoubleQuestion", resourceCulture);
            }
        }
        
        public static string LblCanNotInsertDoubleQuestion1 {
            get {
                return ResourceManager.GetString("LblCanNotInsertDoubleQuestion1", resourceCulture);
            }
        }
        
        public static string LblCanNotInsertDoubleQuestionDosage {
            get {
                return ResourceManager.GetString("LblCanNotInsertDoubleQuestionDosage", resourceCulture);
            }
        }
        
        public static string LblCanNotInsertDoubleQuestionDosage1 {
            get {
                return ResourceManager.GetString("LblCanNotInsertDoubleQuestionDosage1", resourceCulture);
            }
        }
        
        public static string LblCantCreatedProject {
            get {
                return ResourceManager.GetString("LblCantCreatedProject", resourceCulture);
            }
        }
        
        public static string LblCantCreatedProject1 {
            get {
                return ResourceManager.GetString("LblCantCreatedProject1", resourceCulture);
            }
        }
        
        public static string LblCantDeleted {
            get {
                return ResourceManager.GetString("LblCantDeleted", resourceCulture);
            }
        }
        
        public static string LblCantDeleted1 {
            get {
                return ResourceManager.GetString("LblCantDeleted1", resourceCulture);
            }
        }
        
        public static string LblCantDeletedForm {
            get {
                return ResourceManager.GetString("LblCantDeletedForm", resourceCulture);
            }
        }
        
        public static string LblCantDeletedForm1 {
            get {
                return ResourceManager.GetString("LblCantDeletedForm1", resourceCulture);
            }
        }
        
        public static string LblCantDeleteRefHeader {
            get {
                return ResourceManager.GetString("LblCantDeleteRefHeader", resourceCulture);
            }
        }
        
        public static string LblCantDeleteRefHeader1 {
            get {
                return ResourceManager.GetString("LblCantDeleteRefHeader1", resourceCulture);
            }
        }
        
        public static string LblDataMustNumeric {
            get {
                return ResourceManager.GetString("LblDataMustNumeric", resourceCulture);
            }
        }
        
        public static string LblDataMustNumeric1 {
            get {
                return ResourceManager.GetString("LblDataMustNumeric1", resourceCulture);
            }
        }
        
        public static string LblDeniedDeleteCurrentUser {
            get {
                return ResourceManager.GetString("LblDeniedDeleteCurrentUser", resourceCulture);
            }
        }
        
        public static string LblDeniedDeleteCurrentUser1 {
            get {
                return ResourceManager.GetString("LblDeniedDeleteCurrentUser1", resourceCulture);
            }
        }
        
        public static string LblDoctorWorkPlace {
            get {
                return ResourceManager.GetString("LblDoctorWorkPlace", resourceCulture);
            }
        }
        
        public static string LblDoctorWorkPlace1 {
            get {
                return ResourceManager.GetString("LblDoctorWorkPlace1", resourceCulture);
            }
        }
        
        public static string LblEmptyAreaTitle {
            get {
                return ResourceManager.GetString("LblEmptyAreaTitle", resourceCulture);
            }
        }
        
        public static string LblEmptyAreaTitle1 {
            get {
                return ResourceManager.GetString("LblEmptyAreaTitle1", resourceCulture);
            }
        }
        
        public static string LblInvalidCareForFupDate {
            get {
                return ResourceManager.GetString("LblInvalidCareForFupDate", resourceCulture);
            }
        }
        
        public static string LblInvalidCareForFupDate1 {
            get {
                return ResourceManager.GetString("LblInvalidCareForFupDate1", resourceCulture);
            }
        }
        
        public static string LblInvalidMail {
            get {
                return ResourceManager.GetString("LblInvalidMail", resourceCulture);
            }
        }
        
        public static string LblInvalidMail1 {
            get {
                return ResourceManager.GetString("LblInvalidMail1", resourceCulture);
            }
        }
        
        public static string LblLoginConected {
            get {
                return ResourceManager.GetString("LblLoginConected", resourceCulture);
            }
        }
        
        public static string LblLoginConected1 {
            get {
                return ResourceManager.GetString("LblLoginConected1", resourceCulture);
            }
        }
        
        public static string LblMsgDeniedUpdateProject {
            get {
                return ResourceManager.GetString("LblMsgDeniedUpdateProject", resourceCulture);
            }
        }
        
        public static string LblMsgDeniedUpdateProject1 {
            get {
                return ResourceManager.GetString("LblMsgDeniedUpdateProject1", resourceCulture);
            }
        }
        
        public static string LblMustCreatePatient {
            get {
                return ResourceManager.GetString("LblMustCreatePatient", resourceCulture);
            }
        }
        
        public static string LblMustCreatePatient1 {
            get {
                return ResourceManager.GetString("LblMustCreatePatient1", resourceCulture);
            }
        }
        
        public static string LblMustDefinedComponentForStation {
            get {
                return ResourceManager.GetString("LblMustDefinedComponentForStation", resourceCulture);
            }
        }
        
        public static string LblMustDefinedComponentForStation1 {
            get {
                return ResourceManager.GetString("LblMustDefinedComponentForStation1", resourceCulture);
            }
        }
        
        public static string LblPatientHaventPrisenEnChargeInThisDate {
            get {
                return ResourceManager.GetString("LblPatientHaventPrisenEnChargeInThisDate", resourceCulture);
            }
        }
        
        public static string LblPatientHaventPrisenEnChargeInThisDate1 {
            get {
                return ResourceManager.GetString("LblPatientHaventPrisenEnChargeInThisDate1", resourceCulture);
            }
        }
        
        public static string LblProjectExist {
            get {
                return ResourceManager.GetString("LblProjectExist", resourceCulture);
            }
        }
        
        public static string LblProjectExist1 {
            get {
                return ResourceManager.GetString("LblProjectExist1", resourceCulture);
            }
        }
        
        public static string LblQuantityMustBeSmallerOfTotal {
            get {
                return ResourceManager.GetString("LblQuantityMustBeSmallerOfTotal", resourceCulture);
            }
        }
        
        public static string LblQuantityMustBeSmallerOfTotal1 {
            get {
                return ResourceManager.GetString("LblQuantityMustBeSmallerOfTotal1", resourceCulture);
            }
        }
        
        public static string LblQuestionAlreadyExit {
            get {
                return ResourceManager.GetString("LblQuestionAlreadyExit", resourceCulture);
            }
        }
        
        public static string LblQuestionAlreadyExit1 {
            get {
                return ResourceManager.GetString("LblQuestionAlreadyExit1", resourceCulture);
            }
        }
        
        public static string LblQuotasPatientSucces {
            get {
                return ResourceManager.GetString("LblQuotasPatientSucces", resourceCulture);
            }
        }
        
        public static string LblQuotasPatientSucces1 {
            get {
                return ResourceManager.GetString("LblQuotasPatientSucces1", resourceCulture);
            }
        }
        
        public static string LblRequiredAreaTitle {
            get {
                return ResourceManager.GetString("LblRequiredAreaTitle", resourceCulture);
            }
        }
        
        public static string LblRequiredAreaTitle1 {
            get {
                return ResourceManager.GetString("LblRequiredAreaTitle1", resourceCulture);
            }
        }
        
        public static string LblShiftingSucces {
            get {
                return ResourceManager.GetString("LblShiftingSucces", resourceCulture);
            }
        }
        
        public static string LblShiftingSucces1 {
            get {
                return ResourceManager.GetString("LblShiftingSucces1", resourceCulture);
            }
        }
        
        public static string LblTitleAreaExist {
            get {
                return ResourceManager.GetString("LblTitleAreaExist", resourceCulture);
            }
        }
        
        public static string LblTitleAreaExist1 {
            get {
                return ResourceManager.GetString("LblTitleAreaExist1", resourceCulture);
            }
        }
        
        public static string MnuQuotas {
            get {
                return ResourceManager.GetString("MnuQuotas", resourceCulture);
            }
        }
        
        public static string MnuQuotas1 {
            get {
                return ResourceManager.GetString("MnuQuotas1", resourceCulture);
            }
        }
        
        public static string MsgActionGenerated {
            get {
                return ResourceManager.GetString("MsgActionGenerated", resourceCulture);
            }
        }
        
        public static string MsgAlertAdrEmpty {
            get {
                return ResourceManager.GetString("MsgAlertAdrEmpty", resourceCulture);
            }
        }
        
        public static string MsgAlertAdrEmpty1 {
            get {
                return ResourceManager.GetString("MsgAlertAdrEmpty1", resourceCulture);
            }
        }
        
        public static string MsgAlertDateBeginTreatMustBeSupDeseaseDate {
            get {
                return ResourceManager.GetString("MsgAlertDateBeginTreatMustBeSupDeseaseDate", resourceCulture);
            }
        }
        
        public static string MsgAlertDateBeginTreatMustBeSupDeseaseDate1 {
            get {
                return ResourceManager.GetString("MsgAlertDateBeginTreatMustBeSupDeseaseDate1", resourceCulture);
            }
        }
        
        public static string MsgAlertDateBeginTreatMustBeSupHospDate {
            get {
                return ResourceManager.GetString("MsgAlertDateBeginTreatMustBeSupHospDate", resourceCulture);
            }
        }
        
        public static string MsgAlertDateBeginTreatMustBeSupHospDate1 {
            get {
                return ResourceManager.GetString("MsgAlertDateBeginTreatMustBeSupHospDate1", resourceCulture);
            }
        }
        
        public static string MsgAlertDateInscritMustBeSupDeseaseDate {
            get {
                return ResourceManager.GetString("MsgAlertDateInscritMustBeSupDeseaseDate", resourceCulture);
            }
        }
        
        public static string MsgAlertDateInscritMustBeSupDeseaseDate1 {
            get {
                return ResourceManager.GetString("MsgAlertDateInscritMustBeSupDeseaseDate1", resourceCulture);
            }
        }
        
        public static string MsgAlertDateInscritMustBeSupHospDate {
            get {
                return ResourceManager.GetString("MsgAlertDateInscritMustBeSupHospDate", resourceCulture);
            }
        }
        
        public static string MsgAlertDateInscritMustBeSupHospDate1 {
            get {
                return ResourceManager.GetString("MsgAlertDateInscritMustBeSupHospDate1", resourceCulture);
            }
        }
        
        public static string MsgAlertDatesMustBeSupLaunchDate {
            get {
                return ResourceManager.GetString("MsgAlertDatesMustBeSupLaunchDate", resourceCulture);
            }
        }
        
        public static string MsgAlertDatesMustBeSupLaunchDate1 {
            get {
                return ResourceManager.GetString("MsgAlertDatesMustBeSupLaunchDate1", resourceCulture);
            }
        }
        
        public static string MsgBeginDateMustBeLaterToInscriptionDate {
            get {
                return ResourceManager.GetString("MsgBeginDateMustBeLaterToInscriptionDate", resourceCulture);
            }
        }
        
        public static string MsgBeginDateMustBeLaterToInscriptionDate1 {
            get {
                return ResourceManager.GetString("MsgBeginDateMustBeLaterToInscriptionDate1", resourceCulture);
            }
        }
        
        public static string MsgBeginDateMustBeLaterToLastFupDate {
            get {
                return ResourceManager.GetString("MsgBeginDateMustBeLaterToLastFupDate", resourceCulture);
            }
        }
        
        public static string MsgBeginDateMustBeLaterToLastFupDate1 {
            get {
                return ResourceManager.GetString("MsgBeginDateMustBeLaterToLastFupDate1", resourceCulture);
            }
        }
        
        public static string MsgBreakDateMustBeInferieurToDernierFupDate {
            get {
                return ResourceManager.GetString("MsgBreakDateMustBeInferieurToDernierFupDate", resourceCulture);
            }
        }
        
        public static string MsgBreakDateMustBeLaterToInscriptionDate {
            get {
                return ResourceManager.GetString("MsgBreakDateMustBeLaterToInscriptionDate", resourceCulture);
            }
        }
        
        public static string MsgBreakDateMustBeLaterToInscriptionDate1 {
            get {
                return ResourceManager.GetString("MsgBreakDateMustBeLaterToInscriptionDate1", resourceCulture);
            }
        }
        
        public static string MsgCannotAddedAction {
            get {
                return ResourceManager.GetString("MsgCannotAddedAction", resourceCulture);
            }
        }
        
        public static string MsgCannotAddedAction1 {
            get {
                return ResourceManager.GetString("MsgCannotAddedAction1", resourceCulture);
            }
        }
        
        public static string MsgCanNotCopyToOtherProject {
            get {
                return ResourceManager.GetString("MsgCanNotCopyToOtherProject", resourceCulture);
            }
        }
        
        public static string MsgCanNotCopyToOtherProject1 {
            get {
                return ResourceManager.GetString("MsgCanNotCopyToOtherProject1", resourceCulture);
            }
        }
        
        public static string MsgCantDeletePatientResponsibilitie {
            get {
                return ResourceManager.GetString("MsgCantDeletePatientResponsibilitie", resourceCulture);
            }
        }
        
        public static string MsgCantDeletePatientResponsibilitie1 {
            get {
                return ResourceManager.GetString("MsgCantDeletePatientResponsibilitie1", resourceCulture);
            }
        }
        
        public static string MsgConfirmBreakPatient {
            get {
                return ResourceManager.GetString("MsgConfirmBreakPatient", resourceCulture);
            }
        }
        
        public static string MsgConfirmBreakPatient1 {
            get {
                return ResourceManager.GetString("MsgConfirmBreakPatient1", resourceCulture);
            }
        }
        
        public static string MsgConfirmcancelDocument {
            get {
                return ResourceManager.GetString("MsgConfirmcancelDocument", resourceCulture);
            }
        }
        
        public static string MsgConfirmcancelDocument1 {
            get {
                return ResourceManager.GetString("MsgConfirmcancelDocument1", resourceCulture);
            }
        }
        
        public static string MsgConfirmCancelFollowup {
            get {
                return ResourceManager.GetString("MsgConfirmCancelFollowup", resourceCulture);
            }
        }
        
        public static string MsgConfirmCancelFollowup1 {
            get {
                return ResourceManager.GetString("MsgConfirmCancelFollowup1", resourceCulture);
            }
        }
        
        public static string MsgConfirmClearForm {
            get {
                return ResourceManager.GetString("MsgConfirmClearForm", resourceCulture);
            }
        }
        
        public static string MsgConfirmClearForm1 {
            get {
                return ResourceManager.GetString("MsgConfirmClearForm1", resourceCulture);
            }
        }
        
        public static string MsgConfirmClosedProject {
            get {
                return ResourceManager.GetString("MsgConfirmClosedProject", resourceCulture);
            }
        }
        
        public static string MsgConfirmClosedProject1 {
            get {
                return ResourceManager.GetString("MsgConfirmClosedProject1", resourceCulture);
            }
        }
        
        public static string MsgConfirmDelete {
            get {
                return ResourceManager.GetString("MsgConfirmDelete", resourceCulture);
            }
        }
        
        public static string MsgConfirmDelete1 {
            get {
                return ResourceManager.GetString("MsgConfirmDelete1", resourceCulture);
            }
        }
        
        public static string MsgConfirmDeleteAction {
            get {
                return ResourceManager.GetString("MsgConfirmDeleteAction", resourceCulture);
            }
        }
        
        public static string MsgConfirmDeleteEventReport {
            get {
                return ResourceManager.GetString("MsgConfirmDeleteEventReport", resourceCulture);
            }
        }
        
        public static string MsgConfirmDeleteEventReport1 {
            get {
                return ResourceManager.GetString("MsgConfirmDeleteEventReport1", resourceCulture);
            }
        }
        
        public static string MsgConfirmDeletePatientResponsibilitie {
            get {
                return ResourceManager.GetString("MsgConfirmDeletePatientResponsibilitie", resourceCulture);
            }
        }
        
        public static string MsgConfirmDeletePatientResponsibilitie1 {
            get {
                return ResourceManager.GetString("MsgConfirmDeletePatientResponsibilitie1", resourceCulture);
            }
        }
        
        public static string MsgConfirmFormDataSaved {
            get {
                return ResourceManager.GetString("MsgConfirmFormDataSaved", resourceCulture);
            }
        }
        
        public static string MsgConfirmFormDataSaved1 {
            get {
                return ResourceManager.GetString("MsgConfirmFormDataSaved1", resourceCulture);
            }
        }
        
        public static string MsgConfirmFormDataValidate {
            get {
                return ResourceManager.GetString("MsgConfirmFormDataValidate", resourceCulture);
            }
        }
        
        public static string MsgConfirmFormDataValidate1 {
            get {
                return ResourceManager.GetString("MsgConfirmFormDataValidate1", resourceCulture);
            }
        }
        
        public static string MsgConfirmGenerated {
            get {
                return ResourceManager.GetString("MsgConfirmGenerated", resourceCulture);
            }
        }
        
        public static string MsgConfirmGenerated1 {
            get {
                return ResourceManager.GetString("MsgConfirmGenerated1", resourceCulture);
            }
        }
        
        public static string MsgConfirmGeneratedAction {
            get {
                return ResourceManager.GetString("MsgConfirmGeneratedAction", resourceCulture);
            }
        }
        
        public static string MsgConfirmGeneratedAction1 {
            get {
                return ResourceManager.GetString("MsgConfirmGeneratedAction1", resourceCulture);
            }
        }
        
        public static string MsgConfirmParkArea {
            get {
                return ResourceManager.GetString("MsgConfirmParkArea", resourceCulture);
            }
        }
        
        public static string MsgConfirmParkArea1 {
            get {
                return ResourceManager.GetString("MsgConfirmParkArea1", resourceCulture);
            }
        }
        
        public static string MsgConfirmResetPassword {
            get {
                return ResourceManager.GetString("MsgConfirmResetPassword", resourceCulture);
            }
        }
        
        public static string MsgConfirmResetPassword1 {
            get {
                return ResourceManager.GetString("MsgConfirmResetPassword1", resourceCulture);
            }
        }
        
        public static string MsgConfirmSaveImage {
            get {
                return ResourceManager.GetString("MsgConfirmSaveImage", resourceCulture);
            }
        }
        
        public static string MsgConfirmSaveImage1 {
            get {
                return ResourceManager.GetString("MsgConfirmSaveImage1", resourceCulture);
            }
        }
        
        public static string MsgConfirmShiftingFollowup {
            get {
                return ResourceManager.GetString("MsgConfirmShiftingFollowup", resourceCulture);
            }
        }
        
        public static string MsgConfirmShiftingFollowup1 {
            get {
                return ResourceManager.GetString("MsgConfirmShiftingFollowup1", resourceCulture);
            }
        }
        
        public static string MsgConfirmStopPatient {
            get {
                return ResourceManager.GetString("MsgConfirmStopPatient", resourceCulture);
            }
        }
        
        public static string MsgConfirmStopPatient1 {
            get {
                return ResourceManager.GetString("MsgConfirmStopPatient1", resourceCulture);
            }
        }
        
        public static string MsgConfirmValidateFiche {
            get {
                return ResourceManager.GetString("MsgConfirmValidateFiche", resourceCulture);
            }
        }
        
        public static string MsgConfirmValidateFiche1 {
            get {
                return ResourceManager.GetString("MsgConfirmValidateFiche1", resourceCulture);
            }
        }
        
        public static string MsgDataExist {
            get {
                return ResourceManager.GetString("MsgDataExist", resourceCulture);
            }
        }
        
        public static string MsgDataExist1 {
            get {
                return ResourceManager.GetString("MsgDataExist1", resourceCulture);
            }
        }
        
        public static string MsgDeleteAllinformationPatient {
            get {
                return ResourceManager.GetString("MsgDeleteAllinformationPatient", resourceCulture);
            }
        }
        
        public static string MsgDeleteAllinformationPatient1 {
            get {
                return ResourceManager.GetString("MsgDeleteAllinformationPatient1", resourceCulture);
            }
        }
        
        public static string MsgDeleteAllinformationProject {
            get {
                return ResourceManager.GetString("MsgDeleteAllinformationProject", resourceCulture);
            }
        }
        
        public static string MsgDeleteAllinformationProject1 {
            get {
                return ResourceManager.GetString("MsgDeleteAllinformationProject1", resourceCulture);
            }
        }
        
        public static string MsgDeniedDeleteAdmin {
            get {
                return ResourceManager.GetString("MsgDeniedDeleteAdmin", resourceCulture);
            }
        }
        
        public static string MsgDeniedDeleteAdmin1 {
            get {
                return ResourceManager.GetString("MsgDeniedDeleteAdmin1", resourceCulture);
            }
        }
        
        public static string MsgDeniedDeleteInterveningUser {
            get {
                return ResourceManager.GetString("MsgDeniedDeleteInterveningUser", resourceCulture);
            }
        }
        
        public static string MsgDeniedDeleteInterveningUser1 {
            get {
                return ResourceManager.GetString("MsgDeniedDeleteInterveningUser1", resourceCulture);
            }
        }
        
        public static string MsgDeniedDeleteUsedArea {
            get {
                return ResourceManager.GetString("MsgDeniedDeleteUsedArea", resourceCulture);
            }
        }
        
        public static string MsgDeniedDeleteUsedArea1 {
            get {
                return ResourceManager.GetString("MsgDeniedDeleteUsedArea1", resourceCulture);
            }
        }
        
        public static string MsgDeniedGeneratedAction {
            get {
                return ResourceManager.GetString("MsgDeniedGeneratedAction", resourceCulture);
            }
        }
        
        public static string MsgDeniedGeneratedAction1 {
            get {
                return ResourceManager.GetString("MsgDeniedGeneratedAction1", resourceCulture);
            }
        }
        
        public static string MsgDeniedGeneratedFollowUp {
            get {
                return ResourceManager.GetString("MsgDeniedGeneratedFollowUp", resourceCulture);
            }
        }
        
        public static string MsgDeniedGeneratedFollowUp1 {
            get {
                return ResourceManager.GetString("MsgDeniedGeneratedFollowUp1", resourceCulture);
            }
        }
        
        public static string MsgDeniedGeneratedForm {
            get {
                return ResourceManager.GetString("MsgDeniedGeneratedForm", resourceCulture);
            }
        }
        
        public static string MsgDeniedGeneratedForm1 {
            get {
                return ResourceManager.GetString("MsgDeniedGeneratedForm1", resourceCulture);
            }
        }
        
        public static string MsgDeniedShiftingFollowUp {
            get {
                return ResourceManager.GetString("MsgDeniedShiftingFollowUp", resourceCulture);
            }
        }
        
        public static string MsgDeniedShiftingFollowUp1 {
            get {
                return ResourceManager.GetString("MsgDeniedShiftingFollowUp1", resourceCulture);
            }
        }
        
        public static string MsgDeniedStopedPatient {
            get {
                return ResourceManager.GetString("MsgDeniedStopedPatient", resourceCulture);
            }
        }
        
        public static string MsgDeniedStopedPatient1 {
            get {
                return ResourceManager.GetString("MsgDeniedStopedPatient1", resourceCulture);
            }
        }
        
        public static string MsgDocumentNotValid {
            get {
                return ResourceManager.GetString("MsgDocumentNotValid", resourceCulture);
            }
        }
        
        public static string MsgDocumentNotValid1 {
            get {
                return ResourceManager.GetString("MsgDocumentNotValid1", resourceCulture);
            }
        }
        
        public static string MsgEmptyDataToPaste {
            get {
                return ResourceManager.GetString("MsgEmptyDataToPaste", resourceCulture);
            }
        }
        
        public static string MsgEmptyDataToPaste1 {
            get {
                return ResourceManager.GetString("MsgEmptyDataToPaste1", resourceCulture);
            }
        }
        
        public static string MsgEmptyDocument {
            get {
                return ResourceManager.GetString("MsgEmptyDocument", resourceCulture);
            }
        }
        
        public static string MsgEmptyDocument1 {
            get {
                return ResourceManager.GetString("MsgEmptyDocument1", resourceCulture);
            }
        }
        
        public static string MsgEmptySelectDataForm {
            get {
                return ResourceManager.GetString("MsgEmptySelectDataForm", resourceCulture);
            }
        }
        
        public static string MsgEmptySelectDataForm1 {
            get {
                return ResourceManager.GetString("MsgEmptySelectDataForm1", resourceCulture);
            }
        }
        
        public static string MsgExistData {
            get {
                return ResourceManager.GetString("MsgExistData", resourceCulture);
            }
        }
        
        public static string MsgExistData1 {
            get {
                return ResourceManager.GetString("MsgExistData1", resourceCulture);
            }
        }
        
        public static string MsgExistIntervening {
            get {
                return ResourceManager.GetString("MsgExistIntervening", resourceCulture);
            }
        }
        
        public static string MsgExistIntervening1 {
            get {
                return ResourceManager.GetString("MsgExistIntervening1", resourceCulture);
            }
        }
        
        public static string MsgExistPatient {
            get {
                return ResourceManager.GetString("MsgExistPatient", resourceCulture);
            }
        }
        
        public static string MsgExistPatient1 {
            get {
                return ResourceManager.GetString("MsgExistPatient1", resourceCulture);
            }
        }
        
        public static string MsgExistSameEvent {
            get {
                return ResourceManager.GetString("MsgExistSameEvent", resourceCulture);
            }
        }
        
        public static string MsgExistSameEvent1 {
            get {
                return ResourceManager.GetString("MsgExistSameEvent1", resourceCulture);
            }
        }
        
        public static string MsgExportDataIsNull {
            get {
                return ResourceManager.GetString("MsgExportDataIsNull", resourceCulture);
            }
        }
        
        public static string MsgExportDataIsNull1 {
            get {
                return ResourceManager.GetString("MsgExportDataIsNull1", resourceCulture);
            }
        }
        
        public static string MsgFailedExecuteRequest {
            get {
                return ResourceManager.GetString("MsgFailedExecuteRequest", resourceCulture);
            }
        }
        
        public static string MsgFailedExecuteRequest1 {
            get {
                return ResourceManager.GetString("MsgFailedExecuteRequest1", resourceCulture);
            }
        }
        
        public static string MsgFupAlredyClosed {
            get {
                return ResourceManager.GetString("MsgFupAlredyClosed", resourceCulture);
            }
        }
        
        public static string MsgFupAlredyClosed1 {
            get {
                return ResourceManager.GetString("MsgFupAlredyClosed1", resourceCulture);
            }
        }
        
        public static string MsgGenerateActions {
            get {
                return ResourceManager.GetString("MsgGenerateActions", resourceCulture);
            }
        }
        
        public static string MsgHiddenEvent {
            get {
                return ResourceManager.GetString("MsgHiddenEvent", resourceCulture);
            }
        }
        
        public static string MsgHiddenEvent1 {
            get {
                return ResourceManager.GetString("MsgHiddenEvent1", resourceCulture);
            }
        }
        
        public static string MsgInterveningHaveAddress {
            get {
                return ResourceManager.GetString("MsgInterveningHaveAddress", resourceCulture);
            }
        }
        
        public static string MsgInterveningHaveAddress1 {
            get {
                return ResourceManager.GetString("MsgInterveningHaveAddress1", resourceCulture);
            }
        }
        
        public static string MsgInvalidDate {
            get {
                return ResourceManager.GetString("MsgInvalidDate", resourceCulture);
            }
        }
        
        public static string MsgInvalidDate1 {
            get {
                return ResourceManager.GetString("MsgInvalidDate1", resourceCulture);
            }
        }
        
        public static string MsgLevelMustBeNumeric {
            get {
                return ResourceManager.GetString("MsgLevelMustBeNumeric", resourceCulture);
            }
        }
        
        public static string MsgLevelMustBeNumeric1 {
            get {
                return ResourceManager.GetString("MsgLevelMustBeNumeric1", resourceCulture);
            }
        }
        
        public static string MsgMustDeleteLaterAction {
            get {
                return ResourceManager.GetString("MsgMustDeleteLaterAction", resourceCulture);
            }
        }
        
        public static string MsgMustDeleteLaterAction1 {
            get {
                return ResourceManager.GetString("MsgMustDeleteLaterAction1", resourceCulture);
            }
        }
        
        public static string MsgMustEnterAddresses {
            get {
                return ResourceManager.GetString("MsgMustEnterAddresses", resourceCulture);
            }
        }
        
        public static string MsgMustEnterAddresses1 {
            get {
                return ResourceManager.GetString("MsgMustEnterAddresses1", resourceCulture);
            }
        }
        
        public static string MsgMustSelectAdr {
            get {
                return ResourceManager.GetString("MsgMustSelectAdr", resourceCulture);
            }
        }
        
        public static string MsgMustSelectAdr1 {
            get {
                return ResourceManager.GetString("MsgMustSelectAdr1", resourceCulture);
            }
        }
        
        public static string MsgMustSelectAnotherForm {
            get {
                return ResourceManager.GetString("MsgMustSelectAnotherForm", resourceCulture);
            }
        }
        
        public static string MsgMustSelectAnotherForm1 {
            get {
                return ResourceManager.GetString("MsgMustSelectAnotherForm1", resourceCulture);
            }
        }
        
        public static string MsgMustSelectAnotherPave {
            get {
                return ResourceManager.GetString("MsgMustSelectAnotherPave", resourceCulture);
            }
        }
        
        public static string MsgMustSelectAnotherPave1 {
            get {
                return ResourceManager.GetString("MsgMustSelectAnotherPave1", resourceCulture);
            }
        }
        
        public static string MsgMustSelectLigne {
            get {
                return ResourceManager.GetString("MsgMustSelectLigne", resourceCulture);
            }
        }
        
        public static string MsgMustSelectLigne1 {
            get {
                return ResourceManager.GetString("MsgMustSelectLigne1", resourceCulture);
            }
        }
        
        public static string MsgMustSelectUser {
            get {
                return ResourceManager.GetString("MsgMustSelectUser", resourceCulture);
            }
        }
        
        public static string MsgMustSelectUser1 {
            get {
                return ResourceManager.GetString("MsgMustSelectUser1", resourceCulture);
            }
        }
        
        public static string MsgMustSelectValideShiftingDate {
            get {
                return ResourceManager.GetString("MsgMustSelectValideShiftingDate", resourceCulture);
            }
        }
        
        public static string MsgMustSelectValideShiftingDate1 {
            get {
                return ResourceManager.GetString("MsgMustSelectValideShiftingDate1", resourceCulture);
            }
        }
        
        public static string MsgMustWorkPlace {
            get {
                return ResourceManager.GetString("MsgMustWorkPlace", resourceCulture);
            }
        }
        
        public static string MsgMustWorkPlace1 {
            get {
                return ResourceManager.GetString("MsgMustWorkPlace1", resourceCulture);
            }
        }
        
        public static string MsgPatientDontHaveCare {
            get {
                return ResourceManager.GetString("MsgPatientDontHaveCare", resourceCulture);
            }
        }
        
        public static string MsgPatientDontHaveCare1 {
            get {
                return ResourceManager.GetString("MsgPatientDontHaveCare1", resourceCulture);
            }
        }
        
        public static string MsgPatientIsBreaked {
            get {
                return ResourceManager.GetString("MsgPatientIsBreaked", resourceCulture);
            }
        }
        
        public static string MsgPatientIsBreaked1 {
            get {
                return ResourceManager.GetString("MsgPatientIsBreaked1", resourceCulture);
            }
        }
        
        public static string MsgPatientMustHavePriseEnCharge {
            get {
                return ResourceManager.GetString("MsgPatientMustHavePriseEnCharge", resourceCulture);
            }
        }
        
        public static string MsgPatientMustHavePriseEnCharge1 {
            get {
                return ResourceManager.GetString("MsgPatientMustHavePriseEnCharge1", resourceCulture);
            }
        }
        
        public static string MsgPrintDataIsNull {
            get {
                return ResourceManager.GetString("MsgPrintDataIsNull", resourceCulture);
            }
        }
        
        public static string MsgPrintDataIsNull1 {
            get {
                return ResourceManager.GetString("MsgPrintDataIsNull1", resourceCulture);
            }
        }
        
        public static string MsgRequiredField {
            get {
                return ResourceManager.GetString("MsgRequiredField", resourceCulture);
            }
        }
        
        public static string MsgRequiredField1 {
            get {
                return ResourceManager.GetString("MsgRequiredField1", resourceCulture);
            }
        }
        
        public static string MsgRequiredQuestionLabel {
            get {
                return ResourceManager.GetString("MsgRequiredQuestionLabel", resourceCulture);
            }
        }
        
        public static string MsgRequiredQuestionLabel1 {
            get {
                return ResourceManager.GetString("MsgRequiredQuestionLabel1", resourceCulture);
            }
        }
        
        public static string MsgReturnDateMustBeLaterToInscriptionDate {
            get {
                return ResourceManager.GetString("MsgReturnDateMustBeLaterToInscriptionDate", resourceCulture);
            }
        }
        
        public static string MsgReturnDateMustBeLaterToInscriptionDate1 {
            get {
                return ResourceManager.GetString("MsgReturnDateMustBeLaterToInscriptionDate1", resourceCulture);
            }
        }
        
        public static string MsgSendingMailError {
            get {
                return ResourceManager.GetString("MsgSendingMailError", resourceCulture);
            }
        }
        
        public static string MsgSendingMailError1 {
            get {
                return ResourceManager.GetString("MsgSendingMailError1", resourceCulture);
            }
        }
        
        public static string MsgSiteLength {
            get {
                return ResourceManager.GetString("MsgSiteLength", resourceCulture);
            }
        }
        
        public static string MsgSiteLength1 {
            get {
                return ResourceManager.GetString("MsgSiteLength1", resourceCulture);
            }
        }
        
        public static string MsgStopDateMustBeInferieurToDernierFupDate {
            get {
                return ResourceManager.GetString("MsgStopDateMustBeInferieurToDernierFupDate", resourceCulture);
            }
        }
        
        public static string MsgStopDateMustBeLaterToInscriptionDate {
            get {
                return ResourceManager.GetString("MsgStopDateMustBeLaterToInscriptionDate", resourceCulture);
            }
        }
        
        public static string MsgStopDateMustBeLaterToInscriptionDate1 {
            get {
                return ResourceManager.GetString("MsgStopDateMustBeLaterToInscriptionDate1", resourceCulture);
            }
        }
        
        public static string MsgUsedProduct {
            get {
                return ResourceManager.GetString("MsgUsedProduct", resourceCulture);
            }
        }
        
        public static string MsgUsedProduct1 {
            get {
                return ResourceManager.GetString("MsgUsedProduct1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddAdr {
            get {
                return ResourceManager.GetString("PageTitle_LblAddAdr", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddAdr1 {
            get {
                return ResourceManager.GetString("PageTitle_LblAddAdr1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddIntervenning {
            get {
                return ResourceManager.GetString("PageTitle_LblAddIntervenning", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddIntervenning1 {
            get {
                return ResourceManager.GetString("PageTitle_LblAddIntervenning1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddMedicaStruct {
            get {
                return ResourceManager.GetString("PageTitle_LblAddMedicaStruct", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddMedicaStruct1 {
            get {
                return ResourceManager.GetString("PageTitle_LblAddMedicaStruct1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddParameter {
            get {
                return ResourceManager.GetString("PageTitle_LblAddParameter", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddParameter1 {
            get {
                return ResourceManager.GetString("PageTitle_LblAddParameter1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddProducts {
            get {
                return ResourceManager.GetString("PageTitle_LblAddProducts", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddProducts1 {
            get {
                return ResourceManager.GetString("PageTitle_LblAddProducts1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddProvider {
            get {
                return ResourceManager.GetString("PageTitle_LblAddProvider", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddProvider1 {
            get {
                return ResourceManager.GetString("PageTitle_LblAddProvider1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddReference {
            get {
                return ResourceManager.GetString("PageTitle_LblAddReference", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddReference1 {
            get {
                return ResourceManager.GetString("PageTitle_LblAddReference1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddReferenciel {
            get {
                return ResourceManager.GetString("PageTitle_LblAddReferenciel", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddReferenciel1 {
            get {
                return ResourceManager.GetString("PageTitle_LblAddReferenciel1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddResponsible {
            get {
                return ResourceManager.GetString("PageTitle_LblAddResponsible", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddResponsible1 {
            get {
                return ResourceManager.GetString("PageTitle_LblAddResponsible1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddSearchImages {
            get {
                return ResourceManager.GetString("PageTitle_LblAddSearchImages", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddSearchImages1 {
            get {
                return ResourceManager.GetString("PageTitle_LblAddSearchImages1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddUser {
            get {
                return ResourceManager.GetString("PageTitle_LblAddUser", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAddUser1 {
            get {
                return ResourceManager.GetString("PageTitle_LblAddUser1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAppAuthentification {
            get {
                return ResourceManager.GetString("PageTitle_LblAppAuthentification", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAppAuthentification1 {
            get {
                return ResourceManager.GetString("PageTitle_LblAppAuthentification1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAppTitle {
            get {
                return ResourceManager.GetString("PageTitle_LblAppTitle", resourceCulture);
            }
        }
        
        public static string PageTitle_LblAppTitle1 {
            get {
                return ResourceManager.GetString("PageTitle_LblAppTitle1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditAction {
            get {
                return ResourceManager.GetString("PageTitle_LblEditAction", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditAction1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditAction1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditAdr {
            get {
                return ResourceManager.GetString("PageTitle_LblEditAdr", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditAdr1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditAdr1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditComponent {
            get {
                return ResourceManager.GetString("PageTitle_LblEditComponent", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditComponent1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditComponent1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditComposition {
            get {
                return ResourceManager.GetString("PageTitle_LblEditComposition", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditComposition1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditComposition1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditEvent {
            get {
                return ResourceManager.GetString("PageTitle_LblEditEvent", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditEvent1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditEvent1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditGeographicalStruct {
            get {
                return ResourceManager.GetString("PageTitle_LblEditGeographicalStruct", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditGeographicalStruct1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditGeographicalStruct1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditIntervenning {
            get {
                return ResourceManager.GetString("PageTitle_LblEditIntervenning", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditIntervenning1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditIntervenning1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditMedicalStruct {
            get {
                return ResourceManager.GetString("PageTitle_LblEditMedicalStruct", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditMedicalStruct1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditMedicalStruct1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditParameter {
            get {
                return ResourceManager.GetString("PageTitle_LblEditParameter", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditParameter1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditParameter1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditParkArea {
            get {
                return ResourceManager.GetString("PageTitle_LblEditParkArea", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditParkArea1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditParkArea1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditPatient {
            get {
                return ResourceManager.GetString("PageTitle_LblEditPatient", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditPatient1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditPatient1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditPave {
            get {
                return ResourceManager.GetString("PageTitle_LblEditPave", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditPave1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditPave1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditProducts {
            get {
                return ResourceManager.GetString("PageTitle_LblEditProducts", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditProducts1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditProducts1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditProject {
            get {
                return ResourceManager.GetString("PageTitle_LblEditProject", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditProject1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditProject1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditProvider {
            get {
                return ResourceManager.GetString("PageTitle_LblEditProvider", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditProvider1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditProvider1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditQuestionLibrary {
            get {
                return ResourceManager.GetString("PageTitle_LblEditQuestionLibrary", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditQuestionLibrary1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditQuestionLibrary1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditReference {
            get {
                return ResourceManager.GetString("PageTitle_LblEditReference", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditReference1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditReference1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditReferenciel {
            get {
                return ResourceManager.GetString("PageTitle_LblEditReferenciel", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditReferenciel1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditReferenciel1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditRepairingOutHeader {
            get {
                return ResourceManager.GetString("PageTitle_LblEditRepairingOutHeader", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditRepairingOutHeader1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditRepairingOutHeader1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditRepairingOutLigne {
            get {
                return ResourceManager.GetString("PageTitle_LblEditRepairingOutLigne", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditRepairingOutLigne1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditRepairingOutLigne1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditResponsible {
            get {
                return ResourceManager.GetString("PageTitle_LblEditResponsible", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditResponsible1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditResponsible1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditSearchImages {
            get {
                return ResourceManager.GetString("PageTitle_LblEditSearchImages", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditSearchImages1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditSearchImages1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditTask {
            get {
                return ResourceManager.GetString("PageTitle_LblEditTask", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditTask1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditTask1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditTreatment {
            get {
                return ResourceManager.GetString("PageTitle_LblEditTreatment", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditTreatment1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditTreatment1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditUser {
            get {
                return ResourceManager.GetString("PageTitle_LblEditUser", resourceCulture);
            }
        }
        
        public static string PageTitle_LblEditUser1 {
            get {
                return ResourceManager.GetString("PageTitle_LblEditUser1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblFormAperçu {
            get {
                return ResourceManager.GetString("PageTitle_LblFormAperçu", resourceCulture);
            }
        }
        
        public static string PageTitle_LblFormAperçu1 {
            get {
                return ResourceManager.GetString("PageTitle_LblFormAperçu1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblFormDep {
            get {
                return ResourceManager.GetString("PageTitle_LblFormDep", resourceCulture);
            }
        }
        
        public static string PageTitle_LblFormDep1 {
            get {
                return ResourceManager.GetString("PageTitle_LblFormDep1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblInterveninFind {
            get {
                return ResourceManager.GetString("PageTitle_LblInterveninFind", resourceCulture);
            }
        }
        
        public static string PageTitle_LblInterveninFind1 {
            get {
                return ResourceManager.GetString("PageTitle_LblInterveninFind1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewAction {
            get {
                return ResourceManager.GetString("PageTitle_LblNewAction", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewAction1 {
            get {
                return ResourceManager.GetString("PageTitle_LblNewAction1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewComponent {
            get {
                return ResourceManager.GetString("PageTitle_LblNewComponent", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewComponent1 {
            get {
                return ResourceManager.GetString("PageTitle_LblNewComponent1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewComposition {
            get {
                return ResourceManager.GetString("PageTitle_LblNewComposition", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewComposition1 {
            get {
                return ResourceManager.GetString("PageTitle_LblNewComposition1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewDocument {
            get {
                return ResourceManager.GetString("PageTitle_LblNewDocument", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewDocument1 {
            get {
                return ResourceManager.GetString("PageTitle_LblNewDocument1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewEvent {
            get {
                return ResourceManager.GetString("PageTitle_LblNewEvent", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewEvent1 {
            get {
                return ResourceManager.GetString("PageTitle_LblNewEvent1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewGeographicalStruct {
            get {
                return ResourceManager.GetString("PageTitle_LblNewGeographicalStruct", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewGeographicalStruct1 {
            get {
                return ResourceManager.GetString("PageTitle_LblNewGeographicalStruct1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewParkArea {
            get {
                return ResourceManager.GetString("PageTitle_LblNewParkArea", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewParkArea1 {
            get {
                return ResourceManager.GetString("PageTitle_LblNewParkArea1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewPatient {
            get {
                return ResourceManager.GetString("PageTitle_LblNewPatient", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewPatient1 {
            get {
                return ResourceManager.GetString("PageTitle_LblNewPatient1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewProject {
            get {
                return ResourceManager.GetString("PageTitle_LblNewProject", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewProject1 {
            get {
                return ResourceManager.GetString("PageTitle_LblNewProject1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewQuestionLibrary {
            get {
                return ResourceManager.GetString("PageTitle_LblNewQuestionLibrary", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewQuestionLibrary1 {
            get {
                return ResourceManager.GetString("PageTitle_LblNewQuestionLibrary1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewTask {
            get {
                return ResourceManager.GetString("PageTitle_LblNewTask", resourceCulture);
            }
        }
        
        public static string PageTitle_LblNewTask1 {
            get {
                return ResourceManager.GetString("PageTitle_LblNewTask1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblProjectActor {
            get {
                return ResourceManager.GetString("PageTitle_LblProjectActor", resourceCulture);
            }
        }
        
        public static string PageTitle_LblProjectActor1 {
            get {
                return ResourceManager.GetString("PageTitle_LblProjectActor1", resourceCulture);
            }
        }
        
        public static string PageTitle_LblSheetManagement {
            get {
                return ResourceManager.GetString("PageTitle_LblSheetManagement", resourceCulture);
            }
        }
        
        public static string PageTitle_LblSheetManagement1 {
            get {
                return ResourceManager.GetString("PageTitle_LblSheetManagement1", resourceCulture);
            }
        }
    }
}
