-- Procedures of the Projects module, part 2: products and compositions, classifications,
-- geographical sectors, medical structures, workplaces, actions (action plan). Written from what
-- the providers (004_PrivetecProviders/src/SqlProjectProvider*.cs) pass and what the BLL reads.
-- Procedures other areas reach too (follow-ups, form headers) are created only if not there yet.
DELIMITER //

-- ---------------------------------------------------------------- products
-- InternalProduct: the products of the house (not a competitor's).
CREATE OR REPLACE PROCEDURE BELVONIA_ProductsList(IN Mode VARCHAR(50))
BEGIN
  SELECT p.ProductCode, p.ProductLabel, p.TherapeuticClass1Code, p.TherapeuticClass2Code, p.CompetitorFlagCode, p.ChimicalCode,
         p.LaboratoryCode, p.IsNotChoiceFlagCode, p.CreatedDate, p.CreatedBy, p.ModifiedDate, p.ModifiedBy, p.LastUpdate
  FROM BELVONIA_Products p
  WHERE Mode = 'All' OR (Mode = 'InternalProduct' AND IFNULL(p.CompetitorFlagCode, '0') <> '1')
  ORDER BY p.ProductLabel;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_ProductsGet(IN Mode VARCHAR(50), IN ProductCode VARCHAR(50))
BEGIN
  SELECT p.ProductCode, p.ProductLabel, p.TherapeuticClass1Code, p.TherapeuticClass2Code, p.CompetitorFlagCode, p.ChimicalCode,
         p.LaboratoryCode, p.IsNotChoiceFlagCode, p.CreatedDate, p.CreatedBy, p.ModifiedDate, p.ModifiedBy, p.LastUpdate
  FROM BELVONIA_Products p WHERE p.ProductCode = ProductCode;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_ProductsCount(IN Mode VARCHAR(50), IN ProductCode VARCHAR(50))
BEGIN
  SELECT COUNT(*) AS `Count` FROM BELVONIA_Products p WHERE p.ProductCode = ProductCode;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_ProductsInsert(IN Mode VARCHAR(50), IN ProductCode VARCHAR(50), IN ProductLabel VARCHAR(255),
  IN TherapeuticClass1Code VARCHAR(50), IN TherapeuticClass2Code VARCHAR(50), IN CompetitorFlagCode VARCHAR(50), IN chimicalCode VARCHAR(50),
  IN LaboratoryCode VARCHAR(50), IN IsNotChoiceFlagCode VARCHAR(50), IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50),
  IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_Products (ProductCode, ProductLabel, TherapeuticClass1Code, TherapeuticClass2Code, CompetitorFlagCode, ChimicalCode,
    LaboratoryCode, IsNotChoiceFlagCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (ProductCode, ProductLabel, TherapeuticClass1Code, TherapeuticClass2Code, CompetitorFlagCode, chimicalCode,
    LaboratoryCode, IsNotChoiceFlagCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

CREATE OR REPLACE PROCEDURE BELVONIA_ProductsUpdate(IN Mode VARCHAR(50), IN ProductCode VARCHAR(50), IN ProductLabel VARCHAR(255),
  IN TherapeuticClass1Code VARCHAR(50), IN TherapeuticClass2Code VARCHAR(50), IN CompetitorFlagCode VARCHAR(50), IN chimicalCode VARCHAR(50),
  IN LaboratoryCode VARCHAR(50), IN IsNotChoiceFlagCode VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  UPDATE BELVONIA_Products p SET p.ProductLabel = ProductLabel, p.TherapeuticClass1Code = TherapeuticClass1Code,
    p.TherapeuticClass2Code = TherapeuticClass2Code, p.CompetitorFlagCode = CompetitorFlagCode, p.ChimicalCode = chimicalCode,
    p.LaboratoryCode = LaboratoryCode, p.IsNotChoiceFlagCode = IsNotChoiceFlagCode,
    p.ModifiedDate = ModifiedDate, p.ModifiedBy = ModifiedBy, p.LastUpdate = LastUpdate
  WHERE p.ProductCode = ProductCode;
END //

-- The product and its molecules.
CREATE OR REPLACE PROCEDURE BELVONIA_ProductsDelete(IN Mode VARCHAR(50), IN ProductCode VARCHAR(50))
BEGIN
  DELETE c FROM BELVONIA_ProductCompositions c WHERE c.ProductCode = ProductCode;
  DELETE p FROM BELVONIA_Products p WHERE p.ProductCode = ProductCode;
END //

-- ---------------------------------------------------------------- compositions (molecules of a product)
CREATE OR REPLACE PROCEDURE BELVONIA_ProductCompositionsList(IN Mode VARCHAR(50), IN ProductCode VARCHAR(50), IN ChimicalCode VARCHAR(50))
BEGIN
  SELECT c.ProductCode, c.ChimicalCode, c.CreatedDate, c.CreatedBy, c.ModifiedDate, c.ModifiedBy, c.LastUpdate
  FROM BELVONIA_ProductCompositions c LEFT JOIN BELVONIA_Products p ON p.ProductCode = c.ProductCode
  WHERE Mode = 'All' OR (Mode = 'ProductCode' AND c.ProductCode = ProductCode)
     OR (Mode = 'InternProduct' AND IFNULL(p.CompetitorFlagCode, '0') <> '1')
  ORDER BY c.ProductCode, c.ChimicalCode;
END //

-- ChimicalCode: the row; Count: how many rows hold that product and molecule.
CREATE OR REPLACE PROCEDURE BELVONIA_ProductCompositionsGet(IN Mode VARCHAR(50), IN ProductCode VARCHAR(50), IN ChimicalCode VARCHAR(50))
BEGIN
  IF Mode = 'Count' THEN
    SELECT COUNT(*) AS `Count` FROM BELVONIA_ProductCompositions c WHERE c.ProductCode = ProductCode AND c.ChimicalCode = ChimicalCode;
  ELSE
    SELECT c.ProductCode, c.ChimicalCode, c.CreatedDate, c.CreatedBy, c.ModifiedDate, c.ModifiedBy, c.LastUpdate
    FROM BELVONIA_ProductCompositions c WHERE c.ProductCode = ProductCode AND c.ChimicalCode = ChimicalCode;
  END IF;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_ProductCompositionsInsert(IN Mode VARCHAR(50), IN ProductCode VARCHAR(50), IN ChimicalCode VARCHAR(50),
  IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_ProductCompositions (ProductCode, ChimicalCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (ProductCode, ChimicalCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

CREATE OR REPLACE PROCEDURE BELVONIA_ProductCompositionsUpdate(IN Mode VARCHAR(50), IN ProductCode VARCHAR(50), IN ChimicalCode VARCHAR(50),
  IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  UPDATE BELVONIA_ProductCompositions c SET c.ModifiedDate = ModifiedDate, c.ModifiedBy = ModifiedBy, c.LastUpdate = LastUpdate
  WHERE c.ProductCode = ProductCode AND c.ChimicalCode = ChimicalCode;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_ProductCompositionsDelete(IN Mode VARCHAR(50), IN ProductCode VARCHAR(50), IN ChimicalCode VARCHAR(50))
BEGIN
  DELETE c FROM BELVONIA_ProductCompositions c WHERE c.ProductCode = ProductCode AND c.ChimicalCode = ChimicalCode;
END //

-- ---------------------------------------------------------------- therapeutic classes
CREATE OR REPLACE PROCEDURE BELVONIA_ClassificationsList(IN Mode VARCHAR(50), IN TherapeuticClass1Code VARCHAR(50))
BEGIN
  SELECT c.TherapeuticClass1Code, c.TherapeuticClass2Code, c.CreatedDate, c.CreatedBy, c.ModifiedDate, c.ModifiedBy, c.LastUpdate
  FROM BELVONIA_Classifications c
  WHERE Mode = 'All' OR (Mode = 'Class1Code' AND c.TherapeuticClass1Code = TherapeuticClass1Code)
  ORDER BY c.TherapeuticClass1Code, c.TherapeuticClass2Code;
END //

-- EmptyClass2Code: the link that holds class 2 @TherapeuticClass2Code (its class 1).
CREATE OR REPLACE PROCEDURE BELVONIA_ClassificationsGet(IN Mode VARCHAR(50), IN TherapeuticClass1Code VARCHAR(50), IN TherapeuticClass2Code VARCHAR(50))
BEGIN
  SELECT c.TherapeuticClass1Code, c.TherapeuticClass2Code, c.CreatedDate, c.CreatedBy, c.ModifiedDate, c.ModifiedBy, c.LastUpdate
  FROM BELVONIA_Classifications c
  WHERE c.TherapeuticClass2Code = TherapeuticClass2Code
    AND (Mode = 'EmptyClass2Code' OR c.TherapeuticClass1Code = TherapeuticClass1Code);
END //

CREATE OR REPLACE PROCEDURE BELVONIA_ClassificationsInsert(IN Mode VARCHAR(50), IN TherapeuticClass1Code VARCHAR(50), IN TherapeuticClass2Code VARCHAR(50),
  IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_Classifications (TherapeuticClass1Code, TherapeuticClass2Code, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (TherapeuticClass1Code, TherapeuticClass2Code, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

CREATE OR REPLACE PROCEDURE BELVONIA_ClassificationsDelete(IN Mode VARCHAR(50), IN TherapeuticClass1Code VARCHAR(50), IN TherapeuticClass2Code VARCHAR(50))
BEGIN
  DELETE c FROM BELVONIA_Classifications c
  WHERE c.TherapeuticClass1Code = TherapeuticClass1Code AND c.TherapeuticClass2Code = TherapeuticClass2Code;
END //

-- ---------------------------------------------------------------- geographical sectors
CREATE OR REPLACE PROCEDURE BELVONIA_GeographicalSectorsList(IN Mode VARCHAR(50))
BEGIN
  SELECT s.SectorCode, s.Label, s.IMS, s.ETMS, s.CreatedDate, s.ModifiedDate, s.LastUpdate, s.CreatedBy, s.ModifiedBy
  FROM BELVONIA_GeographicalSectors s ORDER BY s.Label;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_GeographicalSectorsGet(IN Mode VARCHAR(50), IN SectorCode VARCHAR(50), IN IMS VARCHAR(50), IN ETMS VARCHAR(50))
BEGIN
  SELECT s.SectorCode, s.Label, s.IMS, s.ETMS, s.CreatedDate, s.ModifiedDate, s.LastUpdate, s.CreatedBy, s.ModifiedBy
  FROM BELVONIA_GeographicalSectors s WHERE s.SectorCode = SectorCode;
END //

-- Label: sectors already holding that code (the new sector's code is typed by the user).
CREATE OR REPLACE PROCEDURE BELVONIA_GeographicalSectorsCount(IN Mode VARCHAR(50), IN SectorCode VARCHAR(50), IN IMS VARCHAR(50), IN ETMS VARCHAR(50))
BEGIN
  SELECT COUNT(*) AS `Count` FROM BELVONIA_GeographicalSectors s WHERE s.SectorCode = SectorCode;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_GeographicalSectorsInsert(IN Mode VARCHAR(50), IN SectorCode VARCHAR(50), IN Label VARCHAR(255),
  IN IMS VARCHAR(50), IN ETMS VARCHAR(50), IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME,
  IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_GeographicalSectors (SectorCode, Label, IMS, ETMS, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (SectorCode, Label, IMS, ETMS, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

CREATE OR REPLACE PROCEDURE BELVONIA_GeographicalSectorsUpdate(IN Mode VARCHAR(50), IN SectorCode VARCHAR(50), IN Label VARCHAR(255),
  IN IMS VARCHAR(50), IN ETMS VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  UPDATE BELVONIA_GeographicalSectors s SET s.Label = Label, s.IMS = IMS, s.ETMS = ETMS,
    s.ModifiedDate = ModifiedDate, s.ModifiedBy = ModifiedBy, s.LastUpdate = LastUpdate
  WHERE s.SectorCode = SectorCode;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_GeographicalSectorsDelete(IN Mode VARCHAR(50), IN SectorCode VARCHAR(50), IN IMS VARCHAR(50), IN ETMS VARCHAR(50))
BEGIN
  DELETE s FROM BELVONIA_GeographicalSectors s WHERE s.SectorCode = SectorCode;
END //

-- ---------------------------------------------------------------- medical structures
CREATE OR REPLACE PROCEDURE BELVONIA_MedicalStructsList(IN Mode VARCHAR(50), IN structTypeCode VARCHAR(50))
BEGIN
  SELECT m.StructCode, m.CorporateName, m.StructTypeCode, m.ConfidentialInformation, m.Phone, m.Comment,
         IFNULL(m.CreatedDate, NOW()) AS CreatedDate, m.CreatedBy, IFNULL(m.ModifiedDate, NOW()) AS ModifiedDate, m.ModifiedBy,
         IFNULL(m.LastUpdate, NOW()) AS LastUpdate
  FROM BELVONIA_MedicalStructs m
  WHERE Mode = 'All'
     OR (Mode = 'HaveGeographicalSectorCodeByType' AND m.StructTypeCode = structTypeCode
         AND EXISTS (SELECT 1 FROM Privetec_Addresses a WHERE a.FieldName = 'MEDICALSTRUCT' AND a.FieldCode = m.StructCode
                     AND IFNULL(a.GeographicalSectorCode, '') <> ''))
     OR (Mode = 'StuctIsProjectActor' AND EXISTS (SELECT 1 FROM BELVONIA_ProjectActors pa WHERE pa.Actor = m.StructCode))
     OR (Mode = 'StuctHaveEvents' AND EXISTS (SELECT 1 FROM BELVONIA_Events e WHERE e.ConcerningKey = m.StructCode))
  ORDER BY m.CorporateName;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_MedicalStructsGet(IN Mode VARCHAR(50), IN StructCode VARCHAR(50))
BEGIN
  SELECT m.StructCode, m.CorporateName, m.StructTypeCode, m.ConfidentialInformation, m.Phone, m.Comment,
         IFNULL(m.CreatedDate, NOW()) AS CreatedDate, m.CreatedBy, IFNULL(m.ModifiedDate, NOW()) AS ModifiedDate, m.ModifiedBy,
         IFNULL(m.LastUpdate, NOW()) AS LastUpdate
  FROM BELVONIA_MedicalStructs m WHERE m.StructCode = StructCode;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_MedicalStructsInsert(IN StructCode VARCHAR(50), IN CorporateName VARCHAR(255), IN structTypeCode VARCHAR(50),
  IN ConfidentialInformation VARCHAR(1000), IN Phone VARCHAR(50), IN Comment VARCHAR(1000), IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50),
  IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_MedicalStructs (StructCode, CorporateName, StructTypeCode, ConfidentialInformation, Phone, Comment,
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (StructCode, CorporateName, structTypeCode, ConfidentialInformation, Phone, Comment, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

CREATE OR REPLACE PROCEDURE BELVONIA_MedicalStructsUpdate(IN Mode VARCHAR(50), IN StructCode VARCHAR(50), IN CorporateName VARCHAR(255),
  IN structTypeCode VARCHAR(50), IN ConfidentialInformation VARCHAR(1000), IN Phone VARCHAR(50), IN Comment VARCHAR(1000),
  IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  UPDATE BELVONIA_MedicalStructs m SET m.CorporateName = CorporateName, m.StructTypeCode = structTypeCode,
    m.ConfidentialInformation = ConfidentialInformation, m.Phone = Phone, m.Comment = Comment,
    m.ModifiedDate = ModifiedDate, m.ModifiedBy = ModifiedBy, m.LastUpdate = LastUpdate
  WHERE m.StructCode = StructCode;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_MedicalStructsDelete(IN Mode VARCHAR(50), IN StructCode VARCHAR(50))
BEGIN
  DELETE m FROM BELVONIA_MedicalStructs m WHERE m.StructCode = StructCode;
END //

-- ---------------------------------------------------------------- workplaces of doctors
CREATE OR REPLACE PROCEDURE BELVONIA_WorkPlacesList(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN StructTypeCode VARCHAR(50),
  IN FieldName VARCHAR(50), IN FieldCode VARCHAR(50), IN AdrCode VARCHAR(50))
BEGIN
  SELECT w.InterveningKey, w.StructTypeCode, w.Phone, w.FieldName, w.FieldCode, w.AdrCode,
         w.CreatedDate, w.CreatedBy, w.ModifiedDate, w.ModifiedBy, w.LastUpdate
  FROM BELVONIA_WorkPlaces w
  WHERE Mode = 'All'
     OR (Mode = 'InterveningKey' AND w.InterveningKey = InterveningKey)
     OR (Mode = 'DistinctDoctor' AND w.AdrCode = (SELECT MIN(x.AdrCode) FROM BELVONIA_WorkPlaces x WHERE x.InterveningKey = w.InterveningKey))
     OR (Mode = 'StructOfProject' AND w.InterveningKey IN (SELECT a.Actor FROM BELVONIA_ProjectActors a WHERE a.ProjectCode = InterveningKey AND a.Role = '2'))
     OR (Mode = 'ChoicedSector' AND w.InterveningKey = InterveningKey)
  ORDER BY w.InterveningKey, w.FieldCode;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_WorkPlacesGet(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN FieldName VARCHAR(50),
  IN FieldCode VARCHAR(50), IN AdrCode VARCHAR(50))
BEGIN
  SELECT w.InterveningKey, w.StructTypeCode, w.Phone, w.FieldName, w.FieldCode, w.AdrCode,
         w.CreatedDate, w.CreatedBy, w.ModifiedDate, w.ModifiedBy, w.LastUpdate
  FROM BELVONIA_WorkPlaces w
  WHERE (Mode = 'AdrCode' AND w.AdrCode = AdrCode AND (IFNULL(InterveningKey, '') = '' OR w.InterveningKey = InterveningKey))
     OR (Mode = 'FieldCode' AND w.FieldCode = FieldCode AND (IFNULL(InterveningKey, '') = '' OR w.InterveningKey = InterveningKey));
END //

CREATE OR REPLACE PROCEDURE BELVONIA_WorkPlacesInsert(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN StructTypeCode VARCHAR(50),
  IN Phone VARCHAR(50), IN FieldName VARCHAR(50), IN FieldCode VARCHAR(50), IN AdrCode VARCHAR(50), IN CreatedDate DATETIME,
  IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_WorkPlaces (InterveningKey, StructTypeCode, Phone, FieldName, FieldCode, AdrCode, CreatedDate, CreatedBy,
    ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (InterveningKey, StructTypeCode, Phone, FieldName, FieldCode, AdrCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

CREATE OR REPLACE PROCEDURE BELVONIA_WorkPlacesDelete(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN FieldName VARCHAR(50),
  IN FieldCode VARCHAR(50), IN AdrCode VARCHAR(50))
BEGIN
  DELETE w FROM BELVONIA_WorkPlaces w
  WHERE (Mode = 'AdrCode' AND w.AdrCode = AdrCode AND w.InterveningKey = InterveningKey)
     OR (Mode = 'InterveningKey' AND w.InterveningKey = InterveningKey);
END //

-- ---------------------------------------------------------------- actions (action plan of a project)
CREATE OR REPLACE PROCEDURE BELVONIA_ActionsList(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN TimingFrequencyCode VARCHAR(50))
BEGIN
  IF Mode = 'TimingModeCode' THEN
    SELECT r.Code, r.LabelFr, r.LabelEn FROM Privetec_References r WHERE r.KeyWord = TimingFrequencyCode ORDER BY r.Code;
  ELSE
    SELECT a.GenerationTypeCode, a.ActionCode, a.ProjectCode, a.ActionLabel, a.Comment, a.SequenceAction, a.FormCode, a.TimingModeCode,
           a.TimingDeadLineCode, a.RoleSourceCode, a.RoleDestinationCode, a.TimingFrequencyCode, a.ActivityFlagCode, a.EchantillonFlagCode,
           a.CreatedDate, a.CreatedBy, a.ModifiedDate, a.ModifiedBy, a.LastUpdate
    FROM BELVONIA_Actions a
    WHERE a.ProjectCode = ProjectCode AND (Mode = 'ProjectCode' OR (Mode = 'FormAction' AND IFNULL(a.ActivityFlagCode, '1') = '1'))
    ORDER BY a.SequenceAction;
  END IF;
END //

-- ActionCode / FormCode: that action; MaxAction, MaxFormCode: the project's action holding the highest of these;
-- MaxSequence: the sequence the project's next action takes (highest + 1, 1 for the first one).
CREATE OR REPLACE PROCEDURE BELVONIA_ActionsGet(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50), IN ActionCode VARCHAR(50))
BEGIN
  IF Mode = 'MaxSequence' THEN
    SELECT NULL AS GenerationTypeCode, NULL AS ActionCode, ProjectCode AS ProjectCode, NULL AS ActionLabel, NULL AS Comment,
           (SELECT IFNULL(MAX(x.SequenceAction), 0) + 1 FROM BELVONIA_Actions x WHERE x.ProjectCode = ProjectCode) AS SequenceAction,
           NULL AS FormCode, NULL AS TimingFrequencyCode, NULL AS ActivityFlagCode, NULL AS EchantillonFlagCode, NULL AS TimingModeCode,
           NULL AS TimingDeadLineCode, NULL AS RoleSourceCode, NULL AS RoleDestinationCode,
           NULL AS CreatedDate, NULL AS ModifiedDate, NULL AS LastUpdate, NULL AS CreatedBy, NULL AS ModifiedBy;
  ELSE
  SELECT a.GenerationTypeCode, a.ActionCode, a.ProjectCode, a.ActionLabel, a.Comment, a.SequenceAction, a.FormCode, a.TimingFrequencyCode,
         a.ActivityFlagCode, a.EchantillonFlagCode, a.TimingModeCode, a.TimingDeadLineCode, a.RoleSourceCode, a.RoleDestinationCode,
         a.CreatedDate, a.ModifiedDate, a.LastUpdate, a.CreatedBy, a.ModifiedBy
  FROM BELVONIA_Actions a
  WHERE a.ProjectCode = ProjectCode
    AND ((Mode = 'ActionCode' AND a.ActionCode = ActionCode) OR (Mode = 'FormCode' AND a.FormCode = ActionCode)
      OR Mode IN ('MaxSequence', 'MaxAction', 'MaxFormCode'))
  ORDER BY CASE Mode WHEN 'MaxSequence' THEN a.SequenceAction ELSE 0 END DESC,
           CASE Mode WHEN 'MaxAction' THEN a.ActionCode WHEN 'MaxFormCode' THEN a.FormCode ELSE '' END DESC
  LIMIT 1;
  END IF;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_ActionsCount(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN ActionCode VARCHAR(50), IN ActionLabel VARCHAR(255))
BEGIN
  SELECT COUNT(*) AS `Count` FROM BELVONIA_Actions a
  WHERE a.ProjectCode = ProjectCode AND (Mode = 'ProjectCode' OR (Mode = 'ActionLabel' AND a.ActionLabel = ActionLabel));
END //

CREATE OR REPLACE PROCEDURE BELVONIA_ActionsInsert(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN ActionCode VARCHAR(50), IN ActionLabel VARCHAR(255), IN SequenceAction INT, IN Comment VARCHAR(1000), IN FormCode VARCHAR(50),
  IN TimingModeCode VARCHAR(50), IN TimingDeadLineCode INT, IN RoleSourceCode VARCHAR(50), IN RoleDestinationCode VARCHAR(50),
  IN GenerationTypeCode VARCHAR(50), IN TimingFrequencyCode VARCHAR(50), IN ActivityFlagCode VARCHAR(50), IN EchantillonFlagCode VARCHAR(50),
  IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_Actions (ProjectCode, ActionCode, ActionLabel, SequenceAction, Comment, FormCode, TimingModeCode, TimingDeadLineCode,
    RoleSourceCode, RoleDestinationCode, GenerationTypeCode, TimingFrequencyCode, ActivityFlagCode, EchantillonFlagCode,
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (ProjectCode, ActionCode, ActionLabel, IFNULL(SequenceAction, 0), Comment, FormCode, TimingModeCode, IFNULL(TimingDeadLineCode, 0),
    RoleSourceCode, RoleDestinationCode, GenerationTypeCode, TimingFrequencyCode, ActivityFlagCode, EchantillonFlagCode,
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

-- Update: every field; FormAction: the form code only.
CREATE OR REPLACE PROCEDURE BELVONIA_ActionsUpdate(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN ActionCode VARCHAR(50), IN ActionLabel VARCHAR(255), IN SequenceAction INT, IN Comment VARCHAR(1000), IN FormCode VARCHAR(50),
  IN TimingModeCode VARCHAR(50), IN TimingDeadLineCode INT, IN RoleSourceCode VARCHAR(50), IN RoleDestinationCode VARCHAR(50),
  IN GenerationTypeCode VARCHAR(50), IN TimingFrequencyCode VARCHAR(50), IN ActivityFlagCode VARCHAR(50), IN EchantillonFlagCode VARCHAR(50),
  IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  IF Mode = 'FormAction' THEN
    UPDATE BELVONIA_Actions a SET a.FormCode = FormCode, a.ModifiedDate = ModifiedDate, a.ModifiedBy = ModifiedBy, a.LastUpdate = LastUpdate
    WHERE a.ProjectCode = ProjectCode AND a.ActionCode = ActionCode;
  ELSE
    UPDATE BELVONIA_Actions a SET a.ActionLabel = ActionLabel, a.SequenceAction = IFNULL(SequenceAction, 0), a.Comment = Comment,
      a.FormCode = FormCode, a.TimingModeCode = TimingModeCode, a.TimingDeadLineCode = IFNULL(TimingDeadLineCode, 0),
      a.RoleSourceCode = RoleSourceCode, a.RoleDestinationCode = RoleDestinationCode, a.GenerationTypeCode = GenerationTypeCode,
      a.TimingFrequencyCode = TimingFrequencyCode, a.ActivityFlagCode = ActivityFlagCode, a.EchantillonFlagCode = EchantillonFlagCode,
      a.ModifiedDate = ModifiedDate, a.ModifiedBy = ModifiedBy, a.LastUpdate = LastUpdate
    WHERE a.ProjectCode = ProjectCode AND a.ActionCode = ActionCode;
  END IF;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_ActionsDelete(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50), IN ActionCode VARCHAR(50))
BEGIN
  DELETE a FROM BELVONIA_Actions a WHERE a.ProjectCode = ProjectCode AND a.ActionCode = ActionCode;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_FollowUpUpdateEchantillon(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50), IN ActionCode VARCHAR(50),
  IN EchantillonFlagCode VARCHAR(50), IN ModifiedBy VARCHAR(50))
BEGIN
  UPDATE BELVONIA_FollowUps f SET f.EchantillonFlagCode = EchantillonFlagCode, f.ModifiedBy = ModifiedBy, f.ModifiedDate = NOW(), f.LastUpdate = NOW()
  WHERE f.ProjectCode = ProjectCode AND f.ActionCode = ActionCode;
END //

-- ---------------------------------------------------------------- follow-ups and form headers (shared with the call centre)
-- ActionCode: the action's follow-ups; DeleteInactifFollowUp: those not yet done (no status or status 0);
-- AllActionForPatientCode: every follow-up of a patient.
CREATE PROCEDURE IF NOT EXISTS BELVONIA_FollowUpsDelete(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN ActionCode VARCHAR(50), IN PatientCode VARCHAR(50), IN FollowupTypeCode VARCHAR(50))
BEGIN
  DELETE f FROM BELVONIA_FollowUps f
  WHERE f.ProjectCode = ProjectCode
    AND ((Mode = 'ActionCode' AND f.ActionCode = ActionCode)
      OR (Mode = 'DeleteInactifFollowUp' AND f.ActionCode = ActionCode AND IFNULL(f.FollowupStatusCode, '0') = '0')
      OR (Mode = 'AllActionForPatientCode' AND f.PatientCode = PatientCode));
END //

-- One follow-up per (action, patient) of the project, for the active actions, created when missing:
-- OneActionForAllPateint: one action, every patient; AllActionForOnePatient/AllActionForOnePateint: every action, one patient.
CREATE PROCEDURE IF NOT EXISTS BELVONIA_FollowUpsManagment(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN ActionCode VARCHAR(50), IN PatientCode VARCHAR(50))
BEGIN
  IF Mode IN ('OneActionForAllPateint', 'AllActionForOnePatient', 'AllActionForOnePateint') THEN
    INSERT INTO BELVONIA_FollowUps (ProjectCode, FollowupLabel, ActionCode, SourceRoleCode, DestinationRoleCode, PatientCode,
      PatientInformation, FollowupDate, InitialFollowupDate, FollowupDeadLine, FollowupTypeCode, FollowupStatusCode, FormCode,
      RetardNumber, AssociateTreatmentCode, EchantillonFlagCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
    SELECT a.ProjectCode, a.ActionLabel, a.ActionCode, a.RoleSourceCode, a.RoleDestinationCode, p.PatientCode,
      CONCAT_WS(' ', p.Name, p.FirstName), DATE_ADD(CURDATE(), INTERVAL a.TimingDeadLineCode DAY), DATE_ADD(CURDATE(), INTERVAL a.TimingDeadLineCode DAY),
      DATE_ADD(CURDATE(), INTERVAL a.TimingDeadLineCode DAY), '00', '0', a.FormCode, 0, '', a.EchantillonFlagCode,
      NOW(), 'admin', NOW(), 'admin', NOW()
    FROM BELVONIA_Actions a JOIN BELVONIA_Patients p ON p.ProjectCode = a.ProjectCode
    WHERE a.ProjectCode = ProjectCode AND IFNULL(a.ActivityFlagCode, '1') = '1'
      AND ((Mode = 'OneActionForAllPateint' AND a.ActionCode = ActionCode) OR (Mode <> 'OneActionForAllPateint' AND p.PatientCode = PatientCode))
      AND NOT EXISTS (SELECT 1 FROM BELVONIA_FollowUps f WHERE f.ProjectCode = a.ProjectCode AND f.ActionCode = a.ActionCode
                      AND f.PatientCode = p.PatientCode AND f.FollowupTypeCode = '00' AND f.AssociateTreatmentCode = '');
  END IF;
END //

CREATE PROCEDURE IF NOT EXISTS BELVONIA_FormHeadersInsert(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN FormCode VARCHAR(50), IN FormLabel VARCHAR(255), IN ReducedLabel VARCHAR(100), IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50),
  IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_FormHeaders (ProjectCode, FormCode, FormLabel, ReducedLabel, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (ProjectCode, FormCode, FormLabel, ReducedLabel, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

-- FormCode: that form (with its areas and details); ClearForm: its areas and details only.
CREATE PROCEDURE IF NOT EXISTS BELVONIA_FormHeadersDelete(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50), IN FormCode VARCHAR(50))
BEGIN
  DELETE d FROM BELVONIA_FormDetails d WHERE d.ProjectCode = ProjectCode AND d.FormCode = FormCode;
  DELETE r FROM BELVONIA_FormAreas r WHERE r.ProjectCode = ProjectCode AND r.FormCode = FormCode;
  IF Mode = 'FormCode' THEN
    DELETE h FROM BELVONIA_FormHeaders h WHERE h.ProjectCode = ProjectCode AND h.FormCode = FormCode;
  END IF;
END //

DELIMITER ;

-- ---------------------------------------------------------------- reference lists the screens pick from
-- A few values of the referenciels these screens fill their lists with (molecules, laboratories,
-- therapeutic classes, structure types); more are added through the screens' "new" panels.
INSERT IGNORE INTO Privetec_Referenciels (KeyWord, Code, Label, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) VALUES
  ('MOLECULE', 'MOL01', 'Paracétamol', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('MOLECULE', 'MOL02', 'Codéine', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('MOLECULE', 'MOL03', 'Ibuprofène', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('LABORATORY', 'LAB01', 'Laboratoire A', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('LABORATORY', 'LAB02', 'Laboratoire B', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('THERAPEUTICCLASS1', 'TC101', 'Analgésiques', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('THERAPEUTICCLASS1', 'TC102', 'Anti-inflammatoires', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('THERAPEUTICCLASS2', 'TC201', 'Antalgiques de palier 1', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('THERAPEUTICCLASS2', 'TC202', 'Antalgiques de palier 2', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('THERAPEUTICCLASS2', 'TC203', 'AINS', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('STRUCTTYPE', 'ST01', 'Hôpital', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('STRUCTTYPE', 'ST02', 'Clinique', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('STRUCTTYPE', 'ST03', 'Cabinet', NOW(), 'admin', NOW(), 'admin', NOW());

-- Timing modes of the action plan: references whose keyword is the project's timing frequency
-- (FREQUENCYTIMING 1 days, 2 weeks, 3 months), read by ActionsList("TimingModeCode") and
-- ReferencesGetLabel(mode, frequency). Ordered codes: an action may be deleted only when no later
-- mode follows it.
INSERT IGNORE INTO Privetec_References (KeyWord, Code, LabelFr, LabelEn, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) VALUES
  ('1', '1', 'Début', 'Start', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('1', '2', 'Suivi', 'Follow-up', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('1', '3', 'Fin', 'End', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('2', '1', 'Début', 'Start', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('2', '2', 'Suivi', 'Follow-up', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('2', '3', 'Fin', 'End', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('3', '1', 'Début', 'Start', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('3', '2', 'Suivi', 'Follow-up', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('3', '3', 'Fin', 'End', NOW(), 'admin', NOW(), 'admin', NOW());
