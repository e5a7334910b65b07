namespace Resources {
    using System;
    
    
    /// <summary>
    ///   Une classe de ressource fortement typée destinée, entre autres, à la consultation des chaînes localisées.
    /// </summary>
    // Cette classe a été générée automatiquement par la classe StronglyTypedResourceBuilder
    // à l'aide d'un outil, tel que ResGen ou Visual Studio.
    // Pour ajouter ou supprimer un membre, modifiez votre fichier .ResX, puis réexécutez ResGen
    // avec l'option /str ou régénérez votre projet VS.
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")]
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    public class Editions {
        
        private static global::System.Resources.ResourceManager resourceMan;
        
        private static global::System.Globalization.CultureInfo resourceCulture;
        
        [global::System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
        internal Editions() {
        }
        
        /// <summary>
        ///   Retourne l'instance ResourceManager mise en cache utilisée par cette classe.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        public static global::System.Resources.ResourceManager ResourceManager {
            get {
                if (object.ReferenceEquals(resourceMan, null)) {
                    global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("Resources.Editions", typeof(Editions).Assembly);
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
        ///   Recherche une chaîne localisée semblable à Activité.
        /// </summary>
        public static string LblActivity {
            get {
                return ResourceManager.GetString("LblActivity", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Ajouter la sélection.
        /// </summary>
        public static string LblAddSelection {
            get {
                return ResourceManager.GetString("LblAddSelection", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Ajouter un utilisateur.
        /// </summary>
        public static string LblAddUser {
            get {
                return ResourceManager.GetString("LblAddUser", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Utilisateurs autorisés.
        /// </summary>
        public static string LblAuthorizedUsers {
            get {
                return ResourceManager.GetString("LblAuthorizedUsers", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Automatique.
        /// </summary>
        public static string LblAuto {
            get {
                return ResourceManager.GetString("LblAuto", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Date de la période.
        /// </summary>
        public static string LblBeginPeriode {
            get {
                return ResourceManager.GetString("LblBeginPeriode", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Coordinateur/ateur.
        /// </summary>
        public static string LblCoordinator {
            get {
                return ResourceManager.GetString("LblCoordinator", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Date.
        /// </summary>
        public static string LblDate {
            get {
                return ResourceManager.GetString("LblDate", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Médecin.
        /// </summary>
        public static string LblDoctor {
            get {
                return ResourceManager.GetString("LblDoctor", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Modifier un événement.
        /// </summary>
        public static string LblEditEvent {
            get {
                return ResourceManager.GetString("LblEditEvent", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Modifier une sélection.
        /// </summary>
        public static string LblEditSelection {
            get {
                return ResourceManager.GetString("LblEditSelection", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Educateur/rice.
        /// </summary>
        public static string LblEducator {
            get {
                return ResourceManager.GetString("LblEducator", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Date de fin de la période.
        /// </summary>
        public static string LblEndingPeriode {
            get {
                return ResourceManager.GetString("LblEndingPeriode", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Evénement (E).
        /// </summary>
        public static string LblEvent {
            get {
                return ResourceManager.GetString("LblEvent", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Executer.
        /// </summary>
        public static string LblExecute {
            get {
                return ResourceManager.GetString("LblExecute", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Date fin de suivi.
        /// </summary>
        public static string LblFUPDate {
            get {
                return ResourceManager.GetString("LblFUPDate", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Date début de suivi.
        /// </summary>
        public static string LblFUPInitDate {
            get {
                return ResourceManager.GetString("LblFUPInitDate", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Mois effet.
        /// </summary>
        public static string LblMonthEffet {
            get {
                return ResourceManager.GetString("LblMonthEffet", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Nombre d&apos;activité.
        /// </summary>
        public static string LblNbActivity {
            get {
                return ResourceManager.GetString("LblNbActivity", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Nombre d&apos;échantillon.
        /// </summary>
        public static string LblNbEchantillon {
            get {
                return ResourceManager.GetString("LblNbEchantillon", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Nombre d&apos;évenements.
        /// </summary>
        public static string LblNbEvent {
            get {
                return ResourceManager.GetString("LblNbEvent", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Nombre d&apos;inclusion V0.
        /// </summary>
        public static string LblNbInclusionV0 {
            get {
                return ResourceManager.GetString("LblNbInclusionV0", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Nombre de visites.
        /// </summary>
        public static string LblNbVisite {
            get {
                return ResourceManager.GetString("LblNbVisite", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Evénements non sélectionnés :.
        /// </summary>
        public static string LblNonSelectedEvent {
            get {
                return ResourceManager.GetString("LblNonSelectedEvent", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Patient.
        /// </summary>
        public static string LblPatient {
            get {
                return ResourceManager.GetString("LblPatient", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Sélection prédéfini(e).
        /// </summary>
        public static string LblPredefinieSelection {
            get {
                return ResourceManager.GetString("LblPredefinieSelection", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Projet.
        /// </summary>
        public static string LblProject {
            get {
                return ResourceManager.GetString("LblProject", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Supprimer la sélection.
        /// </summary>
        public static string LblRemoveUsers {
            get {
                return ResourceManager.GetString("LblRemoveUsers", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Sauver.
        /// </summary>
        public static string LblSave {
            get {
                return ResourceManager.GetString("LblSave", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Sauvegarder comme défaut.
        /// </summary>
        public static string LblSaveAsDefault {
            get {
                return ResourceManager.GetString("LblSaveAsDefault", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Sélection.
        /// </summary>
        public static string LblSelectionTitle {
            get {
                return ResourceManager.GetString("LblSelectionTitle", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Total des échantillons.
        /// </summary>
        public static string LblTotalEchantillon {
            get {
                return ResourceManager.GetString("LblTotalEchantillon", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Total des nombre d&apos;activités.
        /// </summary>
        public static string LblTotalNbActivity {
            get {
                return ResourceManager.GetString("LblTotalNbActivity", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Total des nombre d&apos;événements.
        /// </summary>
        public static string LblTotalNbEvent {
            get {
                return ResourceManager.GetString("LblTotalNbEvent", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Total des nombre d&apos;inclusion V0.
        /// </summary>
        public static string LblTotalNbInclusionV0 {
            get {
                return ResourceManager.GetString("LblTotalNbInclusionV0", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Total des nombres de visites.
        /// </summary>
        public static string LblTotalNbVisite {
            get {
                return ResourceManager.GetString("LblTotalNbVisite", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Type de visite.
        /// </summary>
        public static string LblTypeVisite {
            get {
                return ResourceManager.GetString("LblTypeVisite", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Visite (V).
        /// </summary>
        public static string LblVisite {
            get {
                return ResourceManager.GetString("LblVisite", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Il n&apos;existe pas déjà une récolte avec ce nom..
        /// </summary>
        public static string MsgSelectionExist {
            get {
                return ResourceManager.GetString("MsgSelectionExist", resourceCulture);
            }
        }
    }
}
