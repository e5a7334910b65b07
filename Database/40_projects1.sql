-- Procedures of the Projects module, part 1: projects, filing (archive), project
-- actors, project helpers, user replacements (heritage of access). Written from what the
-- providers (004_PrivetecProviders/src/SqlProjectProvider*.cs) pass and what the BLL reads.
-- Procedures of other areas that these jobs reach are created only if not there yet
-- (CREATE PROCEDURE IF NOT EXISTS), so that the owning area's file decides them.
DELIMITER //

-- Project columns as the BLL reads them (ProjectManager.ProjectsList/ProjectsGet/ArchiveList).
-- AllHaveQuotas (the quotas page): projects that give samples, i.e. whose proportioning type is
-- not 3 (replicated: no quantities, no quotas).
CREATE OR REPLACE PROCEDURE BELVONIA_ProjectsList(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN ProjectCode VARCHAR(50), IN ProductCode VARCHAR(50), IN ProfileCode VARCHAR(50))
BEGIN
  SELECT p.ProjectCode, p.ProductCode, p.ProjectLabel, p.ProjectManagerCode, p.StatusCode, p.ProportioningType,
         IFNULL(p.GivenQuantity,0) AS GivenQuantity, IFNULL(p.OfferedQuantity,0) AS OfferedQuantity, p.Logo, p.LaunchDate,
         p.MailAPHDeputy, p.ProportioningUnit, p.FormatProduct, IFNULL(p.UnitCapacity,0) AS UnitCapacity,
         p.TimingFrequencyCode, p.CreatedDate, p.CreatedBy, p.ModifiedDate, p.ModifiedBy, p.LastUpdate
  FROM BELVONIA_Projects p
  WHERE IFNULL(p.ArchivedFlag,0) = 0
    AND (Mode IN ('All','ALL')
      OR (Mode = 'Closed' AND p.StatusCode = '0')
      OR (Mode = 'AllHaveQuotas' AND p.ProportioningType <> '3')
      OR (Mode = 'Authorization' AND EXISTS (SELECT 1 FROM BELVONIA_ProjectAuthorizations a JOIN BELVONIA_Users u ON u.UserName = a.UserName
                                              WHERE a.ProjectCode = p.ProjectCode AND u.InterveningKey = InterveningKey)))
  ORDER BY p.ProjectCode;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_ProjectsGet(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN ProjectCode VARCHAR(50), IN ProductCode VARCHAR(50))
BEGIN
  SELECT p.ProjectCode, p.ProductCode, p.ProjectLabel, p.ProjectManagerCode, p.StatusCode, p.MailAPHDeputy, p.ProportioningType,
         IFNULL(p.GivenQuantity,0) AS GivenQuantity, IFNULL(p.OfferedQuantity,0) AS OfferedQuantity, p.Logo, p.LaunchDate,
         p.ProportioningUnit, p.FormatProduct, IFNULL(p.UnitCapacity,0) AS UnitCapacity, p.TimingFrequencyCode,
         p.CreatedDate, p.CreatedBy, p.ModifiedDate, p.ModifiedBy, p.LastUpdate
  FROM BELVONIA_Projects p
  WHERE p.ProjectCode = ProjectCode AND IFNULL(p.ArchivedFlag,0) = 0;
END //

