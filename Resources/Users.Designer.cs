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
    public class Users {
        
        private static global::System.Resources.ResourceManager resourceMan;
        
        private static global::System.Globalization.CultureInfo resourceCulture;
        
        [global::System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
        internal Users() {
        }
        
        /// <summary>
        ///   Retourne l'instance ResourceManager mise en cache utilisée par cette classe.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        public static global::System.Resources.ResourceManager ResourceManager {
            get {
                if (object.ReferenceEquals(resourceMan, null)) {
                    global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("Resources.Users", typeof(Users).Assembly);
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
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Consultez les détails du projet.
        /// </summary>
        public static string Default_LblDetail {
            get {
                return ResourceManager.GetString("Default_LblDetail", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Agenda.
        /// </summary>
        public static string ImgBtnAgenda {
            get {
                return ResourceManager.GetString("ImgBtnAgenda", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Calculatrice.
        /// </summary>
        public static string ImgBtnCalculator {
            get {
                return ResourceManager.GetString("ImgBtnCalculator", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Page d&apos;accueil.
        /// </summary>
        public static string ImgBtnHome {
            get {
                return ResourceManager.GetString("ImgBtnHome", resourceCulture);
            }
        }
        
        public static string ImgBtnLgnStatut {
            get {
                return ResourceManager.GetString("ImgBtnLgnStatut", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Choix du thème de l&apos;interface.
        /// </summary>
        public static string ImgBtnTheme {
            get {
                return ResourceManager.GetString("ImgBtnTheme", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Accès confidentialité.
        /// </summary>
        public static string LblAccesConfident {
            get {
                return ResourceManager.GetString("LblAccesConfident", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Mode d&apos;accès.
        /// </summary>
        public static string LblAccesMode {
            get {
                return ResourceManager.GetString("LblAccesMode", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Activité.
        /// </summary>
        public static string LblActivity {
            get {
                return ResourceManager.GetString("LblActivity", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Autorisation.
        /// </summary>
        public static string LblAuthorization {
            get {
                return ResourceManager.GetString("LblAuthorization", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Autorisé.
        /// </summary>
        public static string LblAuthorizedProject {
            get {
                return ResourceManager.GetString("LblAuthorizedProject", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Disponible.
        /// </summary>
        public static string LblAvailabelProject {
            get {
                return ResourceManager.GetString("LblAvailabelProject", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Géstion des appels.
        /// </summary>
        public static string LblCall {
            get {
                return ResourceManager.GetString("LblCall", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Confirmation Nouveau.
        /// </summary>
        public static string LblConfirmPassword {
            get {
                return ResourceManager.GetString("LblConfirmPassword", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Dossier a traiter.
        /// </summary>
        public static string LblCurentTreat {
            get {
                return ResourceManager.GetString("LblCurentTreat", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Gestion documentaire.
        /// </summary>
        public static string LblDoc {
            get {
                return ResourceManager.GetString("LblDoc", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Evennement.
        /// </summary>
        public static string LblEvent {
            get {
                return ResourceManager.GetString("LblEvent", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Planning.
        /// </summary>
        public static string LblFollowUp {
            get {
                return ResourceManager.GetString("LblFollowUp", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Hiérarchie.
        /// </summary>
        public static string LblHierarchy {
            get {
                return ResourceManager.GetString("LblHierarchy", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à @.
        /// </summary>
        public static string LblIP {
            get {
                return ResourceManager.GetString("LblIP", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Module associés.
        /// </summary>
        public static string LblModule {
            get {
                return ResourceManager.GetString("LblModule", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Identifiant.
        /// </summary>
        public static string LblName {
            get {
                return ResourceManager.GetString("LblName", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Courriel.
        /// </summary>
        public static string LblOutlook {
            get {
                return ResourceManager.GetString("LblOutlook", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Souhaitez-vous utiliser le theme de l&apos;interface par défaut? .
        /// </summary>
        public static string LblPhone {
            get {
                return ResourceManager.GetString("LblPhone", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Profil.
        /// </summary>
        public static string LblProfile {
            get {
                return ResourceManager.GetString("LblProfile", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Pour quel mode voulez-vous vous connecter?.
        /// </summary>
        public static string LblTreatment {
            get {
                return ResourceManager.GetString("LblTreatment", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Depuis.
        /// </summary>
        public static string LblUserConnectionLasted {
            get {
                return ResourceManager.GetString("LblUserConnectionLasted", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Se connecté à.
        /// </summary>
        public static string LblUserConnectionTime {
            get {
                return ResourceManager.GetString("LblUserConnectionTime", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Etat de connexion.
        /// </summary>
        public static string LblUserState {
            get {
                return ResourceManager.GetString("LblUserState", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Identifiant ou mot de passe inexistant.
        /// </summary>
        public static string Login_FailureText {
            get {
                return ResourceManager.GetString("Login_FailureText", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Compte non activé.
        /// </summary>
        public static string Login_InactifFailureText {
            get {
                return ResourceManager.GetString("Login_InactifFailureText", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Se souvenir de moi.
        /// </summary>
        public static string Login_LblRememberMe {
            get {
                return ResourceManager.GetString("Login_LblRememberMe", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Identifiant.
        /// </summary>
        public static string Login_LblUserName {
            get {
                return ResourceManager.GetString("Login_LblUserName", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Mot de passe oublié.
        /// </summary>
        public static string MnuResetPassword {
            get {
                return ResourceManager.GetString("MnuResetPassword", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Retour.
        /// </summary>
        public static string User_LblCancel {
            get {
                return ResourceManager.GetString("User_LblCancel", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Mot de passe oublié.
        /// </summary>
        public static string User_LblChangePassword {
            get {
                return ResourceManager.GetString("User_LblChangePassword", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Si vous avez oublié votre mot de passe, vous pouvez en définir un nouveau en saisissant votre identifiant ci-dessous et en cliquant sur  Reinitialiser .
        /// </summary>
        public static string User_LblE_Mail {
            get {
                return ResourceManager.GetString("User_LblE_Mail", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Reinitialiser.
        /// </summary>
        public static string User_LblLogin {
            get {
                return ResourceManager.GetString("User_LblLogin", resourceCulture);
            }
        }
        
        public static string User_LblPassword {
            get {
                return ResourceManager.GetString("User_LblPassword", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Privée.
        /// </summary>
        public static string UserList_GridLblConfidentiality {
            get {
                return ResourceManager.GetString("UserList_GridLblConfidentiality", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Langue.
        /// </summary>
        public static string UserList_GridLblLanguage {
            get {
                return ResourceManager.GetString("UserList_GridLblLanguage", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Nom.
        /// </summary>
        public static string UserList_GridLblName {
            get {
                return ResourceManager.GetString("UserList_GridLblName", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Profil.
        /// </summary>
        public static string UserList_GridLblProfile {
            get {
                return ResourceManager.GetString("UserList_GridLblProfile", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Theme.
        /// </summary>
        public static string UserList_GridLblTheme {
            get {
                return ResourceManager.GetString("UserList_GridLblTheme", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Commentaire.
        /// </summary>
        public static string UserList_LblComment {
            get {
                return ResourceManager.GetString("UserList_LblComment", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Confirmation Nouveau.
        /// </summary>
        public static string UserOption_ChangePasswordLblConfirmNewPassword {
            get {
                return ResourceManager.GetString("UserOption_ChangePasswordLblConfirmNewPassword", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Nouveau.
        /// </summary>
        public static string UserOption_ChangePasswordLblNewPassword {
            get {
                return ResourceManager.GetString("UserOption_ChangePasswordLblNewPassword", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Les nouveaux mot de passe ne sont pas identiques.
        /// </summary>
        public static string UserOption_ChangePasswordMsgCompareError {
            get {
                return ResourceManager.GetString("UserOption_ChangePasswordMsgCompareError", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Le nouveau mot de passe saisit n&apos;est pas conforme aux règles établies.
        /// </summary>
        public static string UserOption_ChangePasswordMsgConfirmRegularExpError {
            get {
                return ResourceManager.GetString("UserOption_ChangePasswordMsgConfirmRegularExpError", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Une erreur est survenu lors du changement du mot de passe voir votre administrateur.
        /// </summary>
        public static string UserOption_ChangePasswordMsgFailureText {
            get {
                return ResourceManager.GetString("UserOption_ChangePasswordMsgFailureText", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Le contenu du mot de passe doit être conforme aux règles établies (*)
        ///(*) Mot de passe doit être composé de 6 caractères minimum
        ///(*) Ce mot de passe doit contenir au moins un caractère minuscule
        ///(*) Ce mot de passe doit contenir au moins un caractère majuscule
        ///(*) Ce mot de passe doit contenir au moins un chiffre
        ///(*) Ce mot de passe doit contenir au moins un caractère spécial parmi les caractères suivants: _-/*%$ £µ.)+($ /*%=ù!? &lt;&gt;
        /// .
        /// </summary>
        public static string UserOption_ChangePasswordMsgNewRegularExpError {
            get {
                return ResourceManager.GetString("UserOption_ChangePasswordMsgNewRegularExpError", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Ancien mot de passe non saisie.
        /// </summary>
        public static string UserOption_ChangePasswordMsgPasswordRequiredError {
            get {
                return ResourceManager.GetString("UserOption_ChangePasswordMsgPasswordRequiredError", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Tous les champs doivent être renseignés.
        /// </summary>
        public static string UserOption_ChangePasswordMsgRequiredError {
            get {
                return ResourceManager.GetString("UserOption_ChangePasswordMsgRequiredError", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Votre mot de passe a été correctement modifié.
        /// </summary>
        public static string UserOption_ChangePasswordMsgSuccessText {
            get {
                return ResourceManager.GetString("UserOption_ChangePasswordMsgSuccessText", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Modification de votre mot de passe.
        /// </summary>
        public static string UserOption_ChangePasswordMsgSuccessTitleText {
            get {
                return ResourceManager.GetString("UserOption_ChangePasswordMsgSuccessTitleText", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Veuillez saisir votre login.
        /// </summary>
        public static string UserOption_ChangePasswordMsgUserNameRequiredError {
            get {
                return ResourceManager.GetString("UserOption_ChangePasswordMsgUserNameRequiredError", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Votre éspace personnel.
        /// </summary>
        public static string UserOption_ChangePasswordTitle {
            get {
                return ResourceManager.GetString("UserOption_ChangePasswordTitle", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Choix de la langue de l&apos;interface.
        /// </summary>
        public static string UserOption_MnuOptionLanguage {
            get {
                return ResourceManager.GetString("UserOption_MnuOptionLanguage", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Choix du thème de l&apos;interface.
        /// </summary>
        public static string UserOption_MnuOptionTheme {
            get {
                return ResourceManager.GetString("UserOption_MnuOptionTheme", resourceCulture);
            }
        }
    }
}
