-- Procedures of the common provider (050 SqlCommunProvider): referentials, references,
-- treatments, counters, parameters, mail errors, addresses, intervening parties, traces,
-- dependencies. Parameter names are the callers' names without '@'; columns are always written
-- with their table alias (a parameter of the same name would be read in their place).

DELIMITER //

-- ------------------------------------------------------------ referentials (one label)
-- Modes: AllKey (one keyword), AllToExport (all), KeyCode (keyword and code), and the keyword
-- sets MedicalStructReferenciels, ProductReferenciels, FUNCTIONSPECIALITY, MOLECULE.
CREATE PROCEDURE Privetec_ReferencielsList(IN Mode VARCHAR(50), IN KeyWord VARCHAR(50), IN Code VARCHAR(255))
BEGIN
  SELECT r.KeyWord, r.Code, r.Label, r.CreatedDate, r.CreatedBy, r.ModifiedDate, r.ModifiedBy, r.LastUpdate
  FROM Privetec_Referenciels r
  WHERE CASE Mode
          WHEN 'AllKey' THEN r.KeyWord = KeyWord
          WHEN 'KeyCode' THEN r.KeyWord = KeyWord AND r.Code = Code
          WHEN 'MedicalStructReferenciels' THEN r.KeyWord IN ('STRUCTTYPE')
          WHEN 'ProductReferenciels' THEN r.KeyWord IN ('THERAPEUTICCLASS1', 'THERAPEUTICCLASS2', 'MOLECULE', 'LABORATORY')
          WHEN 'FUNCTIONSPECIALITY' THEN r.KeyWord IN ('FUNCTION', 'SPECIALITY')
          WHEN 'MOLECULE' THEN r.KeyWord = 'MOLECULE'
          ELSE TRUE END
  ORDER BY r.KeyWord, r.Label;
END //

-- Modes: KeyCode / Code (keyword and code), Label (keyword, @Code carries a label).
CREATE PROCEDURE Privetec_ReferencielsGet(IN Mode VARCHAR(50), IN KeyWord VARCHAR(50), IN Code VARCHAR(255))
BEGIN
  SELECT r.KeyWord, r.Code, r.Label, r.CreatedDate, r.CreatedBy, r.ModifiedDate, r.ModifiedBy, r.LastUpdate
  FROM Privetec_Referenciels r
  WHERE r.KeyWord = KeyWord AND (CASE WHEN Mode = 'Label' THEN r.Label = Code ELSE r.Code = Code END);
END //