-- ProjectCode: projects in use with that code; ProjectCodeArchived: archived ones.
CREATE OR REPLACE PROCEDURE BELVONIA_ProjectsCount(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN ProjectCode VARCHAR(50), IN ProductCode VARCHAR(50))
BEGIN
  SELECT COUNT(*) AS `Count` FROM BELVONIA_Projects p
  WHERE p.ProjectCode = ProjectCode
    AND IFNULL(p.ArchivedFlag,0) = CASE WHEN Mode = 'ProjectCodeArchived' THEN 1 ELSE 0 END;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_ProjectsInsert(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN ProjectCode VARCHAR(50), IN ProductCode VARCHAR(50), IN ProjectLabel VARCHAR(255), IN ProjectManagerCode VARCHAR(50),
  IN StatusCode VARCHAR(50), IN ProportioningType VARCHAR(50), IN GivenQuantity INT, IN OfferedQuantity INT, IN Logo LONGBLOB,
  IN LaunchDate DATETIME, IN ProportioningUnit VARCHAR(50), IN FormatProduct VARCHAR(50), IN UnitCapacity INT,
  IN TimingFrequencyCode VARCHAR(50), IN MailAPHDeputy VARCHAR(255), IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50),
  IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_Projects (ProjectCode, ProductCode, ProjectLabel, ProjectManagerCode, StatusCode, ProportioningType,
    GivenQuantity, OfferedQuantity, Logo, LaunchDate, ProportioningUnit, FormatProduct, UnitCapacity, TimingFrequencyCode,
    MailAPHDeputy, ArchivedFlag, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (ProjectCode, ProductCode, ProjectLabel, ProjectManagerCode, StatusCode, ProportioningType,
    GivenQuantity, OfferedQuantity, Logo, LaunchDate, ProportioningUnit, FormatProduct, UnitCapacity, TimingFrequencyCode,
    MailAPHDeputy, 0, IFNULL(CreatedDate, NOW()), CreatedBy, IFNULL(ModifiedDate, NOW()), ModifiedBy, NOW());
END //

-- UpdateStatusCode: close ("0") or reopen ("1"); ProjectCode: the edit form (the logo is kept
-- when none is sent).
CREATE OR REPLACE PROCEDURE BELVONIA_ProjectsUpdate(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN ProjectCode VARCHAR(50), IN ProductCode VARCHAR(50), IN ProjectLabel VARCHAR(255), IN ProjectManagerCode VARCHAR(50),
  IN StatusCode VARCHAR(50), IN ProportioningType VARCHAR(50), IN GivenQuantity INT, IN OfferedQuantity INT, IN Logo LONGBLOB,
  IN LaunchDate DATETIME, IN ProportioningUnit VARCHAR(50), IN FormatProduct VARCHAR(50), IN UnitCapacity INT,
  IN TimingFrequencyCode VARCHAR(50), IN MailAPHDeputy VARCHAR(255), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50),
  IN LastUpdate DATETIME)
BEGIN
  IF Mode = 'UpdateStatusCode' THEN
    UPDATE BELVONIA_Projects p SET p.StatusCode = StatusCode, p.ModifiedDate = IFNULL(ModifiedDate, NOW()),
      p.ModifiedBy = ModifiedBy, p.LastUpdate = NOW()
    WHERE p.ProjectCode = ProjectCode;
  ELSE
    UPDATE BELVONIA_Projects p SET p.ProductCode = ProductCode, p.ProjectLabel = ProjectLabel,
      p.ProjectManagerCode = ProjectManagerCode, p.StatusCode = StatusCode, p.ProportioningType = ProportioningType,
      p.GivenQuantity = GivenQuantity, p.OfferedQuantity = OfferedQuantity,
      p.Logo = CASE WHEN Logo IS NULL OR LENGTH(Logo) = 0 THEN p.Logo ELSE Logo END,
      p.LaunchDate = LaunchDate, p.ProportioningUnit = ProportioningUnit, p.FormatProduct = FormatProduct,
      p.UnitCapacity = UnitCapacity, p.TimingFrequencyCode = TimingFrequencyCode, p.MailAPHDeputy = MailAPHDeputy,
      p.ModifiedDate = IFNULL(ModifiedDate, NOW()), p.ModifiedBy = ModifiedBy, p.LastUpdate = NOW()
    WHERE p.ProjectCode = ProjectCode;
  END IF;
END //

-- Product&Project (list delete) and ClearProject (purge of an archived project): the project and
-- the rows that hang on it.
CREATE OR REPLACE PROCEDURE BELVONIA_ProjectsDelete(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN ProjectCode VARCHAR(50), IN ProductCode VARCHAR(50))
BEGIN
  DELETE FROM BELVONIA_ProjectActors WHERE BELVONIA_ProjectActors.ProjectCode = ProjectCode;
  DELETE FROM BELVONIA_ProjectHelpers WHERE BELVONIA_ProjectHelpers.ProjectCode = ProjectCode;
  DELETE FROM BELVONIA_ProjectAuthorizations WHERE BELVONIA_ProjectAuthorizations.ProjectCode = ProjectCode;
  DELETE FROM BELVONIA_Projects WHERE BELVONIA_Projects.ProjectCode = ProjectCode;
