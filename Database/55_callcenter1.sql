-- Call centre, part 1: due calls, the visit form, exceptional entry, patients, care team,
-- quotas. MariaDB procedures of these jobs, written from what their callers pass and read.
-- Load: mariadb -uroot belvonia < Database/55_callcenter1.sql
-- Statuses (reference FOLLOWUPSTATUS): follow-up '00' open, '01' closed, '02' cancelled; planned
-- visits carry AssociateTreatmentCode '00' (reference ASSOCIATEDTREAT: none). Form data
-- header: Save writes StatusCode '01', Validate writes '00' (FormDataHeader.FormDataHeaderSave).
-- Roles (reference ROLE): '1' project manager, '2' doctor, '3' educator, '4' coordinator,
-- '5' patient, '6' medical structure. NULL dates are sent as 9999-12-31: the callers parse every
-- date through its text.

DELIMITER //

-- ------------------------------------------------------------ helpers
-- Key of the actor of a role for a patient: the patient's responsibility at the given date (else
-- its last one).
CREATE OR REPLACE FUNCTION BELVONIA_RoleKey(pProjectCode VARCHAR(50), pPatientCode VARCHAR(50), pRoleCode VARCHAR(50), pDate DATETIME)
RETURNS VARCHAR(50) READS SQL DATA
BEGIN
  DECLARE k VARCHAR(50) DEFAULT NULL;
  IF pRoleCode = '5' THEN RETURN pPatientCode; END IF;
  IF pRoleCode = '1' THEN
    SELECT p.ProjectManagerCode INTO k FROM BELVONIA_Projects p WHERE p.ProjectCode = pProjectCode;
    RETURN k;
  END IF;
  SELECT CASE pRoleCode WHEN '2' THEN r.DoctorKey WHEN '3' THEN r.EducatorKey WHEN '4' THEN r.CoordinatorKey
                        WHEN '6' THEN r.StructCode END INTO k
  FROM BELVONIA_PatientResponsibilities r
  WHERE r.ProjectCode = pProjectCode AND r.PatientCode = pPatientCode
  ORDER BY (pDate BETWEEN r.BeginDate AND IFNULL(r.EndDate, '9999-12-31')) DESC, r.BeginDate DESC LIMIT 1;
  RETURN k;
END //

-- Name of an intervening party, a patient or a structure.
CREATE OR REPLACE FUNCTION BELVONIA_ActorName(pProjectCode VARCHAR(50), pRoleCode VARCHAR(50), pKey VARCHAR(50))
RETURNS VARCHAR(255) READS SQL DATA
BEGIN
  DECLARE n VARCHAR(255) DEFAULT NULL;
  IF pKey IS NULL OR pKey = '' THEN RETURN ''; END IF;
  IF pRoleCode = '5' THEN
    SELECT CONCAT_WS(' ', p.Name, p.FirstName) INTO n FROM BELVONIA_Patients p WHERE p.ProjectCode = pProjectCode AND p.PatientCode = pKey;
  ELSEIF pRoleCode = '6' THEN
    SELECT s.CorporateName INTO n FROM BELVONIA_MedicalStructs s WHERE s.StructCode = pKey LIMIT 1;
  ELSE
    SELECT CONCAT_WS(' ', i.Name, i.FirstName) INTO n FROM Privetec_Intervening i WHERE i.InterveningKey = pKey;
  END IF;
  RETURN IFNULL(n, pKey);
END //

CREATE OR REPLACE FUNCTION BELVONIA_RefLabel(pKeyWord VARCHAR(50), pCode VARCHAR(50), pCulture VARCHAR(10))
RETURNS VARCHAR(255) READS SQL DATA
BEGIN
  DECLARE n VARCHAR(255) DEFAULT NULL;
  SELECT IF(pCulture = 'EN', r.LabelEn, r.LabelFr) INTO n FROM Privetec_References r WHERE r.KeyWord = pKeyWord AND r.Code = pCode LIMIT 1;
  RETURN IFNULL(n, '');
END //

