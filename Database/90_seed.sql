-- Seed rows: the reference lists the screens need, the treatments (menu entries) of the six
-- modules, the profile ADMIN authorised (UPDATE) on every treatment, the settings "01".."11",
-- and the application user admin (its sign-in row is in 05_membership.sql).
SET @now = NOW();

-- ------------------------------------------------------------ treatments
-- TreatmentCode = module code + 2 digits; Url relative to ~/Modules/.
-- Modules: 01 Parameters, 02 Administration, 03 Projects, 04 Call centre, 05 Editions, 06 Interfaces.
CREATE TEMPORARY TABLE seed_treatments (TreatmentCode VARCHAR(50), Url VARCHAR(255), LabelFr VARCHAR(255), LabelEn VARCHAR(255), TreatmentType VARCHAR(50));
INSERT INTO seed_treatments VALUES
 ('0101', 'Commun/WebUI/Referenciel.aspx', 'Référentiels', 'Referentials', '01'),
 ('0102', 'Commun/WebUI/Intervening.aspx', 'Intervenants', 'Intervening parties', '01'),
 ('0103', 'Projects/WebUI/GeographicalSectors.aspx', 'Secteurs géographiques', 'Geographical sectors', '01'),
 ('0104', 'Projects/WebUI/MedicalStruct.aspx', 'Structures médicales', 'Medical structures', '01'),
 ('0105', 'Projects/WebUI/WorkPlaces.aspx', 'Lieux d''exercice', 'Work places', '01'),
 ('0106', 'Projects/WebUI/Products.aspx', 'Produits', 'Products', '01'),
 ('0107', 'Projects/WebUI/ProductCompositions.aspx', 'Compositions', 'Compositions', '01'),
 ('0108', 'Projects/WebUI/QuestionsLaibrary.aspx', 'Bibliothèque de questions', 'Question library', '01'),
 ('0201', 'Commun/WebUI/Parameter.aspx', 'Paramètres', 'Settings', '01'),
 ('0202', 'Commun/WebUI/Reference.aspx', 'Références', 'References', '01'),
 ('0203', 'Commun/WebUI/Treatment.aspx', 'Traitements', 'Treatments', '01'),
 ('0204', 'Users/WebUI/User.aspx', 'Utilisateurs', 'Users', '01'),
 ('0205', 'Users/WebUI/Authorization.aspx', 'Autorisations', 'Authorizations', '01'),
 ('0206', 'Users/WebUI/ConnectionManagement.aspx', 'Connexions', 'Connections', '01'),
 ('0207', 'Commun/WebUI/TraceManagement.aspx', 'Traces', 'Traces', '01'),
 ('0301', 'Projects/WebUI/Projects.aspx', 'Projets', 'Projects', '01'),
 ('0302', 'Projects/WebUI/Actions.aspx', 'Plan de suivi', 'Follow-up plan', '01'),
 ('0303', 'Projects/WebUI/ProjectQCM.aspx', 'Questionnaires', 'Questionnaires', '01'),
 ('0304', 'Projects/WebUI/Classifications.aspx', 'Classifications', 'Classifications', '01'),
 ('0305', 'Users/WebUI/ProjectAuthorizations.aspx', 'Autorisations projets', 'Project authorizations', '01'),
 ('0306', 'Projects/WebUI/UserReplacements.aspx', 'Remplacements', 'Replacements', '01'),
 ('0307', 'Projects/WebUI/FilingOfProjects.aspx', 'Archivage des projets', 'Project filing', '01'),
 ('0308', 'Projects/WebUI/DocumentManagement.aspx', 'Documents', 'Documents', '01'),
 ('0401', 'Projects/WebUI/ProjectInterveningList.aspx', 'Intervenants du projet', 'Project parties', '01'),
 ('0402', 'Projects/WebUI/PatientManagement.aspx', 'Patients', 'Patients', '01'),
 ('0403', 'Projects/WebUI/CallCenter.aspx', 'Centre d''appels', 'Call centre', '01'),
 ('0404', 'Projects/WebUI/FollowUp.aspx', 'Suivis', 'Follow-ups', '01'),
 ('0405', 'Projects/WebUI/EventFiches.aspx', 'Fiches événements', 'Event sheets', '01'),
 ('0406', 'Projects/WebUI/EventManagement.aspx', 'Evénements', 'Events', '01'),
 ('0407', 'Projects/WebUI/Quotas.aspx', 'Quotas', 'Quotas', '01'),
 ('0408', 'Projects/WebUI/CallCenterExceptional.aspx', 'Appels exceptionnels', 'Exceptional calls', '01'),
 ('0501', 'Editions/WebUI/NbInclusionPatient.aspx', 'Inclusions', 'Inclusions', '02'),
 ('0502', 'Editions/WebUI/StatistiqueByEventType.aspx', 'Statistiques par événement', 'Statistics by event', '02'),
 ('0503', 'Editions/WebUI/NbALLEffectedVisiteHorsV0.aspx', 'Visites effectuées hors V0', 'Visits made outside V0', '02'),
 ('0504', 'Editions/WebUI/NbALLEffectedVisite.aspx', 'Visites effectuées', 'Visits made', '02'),
 ('0505', 'Editions/WebUI/FollowUpInDAy.aspx', 'Suivis du jour', 'Follow-ups of the day', '03'),
 ('0506', 'Editions/WebUI/ActivityRepport.aspx', 'Rapport d''activité', 'Activity report', '02'),
 ('0507', 'Editions/WebUI/EchantillonsByPatient.aspx', 'Echantillons par patient', 'Samples by patient', '02'),
 ('0508', 'Editions/WebUI/EchantillonsByDoctor.aspx', 'Echantillons par médecin', 'Samples by doctor', '02'),
 ('0509', 'Editions/WebUI/EchantillonsCalculeByDoctor.aspx', 'Echantillons calculés', 'Computed samples', '02'),
 ('0510', 'Editions/WebUI/ActivityRepportByEffet.aspx', 'Activité par effet', 'Activity by effect', '02'),
 ('0511', 'Editions/WebUI/DetailNbreInclusions.aspx', 'Détail des inclusions', 'Inclusion detail', '02'),
 ('0512', 'Editions/WebUI/NbFupEffectedByCordinator.aspx', 'Suivis par coordinateur', 'Follow-ups by coordinator', '03'),
 ('0601', 'Interfaces/WebUI/PlanificationTasks.aspx', 'Planification des tâches', 'Task planning', '01'),
 ('0602', 'Interfaces/WebUI/SuiviTasks.aspx', 'Suivi des tâches', 'Task follow-up', '01');