END //

-- ArchiveProject / RestorProject move a project in and out of the archive;
-- ProjectArchived lists the archive; ProjectCode reads one archived project.
CREATE OR REPLACE PROCEDURE BELVONIA_Archive(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50))
BEGIN
  IF Mode = 'ArchiveProject' THEN
    UPDATE BELVONIA_Projects p SET p.ArchivedFlag = 1, p.LastUpdate = NOW() WHERE p.ProjectCode = ProjectCode;
  ELSEIF Mode = 'RestorProject' THEN
    UPDATE BELVONIA_Projects p SET p.ArchivedFlag = 0, p.LastUpdate = NOW() WHERE p.ProjectCode = ProjectCode;
  ELSE
    SELECT p.ProjectCode, p.ProductCode, p.ProjectLabel, p.ProjectManagerCode, p.StatusCode, p.MailAPHDeputy, p.ProportioningType,
           IFNULL(p.GivenQuantity,0) AS GivenQuantity, IFNULL(p.OfferedQuantity,0) AS OfferedQuantity, p.Logo, p.LaunchDate,
           p.ProportioningUnit, p.FormatProduct, IFNULL(p.UnitCapacity,0) AS UnitCapacity, p.TimingFrequencyCode,
           p.CreatedDate, p.CreatedBy, p.ModifiedDate, p.ModifiedBy, p.LastUpdate
    FROM BELVONIA_Projects p
    WHERE IFNULL(p.ArchivedFlag,0) = 1 AND (Mode = 'ProjectArchived' OR p.ProjectCode = ProjectCode)
    ORDER BY p.ProjectCode;
  END IF;
END //

-- Roles: 1 manager, 3/4 educator/coordinator, others as the screens give them. Actors that are
-- medical structures are the codes of BELVONIA_MedicalStructs. In the Distinct modes @actor is a
-- sector (ProjectInterveningList; '%' or empty: all): the actors with an address or a work place
-- in it.
CREATE OR REPLACE PROCEDURE BELVONIA_ProjectActorsList(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN ProjectCode VARCHAR(50), IN actor VARCHAR(50), IN Role VARCHAR(50))
BEGIN
  IF Mode IN ('DistinctProject','DistinctMedicalStruct','DistinctNotMedicalStruct') THEN
    SELECT a.ProjectCode, a.Actor, MIN(a.Role) AS Role, MIN(a.CreatedDate) AS CreatedDate, MIN(a.CreatedBy) AS CreatedBy,
           MAX(a.ModifiedDate) AS ModifiedDate, MAX(a.ModifiedBy) AS ModifiedBy, MAX(a.LastUpdate) AS LastUpdate
    FROM BELVONIA_ProjectActors a
    WHERE a.ProjectCode = ProjectCode
      AND (Mode = 'DistinctProject'
        OR (Mode = 'DistinctMedicalStruct' AND EXISTS (SELECT 1 FROM BELVONIA_MedicalStructs m WHERE m.StructCode = a.Actor))
        OR (Mode = 'DistinctNotMedicalStruct' AND NOT EXISTS (SELECT 1 FROM BELVONIA_MedicalStructs m WHERE m.StructCode = a.Actor)))
      AND (IFNULL(actor,'') IN ('', '%') OR EXISTS (SELECT 1 FROM Privetec_Addresses ad WHERE ad.GeographicalSectorCode = actor
        AND (ad.FieldCode = a.Actor OR EXISTS (SELECT 1 FROM BELVONIA_WorkPlaces w WHERE w.InterveningKey = a.Actor
          AND w.FieldName = ad.FieldName AND w.FieldCode = ad.FieldCode AND w.AdrCode = ad.AdrCode))))
    GROUP BY a.ProjectCode, a.Actor ORDER BY a.Actor;
  ELSE
    SELECT a.ProjectCode, a.Actor, a.Role, a.CreatedDate, a.CreatedBy, a.ModifiedDate, a.ModifiedBy, a.LastUpdate
    FROM BELVONIA_ProjectActors a
    WHERE a.ProjectCode = ProjectCode
      AND (Mode <> 'Role' OR a.Role = Role)
      AND (IFNULL(actor,'') = '' OR a.Actor = actor)
    ORDER BY a.Role, a.Actor;
  END IF;
