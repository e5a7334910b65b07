-- Tables of the application (database belvonia, MariaDB), inferred from what the providers
-- send and the callers read. Codes and keys are VARCHAR (the code compares and relates them as
-- text), flags that the code reads as bool are TINYINT(1), dates DATETIME, images LONGBLOB.
-- Every table but the counters carries the audit columns
-- CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate.

-- ---------------------------------------------------------------- common
CREATE TABLE Privetec_Referenciels (
  KeyWord VARCHAR(50) NOT NULL, Code VARCHAR(50) NOT NULL, Label VARCHAR(255),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (KeyWord, Code));

CREATE TABLE Privetec_References (
  KeyWord VARCHAR(50) NOT NULL, Code VARCHAR(50) NOT NULL, LabelFr VARCHAR(255), LabelEn VARCHAR(255),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (KeyWord, Code));

CREATE TABLE Privetec_Treatments (
  TreatmentCode VARCHAR(50) NOT NULL, ModuleCode VARCHAR(50), ThemeCode VARCHAR(50) NOT NULL,
  Url VARCHAR(255), ImageMnuUrl VARCHAR(255), DefaultViewCode INT NOT NULL DEFAULT 1, BarreCode VARCHAR(50),
  SequenceTreatment INT NOT NULL DEFAULT 0, TreatmentType VARCHAR(50), Image LONGBLOB,
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (TreatmentCode, ThemeCode));

CREATE TABLE Privetec_Counters (
  KeyWord VARCHAR(50) NOT NULL PRIMARY KEY, Value INT NOT NULL DEFAULT 0);

CREATE TABLE Privetec_Parameters (
  Code VARCHAR(50) NOT NULL PRIMARY KEY, Value VARCHAR(255), Comment VARCHAR(1000),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME);

CREATE TABLE Privetec_MailErrors (
  ErrorCode VARCHAR(50) NOT NULL PRIMARY KEY, Description LONGTEXT,
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME);

CREATE TABLE Privetec_Addresses (
  FieldName VARCHAR(50) NOT NULL, FieldCode VARCHAR(50) NOT NULL, AdrCode VARCHAR(50) NOT NULL,
  CorporateName VARCHAR(255), Address VARCHAR(500), Country VARCHAR(100), Governorship VARCHAR(100), City VARCHAR(100),
  GeographicalSectorCode VARCHAR(50), PostalCode VARCHAR(50), Phone VARCHAR(50), Fax VARCHAR(50), Email VARCHAR(255), WebSite VARCHAR(255),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (FieldName, FieldCode, AdrCode));

CREATE TABLE Privetec_Intervening (
  InterveningKey VARCHAR(50) NOT NULL PRIMARY KEY, Name VARCHAR(100), FirstName VARCHAR(100),
  FunctionCode VARCHAR(50), SpecialityCode VARCHAR(50), InterveningTypeCode VARCHAR(50),
  ConfidentialInformation VARCHAR(1000), Comment VARCHAR(1000), Image LONGBLOB, Phone VARCHAR(50),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME);

CREATE TABLE Privetec_Traces (
  TraceCode VARCHAR(50) NOT NULL PRIMARY KEY, TraceNatureCode VARCHAR(50), TraceTypeCode VARCHAR(50), TraceValue LONGTEXT,
  ProjectCode VARCHAR(50), PatientCode VARCHAR(50), FormCode VARCHAR(50), ActionCode VARCHAR(50),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME);

CREATE TABLE Privetec_TracesArch LIKE Privetec_Traces;

-- ---------------------------------------------------------------- users
CREATE TABLE BELVONIA_Users (
  UserName VARCHAR(100) NOT NULL PRIMARY KEY, InterveningKey VARCHAR(50), LanguageCode VARCHAR(10), ThemeCode VARCHAR(50),
  ProfileCode VARCHAR(50), LastTreatmentCode VARCHAR(50), LastIP VARCHAR(50), Comment VARCHAR(1000), AccesCode VARCHAR(50),
  IsConnected TINYINT(1) NOT NULL DEFAULT 0, LastLoginDate DATETIME, LastLogoutDate DATETIME, IP VARCHAR(50),
  IsActif VARCHAR(10), FollowUpFlagCode VARCHAR(50),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME);