-- ------------------------------------------------------------ follow-ups (planned calls)
-- Rows of FollowUps in the shape FollowUpsGet/List return (labels in the culture given by the
-- mode's suffix FR|EN), into the temporary table tmp_Fup, EchantillonFlag as a bool.
CREATE OR REPLACE PROCEDURE BELVONIA_FollowUpsFill(IN Culture VARCHAR(10))
BEGIN
  DROP TEMPORARY TABLE IF EXISTS tmp_FupOut;
  CREATE TEMPORARY TABLE tmp_FupOut AS
  SELECT f.ProjectCode, f.FollowupLabel, f.ActionCode,
    f.SourceRoleCode, IF(Culture = 'EN', f.SourceRole_EN, f.SourceRole_FR) AS SourceRole, f.SourceRole_FR, f.SourceRole_EN,
    IFNULL(f.SourceKey, '') AS SourceKey, IFNULL(f.SourceInformation, '') AS SourceInformation,
    f.InitialSourceRoleCode, IF(Culture = 'EN', f.InitialSourceRole_EN, f.InitialSourceRole_FR) AS InitialSourceRole,
    f.InitialSourceRole_FR, f.InitialSourceRole_EN, IFNULL(f.InitialSourceKey, '') AS InitialSourceKey, IFNULL(f.InitialSourceInformation, '') AS InitialSourceInformation,
    f.DestinationRoleCode, IF(Culture = 'EN', f.DestinationRole_EN, f.DestinationRole_FR) AS DestinationRole, f.DestinationRole_FR, f.DestinationRole_EN,
    IFNULL(f.DestinationKey, '') AS DestinationKey, IFNULL(f.DestinationInformation, '') AS DestinationInformation,
    f.PatientCode, f.PatientInformation, f.GeographicalSectorCode, f.GeographicalSector,
    IFNULL(f.FollowupDate, '9999-12-31') AS FollowupDate, IFNULL(f.InitialFollowupDate, '9999-12-31') AS InitialFollowupDate,
    IFNULL(f.FollowupDeadLine, '9999-12-31') AS FollowupDeadLine,
    f.FollowupTypeCode, IF(Culture = 'EN', f.FollowupType_EN, f.FollowupType_FR) AS FollowupType, f.FollowupType_FR, f.FollowupType_EN,
    f.FollowupStatusCode, IF(Culture = 'EN', f.FollowupStatus_EN, f.FollowupStatus_FR) AS FollowupStatus, f.FollowupStatus_FR, f.FollowupStatus_EN,
    f.FormCode, f.QuestionCode, f.ChoiceCode, f.RetardNumber, f.AssociateTreatmentCode, IFNULL(f.EchantillonFlagCode, '0') AS EchantillonFlagCode,
    IFNULL(f.CreatedDate, NOW()) AS CreatedDate, f.CreatedBy, IFNULL(f.ModifiedDate, NOW()) AS ModifiedDate, f.ModifiedBy,
    IFNULL(f.LastUpdate, NOW()) AS LastUpdate,
    DATE_FORMAT(f.FollowupDate, '%d/%m/%Y') AS FollowupDateLabel, DATE_FORMAT(f.ModifiedDate, '%d/%m/%Y') AS ModifiedDateLabel,
    DATE_FORMAT(f.LastUpdate, '%d/%m/%Y') AS LastUpdateLabel,
    CONCAT(f.ActionCode, '|', f.PatientCode, '|', f.FollowupTypeCode) AS FollowupCode, CAST('False' AS CHAR(5)) AS Flag
  FROM tmp_Fup f;
  ALTER TABLE tmp_FupOut ADD COLUMN EchantillonFlag BOOLEAN NOT NULL DEFAULT FALSE;
  UPDATE tmp_FupOut SET EchantillonFlag = (EchantillonFlagCode = '1');
END //

-- Modes <X><culture>: FormCode (the patient's follow-up of form @ActionCode), FollowupCode
-- (@ActionCode = 'Action|Patient|Type'), PatientCode, FirstVisite (first by date), LastVisite (the
-- last visit done: break and stop dates may not precede it), NextVisite (first open one),
-- PreviousVisite (last closed one); MaxFollowUpDate (no culture): the last date of the patient's
-- open follow-ups (empty when none).
CREATE OR REPLACE PROCEDURE BELVONIA_FollowUpsGet(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN ActionCode VARCHAR(255), IN PatientCode VARCHAR(50), IN FollowupTypeCode VARCHAR(50))
BEGIN
  DECLARE m VARCHAR(50) DEFAULT Mode;
  DECLARE cult VARCHAR(10) DEFAULT '';
  IF Mode = 'MaxFollowUpDate' THEN
    SELECT MAX(f.FollowupDate) AS FollowupDate FROM BELVONIA_FollowUps f
    WHERE f.ProjectCode = ProjectCode AND f.PatientCode = PatientCode AND f.FollowupStatusCode = '00';
  ELSE
    IF RIGHT(Mode, 2) IN ('FR', 'EN') THEN SET m = LEFT(Mode, CHAR_LENGTH(Mode) - 2); SET cult = RIGHT(Mode, 2); END IF;
    DROP TEMPORARY TABLE IF EXISTS tmp_Fup;
    CREATE TEMPORARY TABLE tmp_Fup AS SELECT f.* FROM BELVONIA_FollowUps f WHERE f.ProjectCode = ProjectCode
      AND ((m = 'FormCode' AND f.PatientCode = PatientCode AND f.FormCode = ActionCode AND f.AssociateTreatmentCode = '00')
        OR (m = 'FollowupCode' AND f.ActionCode = SUBSTRING_INDEX(ActionCode, '|', 1)
            AND f.PatientCode = SUBSTRING_INDEX(SUBSTRING_INDEX(ActionCode, '|', 2), '|', -1)
            AND f.FollowupTypeCode = SUBSTRING_INDEX(ActionCode, '|', -1) AND f.AssociateTreatmentCode = '00')
        OR (m IN ('PatientCode', 'FirstVisite') AND f.PatientCode = PatientCode AND f.AssociateTreatmentCode = '00')
        OR (m = 'LastVisite' AND f.PatientCode = PatientCode AND f.FollowupStatusCode = '01' AND f.AssociateTreatmentCode = '00')
        OR (m = 'NextVisite' AND f.PatientCode = PatientCode AND f.FollowupStatusCode = '00' AND f.AssociateTreatmentCode = '00')
        OR (m = 'PreviousVisite' AND f.PatientCode = PatientCode AND f.FollowupStatusCode = '01' AND f.AssociateTreatmentCode = '00'))
      ORDER BY CASE WHEN m IN ('LastVisite', 'PreviousVisite') THEN -DATEDIFF(f.FollowupDate, '2000-01-01') ELSE DATEDIFF(f.FollowupDate, '2000-01-01') END
      LIMIT 1;
    CALL BELVONIA_FollowUpsFill(cult);
    SELECT * FROM tmp_FupOut;
  END IF;
END //

-- Culture modes (suffix FR|EN): FUP (open follow-ups due by @FollowupDate), OPENEDFUP (open),
-- CLOSEDFUP, CANCELEDFUP, SAVEDFUP (open with a saved, not validated, form) - for @SourceKey,
-- @DestinationKey ('%' = all), @PatientCode ('%' = all); ProjectCode (@SourceKey '' or '%' = all, of
-- @FollowupStatusCode and @FollowupTypeCode, '%' = all);
-- FollowuPatient / AllFupPatientCode (the patient's); NextVisiteAfterThis (the patient's open ones
-- after @FollowupDate). DataSet modes: DistinctForm, VisiteSansQuotas, VisiteAvecQuotas (FormCode,
-- FollowupLabel of the patient); SourceKey (the signed-in user's own key), AllSourceKey
-- (SourceKey, SourceInformation); DestinationKey (of @SourceKey). @TopPercent > 0 keeps that share of
-- the rows, earliest first.
CREATE OR REPLACE PROCEDURE BELVONIA_FollowUpsList(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN TopPercent FLOAT,
  IN ProjectCode VARCHAR(50), IN FollowupLabel VARCHAR(255), IN ActionCode VARCHAR(50), IN SourceRoleCode VARCHAR(50),
  IN SourceRole_FR VARCHAR(100), IN SourceRole_EN VARCHAR(100), IN SourceKey VARCHAR(50), IN SourceInformation VARCHAR(255),
  IN DestinationRoleCode VARCHAR(50), IN DestinationRole_FR VARCHAR(100), IN DestinationRole_EN VARCHAR(100), IN DestinationKey VARCHAR(50),
  IN DestinationInformation VARCHAR(255), IN PatientCode VARCHAR(50), IN PatientInformation VARCHAR(255), IN GeographicalSectorCode VARCHAR(50),
  IN GeographicalSector VARCHAR(255), IN FollowupDate DATETIME, IN InitialFollowupDate DATETIME, IN FollowupDeadLine DATETIME,
  IN FollowupTypeCode VARCHAR(50), IN FollowupType_FR VARCHAR(100), IN FollowupType_EN VARCHAR(100), IN FollowupStatusCode VARCHAR(50),
  IN FollowupStatus_FR VARCHAR(100), IN FollowupStatus_EN VARCHAR(100), IN FormCode VARCHAR(50), IN QuestionCode VARCHAR(50),
  IN ChoiceCode VARCHAR(50), IN RetardNumber INT, IN AssociateTreatmentCode VARCHAR(50), IN EchantillonFlagCode VARCHAR(50))
BEGIN
  DECLARE m VARCHAR(50) DEFAULT Mode;
  DECLARE cult VARCHAR(10) DEFAULT '';
  DECLARE pSource VARCHAR(50) DEFAULT IF(IFNULL(SourceKey, '') = '', '%', SourceKey);
  DECLARE pDest VARCHAR(50) DEFAULT IF(IFNULL(DestinationKey, '') = '', '%', DestinationKey);
  DECLARE pPatient VARCHAR(50) DEFAULT IF(IFNULL(PatientCode, '') = '', '%', PatientCode);
  DECLARE dropCount INT DEFAULT 0;
  DECLARE sendMode VARCHAR(10) DEFAULT '';
  IF Mode IN ('DistinctForm', 'VisiteSansQuotas', 'VisiteAvecQuotas') THEN
    SELECT f.FormCode, MIN(f.FollowupLabel) AS FollowupLabel FROM BELVONIA_FollowUps f
    WHERE f.ProjectCode = ProjectCode AND f.PatientCode = PatientCode AND f.AssociateTreatmentCode = '00'
      AND (Mode = 'DistinctForm'
        OR (Mode = 'VisiteSansQuotas' AND NOT EXISTS (SELECT 1 FROM BELVONIA_QuotasPatients q WHERE q.ProjectCode = f.ProjectCode AND q.PatientCode = f.PatientCode AND q.FormCode = f.FormCode))
        OR (Mode = 'VisiteAvecQuotas' AND EXISTS (SELECT 1 FROM BELVONIA_QuotasPatients q WHERE q.ProjectCode = f.ProjectCode AND q.PatientCode = f.PatientCode AND q.FormCode = f.FormCode)))
    GROUP BY f.FormCode ORDER BY MIN(f.FollowupDate);
  ELSEIF Mode IN ('SourceKey', 'AllSourceKey') THEN
    SELECT DISTINCT f.SourceKey, f.SourceInformation FROM BELVONIA_FollowUps f
    WHERE f.ProjectCode = ProjectCode AND IFNULL(f.SourceKey, '') <> '' AND (Mode = 'AllSourceKey' OR f.SourceKey = InterveningKey);
  ELSEIF Mode = 'DestinationKey' THEN
    SELECT DISTINCT f.DestinationKey, f.DestinationInformation FROM BELVONIA_FollowUps f
    WHERE f.ProjectCode = ProjectCode AND IFNULL(f.DestinationKey, '') <> '' AND f.SourceKey LIKE pSource;
  ELSE
    IF RIGHT(Mode, 2) IN ('FR', 'EN') THEN SET m = LEFT(Mode, CHAR_LENGTH(Mode) - 2); SET cult = RIGHT(Mode, 2); END IF;
    -- FollowUpSend: <status>SEND lists the source's follow-ups, <status>RECIVE those of its helpers.
    IF m LIKE '%SEND' THEN SET sendMode = 'SEND'; SET m = LEFT(m, CHAR_LENGTH(m) - 4);
    ELSEIF m LIKE '%RECIVE' THEN SET sendMode = 'RECIVE'; SET m = LEFT(m, CHAR_LENGTH(m) - 6); END IF;
    DROP TEMPORARY TABLE IF EXISTS tmp_Fup;
    CREATE TEMPORARY TABLE tmp_Fup AS SELECT f.* FROM BELVONIA_FollowUps f
    WHERE f.ProjectCode = ProjectCode
      AND ((m IN ('FUP', 'OPENEDFUP', 'CLOSEDFUP', 'CANCELEDFUP', 'SAVEDFUP')
            AND ((sendMode <> 'RECIVE' AND IFNULL(f.SourceKey, '') LIKE pSource) OR (sendMode = 'RECIVE' AND EXISTS (SELECT 1
                  FROM BELVONIA_ProjectHelpers hp WHERE hp.ProjectCode = f.ProjectCode AND hp.InterveningKey = SourceKey AND hp.HelperKey = f.SourceKey)))
            AND IFNULL(f.DestinationKey, '') LIKE pDest AND f.PatientCode LIKE pPatient
            AND ((m = 'FUP' AND f.FollowupStatusCode = '00' AND f.FollowupDate < DATE_ADD(DATE(IFNULL(FollowupDate, NOW())), INTERVAL 1 DAY))
              OR (m = 'OPENEDFUP' AND f.FollowupStatusCode = '00')
              OR (m = 'CLOSEDFUP' AND f.FollowupStatusCode = '01')
              OR (m = 'CANCELEDFUP' AND f.FollowupStatusCode = '02')
              OR (m = 'SAVEDFUP' AND f.FollowupStatusCode = '00' AND EXISTS (SELECT 1 FROM BELVONIA_FormDataHeaders h
                    WHERE h.ProjectCode = f.ProjectCode AND h.PatientCode = f.PatientCode AND h.FormCode = f.FormCode AND h.StatusCode = '01'))))
        OR (m = 'ProjectCode' AND IFNULL(f.SourceKey, '') LIKE pSource AND f.FollowupStatusCode LIKE FollowupStatusCode
            AND f.FollowupTypeCode LIKE FollowupTypeCode)
        OR (m IN ('FollowuPatient', 'AllFupPatientCode') AND f.PatientCode = PatientCode)
        OR (m = 'NextVisiteAfterThis' AND f.PatientCode = PatientCode AND f.FollowupStatusCode = '00' AND f.FollowupDate > FollowupDate))
    ORDER BY f.FollowupDate, f.PatientCode;
    IF IFNULL(TopPercent, 0) > 0 THEN
      SELECT COUNT(*) - CEIL(COUNT(*) * LEAST(TopPercent, 100) / 100) INTO dropCount FROM tmp_Fup;
      DELETE FROM tmp_Fup ORDER BY tmp_Fup.FollowupDate DESC, tmp_Fup.PatientCode DESC LIMIT dropCount;
    END IF;
    CALL BELVONIA_FollowUpsFill(cult);
    SELECT * FROM tmp_FupOut ORDER BY tmp_FupOut.FollowupDate, tmp_FupOut.PatientCode;
  END IF;
END //

-- Update: the whole row; SendTo: the executor (source); Status: the status; Shifting: the date;
-- ShiftingAllNext: the date of this and the patient's later open follow-ups (moved by as many days).
CREATE OR REPLACE PROCEDURE BELVONIA_FollowUpsUpdate(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN FollowupLabel VARCHAR(255), IN ActionCode VARCHAR(50), IN SourceRoleCode VARCHAR(50), IN SourceRole_FR VARCHAR(100),
  IN SourceRole_EN VARCHAR(100), IN SourceKey VARCHAR(50), IN SourceInformation VARCHAR(255), IN InitialSourceRoleCode VARCHAR(50),
  IN InitialSourceRole_FR VARCHAR(100), IN InitialSourceRole_EN VARCHAR(100), IN InitialSourceKey VARCHAR(50),
  IN InitialSourceInformation VARCHAR(255), IN DestinationRoleCode VARCHAR(50), IN DestinationRole_FR VARCHAR(100),
  IN DestinationRole_EN VARCHAR(100), IN DestinationKey VARCHAR(50), IN DestinationInformation VARCHAR(255), IN PatientCode VARCHAR(50),
  IN PatientInformation VARCHAR(255), IN GeographicalSectorCode VARCHAR(50), IN GeographicalSector VARCHAR(255), IN FollowupDate DATETIME,
  IN InitialFollowupDate DATETIME, IN FollowupDeadLine DATETIME, IN FollowupTypeCode VARCHAR(50), IN FollowupType_FR VARCHAR(100),
  IN FollowupType_EN VARCHAR(100), IN FollowupStatusCode VARCHAR(50), IN FollowupStatus_FR VARCHAR(100), IN FollowupStatus_EN VARCHAR(100),
  IN FormCode VARCHAR(50), IN QuestionCode VARCHAR(50), IN ChoiceCode VARCHAR(50), IN RetardNumber INT, IN AssociateTreatmentCode VARCHAR(50),
  IN EchantillonFlagCode VARCHAR(50), IN ModifiedBy VARCHAR(50), IN ModifiedDate DATETIME, IN LastUpdate DATETIME)
BEGIN
  DECLARE shiftDays INT DEFAULT 0;
  IF Mode = 'Update' THEN
    UPDATE BELVONIA_FollowUps f SET f.FollowupLabel = FollowupLabel, f.SourceRoleCode = SourceRoleCode, f.SourceRole_FR = SourceRole_FR,
      f.SourceRole_EN = SourceRole_EN, f.SourceKey = SourceKey, f.SourceInformation = SourceInformation,
      f.InitialSourceRoleCode = InitialSourceRoleCode, f.InitialSourceRole_FR = InitialSourceRole_FR, f.InitialSourceRole_EN = InitialSourceRole_EN,
      f.InitialSourceKey = InitialSourceKey, f.InitialSourceInformation = InitialSourceInformation, f.DestinationRoleCode = DestinationRoleCode,
      f.DestinationRole_FR = DestinationRole_FR, f.DestinationRole_EN = DestinationRole_EN, f.DestinationKey = DestinationKey,
      f.DestinationInformation = DestinationInformation, f.PatientInformation = PatientInformation,
      f.GeographicalSectorCode = GeographicalSectorCode, f.GeographicalSector = GeographicalSector, f.FollowupDate = FollowupDate,
      f.InitialFollowupDate = InitialFollowupDate, f.FollowupDeadLine = FollowupDeadLine, f.FollowupType_FR = FollowupType_FR,
      f.FollowupType_EN = FollowupType_EN, f.FollowupStatusCode = FollowupStatusCode, f.FollowupStatus_FR = FollowupStatus_FR,
      f.FollowupStatus_EN = FollowupStatus_EN, f.FormCode = FormCode, f.QuestionCode = QuestionCode, f.ChoiceCode = ChoiceCode,
      f.RetardNumber = IFNULL(RetardNumber, 0), f.EchantillonFlagCode = EchantillonFlagCode,
      f.ModifiedBy = ModifiedBy, f.ModifiedDate = ModifiedDate, f.LastUpdate = LastUpdate
    WHERE f.ProjectCode = ProjectCode AND f.ActionCode = ActionCode AND f.PatientCode = PatientCode
      AND f.FollowupTypeCode = FollowupTypeCode AND f.AssociateTreatmentCode = IFNULL(AssociateTreatmentCode, '');
  ELSEIF Mode = 'SendTo' THEN
    UPDATE BELVONIA_FollowUps f SET f.SourceKey = SourceKey, f.SourceInformation = SourceInformation,
      f.ModifiedBy = ModifiedBy, f.ModifiedDate = ModifiedDate, f.LastUpdate = LastUpdate
    WHERE f.ProjectCode = ProjectCode AND f.ActionCode = ActionCode AND f.PatientCode = PatientCode
      AND f.FollowupTypeCode = FollowupTypeCode AND f.AssociateTreatmentCode = IFNULL(AssociateTreatmentCode, '');
  ELSEIF Mode = 'Status' THEN
    UPDATE BELVONIA_FollowUps f SET f.FollowupStatusCode = FollowupStatusCode,
      f.FollowupStatus_FR = BELVONIA_RefLabel('FOLLOWUPSTATUS', FollowupStatusCode, 'FR'),
      f.FollowupStatus_EN = BELVONIA_RefLabel('FOLLOWUPSTATUS', FollowupStatusCode, 'EN'),
      f.ModifiedBy = ModifiedBy, f.ModifiedDate = ModifiedDate, f.LastUpdate = LastUpdate
    WHERE f.ProjectCode = ProjectCode AND f.ActionCode = ActionCode AND f.PatientCode = PatientCode
      AND f.FollowupTypeCode = FollowupTypeCode AND f.AssociateTreatmentCode = IFNULL(AssociateTreatmentCode, '');
  ELSEIF Mode IN ('Shifting', 'ShiftingAllNext') THEN
    SELECT DATEDIFF(FollowupDate, f.FollowupDate) INTO shiftDays FROM BELVONIA_FollowUps f
    WHERE f.ProjectCode = ProjectCode AND f.ActionCode = ActionCode AND f.PatientCode = PatientCode
      AND f.FollowupTypeCode = FollowupTypeCode AND f.AssociateTreatmentCode = IFNULL(AssociateTreatmentCode, '') LIMIT 1;
    IF Mode = 'ShiftingAllNext' THEN
      UPDATE BELVONIA_FollowUps f2 SET f2.FollowupDate = DATE_ADD(f2.FollowupDate, INTERVAL shiftDays DAY),
        f2.FollowupDeadLine = DATE_ADD(f2.FollowupDeadLine, INTERVAL shiftDays DAY), f2.ModifiedBy = ModifiedBy, f2.ModifiedDate = ModifiedDate, f2.LastUpdate = LastUpdate
      WHERE f2.ProjectCode = ProjectCode AND f2.PatientCode = PatientCode AND f2.FollowupStatusCode = '00'
        AND f2.ActionCode <> ActionCode AND f2.FollowupDate > (SELECT x.FollowupDate FROM (SELECT f.FollowupDate FROM BELVONIA_FollowUps f
          WHERE f.ProjectCode = ProjectCode AND f.ActionCode = ActionCode AND f.PatientCode = PatientCode AND f.FollowupTypeCode = FollowupTypeCode
            AND f.AssociateTreatmentCode = IFNULL(AssociateTreatmentCode, '') LIMIT 1) x);
    END IF;
    UPDATE BELVONIA_FollowUps f SET f.FollowupDate = FollowupDate, f.FollowupDeadLine = IFNULL(FollowupDeadLine, FollowupDate),
      f.ModifiedBy = ModifiedBy, f.ModifiedDate = ModifiedDate, f.LastUpdate = LastUpdate
    WHERE f.ProjectCode = ProjectCode AND f.ActionCode = ActionCode AND f.PatientCode = PatientCode
      AND f.FollowupTypeCode = FollowupTypeCode AND f.AssociateTreatmentCode = IFNULL(AssociateTreatmentCode, '');
  END IF;
END //

-- OpenedVisite: open follow-ups of the patient; FupBetweenEndBeginDate: the patient's closed
-- follow-ups between the two dates; ProjectCode: the project's follow-ups.
CREATE OR REPLACE PROCEDURE BELVONIA_FollowUpsCount(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN PatientCode VARCHAR(50), IN BeginDate DATETIME, IN EndDate DATETIME)
BEGIN
  SELECT COUNT(*) AS `Count` FROM BELVONIA_FollowUps f
  WHERE f.ProjectCode = ProjectCode
    AND (Mode = 'ProjectCode'
      OR (Mode = 'OpenedVisite' AND f.PatientCode = PatientCode AND f.FollowupStatusCode = '00' AND f.AssociateTreatmentCode = '00')
      OR (Mode = 'FupBetweenEndBeginDate' AND f.PatientCode = PatientCode AND f.FollowupStatusCode = '01'
          AND f.FollowupDate BETWEEN BeginDate AND EndDate));
END //

-- ActionCode: the action's follow-ups; DeleteInactifFollowUp: the action's open ones;
-- AllActionForPatientCode: the patient's follow-ups not yet closed.
CREATE OR REPLACE PROCEDURE BELVONIA_FollowUpsDelete(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN ActionCode VARCHAR(50), IN PatientCode VARCHAR(50), IN FollowupTypeCode VARCHAR(50))
BEGIN
  DELETE f FROM BELVONIA_FollowUps f
  WHERE f.ProjectCode = ProjectCode
    AND ((Mode = 'ActionCode' AND f.ActionCode = ActionCode)
      OR (Mode = 'DeleteInactifFollowUp' AND f.ActionCode = ActionCode AND IFNULL(f.FollowupStatusCode, '00') IN ('0', '00'))
      OR (Mode = 'AllActionForPatientCode' AND f.PatientCode = PatientCode AND IFNULL(f.FollowupStatusCode, '00') <> '01'));
END //

-- The patient's open follow-ups between the two dates.
CREATE OR REPLACE PROCEDURE BELVONIA_FollowUpsDeleteBetweenBeginEndDate(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50), IN BeginDate DATETIME, IN EndDate DATETIME)
BEGIN
  DELETE f FROM BELVONIA_FollowUps f
  WHERE f.ProjectCode = ProjectCode AND f.PatientCode = PatientCode AND f.FollowupStatusCode = '00'
    AND f.FollowupDate BETWEEN BeginDate AND EndDate;
END //

-- The plan: one follow-up per (active action, patient), created when missing, dated from the
-- patient's inscription by the action's deadline (TimingFrequencyCode 1 days, 2 weeks, 3 months),
-- source and destination taken from the patient's care team by the action's roles.
-- OneActionForAllPateint: one action, every active patient; AllActionForOnePatient (and its
-- spelling AllActionForOnePateint): every action, one patient. UpdateEndOfProgram /
-- UpdateEndOfProgramPatient: an ended patient with open follow-ups again is no longer ended; its
-- end of programme goes back to 01/01/2040, the "no end" date a new patient is given.
CREATE OR REPLACE PROCEDURE BELVONIA_FollowUpsManagment(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN ActionCode VARCHAR(50), IN PatientCode VARCHAR(50))
BEGIN
  IF Mode IN ('OneActionForAllPateint', 'AllActionForOnePatient', 'AllActionForOnePateint') THEN
    DROP TEMPORARY TABLE IF EXISTS tmp_Plan;
    CREATE TEMPORARY TABLE tmp_Plan AS
    SELECT a.ProjectCode, a.ActionLabel, a.ActionCode, a.RoleSourceCode, a.RoleDestinationCode, p.PatientCode,
      CONCAT_WS(' ', p.Name, p.FirstName) AS PatientInformation, a.FormCode, IFNULL(a.EchantillonFlagCode, '0') AS EchantillonFlagCode,
      CASE IFNULL(a.TimingFrequencyCode, '1')
        WHEN '2' THEN DATE_ADD(DATE(IFNULL(p.InscriptionDate, NOW())), INTERVAL IFNULL(a.TimingDeadLineCode, 0) WEEK)
        WHEN '3' THEN DATE_ADD(DATE(IFNULL(p.InscriptionDate, NOW())), INTERVAL IFNULL(a.TimingDeadLineCode, 0) MONTH)
        ELSE DATE_ADD(DATE(IFNULL(p.InscriptionDate, NOW())), INTERVAL IFNULL(a.TimingDeadLineCode, 0) DAY) END AS FollowupDate
    FROM BELVONIA_Actions a JOIN BELVONIA_Patients p ON p.ProjectCode = a.ProjectCode
    WHERE a.ProjectCode = ProjectCode AND IFNULL(a.ActivityFlagCode, '1') = '1'
      AND ((Mode = 'OneActionForAllPateint' AND a.ActionCode = ActionCode AND IFNULL(p.ActivityFlagCode, '1') = '1')
        OR (Mode <> 'OneActionForAllPateint' AND p.PatientCode = PatientCode))
      AND NOT EXISTS (SELECT 1 FROM BELVONIA_FollowUps f WHERE f.ProjectCode = a.ProjectCode AND f.ActionCode = a.ActionCode
                      AND f.PatientCode = p.PatientCode AND f.FollowupTypeCode = '00' AND f.AssociateTreatmentCode = '00');
    INSERT INTO BELVONIA_FollowUps (ProjectCode, FollowupLabel, ActionCode, SourceRoleCode, SourceRole_FR, SourceRole_EN, SourceKey,
      SourceInformation, InitialSourceRoleCode, InitialSourceRole_FR, InitialSourceRole_EN, InitialSourceKey, InitialSourceInformation,
      DestinationRoleCode, DestinationRole_FR, DestinationRole_EN, DestinationKey, DestinationInformation, PatientCode, PatientInformation,
      FollowupDate, InitialFollowupDate, FollowupDeadLine, FollowupTypeCode, FollowupType_FR, FollowupType_EN, FollowupStatusCode,
      FollowupStatus_FR, FollowupStatus_EN, FormCode, RetardNumber, AssociateTreatmentCode, EchantillonFlagCode,
      CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
    SELECT t.ProjectCode, t.ActionLabel, t.ActionCode, t.RoleSourceCode, BELVONIA_RefLabel('ROLE', t.RoleSourceCode, 'FR'),
      BELVONIA_RefLabel('ROLE', t.RoleSourceCode, 'EN'), s.k, BELVONIA_ActorName(t.ProjectCode, t.RoleSourceCode, s.k),
      t.RoleSourceCode, BELVONIA_RefLabel('ROLE', t.RoleSourceCode, 'FR'), BELVONIA_RefLabel('ROLE', t.RoleSourceCode, 'EN'), s.k,
      BELVONIA_ActorName(t.ProjectCode, t.RoleSourceCode, s.k),
      t.RoleDestinationCode, BELVONIA_RefLabel('ROLE', t.RoleDestinationCode, 'FR'), BELVONIA_RefLabel('ROLE', t.RoleDestinationCode, 'EN'),
      d.k, BELVONIA_ActorName(t.ProjectCode, t.RoleDestinationCode, d.k), t.PatientCode, t.PatientInformation,
      t.FollowupDate, t.FollowupDate, t.FollowupDate, '00', 'Visite', 'Visit', '00',
      BELVONIA_RefLabel('FOLLOWUPSTATUS', '00', 'FR'), BELVONIA_RefLabel('FOLLOWUPSTATUS', '00', 'EN'), t.FormCode, 0, '00', t.EchantillonFlagCode,
      NOW(), IFNULL(InterveningKey, ''), NOW(), IFNULL(InterveningKey, ''), NOW()
    FROM tmp_Plan t
    JOIN (SELECT t2.ActionCode, t2.PatientCode, BELVONIA_RoleKey(t2.ProjectCode, t2.PatientCode, t2.RoleSourceCode, t2.FollowupDate) AS k FROM tmp_Plan t2) s
      ON s.ActionCode = t.ActionCode AND s.PatientCode = t.PatientCode
    JOIN (SELECT t3.ActionCode, t3.PatientCode, BELVONIA_RoleKey(t3.ProjectCode, t3.PatientCode, t3.RoleDestinationCode, t3.FollowupDate) AS k FROM tmp_Plan t3) d
      ON d.ActionCode = t.ActionCode AND d.PatientCode = t.PatientCode;
  ELSEIF Mode IN ('UpdateEndOfProgram', 'UpdateEndOfProgramPatient') THEN
    UPDATE BELVONIA_Patients p SET p.EndOfProgrammFlagCode = '0', p.DateEndOfProgramm = '2040-01-01',
      p.StatusCode = IF(p.StatusCode = 'ENDED', 'ACTIF', p.StatusCode)
    WHERE p.ProjectCode = ProjectCode AND (Mode = 'UpdateEndOfProgram' OR p.PatientCode = PatientCode)
      AND IFNULL(p.EndOfProgrammFlagCode, '0') = '1'
      AND EXISTS (SELECT 1 FROM BELVONIA_FollowUps f WHERE f.ProjectCode = p.ProjectCode AND f.PatientCode = p.PatientCode AND f.FollowupStatusCode = '00');
  END IF;
END //

-- ------------------------------------------------------------ visit form data
-- Modes Formulaire / FormulaireClosed: the eight tables FillFormView names by position (form,
-- areas, details, questions, their choices, the answers given, the data header, the follow-up);
-- PatientCode: the patient's data headers.
CREATE OR REPLACE PROCEDURE BELVONIA_FormDataHeadersGet(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN PatientCode VARCHAR(50), IN FormCode VARCHAR(50))
BEGIN
  IF Mode = 'PatientCode' THEN
    SELECT h.ProjectCode, h.PatientCode, h.FormCode, h.VisiteTypeCode, h.FirstFormFlagCode, h.StatusCode,
      IFNULL(h.InitialFormDate, '9999-12-31') AS InitialFormDate, IFNULL(h.FormDate, '9999-12-31') AS FormDate,
      h.CreatedDate, h.CreatedBy, h.ModifiedDate, h.ModifiedBy, h.LastUpdate
    FROM BELVONIA_FormDataHeaders h WHERE h.ProjectCode = ProjectCode AND h.PatientCode = PatientCode;
  ELSE
    SELECT h.* FROM BELVONIA_FormHeaders h WHERE h.ProjectCode = ProjectCode AND h.FormCode = FormCode;
    SELECT a.* FROM BELVONIA_FormAreas a WHERE a.ProjectCode = ProjectCode AND a.FormCode = FormCode ORDER BY a.AreaRank, a.SequenceArea;
    SELECT d.* FROM BELVONIA_FormDetails d WHERE d.ProjectCode = ProjectCode AND d.FormCode = FormCode ORDER BY d.SequenceArea, d.SequenceQuestion;
    SELECT q.* FROM BELVONIA_Questions q
    WHERE q.QuestionCode IN (SELECT d.QuestionCode FROM BELVONIA_FormDetails d WHERE d.ProjectCode = ProjectCode AND d.FormCode = FormCode)
      AND (q.ProjectCode = ProjectCode OR NOT EXISTS (SELECT 1 FROM BELVONIA_Questions q2 WHERE q2.QuestionCode = q.QuestionCode AND q2.ProjectCode = ProjectCode));
    SELECT c.* FROM BELVONIA_QuestionChoices c
    WHERE c.QuestionCode IN (SELECT d.QuestionCode FROM BELVONIA_FormDetails d WHERE d.ProjectCode = ProjectCode AND d.FormCode = FormCode)
    ORDER BY c.QuestionCode, c.SequenceChoice;
    SELECT c.* FROM BELVONIA_FormDataChoices c WHERE c.ProjectCode = ProjectCode AND c.PatientCode = PatientCode AND c.FormCode = FormCode;
    SELECT h.* FROM BELVONIA_FormDataHeaders h WHERE h.ProjectCode = ProjectCode AND h.PatientCode = PatientCode AND h.FormCode = FormCode;
    SELECT f.PatientCode, IFNULL(f.FollowupDate, '9999-12-31') AS FollowupDate, IFNULL(f.InitialFollowupDate, '9999-12-31') AS InitialFollowupDate,
      f.FollowupStatusCode, IFNULL(f.SourceKey, '') AS SourceKey, IFNULL(f.InitialSourceKey, '') AS InitialSourceKey,
      IFNULL(f.DestinationKey, '') AS DestinationKey, f.FollowupStatus_FR, f.FollowupStatus_EN
    FROM BELVONIA_FollowUps f WHERE f.ProjectCode = ProjectCode AND f.PatientCode = PatientCode AND f.FormCode = FormCode
    ORDER BY f.AssociateTreatmentCode LIMIT 1;
  END IF;
END //

-- AllFormdata: the form's answers of the patient (header, details, choices).
CREATE OR REPLACE PROCEDURE BELVONIA_FormDataHeadersDelete(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN PatientCode VARCHAR(50), IN FormCode VARCHAR(50))
BEGIN
  DELETE c FROM BELVONIA_FormDataChoices c WHERE c.ProjectCode = ProjectCode AND c.PatientCode = PatientCode AND c.FormCode = FormCode;
  DELETE d FROM BELVONIA_FormDataDetails d WHERE d.ProjectCode = ProjectCode AND d.PatientCode = PatientCode AND d.FormCode = FormCode;
  DELETE h FROM BELVONIA_FormDataHeaders h WHERE h.ProjectCode = ProjectCode AND h.PatientCode = PatientCode AND h.FormCode = FormCode;
END //

-- Insert. A header written with StatusCode '00' is a validated visit: the follow-up of that form
-- is closed.
CREATE OR REPLACE PROCEDURE BELVONIA_FormDataHeadersInsert(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN PatientCode VARCHAR(50), IN FormCode VARCHAR(50), IN FirstFormFlagCode VARCHAR(50), IN InitialFormDate DATETIME, IN FormDate DATETIME,
  IN StatusCode VARCHAR(50), IN VisiteTypeCode VARCHAR(50), IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME,
  IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_FormDataHeaders (ProjectCode, PatientCode, FormCode, FirstFormFlagCode, InitialFormDate, FormDate, StatusCode,
    VisiteTypeCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (ProjectCode, PatientCode, FormCode, FirstFormFlagCode, InitialFormDate, FormDate, StatusCode, VisiteTypeCode,
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
  IF StatusCode = '00' THEN
    UPDATE BELVONIA_FollowUps f SET f.FollowupStatusCode = '01',
      f.FollowupStatus_FR = BELVONIA_RefLabel('FOLLOWUPSTATUS', '01', 'FR'), f.FollowupStatus_EN = BELVONIA_RefLabel('FOLLOWUPSTATUS', '01', 'EN'),
      f.ModifiedBy = ModifiedBy, f.ModifiedDate = ModifiedDate, f.LastUpdate = LastUpdate
    WHERE f.ProjectCode = ProjectCode AND f.PatientCode = PatientCode AND f.FormCode = FormCode AND f.FollowupStatusCode = '00'
      AND f.AssociateTreatmentCode = '00';
    UPDATE BELVONIA_Patients p SET p.LastValidateFormCode = FormCode
    WHERE p.ProjectCode = ProjectCode AND p.PatientCode = PatientCode;
  END IF;
END //

-- Insert: the batch FormArea.FormDataAreaInsert builds (INSERT INTO BELVONIA_FormDataDetails ...
-- SELECT ... UNION ALL ... INSERT INTO BELVONIA_FormDataChoices ...), run as given.
CREATE OR REPLACE PROCEDURE BELVONIA_FormDataDetailsInsert(IN Mode VARCHAR(50), IN Request LONGTEXT, IN InterveningKey VARCHAR(256))
BEGIN
  CALL BELVONIA_RunBatch(Request);
END //

-- ChoiceCode: the answer of that choice of the question, in any form of the patient.
CREATE OR REPLACE PROCEDURE BELVONIA_FormDataChoicesGet(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50),
  IN FormCode VARCHAR(50), IN SequenceArea INT, IN QuestionCode VARCHAR(50), IN ChoiceCode VARCHAR(50), IN ChoiceValue VARCHAR(1000),
  IN PrecisionValue VARCHAR(1000))
BEGIN
  SELECT c.ProjectCode, c.PatientCode, c.FormCode, c.SequenceArea, c.QuestionCode, c.ChoiceCode, c.ChoiceValue, c.PrecisionValue,
    IFNULL(c.CreatedDate, NOW()) AS CreatedDate, c.CreatedBy, IFNULL(c.ModifiedDate, NOW()) AS ModifiedDate, c.ModifiedBy,
    IFNULL(c.LastUpdate, NOW()) AS LastUpdate
  FROM BELVONIA_FormDataChoices c
  WHERE c.ProjectCode = ProjectCode AND c.PatientCode = PatientCode AND (IFNULL(FormCode, '') = '' OR c.FormCode = FormCode)
    AND c.QuestionCode = QuestionCode AND c.ChoiceCode = ChoiceCode
  LIMIT 1;
END //

-- QuestionCode / ChoiceCode: the patient's answers to the question (of that choice), every form.
-- Maladie (event sheets): the patient's diseases, answers of request questions (nature 2) whose code
-- is a MALADIE referenciel (the sheet details label them from it). Traitement, FicheTraitement<culture>:
-- the patient's associated treatments, the products retained by the multicriteria search questions
-- (response type 8), each with the dates of the first and last form that holds it.
CREATE OR REPLACE PROCEDURE BELVONIA_FormDataChoicesList(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50),
  IN FormCode VARCHAR(50), IN SequenceArea INT, IN QuestionCode VARCHAR(50), IN ChoiceCode VARCHAR(50), IN ChoiceValue VARCHAR(1000),
  IN PrecisionValue VARCHAR(1000))
BEGIN
  IF Mode = 'Maladie' THEN
    SELECT c.ChoiceCode, MAX(c.ChoiceValue) AS ChoiceValue
    FROM BELVONIA_FormDataChoices c
    JOIN Privetec_Referenciels r ON r.KeyWord = 'MALADIE' AND r.Code = c.ChoiceCode
    WHERE c.ProjectCode = ProjectCode AND c.PatientCode = PatientCode
      AND EXISTS (SELECT 1 FROM BELVONIA_Questions q WHERE q.QuestionCode = c.QuestionCode AND q.QuestionNatureCode = '2')
    GROUP BY c.ChoiceCode
    ORDER BY ChoiceValue;
  ELSEIF Mode = 'Traitement' OR Mode LIKE 'FicheTraitement%' THEN
    SELECT c.ChoiceCode, MAX(c.ChoiceValue) AS ChoiceValue,
      MIN(COALESCE(h.FormDate, h.CreatedDate, c.CreatedDate, NOW())) AS FormDateBegin,
      MAX(COALESCE(h.FormDate, h.CreatedDate, c.CreatedDate, NOW())) AS FormDateEnd
    FROM BELVONIA_FormDataChoices c
    LEFT JOIN BELVONIA_FormDataHeaders h ON h.ProjectCode = c.ProjectCode AND h.PatientCode = c.PatientCode AND h.FormCode = c.FormCode
    WHERE c.ProjectCode = ProjectCode AND c.PatientCode = PatientCode
      AND EXISTS (SELECT 1 FROM BELVONIA_Questions q WHERE q.QuestionCode = c.QuestionCode AND q.ResponseTypeCode = '8')
    GROUP BY c.ChoiceCode
    ORDER BY ChoiceValue;
  ELSE
  SELECT c.ProjectCode, c.PatientCode, c.FormCode, c.SequenceArea, c.QuestionCode, c.ChoiceCode, c.ChoiceValue, c.PrecisionValue,
    IFNULL(c.CreatedDate, NOW()) AS CreatedDate, c.CreatedBy, IFNULL(c.ModifiedDate, NOW()) AS ModifiedDate, c.ModifiedBy,
    IFNULL(c.LastUpdate, NOW()) AS LastUpdate
  FROM BELVONIA_FormDataChoices c
  WHERE c.ProjectCode = ProjectCode AND c.PatientCode = PatientCode AND c.QuestionCode = QuestionCode
    AND (Mode <> 'ChoiceCode' OR c.ChoiceCode = ChoiceCode)
  ORDER BY c.FormCode;
  END IF;
END //

-- ChoiceCode: answers of the question holding that choice code; FormCode: answers in the form.
CREATE OR REPLACE PROCEDURE BELVONIA_FormDataChoicesCount(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50),
  IN FormCode VARCHAR(50), IN SequenceArea INT, IN QuestionCode VARCHAR(50), IN ChoiceCode VARCHAR(50), IN ChoiceValue VARCHAR(1000),
  IN PrecisionValue VARCHAR(1000))
BEGIN
  SELECT COUNT(*) AS `Count` FROM BELVONIA_FormDataChoices c
  WHERE c.ProjectCode = ProjectCode AND c.PatientCode = PatientCode
    AND ((Mode = 'ChoiceCode' AND c.QuestionCode = QuestionCode AND c.ChoiceCode = ChoiceCode)
      OR (Mode = 'FormCode' AND c.FormCode = FormCode));
END //

-- ------------------------------------------------------------ product search
-- All: products whose label, or the name of one of its molecules (chimicalCode), holds the text typed, whose
-- therapeutic class 1 or 2 is named with the class text typed, and whose codes match the LIKE patterns given
-- (CompetitorFlagCode '0': internal products).
CREATE OR REPLACE PROCEDURE BELVONIA_ProductsSearch(IN Mode VARCHAR(50), IN ProductCode VARCHAR(50), IN ProductLabel VARCHAR(255),
  IN TherapeuticClass1Code VARCHAR(50), IN TherapeuticClass2Code VARCHAR(50), IN CompetitorFlagCode VARCHAR(50), IN chimicalCode VARCHAR(255),
  IN LaboratoryCode VARCHAR(50), IN IsNotChoiceFlagCode VARCHAR(50))
BEGIN
  SELECT p.* FROM BELVONIA_Products p
  LEFT JOIN Privetec_Referenciels t1 ON t1.KeyWord = 'THERAPEUTICCLASS1' AND t1.Code = p.TherapeuticClass1Code
  LEFT JOIN Privetec_Referenciels t2 ON t2.KeyWord = 'THERAPEUTICCLASS2' AND t2.Code = p.TherapeuticClass2Code
  WHERE (p.ProductLabel LIKE CONCAT('%', IFNULL(ProductLabel, ''), '%')
         OR EXISTS (SELECT 1 FROM Privetec_Referenciels m WHERE m.KeyWord = 'MOLECULE' AND m.Label LIKE CONCAT('%', IFNULL(chimicalCode, ''), '%')
                     AND (m.Code = p.ChimicalCode OR m.Code IN (SELECT c.ChimicalCode FROM BELVONIA_ProductCompositions c WHERE c.ProductCode = p.ProductCode))))
    AND IFNULL(p.ProductCode, '') LIKE IF(IFNULL(ProductCode, '') = '', '%', ProductCode)
    AND (IFNULL(t1.Label, '') LIKE CONCAT('%', IFNULL(TherapeuticClass1Code, ''), '%')
         OR IFNULL(t2.Label, '') LIKE CONCAT('%', IFNULL(TherapeuticClass2Code, ''), '%'))
    AND IFNULL(p.CompetitorFlagCode, '') LIKE IF(IFNULL(CompetitorFlagCode, '') = '', '%', CompetitorFlagCode)
    AND IFNULL(p.LaboratoryCode, '') LIKE IF(IFNULL(LaboratoryCode, '') = '', '%', LaboratoryCode)
  ORDER BY p.ProductLabel;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_MulticriteriaSearchResultsList(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50),
  IN QuestionCode VARCHAR(50), IN RetainedFlagCode VARCHAR(10))
BEGIN
  SELECT r.ProjectCode, r.PatientCode, r.QuestionCode, r.ResultCode, r.ResultLabel, r.RetainedFlagCode,
    IFNULL(r.CreatedDate, NOW()) AS CreatedDate, r.CreatedBy, IFNULL(r.ModifiedDate, NOW()) AS ModifiedDate, r.ModifiedBy,
    IFNULL(r.LastUpdate, NOW()) AS LastUpdate
  FROM BELVONIA_MulticriteriaSearchResults r
  WHERE r.ProjectCode = ProjectCode AND r.PatientCode = PatientCode AND r.QuestionCode = QuestionCode
    AND (IFNULL(RetainedFlagCode, '') = '' OR r.RetainedFlagCode = RetainedFlagCode)
  ORDER BY r.ResultLabel;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_MulticriteriaSearchResultsGet(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50),
  IN QuestionCode VARCHAR(50), IN ResultCode VARCHAR(50), IN RetainedFlagCode VARCHAR(10))
BEGIN
  SELECT r.ProjectCode, r.PatientCode, r.QuestionCode, r.ResultCode, r.ResultLabel, r.RetainedFlagCode,
    IFNULL(r.CreatedDate, NOW()) AS CreatedDate, r.CreatedBy, IFNULL(r.ModifiedDate, NOW()) AS ModifiedDate, r.ModifiedBy,
    IFNULL(r.LastUpdate, NOW()) AS LastUpdate
  FROM BELVONIA_MulticriteriaSearchResults r
  WHERE r.ProjectCode = ProjectCode AND r.PatientCode = PatientCode AND r.QuestionCode = QuestionCode AND r.ResultCode = ResultCode;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_MulticriteriaSearchResultsInsert(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50),
  IN QuestionCode VARCHAR(50), IN ResultCode VARCHAR(50), IN ResultLabel VARCHAR(1000), IN RetainedFlagCode VARCHAR(10), IN CreatedDate DATETIME,
  IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_MulticriteriaSearchResults (ProjectCode, PatientCode, QuestionCode, ResultCode, ResultLabel, RetainedFlagCode,
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (ProjectCode, PatientCode, QuestionCode, ResultCode, ResultLabel, RetainedFlagCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  ON DUPLICATE KEY UPDATE ResultLabel = VALUES(ResultLabel), RetainedFlagCode = VALUES(RetainedFlagCode),
    ModifiedDate = VALUES(ModifiedDate), ModifiedBy = VALUES(ModifiedBy), LastUpdate = VALUES(LastUpdate);
END //

-- SetRetainedFlagCodeNo: the question's results are no longer retained; ResultCode: that result.
CREATE OR REPLACE PROCEDURE BELVONIA_MulticriteriaSearchResultsUpdate(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50),
  IN QuestionCode VARCHAR(50), IN ResultCode VARCHAR(50), IN ResultLabel VARCHAR(1000), IN RetainedFlagCode VARCHAR(10), IN ModifiedDate DATETIME,
  IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  UPDATE BELVONIA_MulticriteriaSearchResults r
  SET r.RetainedFlagCode = IF(Mode = 'SetRetainedFlagCodeNo', '0', RetainedFlagCode), r.ModifiedDate = ModifiedDate,
    r.ModifiedBy = ModifiedBy, r.LastUpdate = LastUpdate
  WHERE r.ProjectCode = ProjectCode AND r.PatientCode = PatientCode AND r.QuestionCode = QuestionCode
    AND (Mode = 'SetRetainedFlagCodeNo' OR r.ResultCode = ResultCode);
END //

-- DeleteWhereRetainedFlagCodeYes: the question's retained results; ResultCode: that result.
CREATE OR REPLACE PROCEDURE BELVONIA_MulticriteriaSearchResultsDelete(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50),
  IN QuestionCode VARCHAR(50), IN ResultCode VARCHAR(50), IN RetainedFlagCode VARCHAR(10))
BEGIN
  DELETE r FROM BELVONIA_MulticriteriaSearchResults r
  WHERE r.ProjectCode = ProjectCode AND r.PatientCode = PatientCode AND r.QuestionCode = QuestionCode
    AND ((Mode = 'DeleteWhereRetainedFlagCodeYes' AND r.RetainedFlagCode = '1') OR (Mode <> 'DeleteWhereRetainedFlagCodeYes' AND r.ResultCode = ResultCode));
END //

-- ------------------------------------------------------------ patients
CREATE OR REPLACE PROCEDURE BELVONIA_PatientsOut(IN pProjectCode VARCHAR(50))
BEGIN
  SELECT p.ProjectCode, p.PatientCode, p.Name, p.FirstName, IFNULL(p.BirthDate, '9999-12-31') AS BirthDate, p.FamilySituationCode, p.SexCode,
    IFNULL(p.HospitalizationDate, '9999-12-31') AS HospitalizationDate, IFNULL(p.DeseaseDate, '9999-12-31') AS DeseaseDate,
    p.ActivityFlagCode, p.ConfidentialData, IFNULL(p.InscriptionDate, '9999-12-31') AS InscriptionDate, p.SignFlagCode, p.BreakFlagCode,
    IFNULL(p.BreakDate, '9999-12-31') AS BreakDate, p.BreakSubject, IFNULL(p.BeginTreatementDate, '9999-12-31') AS BeginTreatementDate,
    p.SecurityFlagCode, p.StopFlagCode, IFNULL(p.StopDate, '9999-12-31') AS StopDate, p.StopCode, p.StatusCode,
    IFNULL(p.DateEndOfProgramm, '9999-12-31') AS DateEndOfProgramm, IFNULL(p.EndOfProgrammFlagCode, '0') AS EndOfProgrammFlagCode,
    p.LastValidateFormCode, p.LastPrescriptionQuantity, p.TotalPrescriptionQuantity, p.TotalOfferedQuantity, p.NextOfferedQuantity,
    p.NeededOfferedQuantity, IFNULL(p.ReturnDate, '9999-12-31') AS ReturnDate,
    IFNULL(p.CreatedDate, NOW()) AS CreatedDate, p.CreatedBy, IFNULL(p.ModifiedDate, NOW()) AS ModifiedDate, p.ModifiedBy,
    IFNULL(p.LastUpdate, NOW()) AS LastUpdate
  FROM tmp_Patients p ORDER BY p.Name, p.FirstName, p.PatientCode;
END //

-- ProjectCode: the project's patients; Actif / Inactif: by activity flag; PatientHaveEvents:
-- those an event concerns.
CREATE OR REPLACE PROCEDURE BELVONIA_PatientsList(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50), IN TmpDate VARCHAR(50))
BEGIN
  DROP TEMPORARY TABLE IF EXISTS tmp_Patients;
  CREATE TEMPORARY TABLE tmp_Patients AS SELECT p.* FROM BELVONIA_Patients p
  WHERE p.ProjectCode = ProjectCode
    AND (Mode = 'ProjectCode'
      OR (Mode = 'Actif' AND IFNULL(p.ActivityFlagCode, '1') = '1')
      OR (Mode = 'Inactif' AND IFNULL(p.ActivityFlagCode, '1') <> '1')
      OR (Mode = 'PatientHaveEvents' AND EXISTS (SELECT 1 FROM BELVONIA_Events e WHERE e.ProjectCode = p.ProjectCode AND e.ConcerningKey = p.PatientCode)));
  CALL BELVONIA_PatientsOut(ProjectCode);
END //

-- PatientCode: the patient; Count / NumberPatient: the project's number of patients.
CREATE OR REPLACE PROCEDURE BELVONIA_PatientsGet(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN PatientCode VARCHAR(50), IN TmpDate VARCHAR(50))
BEGIN
  IF Mode IN ('Count', 'NumberPatient') THEN
    SELECT COUNT(*) AS `Count` FROM BELVONIA_Patients p WHERE p.ProjectCode = ProjectCode;
  ELSE
    DROP TEMPORARY TABLE IF EXISTS tmp_Patients;
    CREATE TEMPORARY TABLE tmp_Patients AS SELECT p.* FROM BELVONIA_Patients p WHERE p.ProjectCode = ProjectCode AND p.PatientCode = PatientCode;
    CALL BELVONIA_PatientsOut(ProjectCode);
  END IF;
END //

-- GetByName&FirstName: the patient of that name and first name (full row, as PatientsGet).
CREATE OR REPLACE PROCEDURE BELVONIA_PatientsCount(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN PatientCode VARCHAR(50), IN Name VARCHAR(100), IN FirstName VARCHAR(100))
BEGIN
  DROP TEMPORARY TABLE IF EXISTS tmp_Patients;
  CREATE TEMPORARY TABLE tmp_Patients AS SELECT p.* FROM BELVONIA_Patients p
  WHERE (IFNULL(ProjectCode, '') = '' OR p.ProjectCode = ProjectCode) AND p.Name = Name AND p.FirstName = FirstName;
  CALL BELVONIA_PatientsOut(ProjectCode);
END //

-- PatientAllocationCode: every patient code of the project.
CREATE OR REPLACE PROCEDURE BELVONIA_PatientsAllocCode(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50))
BEGIN
  SELECT p.PatientCode FROM BELVONIA_Patients p WHERE p.ProjectCode = ProjectCode;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_PatientsInsert(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN PatientCode VARCHAR(50), IN Name VARCHAR(100), IN FirstName VARCHAR(100), IN BirthDate DATETIME, IN FamilySituationCode VARCHAR(50),
  IN SexCode VARCHAR(50), IN HospitalizationDate DATETIME, IN DeseaseDate DATETIME, IN ActivityFlagCode VARCHAR(50),
  IN ConfidentialData VARCHAR(1000), IN InscriptionDate DATETIME, IN SignFlagCode VARCHAR(50), IN BreakFlagCode VARCHAR(50),
  IN BreakDate DATETIME, IN BreakSubject VARCHAR(1000), IN BeginTreatementDate DATETIME, IN SecurityFlagCode VARCHAR(50),
  IN StopFlagCode VARCHAR(50), IN StopDate DATETIME, IN StopCode VARCHAR(50), IN LastValidateFormCode VARCHAR(50),
  IN LastPrescriptionQuantity INT, IN TotalPrescriptionQuantity INT, IN TotalOfferedQuantity INT, IN NextOfferedQuantity INT,
  IN NeededOfferedQuantity INT, IN ReturnDate DATETIME, IN StatusCode VARCHAR(50), IN DateEndOfProgramm DATETIME,
  IN EndOfProgrammFlagCode VARCHAR(50), IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME,
  IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME, IN TmpDate VARCHAR(50))