END //

-- Insert: one actor; AllStructForDoctor: the structures where the doctor works join the project
-- (role 6, medical structure).
CREATE OR REPLACE PROCEDURE BELVONIA_ProjectActorsInsert(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN ProjectCode VARCHAR(50), IN actor VARCHAR(50), IN Role VARCHAR(50), IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50),
  IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  IF Mode = 'AllStructForDoctor' THEN
    INSERT INTO BELVONIA_ProjectActors (ProjectCode, Actor, Role, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
    SELECT DISTINCT ProjectCode, w.FieldCode, '6', NOW(), CreatedBy, NOW(), ModifiedBy, NOW()
    FROM BELVONIA_WorkPlaces w
    WHERE w.InterveningKey = actor AND w.FieldName = 'MEDICALSTRUCT'
      AND NOT EXISTS (SELECT 1 FROM BELVONIA_ProjectActors a WHERE a.ProjectCode = ProjectCode AND a.Actor = w.FieldCode);
  ELSEIF NOT EXISTS (SELECT 1 FROM BELVONIA_ProjectActors a WHERE a.ProjectCode = ProjectCode AND a.Actor = actor AND a.Role = Role) THEN
    INSERT INTO BELVONIA_ProjectActors (ProjectCode, Actor, Role, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
    VALUES (ProjectCode, actor, Role, IFNULL(CreatedDate, NOW()), CreatedBy, IFNULL(ModifiedDate, NOW()), ModifiedBy, NOW());
  END IF;
END //

-- Actor: one actor in one role; Doctor: the doctor whatever its role; Role: every actor of a role.
CREATE OR REPLACE PROCEDURE BELVONIA_ProjectActorsDelete(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN ProjectCode VARCHAR(50), IN actor VARCHAR(50), IN Role VARCHAR(50))
BEGIN
  DELETE FROM BELVONIA_ProjectActors
  WHERE BELVONIA_ProjectActors.ProjectCode = ProjectCode
    AND ((Mode = 'Role' AND BELVONIA_ProjectActors.Role = Role)
      OR (Mode = 'Doctor' AND BELVONIA_ProjectActors.Actor = actor)
      OR (Mode = 'Actor' AND BELVONIA_ProjectActors.Actor = actor AND (IFNULL(Role,'') = '' OR BELVONIA_ProjectActors.Role = Role)));
END //

CREATE OR REPLACE PROCEDURE BELVONIA_ProjectHelpersList(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN InterveningKey VARCHAR(50), IN HelperKey VARCHAR(50))
BEGIN
  SELECT h.ProjectCode, h.InterveningKey, h.HelperKey, h.CreatedDate, h.CreatedBy, h.ModifiedDate, h.ModifiedBy, h.LastUpdate
  FROM BELVONIA_ProjectHelpers h
  WHERE h.ProjectCode = ProjectCode AND h.InterveningKey = InterveningKey
  ORDER BY h.HelperKey;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_ProjectHelpersInsert(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN InterveningKey VARCHAR(50), IN HelperKey VARCHAR(50), IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50),
  IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  IF NOT EXISTS (SELECT 1 FROM BELVONIA_ProjectHelpers h WHERE h.ProjectCode = ProjectCode AND h.InterveningKey = InterveningKey AND h.HelperKey = HelperKey) THEN
    INSERT INTO BELVONIA_ProjectHelpers (ProjectCode, InterveningKey, HelperKey, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
    VALUES (ProjectCode, InterveningKey, HelperKey, IFNULL(CreatedDate, NOW()), CreatedBy, IFNULL(ModifiedDate, NOW()), ModifiedBy, NOW());
  END IF;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_ProjectHelpersDelete(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN InterveningKey VARCHAR(50), IN HelperKey VARCHAR(50))
BEGIN
  DELETE FROM BELVONIA_ProjectHelpers
  WHERE BELVONIA_ProjectHelpers.ProjectCode = ProjectCode AND BELVONIA_ProjectHelpers.InterveningKey = InterveningKey
    AND BELVONIA_ProjectHelpers.HelperKey = HelperKey;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_HeritageAccesList(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50))
BEGIN
  SELECT h.InterveningKey, h.AccesKey, h.CreatedDate, h.ModifiedDate, h.LastUpdate, h.CreatedBy, h.ModifiedBy
  FROM BELVONIA_HeritageAcces h ORDER BY h.InterveningKey, h.AccesKey;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_HeritageAccesGet(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN AccesKey VARCHAR(50))
BEGIN
  SELECT h.InterveningKey, h.AccesKey, h.CreatedDate, h.ModifiedDate, h.LastUpdate, h.CreatedBy, h.ModifiedBy
  FROM BELVONIA_HeritageAcces h WHERE h.InterveningKey = InterveningKey AND h.AccesKey = AccesKey;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_HeritageAccesCount(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN AccesKey VARCHAR(50))
BEGIN
  SELECT COUNT(*) AS `Count` FROM BELVONIA_HeritageAcces h WHERE h.InterveningKey = InterveningKey AND h.AccesKey = AccesKey;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_HeritageAccesInsert(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN AccesKey VARCHAR(50),
  IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_HeritageAcces (InterveningKey, AccesKey, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (InterveningKey, AccesKey, IFNULL(CreatedDate, NOW()), CreatedBy, IFNULL(ModifiedDate, NOW()), ModifiedBy, NOW());
END //

CREATE OR REPLACE PROCEDURE BELVONIA_HeritageAccesDelete(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN AccesKey VARCHAR(50))
BEGIN
  DELETE FROM BELVONIA_HeritageAcces
  WHERE BELVONIA_HeritageAcces.InterveningKey = InterveningKey AND BELVONIA_HeritageAcces.AccesKey = AccesKey;
END //

-- Reached from these jobs, owned by other areas (created here only when missing).
CREATE PROCEDURE IF NOT EXISTS BELVONIA_ProductsGet(IN Mode VARCHAR(50), IN ProductCode VARCHAR(50))
BEGIN
  SELECT p.* FROM BELVONIA_Products p WHERE p.ProductCode = ProductCode;
END //

CREATE PROCEDURE IF NOT EXISTS BELVONIA_ProductsList(IN Mode VARCHAR(50))
BEGIN
  SELECT p.* FROM BELVONIA_Products p ORDER BY p.ProductLabel;
END //

CREATE PROCEDURE IF NOT EXISTS BELVONIA_ActionsCount(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN ActionCode VARCHAR(50), IN ActionLabel VARCHAR(255))
BEGIN
  SELECT COUNT(*) AS `Count` FROM BELVONIA_Actions a
  WHERE a.ProjectCode = ProjectCode AND (Mode <> 'ActionLabel' OR a.ActionLabel = ActionLabel);
END //

CREATE PROCEDURE IF NOT EXISTS BELVONIA_FollowUpsCount(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN PatientCode VARCHAR(50), IN BeginDate DATETIME, IN EndDate DATETIME)
BEGIN
  SELECT COUNT(*) AS `Count` FROM BELVONIA_FollowUps f
  WHERE f.ProjectCode = ProjectCode AND (Mode = 'ProjectCode' OR f.PatientCode = PatientCode);
END //
CREATE PROCEDURE IF NOT EXISTS BELVONIA_GeographicalSectorsList(IN Mode VARCHAR(50))
BEGIN
  SELECT g.SectorCode, g.Label, g.IMS, g.ETMS, g.CreatedDate, g.ModifiedDate, g.LastUpdate, g.CreatedBy, g.ModifiedBy
  FROM BELVONIA_GeographicalSectors g ORDER BY g.Label;
END //

CREATE PROCEDURE IF NOT EXISTS BELVONIA_GeographicalSectorsGet(IN Mode VARCHAR(50), IN SectorCode VARCHAR(50), IN IMS VARCHAR(50), IN ETMS VARCHAR(50))
BEGIN
  SELECT g.SectorCode, g.Label, g.IMS, g.ETMS, g.CreatedDate, g.ModifiedDate, g.LastUpdate, g.CreatedBy, g.ModifiedBy
  FROM BELVONIA_GeographicalSectors g WHERE g.SectorCode = SectorCode;
END //
DELIMITER ;

-- Reference lists the project screens fill their drop-downs and labels from.
INSERT IGNORE INTO Privetec_References (KeyWord, Code, LabelFr, LabelEn, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) VALUES
  ('STATUSPRJ', '0', 'Clôturé', 'Closed', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('STATUSPRJ', '1', 'Ouvert', 'Open', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('PROPORTIONINGTYPE', '1', 'Offert', 'Offered', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('PROPORTIONINGTYPE', '2', 'Donné', 'Given', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('PROPORTIONINGTYPE', '3', 'Répliqué', 'Replicated', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('FREQUENCYTIMING', '1', 'Jours', 'Days', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('FREQUENCYTIMING', '2', 'Semaines', 'Weeks', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('FREQUENCYTIMING', '3', 'Mois', 'Months', NOW(), 'admin', NOW(), 'admin', NOW());

-- Data-visibility panel (DataVisibility.ascx): read-only lists of the selected project's data.
-- ReferencementFlag "1" keeps what is referenced on the project (its actors); Top caps the rows.
DELIMITER //
-- Project: the project's actors in the role the menu asks (2 doctor, 3 educator, 4 coordinator).
CREATE OR REPLACE PROCEDURE BELVONIA_VisibilityIntervenings(IN Mode VARCHAR(50), IN ReferencementFlag VARCHAR(50),
  IN UserKey VARCHAR(50), IN Top INT, IN ProjectCode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN InterveningRole VARCHAR(50), IN SectorCode VARCHAR(50), IN StructCode VARCHAR(50))
BEGIN
  SELECT i.InterveningKey, i.Name, i.FirstName, i.Comment, i.Phone, i.FunctionCode, i.SpecialityCode,
         i.InterveningTypeCode, i.ConfidentialInformation
  FROM Privetec_Intervening i
  WHERE IFNULL(ReferencementFlag,'1') <> '1'
     OR EXISTS (SELECT 1 FROM BELVONIA_ProjectActors a WHERE a.ProjectCode = ProjectCode AND a.Actor = i.InterveningKey
                AND (IFNULL(InterveningRole,'') = '' OR a.Role = InterveningRole))
  ORDER BY i.Name, i.FirstName
  LIMIT Top;
END //

-- Project: the medical structures of the project (all of them when not only referenced data);
-- Intervening, Doctor: the work places of the intervener.
CREATE OR REPLACE PROCEDURE BELVONIA_VisibilityWorkPlaces(IN Mode VARCHAR(50), IN ReferencementFlag VARCHAR(50),
  IN UserKey VARCHAR(50), IN Top INT, IN ProjectCode VARCHAR(50), IN StructCode VARCHAR(50),
  IN InterveningKey VARCHAR(50), IN SectorCode VARCHAR(50))
BEGIN
  IF Mode = 'Project' THEN
    SELECT m.StructCode AS FieldCode, m.CorporateName, m.StructTypeCode,
           CONCAT_WS(' ', a.Address, a.PostalCode, a.City) AS AddressComplete, m.Phone, a.GeographicalSectorCode
    FROM BELVONIA_MedicalStructs m
    LEFT JOIN Privetec_Addresses a ON a.FieldName = 'MEDICALSTRUCT' AND a.FieldCode = m.StructCode
    WHERE IFNULL(ReferencementFlag,'1') <> '1'
       OR EXISTS (SELECT 1 FROM BELVONIA_ProjectActors p WHERE p.ProjectCode = ProjectCode AND p.Actor = m.StructCode)
    ORDER BY m.CorporateName
    LIMIT Top;
  ELSE
    SELECT w.FieldCode, m.CorporateName, COALESCE(m.StructTypeCode, w.StructTypeCode) AS StructTypeCode,
           CONCAT_WS(' ', a.Address, a.PostalCode, a.City) AS AddressComplete, COALESCE(w.Phone, m.Phone) AS Phone,
           a.GeographicalSectorCode
    FROM BELVONIA_WorkPlaces w
    LEFT JOIN BELVONIA_MedicalStructs m ON m.StructCode = w.FieldCode
    LEFT JOIN Privetec_Addresses a ON a.FieldName = w.FieldName AND a.FieldCode = w.FieldCode AND a.AdrCode = w.AdrCode
    WHERE w.InterveningKey = InterveningKey
    ORDER BY m.CorporateName
    LIMIT Top;
  END IF;
END //

-- Intervening: the sectors of the intervener's addresses and work places (of the project's actors
-- when no intervener is chosen).
CREATE OR REPLACE PROCEDURE BELVONIA_VisibilitySectors(IN Mode VARCHAR(50), IN ReferencementFlag VARCHAR(50),
  IN UserKey VARCHAR(50), IN Top INT, IN ProjectCode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN InterveningRole VARCHAR(50), IN SectorCode VARCHAR(50))
BEGIN
  SELECT g.SectorCode, g.Label, g.IMS, g.ETMS
  FROM BELVONIA_GeographicalSectors g
  WHERE IFNULL(ReferencementFlag,'1') <> '1'
     OR EXISTS (SELECT 1 FROM Privetec_Addresses a
                WHERE a.GeographicalSectorCode = g.SectorCode
                  AND ((IFNULL(InterveningKey,'') <> '' AND (a.FieldCode = InterveningKey
                        OR a.FieldCode IN (SELECT w.FieldCode FROM BELVONIA_WorkPlaces w WHERE w.InterveningKey = InterveningKey)))
                    OR (IFNULL(InterveningKey,'') = '' AND a.FieldCode IN
                        (SELECT p.Actor FROM BELVONIA_ProjectActors p WHERE p.ProjectCode = ProjectCode))))
  ORDER BY g.Label
  LIMIT Top;
END //

-- Project: the project's patients; Intervening: those the intervener takes care of (as doctor,
-- educator, coordinator or structure).
CREATE OR REPLACE PROCEDURE BELVONIA_VisibilityPatients(IN Mode VARCHAR(50), IN ReferencementFlag VARCHAR(50),
  IN UserKey VARCHAR(50), IN Top INT, IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50),
  IN StructCode VARCHAR(50), IN InterveningKey VARCHAR(50), IN InterveningRole VARCHAR(50), IN SectorCode VARCHAR(50))
BEGIN
  SELECT p.ProjectCode, p.PatientCode, p.Name, p.FirstName, p.BirthDate, p.FamilySituationCode, p.SexCode,
         p.ActivityFlagCode, p.ConfidentialData, p.InscriptionDate, p.SignFlagCode, p.BreakFlagCode, p.BreakDate,
         p.BreakSubject, p.BeginTreatementDate, p.SecurityFlagCode, p.StopFlagCode, p.StopDate, p.StopCode,
         p.StatusCode, p.DateEndOfProgramm, p.EndOfProgrammFlagCode, p.LastValidateFormCode, p.LastPrescriptionQuantity,
         p.TotalPrescriptionQuantity, p.TotalOfferedQuantity, p.NextOfferedQuantity, p.NeededOfferedQuantity
  FROM BELVONIA_Patients p
  WHERE p.ProjectCode = ProjectCode
    AND (Mode <> 'Intervening' OR EXISTS (SELECT 1 FROM BELVONIA_PatientResponsibilities r
         WHERE r.ProjectCode = p.ProjectCode AND r.PatientCode = p.PatientCode
           AND InterveningKey IN (r.DoctorKey, r.EducatorKey, r.CoordinatorKey, r.StructCode)))
  ORDER BY p.PatientCode
  LIMIT Top;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_VisibilityForms(IN Mode VARCHAR(50), IN ReferencementFlag VARCHAR(50),
  IN UserKey VARCHAR(50), IN Top INT, IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50), IN FormCode VARCHAR(50))
BEGIN
  SELECT f.ProjectCode, f.FormCode, f.FormLabel, f.ReducedLabel
  FROM BELVONIA_FormHeaders f
  WHERE f.ProjectCode = ProjectCode
  ORDER BY f.FormCode
  LIMIT Top;
END //

-- A flag code as the boolean the grids bind (an expression would come back as a number).
CREATE OR REPLACE FUNCTION BELVONIA_IsOne(p VARCHAR(10)) RETURNS BOOLEAN DETERMINISTIC RETURN IFNULL(p, '0') = '1' //

-- Mode is the scope followed by the culture (FR/EN): ActionBelvonia (the action), Project,
-- Intervening (source, first source or destination), Patient. The raw date, form, last update and
-- sample flag are the tab's sort expressions.
CREATE OR REPLACE PROCEDURE BELVONIA_VisibilityFollowUps(IN Mode VARCHAR(50), IN ReferencementFlag VARCHAR(50),
  IN UserKey VARCHAR(50), IN Top INT, IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50),
  IN InterveningKey VARCHAR(50), IN InterveningRole VARCHAR(50), IN ActionCode VARCHAR(50))
BEGIN
  DECLARE Lang VARCHAR(2) DEFAULT RIGHT(Mode, 2);
  DECLARE Scope VARCHAR(50) DEFAULT LEFT(Mode, CHAR_LENGTH(Mode) - 2);
  SELECT f.ProjectCode, f.ActionCode, f.PatientCode, f.FollowupDate, f.FormCode, f.LastUpdate, f.EchantillonFlagCode,
         DATE_FORMAT(f.FollowupDate, IF(Lang = 'FR', '%d/%m/%Y', '%m/%d/%Y')) AS FollowupDateLabel,
         f.FollowupLabel, f.DestinationInformation, f.PatientInformation,
         IF(Lang = 'FR', f.SourceRole_FR, f.SourceRole_EN) AS SourceRole,
         f.FollowupStatusCode, IF(Lang = 'FR', f.FollowupStatus_FR, f.FollowupStatus_EN) AS FollowupStatus,
         DATE_FORMAT(f.LastUpdate, IF(Lang = 'FR', '%d/%m/%Y', '%m/%d/%Y')) AS LastUpdateLabel,
         f.SourceInformation, f.InitialSourceInformation, f.RetardNumber,
         BELVONIA_IsOne(f.EchantillonFlagCode) AS EchantillonFlag,
         IF(IFNULL(f.EchantillonFlagCode,'0') = '1', IF(Lang = 'FR', 'Oui', 'Yes'), IF(Lang = 'FR', 'Non', 'No')) AS EchantillonFlagLabel
  FROM BELVONIA_FollowUps f
  WHERE f.ProjectCode = ProjectCode
    AND (Scope <> 'ActionBelvonia' OR f.ActionCode = ActionCode)
    AND (Scope <> 'Patient' OR f.PatientCode = PatientCode)
    AND (Scope <> 'Intervening' OR InterveningKey IN (f.SourceKey, f.InitialSourceKey, f.DestinationKey))
  ORDER BY f.FollowupDate, f.PatientCode
  LIMIT Top;
END //

-- Intervening: events the intervener called or concerned; Patient and FollowUp: the patient's.
CREATE OR REPLACE PROCEDURE BELVONIA_VisibilityEvents(IN Mode VARCHAR(50), IN ReferencementFlag VARCHAR(50),
  IN UserKey VARCHAR(50), IN Top INT, IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50),
  IN InterveningKey VARCHAR(50), IN InterveningRole VARCHAR(50), IN FollowUpCode VARCHAR(50))
BEGIN
  SELECT e.ProjectCode, e.EventCode, e.EventModeCode, e.CategoryCode, e.Comment, e.DataLink, e.CallingRoleCode,
         e.CallingKey, e.ConcerningRoleCode, e.ConcerningKey, e.EventDate
  FROM BELVONIA_Events e
  WHERE e.ProjectCode = ProjectCode
    AND ((Mode = 'Intervening' AND InterveningKey IN (e.CallingKey, e.ConcerningKey))
      OR (Mode IN ('Patient','FollowUp') AND ((e.CallingRoleCode = '5' AND e.CallingKey = PatientCode)
                                          OR (e.ConcerningRoleCode = '5' AND e.ConcerningKey = PatientCode))))
  ORDER BY e.EventDate DESC
  LIMIT Top;
END //
DELIMITER ;