CREATE TABLE BELVONIA_TreatmentAuthorizations (
  ProfileCode VARCHAR(50) NOT NULL, ModuleCode VARCHAR(50) NOT NULL, TreatmentCode VARCHAR(50) NOT NULL, AuthorizationCode VARCHAR(50),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (ProfileCode, ModuleCode, TreatmentCode));

CREATE TABLE BELVONIA_ProjectAuthorizations (
  UserName VARCHAR(100) NOT NULL, ProjectCode VARCHAR(50) NOT NULL, AuthorizationCode VARCHAR(50),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (UserName, ProjectCode));

-- ---------------------------------------------------------------- editions
CREATE TABLE BELVONIA_EditSelectionHeaders (
  EditionCode VARCHAR(50) NOT NULL, SelectionCode VARCHAR(50) NOT NULL, SelectionTypeCode VARCHAR(50), SelectionLabel VARCHAR(255),
  StartDate VARCHAR(50), EndDate VARCHAR(50), CreatedBy VARCHAR(100) NOT NULL,
  CreatedDate DATETIME, ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (EditionCode, SelectionCode, CreatedBy));

CREATE TABLE BELVONIA_EditSelectionDetails (
  EditionCode VARCHAR(50) NOT NULL, SelectionCode VARCHAR(50) NOT NULL, SelectionListTypeCode VARCHAR(50) NOT NULL,
  Code VARCHAR(100) NOT NULL, Label VARCHAR(255), CreatedBy VARCHAR(100) NOT NULL,
  CreatedDate DATETIME, ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (EditionCode, SelectionCode, SelectionListTypeCode, Code, CreatedBy));

-- ---------------------------------------------------------------- interfaces
CREATE TABLE BELVONIA_Tasks (
  LunchCode VARCHAR(50) NOT NULL, LunchLabel VARCHAR(255), TaskCode VARCHAR(50) NOT NULL, TaskLabel VARCHAR(255),
  ProjectCode VARCHAR(50) NOT NULL, OtherCode VARCHAR(50) NOT NULL, OriginalLastUpdate DATETIME,
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (LunchCode, TaskCode, ProjectCode, OtherCode));

CREATE TABLE BELVONIA_Batchs (
  LunchCode VARCHAR(50) NOT NULL PRIMARY KEY, ActivityFlagCode VARCHAR(50), LastExecution DATETIME, TaskNumber INT, ReturnCode VARCHAR(50),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME);

CREATE TABLE BELVONIA_ReportBatchs (
  LunchCode VARCHAR(50) NOT NULL, TaskCode VARCHAR(50) NOT NULL, TaskTypeCode VARCHAR(50), ProjectCode VARCHAR(50), PlanCode VARCHAR(50),
  OtherCode VARCHAR(50), OperationCode VARCHAR(50) NOT NULL, OperationLabel VARCHAR(1000), ReturnCode INT,
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (LunchCode, TaskCode, OperationCode));

CREATE TABLE BELVONIA_DataErrors (
  ErrorCode VARCHAR(50) NOT NULL PRIMARY KEY, ErrorLabel VARCHAR(1000), Request LONGTEXT, ErrorCount INT NOT NULL DEFAULT 0, ErrorFlag INT NOT NULL DEFAULT 0,
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME);

-- ---------------------------------------------------------------- projects / forms
CREATE TABLE BELVONIA_Products (
  ProductCode VARCHAR(50) NOT NULL PRIMARY KEY, ProductLabel VARCHAR(255), TherapeuticClass1Code VARCHAR(50), TherapeuticClass2Code VARCHAR(50),
  CompetitorFlagCode VARCHAR(50), ChimicalCode VARCHAR(50), LaboratoryCode VARCHAR(50), IsNotChoiceFlagCode VARCHAR(50),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME);

CREATE TABLE BELVONIA_Classifications (
  TherapeuticClass1Code VARCHAR(50) NOT NULL, TherapeuticClass2Code VARCHAR(50) NOT NULL,
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (TherapeuticClass1Code, TherapeuticClass2Code));