CREATE PROCEDURE Privetec_ReferencielsInsert(IN Mode VARCHAR(50), IN KeyWord VARCHAR(50), IN Code VARCHAR(50),
  IN Label VARCHAR(255), IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME,
  IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO Privetec_Referenciels (KeyWord, Code, Label, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (KeyWord, Code, Label, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

CREATE PROCEDURE Privetec_ReferencielsUpdate(IN Mode VARCHAR(50), IN KeyWord VARCHAR(50), IN Code VARCHAR(50),
  IN Label VARCHAR(255), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  UPDATE Privetec_Referenciels r SET r.Label = Label, r.ModifiedDate = ModifiedDate, r.ModifiedBy = ModifiedBy,
    r.LastUpdate = LastUpdate
  WHERE r.KeyWord = KeyWord AND r.Code = Code;
END //

CREATE PROCEDURE Privetec_ReferencielsDelete(IN Mode VARCHAR(50), IN KeyWord VARCHAR(50), IN Code VARCHAR(50))
BEGIN
  DELETE r FROM Privetec_Referenciels r WHERE r.KeyWord = KeyWord AND r.Code = Code;
END //

-- ------------------------------------------------------------ references (French and English labels)
-- @Mode is a mode followed by the culture (AllFR, AllKeyEN, AllKeyToExportFR, AllEffectKeyFR...):
-- All and AllKeyToExport = every keyword, the others one keyword. Label is the label in that culture.
CREATE PROCEDURE Privetec_ReferencesList(IN Mode VARCHAR(50), IN KeyWord VARCHAR(50), IN Code VARCHAR(255))
BEGIN
  SELECT r.KeyWord, r.Code, CASE WHEN RIGHT(Mode, 2) = 'EN' THEN r.LabelEn ELSE r.LabelFr END AS Label,
         r.LabelFr, r.LabelEn, r.CreatedDate, r.CreatedBy, r.ModifiedDate, r.ModifiedBy, r.LastUpdate
  FROM Privetec_References r
  WHERE LEFT(Mode, 3) = 'All' AND (Mode IN ('AllFR', 'AllEN', 'All') OR Mode LIKE 'AllKeyToExport%' OR r.KeyWord = KeyWord)
  ORDER BY r.KeyWord, r.Code;
END //

-- @Mode KeyCode + culture: one keyword and code; the third column is the label in that culture.
CREATE PROCEDURE Privetec_ReferencesGet(IN Mode VARCHAR(50), IN KeyWord VARCHAR(50), IN Code VARCHAR(255))
BEGIN
  SELECT r.KeyWord, r.Code, CASE WHEN RIGHT(Mode, 2) = 'EN' THEN r.LabelEn ELSE r.LabelFr END AS Label,
         r.LabelFr, r.LabelEn, r.CreatedDate, r.CreatedBy, r.ModifiedDate, r.ModifiedBy, r.LastUpdate
  FROM Privetec_References r
  WHERE r.KeyWord = KeyWord AND r.Code = Code;
END //

CREATE PROCEDURE Privetec_ReferencesInsert(IN Mode VARCHAR(50), IN KeyWord VARCHAR(50), IN Code VARCHAR(50),
  IN LabelFr VARCHAR(255), IN LabelEn VARCHAR(255), IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50),
  IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO Privetec_References (KeyWord, Code, LabelFr, LabelEn, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (KeyWord, Code, LabelFr, LabelEn, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

CREATE PROCEDURE Privetec_ReferencesUpdate(IN Mode VARCHAR(50), IN KeyWord VARCHAR(50), IN Code VARCHAR(50),
  IN LabelFr VARCHAR(255), IN LabelEn VARCHAR(255), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  UPDATE Privetec_References r SET r.LabelFr = LabelFr, r.LabelEn = LabelEn, r.ModifiedDate = ModifiedDate,
    r.ModifiedBy = ModifiedBy, r.LastUpdate = LastUpdate
  WHERE r.KeyWord = KeyWord AND r.Code = Code;
END //

CREATE PROCEDURE Privetec_ReferencesDelete(IN Mode VARCHAR(50), IN KeyWord VARCHAR(50), IN Code VARCHAR(50))
BEGIN
  DELETE r FROM Privetec_References r WHERE r.KeyWord = KeyWord AND r.Code = Code;
END //

-- ------------------------------------------------------------ treatments (menu entries)
-- Modes: ModuleCode (the module's rows), TreatDistinctTheme (the module's treatments, one row
-- per treatment whatever the theme).
CREATE PROCEDURE Privetec_TreatmentsList(IN Mode VARCHAR(50), IN ModuleCode VARCHAR(50))
BEGIN
  SELECT t.Url, t.ImageMnuUrl, t.DefaultViewCode, t.ModuleCode, t.ThemeCode, t.TreatmentCode, t.BarreCode,
         t.SequenceTreatment, t.TreatmentType, t.Image, t.CreatedDate, t.CreatedBy, t.ModifiedDate, t.ModifiedBy, t.LastUpdate
  FROM Privetec_Treatments t
  WHERE (IFNULL(ModuleCode, '') = '' OR t.ModuleCode = ModuleCode)
    AND (Mode <> 'TreatDistinctTheme'
         OR t.ThemeCode = (SELECT MIN(t2.ThemeCode) FROM Privetec_Treatments t2 WHERE t2.TreatmentCode = t.TreatmentCode))
  ORDER BY t.SequenceTreatment, t.TreatmentCode, t.ThemeCode;
END //

-- Mode TreatmentCode: the treatment in the theme @ThemeCode, or in another theme when it has no
-- row for that one.
CREATE PROCEDURE Privetec_TreatmentsGet(IN TreatmentCode VARCHAR(50), IN ThemeCode VARCHAR(50), IN Mode VARCHAR(50))
BEGIN
  SELECT t.Url, t.ImageMnuUrl, t.DefaultViewCode, t.ModuleCode, t.ThemeCode, t.TreatmentCode, t.BarreCode,
         t.SequenceTreatment, t.TreatmentType, t.Image, t.CreatedDate, t.CreatedBy, t.ModifiedDate, t.ModifiedBy, t.LastUpdate
  FROM Privetec_Treatments t
  WHERE t.TreatmentCode = TreatmentCode
  ORDER BY (t.ThemeCode = IFNULL(ThemeCode, '')) DESC, t.ThemeCode
  LIMIT 1;
END //

CREATE PROCEDURE Privetec_TreatmentsUpdate(IN Mode VARCHAR(50), IN ModuleCode VARCHAR(50), IN TreatmentCode VARCHAR(50),
  IN ThemeCode VARCHAR(50), IN Image LONGBLOB, IN DefaultViewCode INT, IN SequenceTreatment INT, IN BarreCode VARCHAR(50),
  IN ImageMnuUrl VARCHAR(255), IN ModifiedBy VARCHAR(50), IN ModifiedDate DATETIME, IN LastUpdate DATETIME)
BEGIN
  UPDATE Privetec_Treatments t SET t.Image = Image, t.DefaultViewCode = IFNULL(DefaultViewCode, t.DefaultViewCode),
    t.SequenceTreatment = IFNULL(SequenceTreatment, t.SequenceTreatment), t.BarreCode = BarreCode,
    t.ImageMnuUrl = IFNULL(ImageMnuUrl, t.ImageMnuUrl), t.ModifiedBy = ModifiedBy, t.ModifiedDate = ModifiedDate,
    t.LastUpdate = LastUpdate
  WHERE t.TreatmentCode = TreatmentCode AND (IFNULL(ThemeCode, '') = '' OR t.ThemeCode = ThemeCode);
END //

-- ------------------------------------------------------------ counters
-- Allocates the next number of the counter @KeyWord (1 for a new counter), atomically.
CREATE PROCEDURE Privetec_CountersAllocNum(IN KeyWord VARCHAR(50))
BEGIN
  INSERT INTO Privetec_Counters (KeyWord, Value) VALUES (KeyWord, LAST_INSERT_ID(1))
    ON DUPLICATE KEY UPDATE Value = LAST_INSERT_ID(Privetec_Counters.Value + 1);
  SELECT CAST(LAST_INSERT_ID() AS SIGNED) AS Value;
END //

-- ------------------------------------------------------------ parameters (settings "01".."11")
CREATE PROCEDURE Privetec_ParametersList(IN Mode VARCHAR(50))
BEGIN
  SELECT p.Code, p.Value, p.Comment, p.CreatedDate, p.CreatedBy, p.ModifiedDate, p.ModifiedBy, p.LastUpdate
  FROM Privetec_Parameters p ORDER BY p.Code;
END //

CREATE PROCEDURE Privetec_ParametersGet(IN Code VARCHAR(50), IN Mode VARCHAR(50))
BEGIN
  SELECT p.Code, p.Value, p.Comment, p.CreatedDate, p.CreatedBy, p.ModifiedDate, p.ModifiedBy, p.LastUpdate
  FROM Privetec_Parameters p WHERE p.Code = Code;
END //

CREATE PROCEDURE Privetec_ParametersInsert(IN Mode VARCHAR(50), IN Code VARCHAR(50), IN Value VARCHAR(255),
  IN Comment VARCHAR(1000), IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME,
  IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO Privetec_Parameters (Code, Value, Comment, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (Code, Value, Comment, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

CREATE PROCEDURE Privetec_ParametersUpdate(IN Mode VARCHAR(50), IN Code VARCHAR(50), IN Value VARCHAR(255),
  IN Comment VARCHAR(1000), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  UPDATE Privetec_Parameters p SET p.Value = Value, p.Comment = Comment, p.ModifiedDate = ModifiedDate,
    p.ModifiedBy = ModifiedBy, p.LastUpdate = LastUpdate
  WHERE p.Code = Code;
END //

CREATE PROCEDURE Privetec_ParametersDelete(IN Mode VARCHAR(50), IN Code VARCHAR(50))
BEGIN
  DELETE p FROM Privetec_Parameters p WHERE p.Code = Code;
END //

-- ------------------------------------------------------------ mail errors (@SuffixTable is always '')
CREATE PROCEDURE Privetec_MailErrorsInsert(IN SuffixTable VARCHAR(50), IN ErrorCode VARCHAR(50), IN Description LONGTEXT,
  IN CreatedBy VARCHAR(50), IN CreatedDate DATETIME, IN ModifiedBy VARCHAR(50), IN ModifiedDate DATETIME, IN LastUpdate DATETIME)
BEGIN
  INSERT INTO Privetec_MailErrors (ErrorCode, Description, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (ErrorCode, Description, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

CREATE PROCEDURE Privetec_MailErrorsUpdate(IN SuffixTable VARCHAR(50), IN ErrorCode VARCHAR(50), IN Description LONGTEXT,
  IN ModifiedBy VARCHAR(50), IN ModifiedDate DATETIME, IN LastUpdate DATETIME)
BEGIN
  UPDATE Privetec_MailErrors m SET m.Description = Description, m.ModifiedBy = ModifiedBy, m.ModifiedDate = ModifiedDate,
    m.LastUpdate = LastUpdate
  WHERE m.ErrorCode = ErrorCode;
END //

CREATE PROCEDURE Privetec_MailErrorsDelete(IN SuffixTable VARCHAR(50), IN ErrorCode VARCHAR(50))
BEGIN
  DELETE m FROM Privetec_MailErrors m WHERE m.ErrorCode = ErrorCode;
END //

-- Mode Code: one error.
CREATE PROCEDURE Privetec_MailErrorsGet(IN Mode VARCHAR(50), IN SuffixTable VARCHAR(50), IN ErrorCode VARCHAR(50))
BEGIN
  SELECT m.ErrorCode, m.Description, m.CreatedDate, m.CreatedBy, m.ModifiedDate, m.ModifiedBy, m.LastUpdate
  FROM Privetec_MailErrors m WHERE m.ErrorCode = ErrorCode;
END //

CREATE PROCEDURE Privetec_MailErrorsList(IN Mode VARCHAR(50), IN SuffixTable VARCHAR(50), IN ErrorCode VARCHAR(50))
BEGIN
  SELECT m.ErrorCode, m.Description, m.CreatedDate, m.CreatedBy, m.ModifiedDate, m.ModifiedBy, m.LastUpdate
  FROM Privetec_MailErrors m ORDER BY m.CreatedDate DESC;
END //

-- ------------------------------------------------------------ addresses
CREATE VIEW Privetec_AddressesView AS
  SELECT a.FieldCode, a.FieldName, a.AdrCode, a.CorporateName, a.Address, a.Country, a.Governorship, a.City,
         a.GeographicalSectorCode, a.PostalCode, a.Phone, a.Fax, a.Email, a.WebSite,
         CONCAT_WS(' ', NULLIF(a.Address, ''), NULLIF(a.PostalCode, ''), NULLIF(a.City, ''), NULLIF(a.Governorship, ''),
                   NULLIF(a.Country, '')) AS AddressComplete,
         a.CreatedDate, a.CreatedBy, a.ModifiedDate, a.ModifiedBy, a.LastUpdate
  FROM Privetec_Addresses a //

-- Modes AdressComplete / ProviderAdressComplete: one address (@FieldName, @FieldCode, @AdrCode;
-- an empty @AdrCode gives the first one).
CREATE PROCEDURE Privetec_AddressesGet(IN Mode VARCHAR(50), IN FieldCode VARCHAR(50), IN FieldName VARCHAR(50), IN AdrCode VARCHAR(50))
BEGIN
  SELECT v.* FROM Privetec_AddressesView v
  WHERE v.FieldName = FieldName AND v.FieldCode = FieldCode AND (IFNULL(AdrCode, '') = '' OR v.AdrCode = AdrCode)
  ORDER BY v.AdrCode LIMIT 1;
END //

-- Modes: FieldName (every address of the kind @FieldName, or of one owner when @FieldCode is
-- given), All (every address).
CREATE PROCEDURE Privetec_AddressesList(IN Mode VARCHAR(50), IN FieldCode VARCHAR(50), IN FieldName VARCHAR(50), IN AdrCode VARCHAR(50))
BEGIN
  SELECT v.* FROM Privetec_AddressesView v
  WHERE Mode = 'All' OR (v.FieldName = FieldName AND (IFNULL(FieldCode, '') = '' OR v.FieldCode = FieldCode))
  ORDER BY v.FieldName, v.FieldCode, v.AdrCode;
END //

CREATE PROCEDURE Privetec_AdressesCount(IN Mode VARCHAR(50), IN FieldCode VARCHAR(50), IN FieldName VARCHAR(50), IN AdrCode VARCHAR(50))
BEGIN
  SELECT COUNT(*) AS `Count` FROM Privetec_Addresses a
  WHERE a.FieldName = FieldName AND a.FieldCode = FieldCode AND (IFNULL(AdrCode, '') = '' OR a.AdrCode = AdrCode);
END //

CREATE PROCEDURE Privetec_AddressesInsert(IN Mode VARCHAR(50), IN FieldCode VARCHAR(50), IN FieldName VARCHAR(50),
  IN AdrCode VARCHAR(50), IN CorporateName VARCHAR(255), IN Address VARCHAR(500), IN Country VARCHAR(100),
  IN Governorship VARCHAR(100), IN City VARCHAR(100), IN GeographicalSectorCode VARCHAR(50), IN PostalCode VARCHAR(50),
  IN Phone VARCHAR(50), IN Fax VARCHAR(50), IN Email VARCHAR(255), IN WebSite VARCHAR(255), IN CreatedDate DATETIME,
  IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO Privetec_Addresses (FieldName, FieldCode, AdrCode, CorporateName, Address, Country, Governorship, City,
    GeographicalSectorCode, PostalCode, Phone, Fax, Email, WebSite, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (FieldName, FieldCode, AdrCode, CorporateName, Address, Country, Governorship, City,
    GeographicalSectorCode, PostalCode, Phone, Fax, Email, WebSite, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

-- Mode Update: the whole address; GeographicalSectorChanged: its sector only.
CREATE PROCEDURE Privetec_AddressesUpdate(IN Mode VARCHAR(50), IN FieldCode VARCHAR(50), IN FieldName VARCHAR(50),
  IN AdrCode VARCHAR(50), IN CorporateName VARCHAR(255), IN Address VARCHAR(500), IN Country VARCHAR(100),
  IN Governorship VARCHAR(100), IN City VARCHAR(100), IN GeographicalSectorCode VARCHAR(50), IN PostalCode VARCHAR(50),
  IN Phone VARCHAR(50), IN Fax VARCHAR(50), IN Email VARCHAR(255), IN WebSite VARCHAR(255), IN ModifiedDate DATETIME,
  IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  IF Mode = 'GeographicalSectorChanged' THEN
    UPDATE Privetec_Addresses a SET a.GeographicalSectorCode = GeographicalSectorCode, a.ModifiedDate = ModifiedDate,
      a.ModifiedBy = ModifiedBy, a.LastUpdate = LastUpdate
    WHERE a.FieldName = FieldName AND a.FieldCode = FieldCode AND a.AdrCode = AdrCode;
  ELSE
    UPDATE Privetec_Addresses a SET a.CorporateName = CorporateName, a.Address = Address, a.Country = Country,
      a.Governorship = Governorship, a.City = City, a.GeographicalSectorCode = GeographicalSectorCode,
      a.PostalCode = PostalCode, a.Phone = Phone, a.Fax = Fax, a.Email = Email, a.WebSite = WebSite,
      a.ModifiedDate = ModifiedDate, a.ModifiedBy = ModifiedBy, a.LastUpdate = LastUpdate
    WHERE a.FieldName = FieldName AND a.FieldCode = FieldCode AND a.AdrCode = AdrCode;
  END IF;
END //

-- Mode DeleteAll: every address of the owner; otherwise the one @AdrCode.
CREATE PROCEDURE Privetec_AddressesDelete(IN Mode VARCHAR(50), IN FieldCode VARCHAR(50), IN FieldName VARCHAR(50), IN AdrCode VARCHAR(50))
BEGIN
  DELETE a FROM Privetec_Addresses a
  WHERE a.FieldName = FieldName AND a.FieldCode = FieldCode AND (Mode = 'DeleteAll' OR a.AdrCode = AdrCode);
END //

-- ------------------------------------------------------------ intervening parties
CREATE PROCEDURE Privetec_InterveningGet(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50))
BEGIN
  SELECT i.InterveningKey, i.Name, i.FirstName, i.Comment, i.Phone, i.FunctionCode, i.SpecialityCode, i.InterveningTypeCode,
         i.ConfidentialInformation, i.Image, i.CreatedDate, i.CreatedBy, i.ModifiedDate, i.ModifiedBy, i.LastUpdate
  FROM Privetec_Intervening i WHERE i.InterveningKey = InterveningKey;
END //

-- The non-empty @FunctionCode / @SpecialityCode / @InterveningTypeCode filter; the mode adds:
-- *HaveAdr / *NotHaveAdr (with / without an address), *InUser (people who are users),
-- InterveningIsProjectActor (actor of a project), InterveningHaveEvents (calling or concerned
-- by an event).
CREATE PROCEDURE Privetec_InterveningList(IN Mode VARCHAR(50), IN FunctionCode VARCHAR(50), IN SpecialityCode VARCHAR(50),
  IN InterveningTypeCode VARCHAR(50))
BEGIN
  SELECT i.InterveningKey, i.Name, i.FirstName, i.Comment, i.Phone, i.FunctionCode, i.SpecialityCode, i.InterveningTypeCode,
         i.ConfidentialInformation, i.Image, i.CreatedDate, i.CreatedBy, i.ModifiedDate, i.ModifiedBy, i.LastUpdate
  FROM Privetec_Intervening i
  WHERE i.InterveningKey <> '0'
    AND (IFNULL(FunctionCode, '') = '' OR i.FunctionCode = FunctionCode)
    AND (IFNULL(SpecialityCode, '') = '' OR i.SpecialityCode = SpecialityCode)
    AND (IFNULL(InterveningTypeCode, '') = '' OR i.InterveningTypeCode = InterveningTypeCode)
    AND (Mode NOT LIKE '%HaveAdr' OR Mode LIKE '%NotHaveAdr'
         OR EXISTS (SELECT 1 FROM Privetec_Addresses a WHERE a.FieldName = 'INTERVENING' AND a.FieldCode = i.InterveningKey))
    AND (Mode NOT LIKE '%NotHaveAdr'
         OR NOT EXISTS (SELECT 1 FROM Privetec_Addresses a WHERE a.FieldName = 'INTERVENING' AND a.FieldCode = i.InterveningKey))
    AND (Mode NOT LIKE '%InUser' OR EXISTS (SELECT 1 FROM BELVONIA_Users u WHERE u.InterveningKey = i.InterveningKey))
    AND (Mode <> 'InterveningIsProjectActor' OR EXISTS (SELECT 1 FROM BELVONIA_ProjectActors pa WHERE pa.Actor = i.InterveningKey))
    AND (Mode <> 'InterveningHaveEvents'
         OR EXISTS (SELECT 1 FROM BELVONIA_Events e WHERE e.CallingKey = i.InterveningKey OR e.ConcerningKey = i.InterveningKey))
  ORDER BY i.Name, i.FirstName;
END //

-- Mode NameFisrtname: @InterveningKey carries 'Name-FirstName'; counts the people of that name.
CREATE PROCEDURE Privetec_InterveningCount(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(255))
BEGIN
  IF Mode = 'NameFisrtname' THEN
    SELECT COUNT(*) AS `Count` FROM Privetec_Intervening i
    WHERE CONCAT(IFNULL(i.Name, ''), '-', IFNULL(i.FirstName, '')) = InterveningKey;
  ELSE
    SELECT COUNT(*) AS `Count` FROM Privetec_Intervening i WHERE i.InterveningKey = InterveningKey;
  END IF;
END //

CREATE PROCEDURE Privetec_InterveningInsert(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN Name VARCHAR(100),
  IN FirstName VARCHAR(100), IN FunctionCode VARCHAR(50), IN SpecialityCode VARCHAR(50), IN InterveningTypeCode VARCHAR(50),
  IN ConfidentialInformation VARCHAR(1000), IN Comment VARCHAR(1000), IN Image LONGBLOB, IN Phone VARCHAR(50),
  IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO Privetec_Intervening (InterveningKey, Name, FirstName, FunctionCode, SpecialityCode, InterveningTypeCode,
    ConfidentialInformation, Comment, Image, Phone, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (InterveningKey, Name, FirstName, FunctionCode, SpecialityCode, InterveningTypeCode,
    ConfidentialInformation, Comment, Image, Phone, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

CREATE PROCEDURE Privetec_InterveningUpdate(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN Name VARCHAR(100),
  IN FirstName VARCHAR(100), IN FunctionCode VARCHAR(50), IN SpecialityCode VARCHAR(50), IN InterveningTypeCode VARCHAR(50),
  IN ConfidentialInformation VARCHAR(1000), IN Comment VARCHAR(1000), IN Image LONGBLOB, IN Phone VARCHAR(50),
  IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  UPDATE Privetec_Intervening i SET i.Name = Name, i.FirstName = FirstName, i.FunctionCode = FunctionCode,
    i.SpecialityCode = SpecialityCode, i.InterveningTypeCode = InterveningTypeCode,
    i.ConfidentialInformation = ConfidentialInformation, i.Comment = Comment, i.Image = Image, i.Phone = Phone,
    i.ModifiedDate = ModifiedDate, i.ModifiedBy = ModifiedBy, i.LastUpdate = LastUpdate
  WHERE i.InterveningKey = InterveningKey;
END //

CREATE PROCEDURE Privetec_InterveningDelete(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50))
BEGIN
  DELETE i FROM Privetec_Intervening i WHERE i.InterveningKey = InterveningKey;
END //

-- ------------------------------------------------------------ traces
CREATE PROCEDURE Privetec_TracesInsert(IN TraceCode VARCHAR(50), IN TraceNatureCode VARCHAR(50), IN TraceTypeCode VARCHAR(50),
  IN TraceValue LONGTEXT, IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50), IN FormCode VARCHAR(50),
  IN ActionCode VARCHAR(50), IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME,
  IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO Privetec_Traces (TraceCode, TraceNatureCode, TraceTypeCode, TraceValue, ProjectCode, PatientCode, FormCode,
    ActionCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (TraceCode, TraceNatureCode, TraceTypeCode, TraceValue, ProjectCode, PatientCode, FormCode,
    ActionCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

CREATE PROCEDURE Privetec_TracesUpdate(IN Mode VARCHAR(50), IN TraceCode VARCHAR(50), IN TraceNatureCode VARCHAR(50),
  IN TraceTypeCode VARCHAR(50), IN TraceValue LONGTEXT, IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50),
  IN FormCode VARCHAR(50), IN ActionCode VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  UPDATE Privetec_Traces t SET t.TraceNatureCode = TraceNatureCode, t.TraceTypeCode = TraceTypeCode, t.TraceValue = TraceValue,
    t.ProjectCode = ProjectCode, t.PatientCode = PatientCode, t.FormCode = FormCode, t.ActionCode = ActionCode,
    t.ModifiedDate = ModifiedDate, t.ModifiedBy = ModifiedBy, t.LastUpdate = LastUpdate
  WHERE t.TraceCode = TraceCode;
END //

-- Mode ArchTraceCode: the trace in the archive; otherwise the live one.
CREATE PROCEDURE Privetec_TracesDelete(IN Mode VARCHAR(50), IN TraceCode VARCHAR(50))
BEGIN
  IF Mode = 'ArchTraceCode' THEN
    DELETE t FROM Privetec_TracesArch t WHERE t.TraceCode = TraceCode;
  ELSE
    DELETE t FROM Privetec_Traces t WHERE t.TraceCode = TraceCode;
  END IF;
END //

CREATE PROCEDURE Privetec_TracesGet(IN Mode VARCHAR(50), IN TraceCode VARCHAR(50))
BEGIN
  SELECT t.TraceCode, t.TraceNatureCode, t.TraceTypeCode, t.TraceValue, t.ProjectCode, t.PatientCode, t.FormCode, t.ActionCode,
         t.CreatedDate, t.CreatedBy, t.ModifiedDate, t.ModifiedBy, t.LastUpdate
  FROM Privetec_Traces t WHERE t.TraceCode = TraceCode;
END //

-- Modes TraceNatureCode (live traces) and TraceNatureCode_Arch (archived ones), filtered by the
-- non-empty arguments.
CREATE PROCEDURE Privetec_TracesList(IN Mode VARCHAR(50), IN TraceCode VARCHAR(50), IN TraceNatureCode VARCHAR(50),
  IN TraceTypeCode VARCHAR(50), IN TraceValue LONGTEXT, IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50),
  IN FormCode VARCHAR(50), IN ActionCode VARCHAR(50))
BEGIN
  SELECT t.TraceCode, t.TraceNatureCode, t.TraceTypeCode, t.TraceValue, t.ProjectCode, t.PatientCode, t.FormCode, t.ActionCode,
         t.CreatedDate, t.CreatedBy, t.ModifiedDate, t.ModifiedBy, t.LastUpdate
  FROM (SELECT a.*, 0 AS Arch FROM Privetec_Traces a UNION ALL SELECT b.*, 1 AS Arch FROM Privetec_TracesArch b) t
  WHERE t.Arch = (Mode LIKE '%\_Arch')
    AND (IFNULL(TraceCode, '') = '' OR t.TraceCode = TraceCode)
    AND (IFNULL(TraceNatureCode, '') = '' OR t.TraceNatureCode = TraceNatureCode)
    AND (IFNULL(TraceTypeCode, '') = '' OR t.TraceTypeCode = TraceTypeCode)
    AND (IFNULL(ProjectCode, '') = '' OR t.ProjectCode = ProjectCode)
    AND (IFNULL(PatientCode, '') = '' OR t.PatientCode = PatientCode)
    AND (IFNULL(FormCode, '') = '' OR t.FormCode = FormCode)
    AND (IFNULL(ActionCode, '') = '' OR t.ActionCode = ActionCode)
  ORDER BY t.CreatedDate DESC;
END //

-- Moves the trace @TraceCode to the archive.
CREATE PROCEDURE Privetec_TracesArch(IN Mode VARCHAR(50), IN TraceCode VARCHAR(50))
BEGIN
  INSERT INTO Privetec_TracesArch SELECT t.* FROM Privetec_Traces t WHERE t.TraceCode = TraceCode;
  DELETE t FROM Privetec_Traces t WHERE t.TraceCode = TraceCode;
END //

-- ------------------------------------------------------------ dependencies
-- @OldValue names what is checked (a referential keyword or an entity: INTERVENINGKEY,
-- PRODUCTCODE, STRUCTCODE, SECTORCODE, PROFILE...), @Value its code. One result set per kind of
-- row that uses it (TAB = the treatment, i.e. screen, holding those rows, Code, Label); none when
-- nothing uses it.
CREATE PROCEDURE Privetec_Dependency(IN Mode VARCHAR(50), IN OldValue VARCHAR(100), IN Value VARCHAR(255))
BEGIN
  IF OldValue IN ('FUNCTION', 'SPECIALITY') AND EXISTS (SELECT 1 FROM Privetec_Intervening i
       WHERE (OldValue = 'FUNCTION' AND i.FunctionCode = Value) OR (OldValue = 'SPECIALITY' AND i.SpecialityCode = Value)) THEN
    SELECT '0102' AS TAB, i.InterveningKey AS Code, CONCAT_WS(' ', i.Name, i.FirstName) AS Label FROM Privetec_Intervening i
    WHERE (OldValue = 'FUNCTION' AND i.FunctionCode = Value) OR (OldValue = 'SPECIALITY' AND i.SpecialityCode = Value);
  END IF;
  IF OldValue = 'STRUCTTYPE' AND EXISTS (SELECT 1 FROM BELVONIA_MedicalStructs m WHERE m.StructTypeCode = Value) THEN
    SELECT '0104' AS TAB, m.StructCode AS Code, m.CorporateName AS Label FROM BELVONIA_MedicalStructs m WHERE m.StructTypeCode = Value;
  END IF;
  IF OldValue IN ('THERAPEUTICCLASS1', 'THERAPEUTICCLASS2', 'MOLECULE', 'LABORATORY') AND EXISTS (SELECT 1 FROM BELVONIA_Products p
       WHERE (OldValue = 'THERAPEUTICCLASS1' AND p.TherapeuticClass1Code = Value) OR (OldValue = 'THERAPEUTICCLASS2' AND p.TherapeuticClass2Code = Value)
          OR (OldValue = 'MOLECULE' AND p.ChimicalCode = Value) OR (OldValue = 'LABORATORY' AND p.LaboratoryCode = Value)) THEN
    SELECT '0106' AS TAB, p.ProductCode AS Code, p.ProductLabel AS Label FROM BELVONIA_Products p
    WHERE (OldValue = 'THERAPEUTICCLASS1' AND p.TherapeuticClass1Code = Value) OR (OldValue = 'THERAPEUTICCLASS2' AND p.TherapeuticClass2Code = Value)
       OR (OldValue = 'MOLECULE' AND p.ChimicalCode = Value) OR (OldValue = 'LABORATORY' AND p.LaboratoryCode = Value);
  END IF;
  IF OldValue = 'PROFILE' AND EXISTS (SELECT 1 FROM BELVONIA_Users u WHERE u.ProfileCode = Value) THEN
    SELECT '0204' AS TAB, u.UserName AS Code, u.UserName AS Label FROM BELVONIA_Users u WHERE u.ProfileCode = Value;
  END IF;
  IF OldValue = 'INTERVENINGKEY' AND EXISTS (SELECT 1 FROM BELVONIA_Users u WHERE u.InterveningKey = Value) THEN
    SELECT '0204' AS TAB, u.UserName AS Code, u.UserName AS Label FROM BELVONIA_Users u WHERE u.InterveningKey = Value;
  END IF;
  IF OldValue IN ('INTERVENINGKEY', 'STRUCTCODE') AND EXISTS (SELECT 1 FROM BELVONIA_ProjectActors pa WHERE pa.Actor = Value) THEN
    SELECT '0401' AS TAB, pa.ProjectCode AS Code, p.ProjectLabel AS Label FROM BELVONIA_ProjectActors pa
    LEFT JOIN BELVONIA_Projects p ON p.ProjectCode = pa.ProjectCode WHERE pa.Actor = Value;
  END IF;
  IF OldValue = 'STRUCTCODE' AND EXISTS (SELECT 1 FROM BELVONIA_WorkPlaces w WHERE w.FieldName = 'MEDICALSTRUCT' AND w.FieldCode = Value) THEN
    SELECT '0105' AS TAB, w.InterveningKey AS Code, CONCAT_WS(' ', i.Name, i.FirstName) AS Label FROM BELVONIA_WorkPlaces w
    LEFT JOIN Privetec_Intervening i ON i.InterveningKey = w.InterveningKey WHERE w.FieldName = 'MEDICALSTRUCT' AND w.FieldCode = Value;
  END IF;
  IF OldValue = 'PRODUCTCODE' AND EXISTS (SELECT 1 FROM BELVONIA_Projects p WHERE p.ProductCode = Value) THEN
    SELECT '0301' AS TAB, p.ProjectCode AS Code, p.ProjectLabel AS Label FROM BELVONIA_Projects p WHERE p.ProductCode = Value;
  END IF;
  -- SECTORCODE: addresses of intervening parties, medical structures and patients, one screen each.
  IF OldValue = 'SECTORCODE' AND EXISTS (SELECT 1 FROM Privetec_Addresses a WHERE a.GeographicalSectorCode = Value) THEN
    SELECT '0102' AS TAB, a.FieldCode AS Code, a.FieldName AS Label FROM Privetec_Addresses a WHERE a.GeographicalSectorCode = Value AND a.FieldName = 'INTERVENING';
    SELECT '0104' AS TAB, a.FieldCode AS Code, a.FieldName AS Label FROM Privetec_Addresses a WHERE a.GeographicalSectorCode = Value AND a.FieldName = 'MEDICALSTRUCT';
    SELECT '0402' AS TAB, a.FieldCode AS Code, a.FieldName AS Label FROM Privetec_Addresses a WHERE a.GeographicalSectorCode = Value AND a.FieldName = 'PATIENT';
  END IF;
  IF OldValue = 'PATIENT' AND EXISTS (SELECT 1 FROM BELVONIA_FormDataHeaders f WHERE CONCAT(f.ProjectCode, '-', f.PatientCode) = Value) THEN
    SELECT '0403' AS TAB, f.FormCode AS Code, f.FormCode AS Label FROM BELVONIA_FormDataHeaders f
    WHERE CONCAT(f.ProjectCode, '-', f.PatientCode) = Value;
  END IF;
  IF OldValue = 'QUESTIONCODE' AND EXISTS (SELECT 1 FROM BELVONIA_FormDetails d WHERE d.QuestionCode = Value) THEN
    SELECT '0303' AS TAB, d.FormCode AS Code, d.ProjectCode AS Label FROM BELVONIA_FormDetails d WHERE d.QuestionCode = Value;
  END IF;
  -- FORMCODE: project-form ("P1-F2") or project-form-area ("P1-F2-3") with answers captured.
  IF OldValue = 'FORMCODE' AND EXISTS (SELECT 1 FROM BELVONIA_FormDataDetails f
       WHERE CONCAT(f.ProjectCode, '-', f.FormCode) = Value OR CONCAT(f.ProjectCode, '-', f.FormCode, '-', f.SequenceArea) = Value) THEN
    SELECT '0403' AS TAB, f.PatientCode AS Code, f.FormCode AS Label FROM BELVONIA_FormDataDetails f
    WHERE CONCAT(f.ProjectCode, '-', f.FormCode) = Value OR CONCAT(f.ProjectCode, '-', f.FormCode, '-', f.SequenceArea) = Value;
  END IF;
  -- FORMPROJECTCODE: a project whose forms hold questions; FORMDATAPROJECTCODE: one whose forms were
  -- filled in for patients (ProjectHeader's generation of follow-ups and form headers).
  IF OldValue = 'FORMPROJECTCODE' AND EXISTS (SELECT 1 FROM BELVONIA_FormDetails d WHERE d.ProjectCode = Value) THEN
    SELECT '0303' AS TAB, d.FormCode AS Code, d.QuestionCode AS Label FROM BELVONIA_FormDetails d WHERE d.ProjectCode = Value;
  END IF;
  IF OldValue = 'FORMDATAPROJECTCODE' AND EXISTS (SELECT 1 FROM BELVONIA_FormDataHeaders f WHERE f.ProjectCode = Value) THEN
    SELECT '0403' AS TAB, f.PatientCode AS Code, f.FormCode AS Label FROM BELVONIA_FormDataHeaders f WHERE f.ProjectCode = Value;
  END IF;
  -- ACTOR: project-role-actor ("P1-2-D1") who takes care of patients of the project (doctor 2,
  -- educator 3, coordinator 4, structure 6) or received quotas (doctor).
  IF OldValue = 'ACTOR' AND EXISTS (SELECT 1 FROM BELVONIA_PatientResponsibilities r WHERE CONCAT_WS('-', r.ProjectCode, '2', r.DoctorKey) = Value
       OR CONCAT_WS('-', r.ProjectCode, '3', r.EducatorKey) = Value OR CONCAT_WS('-', r.ProjectCode, '4', r.CoordinatorKey) = Value
       OR CONCAT_WS('-', r.ProjectCode, '6', r.StructCode) = Value) THEN
    SELECT '0402' AS TAB, r.PatientCode AS Code, r.ProjectCode AS Label FROM BELVONIA_PatientResponsibilities r
    WHERE CONCAT_WS('-', r.ProjectCode, '2', r.DoctorKey) = Value OR CONCAT_WS('-', r.ProjectCode, '3', r.EducatorKey) = Value
       OR CONCAT_WS('-', r.ProjectCode, '4', r.CoordinatorKey) = Value OR CONCAT_WS('-', r.ProjectCode, '6', r.StructCode) = Value;
  END IF;
  IF OldValue = 'ACTOR' AND EXISTS (SELECT 1 FROM BELVONIA_QuotasHeaders h WHERE CONCAT_WS('-', h.ProjectCode, '2', h.InterveningKey) = Value) THEN
    SELECT '0407' AS TAB, h.InterveningKey AS Code, h.ProjectCode AS Label FROM BELVONIA_QuotasHeaders h
    WHERE CONCAT_WS('-', h.ProjectCode, '2', h.InterveningKey) = Value;
  END IF;
  -- QUESTIONAIRECODE: project-form ("P1-F2") filled in for patients; TAB names the treatment
  -- that fills forms in (0403 call centre), whose label the form's dependency list shows.
  IF OldValue = 'QUESTIONAIRECODE' AND EXISTS (SELECT 1 FROM BELVONIA_FormDataHeaders f WHERE CONCAT(f.ProjectCode, '-', f.FormCode) = Value) THEN
    SELECT '0403' AS TAB, f.PatientCode AS Code, f.FormCode AS Label FROM BELVONIA_FormDataHeaders f
    WHERE CONCAT(f.ProjectCode, '-', f.FormCode) = Value;
  END IF;
  -- FORMPROJECTFORMCODE: project-form ("P1-F2") whose form header was generated from its action;
  -- ACTION and FORMDATAPROJECTFORMCODE: project-form of an action whose form was filled in for
  -- patients (the action plan's delete and generation of follow-ups and forms).
  IF OldValue = 'FORMPROJECTFORMCODE' AND EXISTS (SELECT 1 FROM BELVONIA_FormHeaders h WHERE CONCAT(h.ProjectCode, '-', h.FormCode) = Value) THEN
    SELECT '0303' AS TAB, h.FormCode AS Code, h.FormLabel AS Label FROM BELVONIA_FormHeaders h WHERE CONCAT(h.ProjectCode, '-', h.FormCode) = Value;
  END IF;
  IF OldValue IN ('ACTION', 'FORMDATAPROJECTFORMCODE') AND EXISTS (SELECT 1 FROM BELVONIA_FormDataHeaders f WHERE CONCAT(f.ProjectCode, '-', f.FormCode) = Value) THEN
    SELECT '0403' AS TAB, f.PatientCode AS Code, f.FormCode AS Label FROM BELVONIA_FormDataHeaders f
    WHERE CONCAT(f.ProjectCode, '-', f.FormCode) = Value;
  END IF;
  -- THERAPEUTICCLASS1THERAPEUTICCLASS2: class1-class2 ("C1-C2") given to products.
  IF OldValue = 'THERAPEUTICCLASS1THERAPEUTICCLASS2' AND EXISTS (SELECT 1 FROM BELVONIA_Products p
       WHERE CONCAT(p.TherapeuticClass1Code, '-', p.TherapeuticClass2Code) = Value) THEN
    SELECT '0106' AS TAB, p.ProductCode AS Code, p.ProductLabel AS Label FROM BELVONIA_Products p
    WHERE CONCAT(p.TherapeuticClass1Code, '-', p.TherapeuticClass2Code) = Value;
  END IF;
  -- Referenciel values held by other rows: family situation of patients, visit type of visits,
  -- dosage unit and product format of projects, event of the events entered by hand (AUTO ones
  -- take references), evolution, gravity and disease of event sheets; undesirable events and
  -- effects are held by their label (patient's stop reason, event sheet's event).
  IF OldValue = 'SITUATION' AND EXISTS (SELECT 1 FROM BELVONIA_Patients p WHERE p.FamilySituationCode = Value) THEN
    SELECT '0402' AS TAB, p.PatientCode AS Code, CONCAT_WS(' ', p.Name, p.FirstName) AS Label FROM BELVONIA_Patients p WHERE p.FamilySituationCode = Value;
  END IF;
  IF OldValue = 'VISITETYPE' AND EXISTS (SELECT 1 FROM BELVONIA_FormDataHeaders f WHERE f.VisiteTypeCode = Value) THEN
    SELECT '0403' AS TAB, f.PatientCode AS Code, f.FormCode AS Label FROM BELVONIA_FormDataHeaders f WHERE f.VisiteTypeCode = Value;
  END IF;
  IF OldValue IN ('PROPORTIONINGUNIT', 'FORMATPRODUCT') AND EXISTS (SELECT 1 FROM BELVONIA_Projects p
       WHERE (OldValue = 'PROPORTIONINGUNIT' AND p.ProportioningUnit = Value) OR (OldValue = 'FORMATPRODUCT' AND p.FormatProduct = Value)) THEN
    SELECT '0301' AS TAB, p.ProjectCode AS Code, p.ProjectLabel AS Label FROM BELVONIA_Projects p
    WHERE (OldValue = 'PROPORTIONINGUNIT' AND p.ProportioningUnit = Value) OR (OldValue = 'FORMATPRODUCT' AND p.FormatProduct = Value);
  END IF;
  IF OldValue = 'EVENT' AND EXISTS (SELECT 1 FROM BELVONIA_Events e WHERE IFNULL(e.EventModeCode, '') <> 'AUTO' AND e.EventCode = Value) THEN
    SELECT '0406' AS TAB, e.EventKey AS Code, e.ProjectCode AS Label FROM BELVONIA_Events e WHERE IFNULL(e.EventModeCode, '') <> 'AUTO' AND e.EventCode = Value;
  END IF;
  IF OldValue IN ('EVOLUTION', 'GRAVITE', 'MALADIE') AND EXISTS (SELECT 1 FROM BELVONIA_EventReportsDetails d WHERE d.keyWord = OldValue AND d.FieldCode = Value) THEN
    SELECT '0405' AS TAB, d.ReportCode AS Code, d.PatientCode AS Label FROM BELVONIA_EventReportsDetails d WHERE d.keyWord = OldValue AND d.FieldCode = Value;
  END IF;
  IF OldValue = 'INDESIRABLEEVENT' AND EXISTS (SELECT 1 FROM BELVONIA_Patients p
       JOIN Privetec_Referenciels r ON r.KeyWord = OldValue AND r.Code = Value AND r.Label = p.StopCode) THEN
    SELECT '0402' AS TAB, p.PatientCode AS Code, CONCAT_WS(' ', p.Name, p.FirstName) AS Label FROM BELVONIA_Patients p
    JOIN Privetec_Referenciels r ON r.KeyWord = OldValue AND r.Code = Value AND r.Label = p.StopCode;
  END IF;
  IF OldValue IN ('INDESIRABLEEVENT', 'INDESIRABLEEFFECT') AND EXISTS (SELECT 1 FROM BELVONIA_EventReports e
       JOIN Privetec_Referenciels r ON r.KeyWord = OldValue AND r.Code = Value AND r.Label = e.EventCode) THEN
    SELECT '0405' AS TAB, e.ReportCode AS Code, e.PatientCode AS Label FROM BELVONIA_EventReports e
    JOIN Privetec_Referenciels r ON r.KeyWord = OldValue AND r.Code = Value AND r.Label = e.EventCode;
  END IF;
  -- Structure type of work places, molecule of product compositions, therapeutic classes of classifications.
  IF OldValue = 'STRUCTTYPE' AND EXISTS (SELECT 1 FROM BELVONIA_WorkPlaces w WHERE w.StructTypeCode = Value) THEN
    SELECT '0105' AS TAB, w.InterveningKey AS Code, w.FieldCode AS Label FROM BELVONIA_WorkPlaces w WHERE w.StructTypeCode = Value;
  END IF;
  IF OldValue = 'MOLECULE' AND EXISTS (SELECT 1 FROM BELVONIA_ProductCompositions c WHERE c.ChimicalCode = Value) THEN
    SELECT '0107' AS TAB, c.ProductCode AS Code, c.ChimicalCode AS Label FROM BELVONIA_ProductCompositions c WHERE c.ChimicalCode = Value;
  END IF;
  IF OldValue IN ('THERAPEUTICCLASS1', 'THERAPEUTICCLASS2') AND EXISTS (SELECT 1 FROM BELVONIA_Classifications c
       WHERE (OldValue = 'THERAPEUTICCLASS1' AND c.TherapeuticClass1Code = Value) OR (OldValue = 'THERAPEUTICCLASS2' AND c.TherapeuticClass2Code = Value)) THEN
    SELECT '0304' AS TAB, c.TherapeuticClass1Code AS Code, c.TherapeuticClass2Code AS Label FROM BELVONIA_Classifications c
    WHERE (OldValue = 'THERAPEUTICCLASS1' AND c.TherapeuticClass1Code = Value) OR (OldValue = 'THERAPEUTICCLASS2' AND c.TherapeuticClass2Code = Value);
  END IF;
  -- FEI: the undesirable events (referenciel INDESIRABLEEVENT, the patient's stop reasons) are
  -- the ones a stop event sheet (FEI type STOP) reports.
  IF OldValue = 'FEI' AND EXISTS (SELECT 1 FROM Privetec_Referenciels r WHERE r.KeyWord = 'INDESIRABLEEVENT' AND r.Code = Value) THEN
    SELECT '0101' AS TAB, r.Code AS Code, r.Label AS Label FROM Privetec_Referenciels r
    WHERE r.KeyWord = 'INDESIRABLEEVENT' AND r.Code = Value;
  END IF;
END //

DELIMITER ;