INSERT INTO Privetec_Treatments (TreatmentCode, ModuleCode, ThemeCode, Url, ImageMnuUrl, DefaultViewCode, BarreCode,
  SequenceTreatment, TreatmentType, Image, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
SELECT s.TreatmentCode, LEFT(s.TreatmentCode, 2), 'BLUE', s.Url, CONCAT('img_mnu_', s.TreatmentCode, '.gif'), 0, '01',
  CAST(RIGHT(s.TreatmentCode, 2) AS UNSIGNED), s.TreatmentType, NULL, @now, 'admin', @now, 'admin', @now
FROM seed_treatments s;

-- ------------------------------------------------------------ references (labels FR / EN)
INSERT INTO Privetec_References (KeyWord, Code, LabelFr, LabelEn, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
SELECT k.KeyWord, s.TreatmentCode, s.LabelFr, s.LabelEn, @now, 'admin', @now, 'admin', @now
FROM seed_treatments s JOIN (SELECT 'MNUTREAT' AS KeyWord UNION ALL SELECT 'TREATMENT') k;

-- Export titles: every list's export reads SIMEDITION <treatment code>01 (a missing title leaves the
-- export option page without its session title). IGNORE: a module's file may have seeded its own.
INSERT IGNORE INTO Privetec_References (KeyWord, Code, LabelFr, LabelEn, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
SELECT 'SIMEDITION', CONCAT(s.TreatmentCode, '01'), s.LabelFr, s.LabelEn, @now, 'admin', @now, 'admin', @now
FROM seed_treatments s;

INSERT INTO Privetec_References (KeyWord, Code, LabelFr, LabelEn, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
SELECT v.KeyWord, v.Code, v.LabelFr, v.LabelEn, @now, 'admin', @now, 'admin', @now FROM (
  SELECT 'MNUMODULE' AS KeyWord, '01' AS Code, 'Paramétrage' AS LabelFr, 'Parameters' AS LabelEn
  UNION ALL SELECT 'MNUMODULE', '02', 'Administration', 'Administration'
  UNION ALL SELECT 'MNUMODULE', '03', 'Projets', 'Projects'
  UNION ALL SELECT 'MNUMODULE', '04', 'Centre d''appels', 'Call centre'
  UNION ALL SELECT 'MNUMODULE', '05', 'Editions', 'Reports'
  UNION ALL SELECT 'MNUMODULE', '06', 'Interfaces', 'Interfaces'
  UNION ALL SELECT 'THEME', 'BLUE', 'Bleu', 'Blue'
  UNION ALL SELECT 'THEME', 'GREEN', 'Vert', 'Green'
  UNION ALL SELECT 'THEME', 'CREME', 'Crème', 'Cream'
  UNION ALL SELECT 'PRJLANG', 'FR', 'Français', 'French'
  UNION ALL SELECT 'PRJLANG', 'EN', 'Anglais', 'English'
  UNION ALL SELECT 'AUTHORIZATION', 'UPDATE', 'Mise à jour', 'Update'
  UNION ALL SELECT 'AUTHORIZATION', 'VISU', 'Consultation', 'View'
  UNION ALL SELECT 'AUTHORIZATION', 'DESABLED', 'Désactivé', 'Disabled'
  UNION ALL SELECT 'BARRECOLOR', '01', 'Barre bleue', 'Blue bar'
  UNION ALL SELECT 'DETAIL', '0', 'Détail', 'Detail'
  UNION ALL SELECT 'DETAIL', '1', 'Dépendances', 'Dependencies'
  UNION ALL SELECT 'OUINON', '1', 'Oui', 'Yes'
  UNION ALL SELECT 'OUINON', '0', 'Non', 'No'
  UNION ALL SELECT 'ACTIFINACTIF', 'true', 'Actif', 'Active'
  UNION ALL SELECT 'ACTIFINACTIF', 'false', 'Inactif', 'Inactive'
  UNION ALL SELECT 'ACCESMODECODE', '0', 'Sans données confidentielles', 'No confidential data'
  UNION ALL SELECT 'ACCESMODECODE', '1', 'Accès complet', 'Full access'
  UNION ALL SELECT 'ROLE', '1', 'Chef de projet', 'Project manager'
  UNION ALL SELECT 'ROLE', '2', 'Médecin', 'Doctor'
  UNION ALL SELECT 'ROLE', '3', 'Educateur', 'Educator'
  UNION ALL SELECT 'ROLE', '4', 'Coordinateur', 'Coordinator'
  UNION ALL SELECT 'ROLE', '5', 'Patient', 'Patient'
  UNION ALL SELECT 'ROLE', '6', 'Structure médicale', 'Medical structure'
  UNION ALL SELECT 'FOLLOWUPSTATUS', '00', 'Ouvert', 'Open'
  UNION ALL SELECT 'FOLLOWUPSTATUS', '01', 'Clôturé', 'Closed'
  UNION ALL SELECT 'FOLLOWUPSTATUS', '02', 'Annulé', 'Cancelled'
  UNION ALL SELECT 'FREQUENCYTYPE', '1', 'Par jour', 'Per day'
  UNION ALL SELECT 'FREQUENCYTYPE', '2', 'Par semaine', 'Per week'
  UNION ALL SELECT 'FREQUENCYTYPE', '3', 'Par mois', 'Per month'
  UNION ALL SELECT 'TRACENATURE', '1', 'Action', 'Action'
  UNION ALL SELECT 'TRACENATURE', '2', 'Projet', 'Project'
  UNION ALL SELECT 'TRACENATURE', '3', 'Patient', 'Patient'
  UNION ALL SELECT 'TRACENATURE', '4', 'Zone de formulaire', 'Form area'
  UNION ALL SELECT 'TRACENATURE', '7', 'Question', 'Question'
  UNION ALL SELECT 'TRACETYPE', '1', 'Suppression', 'Deletion'
  UNION ALL SELECT 'TRACETYPE', '2', 'Modification', 'Update'
  UNION ALL SELECT 'TRACETYPE', '3', 'Archivage', 'Archiving'
  UNION ALL SELECT 'TRACETYPE', '4', 'Changement de statut', 'Status change'
  UNION ALL SELECT 'TRACETYPE', '5', 'Création', 'Creation'
  UNION ALL SELECT 'TRACETYPE', '6', 'Restauration', 'Restore'
  UNION ALL SELECT 'TRACETYPE', '7', 'Changement de statut', 'Status change'
) v;
INSERT INTO Privetec_References (KeyWord, Code, LabelFr, LabelEn, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
SELECT 'MODULE', r.Code, r.LabelFr, r.LabelEn, @now, 'admin', @now, 'admin', @now FROM Privetec_References r WHERE r.KeyWord = 'MNUMODULE';

-- ------------------------------------------------------------ referentials (one label)
INSERT INTO Privetec_Referenciels (KeyWord, Code, Label, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
SELECT v.KeyWord, v.Code, v.Label, @now, 'admin', @now, 'admin', @now FROM (
  SELECT 'PROFILE' AS KeyWord, 'ADMIN' AS Code, 'Administrateur' AS Label
  UNION ALL SELECT 'TITLE', 'PROFILE', 'Profil'
  UNION ALL SELECT 'REFERENCIEL', 'REFERENCIEL', 'Référentiels'
  UNION ALL SELECT 'REFERENCIEL', 'PROFILE', 'Profils'
  UNION ALL SELECT 'REFERENCIEL', 'FUNCTION', 'Fonctions'
  UNION ALL SELECT 'REFERENCIEL', 'SPECIALITY', 'Spécialités'
  UNION ALL SELECT 'REFERENCIEL', 'STRUCTTYPE', 'Types de structure'
  UNION ALL SELECT 'REFERENCIEL', 'THERAPEUTICCLASS1', 'Classes thérapeutiques 1'
  UNION ALL SELECT 'REFERENCIEL', 'THERAPEUTICCLASS2', 'Classes thérapeutiques 2'
  UNION ALL SELECT 'REFERENCIEL', 'MOLECULE', 'Molécules'
  UNION ALL SELECT 'REFERENCIEL', 'LABORATORY', 'Laboratoires'
  UNION ALL SELECT 'REFERENCIEL', 'SITUATION', 'Situations familiales'
  UNION ALL SELECT 'FUNCTION', '1', 'Administrateur'
) v;

-- ------------------------------------------------------------ the profile ADMIN: UPDATE everywhere
INSERT INTO BELVONIA_TreatmentAuthorizations (ProfileCode, ModuleCode, TreatmentCode, AuthorizationCode,
  CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
SELECT 'ADMIN', LEFT(s.TreatmentCode, 2), s.TreatmentCode, 'UPDATE', @now, 'admin', @now, 'admin', @now FROM seed_treatments s;

-- ------------------------------------------------------------ settings
INSERT INTO Privetec_Parameters (Code, Value, Comment, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) VALUES
 ('01', '127.0.0.1', 'Serveur de messagerie / service web / fichier Outlook', @now, 'admin', @now, 'admin', @now),
 ('02', 'admin@localhost', 'Adresse de messagerie', @now, 'admin', @now, 'admin', @now),
 ('03', '10', 'Lignes par page', @now, 'admin', @now, 'admin', @now),
 ('04', 'V', 'Préfixe des libellés de formulaire', @now, 'admin', @now, 'admin', @now),
 ('05', '3', 'Nombre maximal de retards', @now, 'admin', @now, 'admin', @now),
 ('06', '127.0.0.1', 'Serveur SMTP', @now, 'admin', @now, 'admin', @now),
 ('07', '', '', @now, 'admin', @now, 'admin', @now),
 ('08', 'admin', 'Mot de passe de confirmation (suppression de projet)', @now, 'admin', @now, 'admin', @now),
 ('09', 'admin', 'Mot de passe de confirmation (fichiers)', @now, 'admin', @now, 'admin', @now),
 ('10', '30', 'Nombre de jours pour les quotas', @now, 'admin', @now, 'admin', @now),
 ('11', '31/12/2040', 'Date de fin par défaut', @now, 'admin', @now, 'admin', @now);

-- ------------------------------------------------------------ the user admin and its person
INSERT INTO Privetec_Intervening (InterveningKey, Name, FirstName, FunctionCode, SpecialityCode, InterveningTypeCode,
  ConfidentialInformation, Comment, Image, Phone, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
VALUES ('1', 'Administrateur', 'Admin', '1', '', '', '', '', NULL, '', @now, 'admin', @now, 'admin', @now);

INSERT INTO BELVONIA_Users (UserName, InterveningKey, LanguageCode, ThemeCode, ProfileCode, LastTreatmentCode, LastIP,
  Comment, AccesCode, IsConnected, LastLoginDate, LastLogoutDate, IP, IsActif, FollowUpFlagCode,
  CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
VALUES ('admin', '1', 'FR', 'BLUE', 'ADMIN', '', '127.0.0.1', '', '1', 0, @now, @now, '127.0.0.1', '1', '',
  @now, 'admin', @now, 'admin', @now);

-- ------------------------------------------------------------ counters (next numbers follow the seeded codes)
INSERT INTO Privetec_Counters (KeyWord, Value) VALUES ('INTERVCODE', 1), ('REFERENCIEL', 100);

DROP TEMPORARY TABLE seed_treatments;