CREATE TABLE BELVONIA_ProductCompositions (
  ProductCode VARCHAR(50) NOT NULL, ChimicalCode VARCHAR(50) NOT NULL,
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (ProductCode, ChimicalCode));

CREATE TABLE BELVONIA_Projects (
  ProjectCode VARCHAR(50) NOT NULL PRIMARY KEY, ProductCode VARCHAR(50), ProjectLabel VARCHAR(255), ProjectManagerCode VARCHAR(50),
  StatusCode VARCHAR(50), ProportioningType VARCHAR(50), GivenQuantity INT NOT NULL DEFAULT 0, OfferedQuantity INT NOT NULL DEFAULT 0,
  Logo LONGBLOB, LaunchDate DATETIME, ProportioningUnit VARCHAR(50), FormatProduct VARCHAR(50), UnitCapacity INT NOT NULL DEFAULT 0,
  TimingFrequencyCode VARCHAR(50), MailAPHDeputy VARCHAR(255), ArchivedFlag TINYINT(1) NOT NULL DEFAULT 0,
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME);

CREATE TABLE BELVONIA_ProjectActors (
  ProjectCode VARCHAR(50) NOT NULL, Actor VARCHAR(50) NOT NULL, Role VARCHAR(50) NOT NULL,
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (ProjectCode, Actor, Role));

CREATE TABLE BELVONIA_ProjectHelpers (
  ProjectCode VARCHAR(50) NOT NULL, InterveningKey VARCHAR(50) NOT NULL, HelperKey VARCHAR(50) NOT NULL,
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (ProjectCode, InterveningKey, HelperKey));

CREATE TABLE BELVONIA_MedicalStructs (
  StructCode VARCHAR(50) NOT NULL PRIMARY KEY, CorporateName VARCHAR(255), StructTypeCode VARCHAR(50),
  ConfidentialInformation VARCHAR(1000), Phone VARCHAR(50), Comment VARCHAR(1000),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME);

CREATE TABLE BELVONIA_GeographicalSectors (
  SectorCode VARCHAR(50) NOT NULL PRIMARY KEY, Label VARCHAR(255), IMS VARCHAR(50), ETMS VARCHAR(50),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME);

CREATE TABLE BELVONIA_WorkPlaces (
  InterveningKey VARCHAR(50) NOT NULL, StructTypeCode VARCHAR(50), Phone VARCHAR(50),
  FieldName VARCHAR(50) NOT NULL, FieldCode VARCHAR(50) NOT NULL, AdrCode VARCHAR(50) NOT NULL,
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (InterveningKey, FieldName, FieldCode, AdrCode));

CREATE TABLE BELVONIA_HeritageAcces (
  InterveningKey VARCHAR(50) NOT NULL, AccesKey VARCHAR(50) NOT NULL,
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (InterveningKey, AccesKey));

CREATE TABLE BELVONIA_Patients (
  ProjectCode VARCHAR(50) NOT NULL, PatientCode VARCHAR(50) NOT NULL, Name VARCHAR(100), FirstName VARCHAR(100),
  BirthDate DATETIME, FamilySituationCode VARCHAR(50), SexCode VARCHAR(50), HospitalizationDate DATETIME, DeseaseDate DATETIME,
  ActivityFlagCode VARCHAR(50), ConfidentialData VARCHAR(1000), InscriptionDate DATETIME, SignFlagCode VARCHAR(50),
  BreakFlagCode VARCHAR(50) DEFAULT '0', BreakDate DATETIME, BreakSubject VARCHAR(1000), BeginTreatementDate DATETIME,
  SecurityFlagCode VARCHAR(50), StopFlagCode VARCHAR(50) DEFAULT '0', StopDate DATETIME, StopCode VARCHAR(50), LastValidateFormCode VARCHAR(50),
  LastPrescriptionQuantity INT NOT NULL DEFAULT 0, TotalPrescriptionQuantity INT NOT NULL DEFAULT 0, TotalOfferedQuantity INT NOT NULL DEFAULT 0,
  NextOfferedQuantity INT NOT NULL DEFAULT 0, NeededOfferedQuantity INT NOT NULL DEFAULT 0, ReturnDate DATETIME, StatusCode VARCHAR(50),
  DateEndOfProgramm DATETIME, EndOfProgrammFlagCode VARCHAR(50),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (ProjectCode, PatientCode));