BEGIN
  INSERT INTO BELVONIA_Patients (ProjectCode, PatientCode, Name, FirstName, BirthDate, FamilySituationCode, SexCode, HospitalizationDate,
    DeseaseDate, ActivityFlagCode, ConfidentialData, InscriptionDate, SignFlagCode, BreakFlagCode, BreakDate, BreakSubject,
    BeginTreatementDate, SecurityFlagCode, StopFlagCode, StopDate, StopCode, LastValidateFormCode, LastPrescriptionQuantity,
    TotalPrescriptionQuantity, TotalOfferedQuantity, NextOfferedQuantity, NeededOfferedQuantity, ReturnDate, StatusCode,
    DateEndOfProgramm, EndOfProgrammFlagCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (ProjectCode, PatientCode, Name, FirstName, BirthDate, FamilySituationCode, SexCode, HospitalizationDate,
    DeseaseDate, ActivityFlagCode, ConfidentialData, InscriptionDate, SignFlagCode, BreakFlagCode, BreakDate, BreakSubject,
    BeginTreatementDate, SecurityFlagCode, StopFlagCode, StopDate, StopCode, LastValidateFormCode, IFNULL(LastPrescriptionQuantity, 0),
    IFNULL(TotalPrescriptionQuantity, 0), IFNULL(TotalOfferedQuantity, 0), IFNULL(NextOfferedQuantity, 0), IFNULL(NeededOfferedQuantity, 0),
    ReturnDate, StatusCode, DateEndOfProgramm, EndOfProgrammFlagCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

-- Update: the whole row; UpdateInscription: inscription date and activity; QteOutOfVisite: the
-- quantities.
CREATE OR REPLACE PROCEDURE BELVONIA_PatientsUpdate(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN PatientCode VARCHAR(50), IN Name VARCHAR(100), IN FirstName VARCHAR(100), IN BirthDate DATETIME, IN FamilySituationCode VARCHAR(50),
  IN SexCode VARCHAR(50), IN HospitalizationDate DATETIME, IN DeseaseDate DATETIME, IN ActivityFlagCode VARCHAR(50),
  IN ConfidentialData VARCHAR(1000), IN InscriptionDate DATETIME, IN SignFlagCode VARCHAR(50), IN BreakFlagCode VARCHAR(50),
  IN BreakDate DATETIME, IN BreakSubject VARCHAR(1000), IN BeginTreatementDate DATETIME, IN SecurityFlagCode VARCHAR(50),
  IN StopFlagCode VARCHAR(50), IN StopDate DATETIME, IN StopCode VARCHAR(50), IN LastValidateFormCode VARCHAR(50),
  IN LastPrescriptionQuantity INT, IN TotalPrescriptionQuantity INT, IN TotalOfferedQuantity INT, IN NextOfferedQuantity INT,
  IN NeededOfferedQuantity INT, IN ReturnDate DATETIME, IN StatusCode VARCHAR(50), IN DateEndOfProgramm DATETIME,
  IN EndOfProgrammFlagCode VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME, IN TmpDate VARCHAR(50))
BEGIN
  IF Mode = 'UpdateInscription' THEN
    UPDATE BELVONIA_Patients p SET p.InscriptionDate = InscriptionDate, p.ActivityFlagCode = ActivityFlagCode,
      p.ModifiedDate = ModifiedDate, p.ModifiedBy = ModifiedBy, p.LastUpdate = LastUpdate
    WHERE p.ProjectCode = ProjectCode AND p.PatientCode = PatientCode;
  ELSEIF Mode = 'QteOutOfVisite' THEN
    UPDATE BELVONIA_Patients p SET p.LastPrescriptionQuantity = IFNULL(LastPrescriptionQuantity, 0),
      p.TotalPrescriptionQuantity = IFNULL(TotalPrescriptionQuantity, 0), p.TotalOfferedQuantity = IFNULL(TotalOfferedQuantity, 0),
      p.NextOfferedQuantity = IFNULL(NextOfferedQuantity, 0), p.NeededOfferedQuantity = IFNULL(NeededOfferedQuantity, 0),
      p.ModifiedDate = ModifiedDate, p.ModifiedBy = ModifiedBy, p.LastUpdate = LastUpdate
    WHERE p.ProjectCode = ProjectCode AND p.PatientCode = PatientCode;
  ELSE
    UPDATE BELVONIA_Patients p SET p.Name = Name, p.FirstName = FirstName, p.BirthDate = BirthDate, p.FamilySituationCode = FamilySituationCode,
      p.SexCode = SexCode, p.HospitalizationDate = HospitalizationDate, p.DeseaseDate = DeseaseDate, p.ActivityFlagCode = ActivityFlagCode,
      p.ConfidentialData = ConfidentialData, p.InscriptionDate = InscriptionDate, p.SignFlagCode = SignFlagCode, p.BreakFlagCode = BreakFlagCode,
      p.BreakDate = BreakDate, p.BreakSubject = BreakSubject, p.BeginTreatementDate = BeginTreatementDate, p.SecurityFlagCode = SecurityFlagCode,
      p.StopFlagCode = StopFlagCode, p.StopDate = StopDate, p.StopCode = StopCode, p.LastValidateFormCode = LastValidateFormCode,
      p.LastPrescriptionQuantity = IFNULL(LastPrescriptionQuantity, 0), p.TotalPrescriptionQuantity = IFNULL(TotalPrescriptionQuantity, 0),
      p.TotalOfferedQuantity = IFNULL(TotalOfferedQuantity, 0), p.NextOfferedQuantity = IFNULL(NextOfferedQuantity, 0),
      p.NeededOfferedQuantity = IFNULL(NeededOfferedQuantity, 0), p.ReturnDate = ReturnDate, p.StatusCode = StatusCode,
      p.DateEndOfProgramm = DateEndOfProgramm, p.EndOfProgrammFlagCode = EndOfProgrammFlagCode,
      p.ModifiedDate = ModifiedDate, p.ModifiedBy = ModifiedBy, p.LastUpdate = LastUpdate
    WHERE p.ProjectCode = ProjectCode AND p.PatientCode = PatientCode;
  END IF;
END //

-- ClearPatient: the patient and everything recorded for it in the project.
CREATE OR REPLACE PROCEDURE BELVONIA_PatientsDelete(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50))
BEGIN
  DELETE c FROM BELVONIA_FormDataChoices c WHERE c.ProjectCode = ProjectCode AND c.PatientCode = PatientCode;
  DELETE d FROM BELVONIA_FormDataDetails d WHERE d.ProjectCode = ProjectCode AND d.PatientCode = PatientCode;
  DELETE h FROM BELVONIA_FormDataHeaders h WHERE h.ProjectCode = ProjectCode AND h.PatientCode = PatientCode;
  DELETE r FROM BELVONIA_MulticriteriaSearchResults r WHERE r.ProjectCode = ProjectCode AND r.PatientCode = PatientCode;
  DELETE f FROM BELVONIA_FollowUps f WHERE f.ProjectCode = ProjectCode AND f.PatientCode = PatientCode;
  DELETE q FROM BELVONIA_QuotasPatients q WHERE q.ProjectCode = ProjectCode AND q.PatientCode = PatientCode;
  DELETE r FROM BELVONIA_PatientResponsibilities r WHERE r.ProjectCode = ProjectCode AND r.PatientCode = PatientCode;
  DELETE p FROM BELVONIA_Patients p WHERE p.ProjectCode = ProjectCode AND p.PatientCode = PatientCode;
END //

-- ------------------------------------------------------------ care team (responsibilities)
CREATE OR REPLACE PROCEDURE BELVONIA_PatientResponsibilitiesOut()
BEGIN
  SELECT r.ProjectCode, r.PatientCode, r.ResponsibilitieKey, r.ActivityFlagCode, IFNULL(r.DoctorKey, '') AS DoctorKey,
    IFNULL(r.StructCode, '') AS StructCode, IFNULL(r.EducatorKey, '') AS EducatorKey, IFNULL(r.CoordinatorKey, '') AS CoordinatorKey,
    IFNULL(r.BeginDate, '9999-12-31') AS BeginDate, IFNULL(r.EndDate, '9999-12-31') AS EndDate,
    IFNULL(r.CreatedDate, NOW()) AS CreatedDate, r.CreatedBy, IFNULL(r.ModifiedDate, NOW()) AS ModifiedDate, r.ModifiedBy,
    IFNULL(r.LastUpdate, NOW()) AS LastUpdate
  FROM tmp_Resp r ORDER BY r.BeginDate;
END //

-- BetweenPeriod: the one covering @BeginDate; Active: the active one; LastResponsibles: the last one.
CREATE OR REPLACE PROCEDURE BELVONIA_PatientResponsibilitiesGet(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN PatientCode VARCHAR(50), IN ResponsibilitieKey VARCHAR(50), IN BeginDate DATETIME)
BEGIN
  DROP TEMPORARY TABLE IF EXISTS tmp_Resp;
  CREATE TEMPORARY TABLE tmp_Resp AS SELECT r.* FROM BELVONIA_PatientResponsibilities r
  WHERE r.ProjectCode = ProjectCode AND r.PatientCode = PatientCode
    AND ((Mode = 'BetweenPeriod' AND DATE(BeginDate) BETWEEN DATE(r.BeginDate) AND DATE(IFNULL(r.EndDate, '9999-12-31')))
      OR (Mode = 'Active' AND r.ActivityFlagCode = '1')
      OR (Mode = 'LastResponsibles')
      OR (Mode = 'ResponsibilitieKey' AND r.ResponsibilitieKey = ResponsibilitieKey))
  ORDER BY r.ActivityFlagCode DESC, r.BeginDate DESC LIMIT 1;
  CALL BELVONIA_PatientResponsibilitiesOut();
END //

-- PatientCode: the patient's; Actif: the active ones; Distinct* and other list modes: the
-- project's (filtered by the keys given).
-- The report selection's lists (Editions) take every project: DistinctProject, DistinctCordinator,
-- DistinctEducator (one row per project / coordinator / educator), DistinctProjectOutQuotas (per
-- project, leaving out the projects without samples, ProportioningType 3), DistinctProjectEducator,
-- DistinctProjectCordinator (per pair, of the coordinator / educator given); DistinctCordinatorEducator:
-- per pair, of the project given.
CREATE OR REPLACE PROCEDURE BELVONIA_PatientResponsibilitiesList(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN PatientCode VARCHAR(50), IN DoctorKey VARCHAR(50), IN StructCode VARCHAR(50), IN EducatorKey VARCHAR(50), IN CoordinatorKey VARCHAR(50))
BEGIN
  DECLARE v_all INT DEFAULT Mode IN ('DistinctProject', 'DistinctCordinator', 'DistinctEducator', 'DistinctProjectOutQuotas',
    'DistinctProjectEducator', 'DistinctProjectCordinator');
  DECLARE v_distinct INT DEFAULT v_all OR Mode = 'DistinctCordinatorEducator';
  DROP TEMPORARY TABLE IF EXISTS tmp_Resp;
  CREATE TEMPORARY TABLE tmp_Resp AS SELECT x.* FROM (
  SELECT r.*, ROW_NUMBER() OVER (PARTITION BY CASE Mode
      WHEN 'DistinctProject' THEN r.ProjectCode WHEN 'DistinctProjectOutQuotas' THEN r.ProjectCode
      WHEN 'DistinctCordinator' THEN r.CoordinatorKey WHEN 'DistinctEducator' THEN r.EducatorKey
      WHEN 'DistinctCordinatorEducator' THEN CONCAT(IFNULL(r.CoordinatorKey, ''), '|', IFNULL(r.EducatorKey, ''))
      WHEN 'DistinctProjectEducator' THEN CONCAT(r.ProjectCode, '|', IFNULL(r.EducatorKey, ''))
      WHEN 'DistinctProjectCordinator' THEN CONCAT(r.ProjectCode, '|', IFNULL(r.CoordinatorKey, ''))
      END ORDER BY r.ProjectCode, r.PatientCode) AS RowNumber
  FROM BELVONIA_PatientResponsibilities r LEFT JOIN BELVONIA_Projects p ON p.ProjectCode = r.ProjectCode
  WHERE (r.ProjectCode = ProjectCode OR v_all)
    AND (Mode <> 'DistinctProjectOutQuotas' OR IFNULL(p.ProportioningType, '') <> '3')
    AND (Mode <> 'DistinctCordinator' OR IFNULL(r.CoordinatorKey, '') <> '')
    AND (Mode <> 'DistinctEducator' OR IFNULL(r.EducatorKey, '') <> '')
    AND (Mode <> 'PatientCode' OR r.PatientCode = PatientCode)
    AND (Mode <> 'Actif' OR r.ActivityFlagCode = '1')
    AND (IFNULL(DoctorKey, '') = '' OR r.DoctorKey = DoctorKey)
    AND (IFNULL(StructCode, '') = '' OR r.StructCode = StructCode)
    AND (IFNULL(EducatorKey, '') = '' OR r.EducatorKey = EducatorKey)
    AND (IFNULL(CoordinatorKey, '') = '' OR r.CoordinatorKey = CoordinatorKey)) x
  WHERE x.RowNumber = 1 OR NOT v_distinct;
  CALL BELVONIA_PatientResponsibilitiesOut();
END //

-- PatientHaveResponsibilities: the patient's responsibilities.
CREATE OR REPLACE PROCEDURE BELVONIA_PatientResponsibilitiesCount(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN PatientCode VARCHAR(50))
BEGIN
  SELECT COUNT(*) AS `Count` FROM BELVONIA_PatientResponsibilities r WHERE r.ProjectCode = ProjectCode AND r.PatientCode = PatientCode;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_PatientResponsibilitiesInsert(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN PatientCode VARCHAR(50), IN ResponsibilitieKey VARCHAR(50), IN ActivityFlagCode VARCHAR(50), IN DoctorKey VARCHAR(50), IN StructCode VARCHAR(50),
  IN EducatorKey VARCHAR(50), IN CoordinatorKey VARCHAR(50), IN BeginDate DATETIME, IN EndDate DATETIME, IN CreatedDate DATETIME,
  IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_PatientResponsibilities (ProjectCode, PatientCode, ResponsibilitieKey, ActivityFlagCode, DoctorKey, StructCode,
    EducatorKey, CoordinatorKey, BeginDate, EndDate, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (ProjectCode, PatientCode, ResponsibilitieKey, ActivityFlagCode, DoctorKey, StructCode, EducatorKey, CoordinatorKey,
    BeginDate, EndDate, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

-- Update: the row of @ResponsibilitieKey; Actif: the patient's active one ends the day before
-- @BeginDate (the new one's start) and is no longer active.
CREATE OR REPLACE PROCEDURE BELVONIA_PatientResponsibilitiesUpdate(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN PatientCode VARCHAR(50), IN ResponsibilitieKey VARCHAR(50), IN ActivityFlagCode VARCHAR(50), IN DoctorKey VARCHAR(50), IN StructCode VARCHAR(50),
  IN EducatorKey VARCHAR(50), IN CoordinatorKey VARCHAR(50), IN BeginDate DATETIME, IN EndDate DATETIME, IN ModifiedDate DATETIME,
  IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  IF Mode = 'Actif' THEN
    UPDATE BELVONIA_PatientResponsibilities r SET r.ActivityFlagCode = '0', r.EndDate = DATE_SUB(DATE(BeginDate), INTERVAL 1 DAY),
      r.ModifiedDate = ModifiedDate, r.ModifiedBy = ModifiedBy, r.LastUpdate = LastUpdate
    WHERE r.ProjectCode = ProjectCode AND r.PatientCode = PatientCode AND r.ActivityFlagCode = '1';
  ELSE
    UPDATE BELVONIA_PatientResponsibilities r SET r.ActivityFlagCode = ActivityFlagCode, r.DoctorKey = DoctorKey, r.StructCode = StructCode,
      r.EducatorKey = EducatorKey, r.CoordinatorKey = CoordinatorKey, r.BeginDate = BeginDate, r.EndDate = EndDate,
      r.ModifiedDate = ModifiedDate, r.ModifiedBy = ModifiedBy, r.LastUpdate = LastUpdate
    WHERE r.ProjectCode = ProjectCode AND r.PatientCode = PatientCode AND r.ResponsibilitieKey = ResponsibilitieKey;
  END IF;
END //

-- PatientPriseEnCharge: every responsibility of the patient; ResponsibilitieKey: that one.
CREATE OR REPLACE PROCEDURE BELVONIA_PatientResponsibilitiesDelete(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN PatientCode VARCHAR(50), IN ResponsibilitieKey VARCHAR(50), IN BeginDate DATETIME)
BEGIN
  DELETE r FROM BELVONIA_PatientResponsibilities r
  WHERE r.ProjectCode = ProjectCode AND r.PatientCode = PatientCode
    AND (Mode = 'PatientPriseEnCharge' OR r.ResponsibilitieKey = ResponsibilitieKey);
END //

-- ------------------------------------------------------------ quotas (samples given)
CREATE OR REPLACE PROCEDURE BELVONIA_QuotasPatientsList(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50), IN DoctorKey VARCHAR(50))
BEGIN
  SELECT q.* FROM BELVONIA_QuotasPatients q
  WHERE q.ProjectCode = ProjectCode AND (Mode <> 'PatientCode' OR q.PatientCode = PatientCode)
  ORDER BY q.QuotasDate;
END //

-- SumQuotasPatientCode: the patient's total (OfferedQuantity = sum); QuotasHorsVisite: the
-- quota given outside a visit on @QuotasDate.
CREATE OR REPLACE PROCEDURE BELVONIA_QuotasPatientsGet(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50),
  IN DoctorKey VARCHAR(50), IN FormCode VARCHAR(50), IN QuotasDate DATETIME)
BEGIN
  IF Mode = 'SumQuotasPatientCode' THEN
    SELECT q.ProjectCode, q.PatientCode, MAX(q.DoctorKey) AS DoctorKey, '' AS FormCode, SUM(q.OfferedQuantity) AS OfferedQuantity,
      MAX(q.QuotasDate) AS QuotasDate, '' AS Comment, '' AS IsOutVisiteFlagCode, MAX(q.CreatedDate) AS CreatedDate, MAX(q.CreatedBy) AS CreatedBy,
      MAX(q.ModifiedDate) AS ModifiedDate, MAX(q.ModifiedBy) AS ModifiedBy, MAX(q.LastUpdate) AS LastUpdate
    FROM BELVONIA_QuotasPatients q WHERE q.ProjectCode = ProjectCode AND q.PatientCode = PatientCode
    GROUP BY q.ProjectCode, q.PatientCode;
  ELSE
    SELECT q.* FROM BELVONIA_QuotasPatients q
    WHERE q.ProjectCode = ProjectCode AND q.PatientCode = PatientCode
      AND ((Mode = 'QuotasHorsVisite' AND q.IsOutVisiteFlagCode = '1' AND DATE(q.QuotasDate) = DATE(QuotasDate))
        OR (Mode = 'FormCode' AND q.FormCode = FormCode));
  END IF;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_QuotasPatientsInsert(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50),
  IN DoctorKey VARCHAR(50), IN FormCode VARCHAR(50), IN OfferedQuantity DOUBLE, IN QuotasDate DATETIME, IN Comment VARCHAR(1000),
  IN IsOutVisiteFlagCode VARCHAR(50), IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50),
  IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_QuotasPatients (ProjectCode, PatientCode, DoctorKey, FormCode, OfferedQuantity, QuotasDate, Comment,
    IsOutVisiteFlagCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (ProjectCode, PatientCode, IFNULL(DoctorKey, ''), IFNULL(FormCode, ''), IFNULL(OfferedQuantity, 0), QuotasDate, Comment,
    IsOutVisiteFlagCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

-- PatientCode: every quota of the patient.
CREATE OR REPLACE PROCEDURE BELVONIA_QuotasPatientsDelete(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50),
  IN DoctorKey VARCHAR(50), IN FormCode VARCHAR(50))
BEGIN
  DELETE q FROM BELVONIA_QuotasPatients q
  WHERE q.ProjectCode = ProjectCode AND q.PatientCode = PatientCode AND (Mode = 'PatientCode' OR q.FormCode = FormCode);
END //

-- The quota batch. '01' and '05' (after a visit is validated; '05' for offered and replicated
-- projects): the visit's follow-up marked for a sample (EchantillonFlagCode '1') gives the project's
-- offered quantity to the patient, once per form. '05' then computes what the patients (the one
-- given, or all of the project) need at their next open follow-up: the offered quantity when that
-- follow-up is marked for a sample (report 0509). Every mode then recounts what the patient
-- (when given) was offered and, for the doctor, the quota header.
CREATE OR REPLACE PROCEDURE BELVONIA_BatchTreatments(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50),
  IN FormCode VARCHAR(50), IN FollowUpDate DATETIME, IN DoctorKey VARCHAR(50), IN UserKey VARCHAR(50))
BEGIN
  IF Mode IN ('01', '05') AND IFNULL(FormCode, '') <> '' THEN
    INSERT INTO BELVONIA_QuotasPatients (ProjectCode, PatientCode, DoctorKey, FormCode, OfferedQuantity, QuotasDate, Comment,
      IsOutVisiteFlagCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
    SELECT f.ProjectCode, f.PatientCode, IFNULL(DoctorKey, ''), f.FormCode, IFNULL(p.OfferedQuantity, 0), IFNULL(FollowUpDate, NOW()), '',
      '0', NOW(), UserKey, NOW(), UserKey, NOW()
    FROM BELVONIA_FollowUps f JOIN BELVONIA_Projects p ON p.ProjectCode = f.ProjectCode
    WHERE f.ProjectCode = ProjectCode AND f.PatientCode = PatientCode AND f.FormCode = FormCode AND f.AssociateTreatmentCode = '00'
      AND IFNULL(f.EchantillonFlagCode, '0') = '1'
      AND NOT EXISTS (SELECT 1 FROM BELVONIA_QuotasPatients q WHERE q.ProjectCode = f.ProjectCode AND q.PatientCode = f.PatientCode AND q.FormCode = f.FormCode)
    LIMIT 1;
  END IF;
  IF Mode = '05' THEN
    UPDATE BELVONIA_Patients pa JOIN BELVONIA_Projects p ON p.ProjectCode = pa.ProjectCode
    SET pa.NeededOfferedQuantity = IF(EXISTS (SELECT 1 FROM BELVONIA_FollowUps f WHERE f.ProjectCode = pa.ProjectCode
        AND f.PatientCode = pa.PatientCode AND f.FollowupStatusCode = '00' AND IFNULL(f.EchantillonFlagCode, '0') = '1'
        AND f.FollowupDate = (SELECT MIN(f2.FollowupDate) FROM BELVONIA_FollowUps f2 WHERE f2.ProjectCode = pa.ProjectCode
          AND f2.PatientCode = pa.PatientCode AND f2.FollowupStatusCode = '00')), p.OfferedQuantity, 0)
    WHERE pa.ProjectCode = ProjectCode AND (IFNULL(PatientCode, '') = '' OR pa.PatientCode = PatientCode);
  END IF;
  UPDATE BELVONIA_Patients pa SET pa.TotalOfferedQuantity = (SELECT IFNULL(SUM(q.OfferedQuantity), 0) FROM BELVONIA_QuotasPatients q
      WHERE q.ProjectCode = pa.ProjectCode AND q.PatientCode = pa.PatientCode)
  WHERE pa.ProjectCode = ProjectCode AND (IFNULL(PatientCode, '') = '' OR pa.PatientCode = PatientCode);
  UPDATE BELVONIA_QuotasHeaders h SET h.OfferedQuantity = (SELECT IFNULL(SUM(q.OfferedQuantity), 0) FROM BELVONIA_QuotasPatients q
      WHERE q.ProjectCode = h.ProjectCode AND q.DoctorKey = h.InterveningKey), h.LastUpdate = NOW()
  WHERE h.ProjectCode = ProjectCode AND h.InterveningKey = IFNULL(DoctorKey, '');
END //

-- ------------------------------------------------------------ of other areas, reached by these jobs
-- (kept only where the owning area has not written them)
CREATE PROCEDURE IF NOT EXISTS BELVONIA_ProjectHelpersCount(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN HelperKey VARCHAR(50))
BEGIN
  -- ExistHelperKey: the helpers of the intervening party given as @HelperKey (the follow-ups' source).
  SELECT COUNT(*) AS `Count` FROM BELVONIA_ProjectHelpers h WHERE h.ProjectCode = ProjectCode
    AND h.InterveningKey = IF(Mode = 'ExistHelperKey', HelperKey, InterveningKey);
END //

CREATE PROCEDURE IF NOT EXISTS BELVONIA_EventsInsert(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN EventKey VARCHAR(50),
  IN ProjectCode VARCHAR(50), IN EventCode VARCHAR(50), IN EventModeCode VARCHAR(50), IN CallingRoleCode VARCHAR(50), IN CallingKey VARCHAR(50),
  IN ConcerningRoleCode VARCHAR(50), IN ConcerningKey VARCHAR(50), IN EventDate DATETIME, IN CategoryCode VARCHAR(50), IN Comment LONGTEXT,
  IN DataLink VARCHAR(255), IN KeyWord VARCHAR(50), IN StatusCode VARCHAR(50), IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50),
  IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_Events (EventKey, KeyWord, ProjectCode, EventCode, EventModeCode, CallingRoleCode, CallingKey, ConcerningRoleCode,
    ConcerningKey, EventDate, CategoryCode, Comment, DataLink, StatusCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (EventKey, KeyWord, ProjectCode, EventCode, EventModeCode, CallingRoleCode, CallingKey, ConcerningRoleCode,
    ConcerningKey, EventDate, CategoryCode, Comment, DataLink, StatusCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

DELIMITER ;

-- Reference lists of the patient screens.
INSERT IGNORE INTO Privetec_References (KeyWord, Code, LabelFr, LabelEn, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) VALUES
  ('SEXE', 'M', 'Masculin', 'Male', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('SEXE', 'F', 'Féminin', 'Female', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('STATUSPATIENT', 'ACTIF', 'Actif', 'Active', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('STATUSPATIENT', 'ENDED', 'Fin de programme', 'Programme ended', NOW(), 'admin', NOW(), 'admin', NOW());

-- Visit types offered in the visit form (DrpType, referenciel VISITETYPE).
INSERT IGNORE INTO Privetec_Referenciels (KeyWord, Code, Label, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) VALUES
  ('REFERENCIEL', 'VISITETYPE', 'Types de visite', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('VISITETYPE', '01', 'Appel téléphonique', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('VISITETYPE', '02', 'Visite à domicile', NOW(), 'admin', NOW(), 'admin', NOW());
