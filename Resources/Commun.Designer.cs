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
    public class Commun {
        
        private static global::System.Resources.ResourceManager resourceMan;
        
        private static global::System.Globalization.CultureInfo resourceCulture;
        
        [global::System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
        internal Commun() {
        }
        
        /// <summary>
        ///   Retourne l'instance ResourceManager mise en cache utilisée par cette classe.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        public static global::System.Resources.ResourceManager ResourceManager {
            get {
                if (object.ReferenceEquals(resourceMan, null)) {
                    global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("Resources.Commun", typeof(Commun).Assembly);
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
        ///   Recherche une chaîne localisée semblable à Tous.
        /// </summary>
        public static string FilterAll {
            get {
                return ResourceManager.GetString("FilterAll", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Nouveau.
        /// </summary>
        public static string ImgBtnAdd {
            get {
                return ResourceManager.GetString("ImgBtnAdd", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Apercu.
        /// </summary>
        public static string ImgBtnApercu {
            get {
                return ResourceManager.GetString("ImgBtnApercu", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Précédent.
        /// </summary>
        public static string ImgBtnBack {
            get {
                return ResourceManager.GetString("ImgBtnBack", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Début.
        /// </summary>
        public static string ImgBtnBegin {
            get {
                return ResourceManager.GetString("ImgBtnBegin", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Bas.
        /// </summary>
        public static string ImgBtnBottom {
            get {
                return ResourceManager.GetString("ImgBtnBottom", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Annuler.
        /// </summary>
        public static string ImgBtnCancel {
            get {
                return ResourceManager.GetString("ImgBtnCancel", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Compresser.
        /// </summary>
        public static string ImgBtnCollapse {
            get {
                return ResourceManager.GetString("ImgBtnCollapse", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Copier.
        /// </summary>
        public static string ImgBtnCopy {
            get {
                return ResourceManager.GetString("ImgBtnCopy", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Actualiser.
        /// </summary>
        public static string ImgBtnCurrentForm {
            get {
                return ResourceManager.GetString("ImgBtnCurrentForm", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Couper.
        /// </summary>
        public static string ImgBtnCut {
            get {
                return ResourceManager.GetString("ImgBtnCut", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à supprimer.
        /// </summary>
        public static string ImgBtnDelete {
            get {
                return ResourceManager.GetString("ImgBtnDelete", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Dupliquer.
        /// </summary>
        public static string ImgBtnDuplicate {
            get {
                return ResourceManager.GetString("ImgBtnDuplicate", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Fin.
        /// </summary>
        public static string ImgBtnEnd {
            get {
                return ResourceManager.GetString("ImgBtnEnd", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Excel.
        /// </summary>
        public static string ImgBtnExcel {
            get {
                return ResourceManager.GetString("ImgBtnExcel", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Export Native Excel.
        /// </summary>
        public static string ImgBtnExcelNative {
            get {
                return ResourceManager.GetString("ImgBtnExcelNative", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Exporter.
        /// </summary>
        public static string ImgBtnExport {
            get {
                return ResourceManager.GetString("ImgBtnExport", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Première fiche.
        /// </summary>
        public static string ImgBtnFirstForm {
            get {
                return ResourceManager.GetString("ImgBtnFirstForm", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Première page.
        /// </summary>
        public static string ImgBtnFirstPage {
            get {
                return ResourceManager.GetString("ImgBtnFirstPage", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Dernière page.
        /// </summary>
        public static string ImgBtnLastPage {
            get {
                return ResourceManager.GetString("ImgBtnLastPage", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Envoyer.
        /// </summary>
        public static string ImgBtnMail {
            get {
                return ResourceManager.GetString("ImgBtnMail", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Suivant.
        /// </summary>
        public static string ImgBtnNext {
            get {
                return ResourceManager.GetString("ImgBtnNext", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Page suivante.
        /// </summary>
        public static string ImgBtnNextPage {
            get {
                return ResourceManager.GetString("ImgBtnNextPage", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à ok.
        /// </summary>
        public static string ImgBtnOk {
            get {
                return ResourceManager.GetString("ImgBtnOk", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Coller.
        /// </summary>
        public static string ImgBtnPaste {
            get {
                return ResourceManager.GetString("ImgBtnPaste", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Format PDF.
        /// </summary>
        public static string ImgBtnPdf {
            get {
                return ResourceManager.GetString("ImgBtnPdf", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Page précédente.
        /// </summary>
        public static string ImgBtnPrevPage {
            get {
                return ResourceManager.GetString("ImgBtnPrevPage", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Imprimer.
        /// </summary>
        public static string ImgBtnPrint {
            get {
                return ResourceManager.GetString("ImgBtnPrint", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Réorganiser.
        /// </summary>
        public static string ImgBtnReorganiser {
            get {
                return ResourceManager.GetString("ImgBtnReorganiser", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Enregistrer.
        /// </summary>
        public static string ImgBtnSave {
            get {
                return ResourceManager.GetString("ImgBtnSave", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Ajouter la sélection.
        /// </summary>
        public static string ImgBtnSelectDroite {
            get {
                return ResourceManager.GetString("ImgBtnSelectDroite", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Supprimer la sélection.
        /// </summary>
        public static string ImgBtnSelectGauche {
            get {
                return ResourceManager.GetString("ImgBtnSelectGauche", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Afficher.
        /// </summary>
        public static string ImgBtnShow {
            get {
                return ResourceManager.GetString("ImgBtnShow", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Haut.
        /// </summary>
        public static string ImgBtnTop {
            get {
                return ResourceManager.GetString("ImgBtnTop", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Valider.
        /// </summary>
        public static string ImgBtnValidate {
            get {
                return ResourceManager.GetString("ImgBtnValidate", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Format Word.
        /// </summary>
        public static string ImgBtnWord {
            get {
                return ResourceManager.GetString("ImgBtnWord", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Accepté.
        /// </summary>
        public static string LblAccepted {
            get {
                return ResourceManager.GetString("LblAccepted", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Planning.
        /// </summary>
        public static string LblAccesFollowUp {
            get {
                return ResourceManager.GetString("LblAccesFollowUp", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Adobe Reader.
        /// </summary>
        public static string LblAcrobatReader {
            get {
                return ResourceManager.GetString("LblAcrobatReader", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Adresse.
        /// </summary>
        public static string LblAddress {
            get {
                return ResourceManager.GetString("LblAddress", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Toutes les Actions.
        /// </summary>
        public static string LblAllAction {
            get {
                return ResourceManager.GetString("LblAllAction", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Traces archivées.
        /// </summary>
        public static string LblArchivedTraces {
            get {
                return ResourceManager.GetString("LblArchivedTraces", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à àla date.
        /// </summary>
        public static string LblAt {
            get {
                return ResourceManager.GetString("LblAt", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Utilisateurs disponibles.
        /// </summary>
        public static string LblAvailableUser {
            get {
                return ResourceManager.GetString("LblAvailableUser", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Couleur de la barre verticale.
        /// </summary>
        public static string LblBarreColor {
            get {
                return ResourceManager.GetString("LblBarreColor", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Sélectionner....
        /// </summary>
        public static string LblBrowse {
            get {
                return ResourceManager.GetString("LblBrowse", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Ville.
        /// </summary>
        public static string LblCity {
            get {
                return ResourceManager.GetString("LblCity", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Code.
        /// </summary>
        public static string LblCode {
            get {
                return ResourceManager.GetString("LblCode", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Commentaire.
        /// </summary>
        public static string LblComment {
            get {
                return ResourceManager.GetString("LblComment", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Information confidentielles.
        /// </summary>
        public static string LblConfidentInfo {
            get {
                return ResourceManager.GetString("LblConfidentInfo", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Raison sociale.
        /// </summary>
        public static string LblCorporateName {
            get {
                return ResourceManager.GetString("LblCorporateName", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Pays.
        /// </summary>
        public static string LblCountry {
            get {
                return ResourceManager.GetString("LblCountry", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Nouvelle adresse.
        /// </summary>
        public static string LblCreateAdr {
            get {
                return ResourceManager.GetString("LblCreateAdr", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Créé par.
        /// </summary>
        public static string LblCreatedBy {
            get {
                return ResourceManager.GetString("LblCreatedBy", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Nouveau patient.
        /// </summary>
        public static string LblCreatePatient {
            get {
                return ResourceManager.GetString("LblCreatePatient", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Nouvelle responsabilité.
        /// </summary>
        public static string LblCreateResponsabilitie {
            get {
                return ResourceManager.GetString("LblCreateResponsabilitie", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Crystal Report.
        /// </summary>
        public static string LblCrystalReport {
            get {
                return ResourceManager.GetString("LblCrystalReport", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Action courante.
        /// </summary>
        public static string LblCurrentAction {
            get {
                return ResourceManager.GetString("LblCurrentAction", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Objet courant.
        /// </summary>
        public static string LblCurrentItem {
            get {
                return ResourceManager.GetString("LblCurrentItem", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Vue par défaut.
        /// </summary>
        public static string LblDefaultView {
            get {
                return ResourceManager.GetString("LblDefaultView", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Détail.
        /// </summary>
        public static string LblDetail {
            get {
                return ResourceManager.GetString("LblDetail", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à E-Mail.
        /// </summary>
        public static string LblEmail {
            get {
                return ResourceManager.GetString("LblEmail", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Vide.
        /// </summary>
        public static string LblEmpty {
            get {
                return ResourceManager.GetString("LblEmpty", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à existant.
        /// </summary>
        public static string LblExist {
            get {
                return ResourceManager.GetString("LblExist", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Format d&apos;exportation.
        /// </summary>
        public static string LblExportType {
            get {
                return ResourceManager.GetString("LblExportType", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Fax.
        /// </summary>
        public static string LblFax {
            get {
                return ResourceManager.GetString("LblFax", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Filtrer par :.
        /// </summary>
        public static string LblFilter {
            get {
                return ResourceManager.GetString("LblFilter", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Prénom.
        /// </summary>
        public static string LblFirstName {
            get {
                return ResourceManager.GetString("LblFirstName", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Téléphone fixe.
        /// </summary>
        public static string LblFixedPhone {
            get {
                return ResourceManager.GetString("LblFixedPhone", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Fonction.
        /// </summary>
        public static string LblFunction {
            get {
                return ResourceManager.GetString("LblFunction", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Secteur géographique.
        /// </summary>
        public static string LblGeographicalSector {
            get {
                return ResourceManager.GetString("LblGeographicalSector", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Secteur géo.
        /// </summary>
        public static string LblGeographicalSectorShort {
            get {
                return ResourceManager.GetString("LblGeographicalSectorShort", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Gouvernerat.
        /// </summary>
        public static string LblGouvernorShip {
            get {
                return ResourceManager.GetString("LblGouvernorShip", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Adresse.
        /// </summary>
        public static string LblHaveAdress {
            get {
                return ResourceManager.GetString("LblHaveAdress", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à image submenu.
        /// </summary>
        public static string LblImage {
            get {
                return ResourceManager.GetString("LblImage", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à image barre.
        /// </summary>
        public static string LblImgBarre {
            get {
                return ResourceManager.GetString("LblImgBarre", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à image Menu.
        /// </summary>
        public static string LblImgMnuImage {
            get {
                return ResourceManager.GetString("LblImgMnuImage", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Accés initial.
        /// </summary>
        public static string LblInitialAcces {
            get {
                return ResourceManager.GetString("LblInitialAcces", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Intervenant.
        /// </summary>
        public static string LblIntervening {
            get {
                return ResourceManager.GetString("LblIntervening", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Mot clé.
        /// </summary>
        public static string LblKeyWord {
            get {
                return ResourceManager.GetString("LblKeyWord", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Intitulé.
        /// </summary>
        public static string LblLabel {
            get {
                return ResourceManager.GetString("LblLabel", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Libelle en.
        /// </summary>
        public static string LblLabelEn {
            get {
                return ResourceManager.GetString("LblLabelEn", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Libelle fr.
        /// </summary>
        public static string LblLabelFr {
            get {
                return ResourceManager.GetString("LblLabelFr", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Impression couleur.
        /// </summary>
        public static string LblLblPrintColor {
            get {
                return ResourceManager.GetString("LblLblPrintColor", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à niveau.
        /// </summary>
        public static string LblLevel {
            get {
                return ResourceManager.GetString("LblLevel", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Liste de.
        /// </summary>
        public static string LblListOf {
            get {
                return ResourceManager.GetString("LblListOf", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Téléphone portable.
        /// </summary>
        public static string LblMobilePhone {
            get {
                return ResourceManager.GetString("LblMobilePhone", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Modifié par.
        /// </summary>
        public static string LblModifiedBy {
            get {
                return ResourceManager.GetString("LblModifiedBy", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Nom.
        /// </summary>
        public static string LblName {
            get {
                return ResourceManager.GetString("LblName", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à dossiers traités.
        /// </summary>
        public static string LblNbUsedTreat {
            get {
                return ResourceManager.GetString("LblNbUsedTreat", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Nouveau.
        /// </summary>
        public static string LblNew {
            get {
                return ResourceManager.GetString("LblNew", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Nouvelle.
        /// </summary>
        public static string LblNewF {
            get {
                return ResourceManager.GetString("LblNewF", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Non Accepté.
        /// </summary>
        public static string LblNotAccepted {
            get {
                return ResourceManager.GetString("LblNotAccepted", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Traces ouvertes.
        /// </summary>
        public static string LblOpenedTraces {
            get {
                return ResourceManager.GetString("LblOpenedTraces", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Période.
        /// </summary>
        public static string LblPeriode {
            get {
                return ResourceManager.GetString("LblPeriode", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Téléphone.
        /// </summary>
        public static string LblPhone {
            get {
                return ResourceManager.GetString("LblPhone", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Code postale.
        /// </summary>
        public static string LblPostalCode {
            get {
                return ResourceManager.GetString("LblPostalCode", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Rechercher.
        /// </summary>
        public static string LblSearch {
            get {
                return ResourceManager.GetString("LblSearch", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Secteur.
        /// </summary>
        public static string LblSector {
            get {
                return ResourceManager.GetString("LblSector", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à les ajouter au(x) élément(s) sélectionné(s).
        /// </summary>
        public static string LblSelectDroite {
            get {
                return ResourceManager.GetString("LblSelectDroite", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à les supprimer du(des) élément(s) sélectionné(s).
        /// </summary>
        public static string LblSelectGauche {
            get {
                return ResourceManager.GetString("LblSelectGauche", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Spécialité.
        /// </summary>
        public static string LblSpeciality {
            get {
                return ResourceManager.GetString("LblSpeciality", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Thème.
        /// </summary>
        public static string LblTheme {
            get {
                return ResourceManager.GetString("LblTheme", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Administration de l&apos;application.
        /// </summary>
        public static string LblToolTipAdministration {
            get {
                return ResourceManager.GetString("LblToolTipAdministration", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Gérer les Appels.
        /// </summary>
        public static string LblToolTipCallCenter {
            get {
                return ResourceManager.GetString("LblToolTipCallCenter", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Edition de fiche.
        /// </summary>
        public static string LblToolTipEdition {
            get {
                return ResourceManager.GetString("LblToolTipEdition", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Contrôle de l&apos;interface.
        /// </summary>
        public static string LblToolTipInterface {
            get {
                return ResourceManager.GetString("LblToolTipInterface", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Parametre de l&apos;application.
        /// </summary>
        public static string LblToolTipParameter {
            get {
                return ResourceManager.GetString("LblToolTipParameter", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Accés au projet.
        /// </summary>
        public static string LblToolTipProject {
            get {
                return ResourceManager.GetString("LblToolTipProject", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Type de critère.
        /// </summary>
        public static string LblTraceType {
            get {
                return ResourceManager.GetString("LblTraceType", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Valeur du critère.
        /// </summary>
        public static string LblTraceValue {
            get {
                return ResourceManager.GetString("LblTraceValue", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Date de traçabilité.
        /// </summary>
        public static string LblTraeDate {
            get {
                return ResourceManager.GetString("LblTraeDate", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Type.
        /// </summary>
        public static string LblType {
            get {
                return ResourceManager.GetString("LblType", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Valeur.
        /// </summary>
        public static string LblValue {
            get {
                return ResourceManager.GetString("LblValue", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à En attente.
        /// </summary>
        public static string LblWaite {
            get {
                return ResourceManager.GetString("LblWaite", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Site web.
        /// </summary>
        public static string LblWebSite {
            get {
                return ResourceManager.GetString("LblWebSite", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Adresses.
        /// </summary>
        public static string MnuAddress {
            get {
                return ResourceManager.GetString("MnuAddress", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Modifier l&apos;adresse.
        /// </summary>
        public static string MnuAEditAddress {
            get {
                return ResourceManager.GetString("MnuAEditAddress", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Menu des choix.
        /// </summary>
        public static string MnuChoice {
            get {
                return ResourceManager.GetString("MnuChoice", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Composition de la fiche.
        /// </summary>
        public static string MnuComposition {
            get {
                return ResourceManager.GetString("MnuComposition", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Liste des coordinateurs.
        /// </summary>
        public static string MnuCoordinateurList {
            get {
                return ResourceManager.GetString("MnuCoordinateurList", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Copier la fiche.
        /// </summary>
        public static string MnuCopy {
            get {
                return ResourceManager.GetString("MnuCopy", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Supprimer la fiche.
        /// </summary>
        public static string MnuDelete {
            get {
                return ResourceManager.GetString("MnuDelete", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Supprimer l&apos;adresse.
        /// </summary>
        public static string MnuDeleteAdr {
            get {
                return ResourceManager.GetString("MnuDeleteAdr", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Liste des dépendences.
        /// </summary>
        public static string MnuDependencyList {
            get {
                return ResourceManager.GetString("MnuDependencyList", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Désactivé.
        /// </summary>
        public static string MnuDesabled {
            get {
                return ResourceManager.GetString("MnuDesabled", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Désactiver.
        /// </summary>
        public static string MnuDesabledProject {
            get {
                return ResourceManager.GetString("MnuDesabledProject", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Détail de l&apos;action.
        /// </summary>
        public static string MnuDetailAction {
            get {
                return ResourceManager.GetString("MnuDetailAction", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Détail du patient.
        /// </summary>
        public static string MnuDetailPatient {
            get {
                return ResourceManager.GetString("MnuDetailPatient", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Détail du plan.
        /// </summary>
        public static string MnuDetailplan {
            get {
                return ResourceManager.GetString("MnuDetailplan", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Liste de Médecin.
        /// </summary>
        public static string MnuDoctorList {
            get {
                return ResourceManager.GetString("MnuDoctorList", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Lieu d&apos;éxercice du médecin.
        /// </summary>
        public static string MnuDoctorWorkPlace {
            get {
                return ResourceManager.GetString("MnuDoctorWorkPlace", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Dupliquer.
        /// </summary>
        public static string MnuDuplicate {
            get {
                return ResourceManager.GetString("MnuDuplicate", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Modifier la fiche.
        /// </summary>
        public static string MnuEdit {
            get {
                return ResourceManager.GetString("MnuEdit", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Liste d&apos;Educateur.
        /// </summary>
        public static string MnuEducateurList {
            get {
                return ResourceManager.GetString("MnuEducateurList", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Lieu d&apos;éxercice de l&apos;éducateur.
        /// </summary>
        public static string MnuEducatorCordinator {
            get {
                return ResourceManager.GetString("MnuEducatorCordinator", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Fermer.
        /// </summary>
        public static string MnuEnClosed {
            get {
                return ResourceManager.GetString("MnuEnClosed", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Evénement.
        /// </summary>
        public static string MnuEvent {
            get {
                return ResourceManager.GetString("MnuEvent", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Fiche.
        /// </summary>
        public static string MnuFiche {
            get {
                return ResourceManager.GetString("MnuFiche", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Fiche Patient.
        /// </summary>
        public static string MnuFichePatient {
            get {
                return ResourceManager.GetString("MnuFichePatient", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Liste des planification.
        /// </summary>
        public static string MnuFollowUpList {
            get {
                return ResourceManager.GetString("MnuFollowUpList", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Formulaire.
        /// </summary>
        public static string MnuForm {
            get {
                return ResourceManager.GetString("MnuForm", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Fiche de détail.
        /// </summary>
        public static string MnuFormDetail {
            get {
                return ResourceManager.GetString("MnuFormDetail", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Fiche de renseignement.
        /// </summary>
        public static string MnuFormList {
            get {
                return ResourceManager.GetString("MnuFormList", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Gérer le Planning.
        /// </summary>
        public static string MnuGenerateFollowUp {
            get {
                return ResourceManager.GetString("MnuGenerateFollowUp", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Activer le formulaire.
        /// </summary>
        public static string MnuGenerateForm {
            get {
                return ResourceManager.GetString("MnuGenerateForm", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Info Patient.
        /// </summary>
        public static string MnuInfoPatient {
            get {
                return ResourceManager.GetString("MnuInfoPatient", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Initialiser la solution.
        /// </summary>
        public static string MnuInitialize {
            get {
                return ResourceManager.GetString("MnuInitialize", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Lancé.
        /// </summary>
        public static string MnuLanched {
            get {
                return ResourceManager.GetString("MnuLanched", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Groupe médical.
        /// </summary>
        public static string MnuMedicalUnitList {
            get {
                return ResourceManager.GetString("MnuMedicalUnitList", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Nouveau.
        /// </summary>
        public static string MnuNew {
            get {
                return ResourceManager.GetString("MnuNew", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Nouvelle adresse.
        /// </summary>
        public static string MnuNewAddress {
            get {
                return ResourceManager.GetString("MnuNewAddress", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Ouvrir la fiche.
        /// </summary>
        public static string MnuOpen {
            get {
                return ResourceManager.GetString("MnuOpen", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Coller la fiche.
        /// </summary>
        public static string MnuPaste {
            get {
                return ResourceManager.GetString("MnuPaste", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Liste de patient.
        /// </summary>
        public static string MnuPatientList {
            get {
                return ResourceManager.GetString("MnuPatientList", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Prise en charge.
        /// </summary>
        public static string MnuPriseEnCharge {
            get {
                return ResourceManager.GetString("MnuPriseEnCharge", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Choix du projet.
        /// </summary>
        public static string MnuPrjList {
            get {
                return ResourceManager.GetString("MnuPrjList", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Acteurs de l&apos;Education thérapeuthique du patient.
        /// </summary>
        public static string MnuProjectActor {
            get {
                return ResourceManager.GetString("MnuProjectActor", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Mise à jour.
        /// </summary>
        public static string MnuUpdate {
            get {
                return ResourceManager.GetString("MnuUpdate", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Msie à jour du projet.
        /// </summary>
        public static string MnuUpdatedProject {
            get {
                return ResourceManager.GetString("MnuUpdatedProject", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Afficher les détails.
        /// </summary>
        public static string MnuViewDetail {
            get {
                return ResourceManager.GetString("MnuViewDetail", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Visu.
        /// </summary>
        public static string MnuVisu {
            get {
                return ResourceManager.GetString("MnuVisu", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Visualiser.
        /// </summary>
        public static string MnuVisuProject {
            get {
                return ResourceManager.GetString("MnuVisuProject", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Lieu d&apos;éxercice.
        /// </summary>
        public static string MnuWorkPlace {
            get {
                return ResourceManager.GetString("MnuWorkPlace", resourceCulture);
            }
        }
        
        /// <summary>
        ///   Recherche une chaîne localisée semblable à Zone institutionnelle.
        /// </summary>
        public static string MnuZoneList {
            get {
                return ResourceManager.GetString("MnuZoneList", resourceCulture);
            }
        }
    }
}