CREATE TABLE BELVONIA_PatientResponsibilities (
  ProjectCode VARCHAR(50) NOT NULL, PatientCode VARCHAR(50) NOT NULL, ResponsibilitieKey VARCHAR(50) NOT NULL,
  ActivityFlagCode VARCHAR(50), DoctorKey VARCHAR(50), StructCode VARCHAR(50), EducatorKey VARCHAR(50), CoordinatorKey VARCHAR(50),
  BeginDate DATETIME, EndDate DATETIME,
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (ProjectCode, PatientCode, ResponsibilitieKey));

CREATE TABLE BELVONIA_Actions (
  ProjectCode VARCHAR(50) NOT NULL, ActionCode VARCHAR(50) NOT NULL, ActionLabel VARCHAR(255), SequenceAction INT NOT NULL DEFAULT 0,
  Comment VARCHAR(1000), FormCode VARCHAR(50), TimingModeCode VARCHAR(50), TimingDeadLineCode INT NOT NULL DEFAULT 0,
  RoleSourceCode VARCHAR(50), RoleDestinationCode VARCHAR(50), GenerationTypeCode VARCHAR(50), TimingFrequencyCode VARCHAR(50),
  ActivityFlagCode VARCHAR(50), EchantillonFlagCode VARCHAR(50),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (ProjectCode, ActionCode));

CREATE TABLE BELVONIA_FollowUps (
  ProjectCode VARCHAR(50) NOT NULL, FollowupLabel VARCHAR(255), ActionCode VARCHAR(50) NOT NULL,
  SourceRoleCode VARCHAR(50), SourceRole_FR VARCHAR(100), SourceRole_EN VARCHAR(100), SourceKey VARCHAR(50), SourceInformation VARCHAR(255),
  InitialSourceRoleCode VARCHAR(50), InitialSourceRole_FR VARCHAR(100), InitialSourceRole_EN VARCHAR(100), InitialSourceKey VARCHAR(50), InitialSourceInformation VARCHAR(255),
  DestinationRoleCode VARCHAR(50), DestinationRole_FR VARCHAR(100), DestinationRole_EN VARCHAR(100), DestinationKey VARCHAR(50), DestinationInformation VARCHAR(255),
  PatientCode VARCHAR(50) NOT NULL, PatientInformation VARCHAR(255), GeographicalSectorCode VARCHAR(50), GeographicalSector VARCHAR(255),
  FollowupDate DATETIME, InitialFollowupDate DATETIME, FollowupDeadLine DATETIME,
  FollowupTypeCode VARCHAR(50) NOT NULL DEFAULT '00', FollowupType_FR VARCHAR(100), FollowupType_EN VARCHAR(100),
  FollowupStatusCode VARCHAR(50), FollowupStatus_FR VARCHAR(100), FollowupStatus_EN VARCHAR(100),
  FormCode VARCHAR(50), QuestionCode VARCHAR(50), ChoiceCode VARCHAR(50), RetardNumber INT NOT NULL DEFAULT 0,
  AssociateTreatmentCode VARCHAR(50) NOT NULL DEFAULT '', EchantillonFlagCode VARCHAR(50),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (ProjectCode, ActionCode, PatientCode, FollowupTypeCode, AssociateTreatmentCode));

CREATE TABLE BELVONIA_Questions (
  ProjectCode VARCHAR(50), QuestionCode VARCHAR(50) NOT NULL PRIMARY KEY, QuestionLabel VARCHAR(1000), QuestionRequest LONGTEXT,
  ResponseTypeCode VARCHAR(50), QuestionNatureCode VARCHAR(50), SelectedCode VARCHAR(50), DefaultSelectedCode VARCHAR(50),
  QuestionDispositionCode VARCHAR(50), DisplayedResponseNumber INT NOT NULL DEFAULT 0, QuestionTypeCode VARCHAR(50),
  AssociatedTreatmentCode VARCHAR(50), RequiredResponseCode VARCHAR(50),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME);

CREATE TABLE BELVONIA_QuestionChoices (
  QuestionCode VARCHAR(50) NOT NULL, SequenceChoice INT NOT NULL DEFAULT 0, ChoiceCode VARCHAR(50) NOT NULL, ChoiceLabel VARCHAR(1000),
  PrecisionFlagCode VARCHAR(50), PrecisionLabel VARCHAR(1000), DefaultValue VARCHAR(1000), DefaultPrecisionValue VARCHAR(1000),
  AnalysisLinksCode VARCHAR(50), UserAnalysisCode VARCHAR(50),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (QuestionCode, ChoiceCode));

CREATE TABLE BELVONIA_FormHeaders (
  ProjectCode VARCHAR(50) NOT NULL, FormCode VARCHAR(50) NOT NULL, FormLabel VARCHAR(255), ReducedLabel VARCHAR(100),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (ProjectCode, FormCode));

CREATE TABLE BELVONIA_FormAreas (
  ProjectCode VARCHAR(50) NOT NULL, FormCode VARCHAR(50) NOT NULL, SequenceArea INT NOT NULL, AreaLabel VARCHAR(255),
  RoleCode VARCHAR(50), CategoryCode VARCHAR(50), AreaRank INT NOT NULL DEFAULT 0,
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (ProjectCode, FormCode, SequenceArea));

CREATE TABLE BELVONIA_FormDetails (
  ProjectCode VARCHAR(50) NOT NULL, FormCode VARCHAR(50) NOT NULL, SequenceArea INT NOT NULL, QuestionCode VARCHAR(50) NOT NULL,
  SequenceQuestion INT NOT NULL DEFAULT 0, OrientationCode VARCHAR(50), VisibilityCode VARCHAR(50), QuestionVisibilityCode VARCHAR(50),
  QuestionVisibilityDate VARCHAR(50),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (ProjectCode, FormCode, SequenceArea, QuestionCode));

CREATE TABLE BELVONIA_FormDataHeaders (
  ProjectCode VARCHAR(50) NOT NULL, PatientCode VARCHAR(50) NOT NULL, FormCode VARCHAR(50) NOT NULL, FirstFormFlagCode VARCHAR(50),
  InitialFormDate DATETIME, FormDate DATETIME, StatusCode VARCHAR(50), VisiteTypeCode VARCHAR(50),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (ProjectCode, PatientCode, FormCode));

CREATE TABLE BELVONIA_FormDataDetails (
  ProjectCode VARCHAR(50) NOT NULL, PatientCode VARCHAR(50) NOT NULL, FormCode VARCHAR(50) NOT NULL, SequenceArea INT NOT NULL,
  QuestionCode VARCHAR(50) NOT NULL, EvolutionFlagCode VARCHAR(50), QuestionVisibilityCode VARCHAR(50),
  CreatedDate DATETIME, CreatedBy VARCHAR(100), ModifiedDate DATETIME, ModifiedBy VARCHAR(100), LastUpdate DATETIME,
  PRIMARY KEY (ProjectCode, PatientCode, FormCode, SequenceArea, QuestionCode));

CREATE TABLE BELVONIA_FormDataChoices (
  ProjectCode VARCHAR(50) NOT NULL, PatientCode VARCHAR(50) NOT NULL, FormCode VARCHAR(50) NOT NULL, SequenceArea INT NOT NULL,
  QuestionCode VARCHAR(50) NOT NULL, ChoiceCode VARCHAR(50) NOT NULL, ChoiceValue VARCHAR(1000), PrecisionValue VARCHAR(1000),
  CreatedDate DATETIME, CreatedBy VARCHAR(100), ModifiedDate DATETIME, ModifiedBy VARCHAR(100), LastUpdate DATETIME,
  PRIMARY KEY (ProjectCode, PatientCode, FormCode, SequenceArea, QuestionCode, ChoiceCode));

CREATE TABLE BELVONIA_MulticriteriaSearchResults (
  ProjectCode VARCHAR(50) NOT NULL, PatientCode VARCHAR(50) NOT NULL, QuestionCode VARCHAR(50) NOT NULL, ResultCode VARCHAR(50) NOT NULL,
  ResultLabel VARCHAR(1000), RetainedFlagCode VARCHAR(10),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (ProjectCode, PatientCode, QuestionCode, ResultCode));

CREATE TABLE BELVONIA_Events (
  EventKey VARCHAR(50) NOT NULL PRIMARY KEY, KeyWord VARCHAR(50), ProjectCode VARCHAR(50), EventCode VARCHAR(50), EventModeCode VARCHAR(50),
  CallingRoleCode VARCHAR(50), CallingKey VARCHAR(50), ConcerningRoleCode VARCHAR(50), ConcerningKey VARCHAR(50), EventDate DATETIME,
  CategoryCode VARCHAR(50), Comment LONGTEXT, DataLink VARCHAR(255), StatusCode VARCHAR(50),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME);

CREATE TABLE BELVONIA_EventReports (
  FicheTypeCode VARCHAR(50) NOT NULL, ProjectCode VARCHAR(50) NOT NULL, ReportCode VARCHAR(50) NOT NULL, PatientCode VARCHAR(50),
  DoctorCode VARCHAR(50), CallDate DATETIME, EventCode VARCHAR(50), Description LONGTEXT, EventBeginDate DATETIME, EventEndDate DATETIME,
  ProductCode VARCHAR(50), ProductBeginDate DATETIME, ProductEndDate DATETIME, GraviteFlagCode VARCHAR(50), StatusCode VARCHAR(50),
  RelatedEffectCode VARCHAR(50),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (ProjectCode, ReportCode, FicheTypeCode));

CREATE TABLE BELVONIA_EventReportsDetails (
  ProjectCode VARCHAR(50) NOT NULL, ReportCode VARCHAR(50) NOT NULL, PatientCode VARCHAR(50) NOT NULL, keyWord VARCHAR(50) NOT NULL,
  FieldCode VARCHAR(50) NOT NULL, BeginDate DATETIME, EndDate DATETIME,
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (ProjectCode, ReportCode, PatientCode, keyWord, FieldCode));

CREATE TABLE BELVONIA_QuotasHeaders (
  ProjectCode VARCHAR(50) NOT NULL, InterveningKey VARCHAR(50) NOT NULL, LivredQuantity INT NOT NULL DEFAULT 0,
  OfferedQuantity INT NOT NULL DEFAULT 0, NeededQuantity INT NOT NULL DEFAULT 0, NeededNearQuantity INT NOT NULL DEFAULT 0,
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (ProjectCode, InterveningKey));

CREATE TABLE BELVONIA_QuotasDetails (
  ProjectCode VARCHAR(50) NOT NULL, InterveningKey VARCHAR(50) NOT NULL, LivredQuantity INT NOT NULL DEFAULT 0, LivredDate DATETIME NOT NULL,
  LivredBy VARCHAR(100), StructCode VARCHAR(50), LivredIn VARCHAR(255),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (ProjectCode, InterveningKey, LivredDate));

CREATE TABLE BELVONIA_QuotasPatients (
  ProjectCode VARCHAR(50) NOT NULL, PatientCode VARCHAR(50) NOT NULL, DoctorKey VARCHAR(50) NOT NULL, FormCode VARCHAR(50) NOT NULL,
  OfferedQuantity DOUBLE NOT NULL DEFAULT 0, QuotasDate DATETIME NOT NULL, Comment VARCHAR(1000), IsOutVisiteFlagCode VARCHAR(50),
  CreatedDate DATETIME, CreatedBy VARCHAR(50), ModifiedDate DATETIME, ModifiedBy VARCHAR(50), LastUpdate DATETIME,
  PRIMARY KEY (ProjectCode, PatientCode, DoctorKey, FormCode, QuotasDate));

-- T-SQL's GetDate(), used inside the SQL text that callers hand to procedures.
DELIMITER //
CREATE FUNCTION GetDate() RETURNS DATETIME NOT DETERMINISTIC RETURN NOW() //
DELIMITER ;
