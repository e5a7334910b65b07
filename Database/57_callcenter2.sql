-- Call centre, part 2: the events journal and the event sheets (adverse-event / stop
-- reports). MariaDB procedures of these jobs, written from what their callers pass and read.
-- (The follow-up procedures and BELVONIA_EventsInsert are in 55_callcenter1.sql.)
-- Load: mariadb -uroot belvonia < Database/57_callcenter2.sql
-- Events: EventModeCode MANUEL|AUTO, StatusCode '00' open / '01' closed (CtrlEventList.Row_Closing).
-- Event sheets: FicheTypeCode STOP|EFFECT (reference FEITYPE), StatusCode '00' saved / '01'
-- validated (reference FEISTATUS). The sheet readers (EventReportGet) take the patient's code in
-- @ReportCode. A sheet without an end of event carries 2040-12-31 (EventReport.EventEndDateLabel).

DELIMITER //

-- ------------------------------------------------------------ events journal
-- Project / Manuel / Auto (+ OnlyOpened), ManuelOnlyOpened: the project's events of that mode.
CREATE OR REPLACE PROCEDURE BELVONIA_EventsList(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN EventCode VARCHAR(50), IN EventModeCode VARCHAR(50), IN CallingRoleCode VARCHAR(50), IN CallingKey VARCHAR(50),
  IN ConcerningRoleCode VARCHAR(50), IN ConcerningKey VARCHAR(50), IN EventDate DATETIME, IN CategoryCode VARCHAR(50),
  IN DataLink VARCHAR(255), IN KeyWord VARCHAR(50))
BEGIN
  SELECT e.KeyWord, e.EventKey, e.ProjectCode, e.EventCode, e.EventModeCode, e.CategoryCode, e.Comment, e.DataLink,
    e.CallingRoleCode, e.CallingKey, e.ConcerningRoleCode, e.ConcerningKey, e.StatusCode, e.EventDate,
    e.CreatedDate, e.CreatedBy, e.ModifiedDate, e.ModifiedBy, e.LastUpdate
  FROM BELVONIA_Events e
  WHERE e.ProjectCode = ProjectCode
    AND (Mode LIKE 'Project%' OR e.EventModeCode = EventModeCode)
    AND (Mode NOT LIKE '%OnlyOpened' OR e.StatusCode = '00')
  ORDER BY e.EventDate DESC, e.EventKey DESC;
END //

-- EventKey: one event; DataLink: the event of that link (project|patient|form); ProjectCode: the
-- project's event of that key (the task screens).
CREATE OR REPLACE PROCEDURE BELVONIA_EventsGet(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN EventKey VARCHAR(50), IN DataLink VARCHAR(255))
BEGIN
  SELECT e.KeyWord, e.EventKey, e.ProjectCode, e.EventCode, e.EventModeCode, e.CategoryCode, e.Comment, e.DataLink,
    e.CallingRoleCode, e.CallingKey, e.ConcerningRoleCode, e.ConcerningKey, e.StatusCode, e.EventDate,
    e.CreatedDate, e.ModifiedDate, e.LastUpdate, e.CreatedBy, e.ModifiedBy
  FROM BELVONIA_Events e
  WHERE (Mode = 'EventKey' AND e.EventKey = EventKey)
     OR (Mode = 'DataLink' AND e.DataLink = DataLink)
     OR (Mode = 'ProjectCode' AND e.ProjectCode = ProjectCode AND e.EventKey = EventKey)
  ORDER BY e.EventDate, e.EventKey;
END //

-- Label: events equal to the one about to be written (project-event-calling role-calling actor-
-- concerning role-concerning actor-comment-day-month-year, as EventNew builds it, in @EventKey).
CREATE OR REPLACE PROCEDURE BELVONIA_EventsCount(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN EventKey VARCHAR(1000))
BEGIN
  SELECT COUNT(*) AS `Count` FROM BELVONIA_Events e
  WHERE CONCAT_WS('-', e.ProjectCode, IFNULL(e.EventCode, ''), IFNULL(e.CallingRoleCode, ''), IFNULL(e.CallingKey, ''),
      IFNULL(e.ConcerningRoleCode, ''), IFNULL(e.ConcerningKey, ''), IFNULL(e.Comment, ''), DAY(e.EventDate), MONTH(e.EventDate),
      YEAR(e.EventDate)) = EventKey;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_EventsUpdate(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN EventKey VARCHAR(50),
  IN ProjectCode VARCHAR(50), IN EventCode VARCHAR(50), IN EventModeCode VARCHAR(50), IN CallingRoleCode VARCHAR(50), IN CallingKey VARCHAR(50),
  IN ConcerningRoleCode VARCHAR(50), IN ConcerningKey VARCHAR(50), IN EventDate DATETIME, IN CategoryCode VARCHAR(50), IN Comment LONGTEXT,
  IN DataLink VARCHAR(255), IN KeyWord VARCHAR(50), IN StatusCode VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50),
  IN LastUpdate DATETIME)
BEGIN
  UPDATE BELVONIA_Events e SET e.KeyWord = KeyWord, e.ProjectCode = ProjectCode, e.EventCode = EventCode,
    e.EventModeCode = EventModeCode, e.CallingRoleCode = CallingRoleCode, e.CallingKey = CallingKey,
    e.ConcerningRoleCode = ConcerningRoleCode, e.ConcerningKey = ConcerningKey, e.EventDate = EventDate,
    e.CategoryCode = CategoryCode, e.Comment = Comment, e.DataLink = DataLink, e.StatusCode = StatusCode,
    e.ModifiedDate = ModifiedDate, e.ModifiedBy = ModifiedBy, e.LastUpdate = LastUpdate
  WHERE e.EventKey = EventKey;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_EventsDelete(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN EventKey VARCHAR(50))
BEGIN
  DELETE FROM BELVONIA_Events WHERE BELVONIA_Events.EventKey = EventKey;
END //

-- ------------------------------------------------------------ event sheets
-- Columns of a sheet as EventReportGet/List read them (dates parsed from their text: never NULL).
CREATE OR REPLACE PROCEDURE BELVONIA_EventReportsList(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN FicheTypeCode VARCHAR(50))
BEGIN
  SELECT r.FicheTypeCode, r.ProjectCode, r.ReportCode, r.PatientCode, r.DoctorCode, IFNULL(r.CallDate, r.CreatedDate) AS CallDate,
    r.EventCode, r.Description, IFNULL(r.EventBeginDate, r.CallDate) AS EventBeginDate,
    IFNULL(r.EventEndDate, '2040-12-31') AS EventEndDate, r.ProductCode, IFNULL(r.ProductBeginDate, r.CallDate) AS ProductBeginDate,
    IFNULL(r.ProductEndDate, r.CallDate) AS ProductEndDate, r.GraviteFlagCode, r.StatusCode, r.RelatedEffectCode,
    r.CreatedDate, r.CreatedBy, r.ModifiedDate, r.ModifiedBy, r.LastUpdate
  FROM BELVONIA_EventReports r
  WHERE r.ProjectCode = ProjectCode AND (IFNULL(FicheTypeCode, '') = '' OR r.FicheTypeCode = FicheTypeCode)
  ORDER BY r.CallDate DESC, r.ReportCode DESC;
END //

-- PatientCode: the patient's (@ReportCode) sheet of that type; FicheTypeEventCode: and of that
-- event; EventCode: and of that event and call day.
CREATE OR REPLACE PROCEDURE BELVONIA_EventReportsGet(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN ReportCode VARCHAR(50), IN FicheTypeCode VARCHAR(50), IN EventCode VARCHAR(255), IN CallDate DATETIME)
BEGIN
  SELECT r.FicheTypeCode, r.ProjectCode, r.ReportCode, r.PatientCode, r.DoctorCode, IFNULL(r.CallDate, r.CreatedDate) AS CallDate,
    r.EventCode, r.Description, IFNULL(r.EventBeginDate, r.CallDate) AS EventBeginDate,
    IFNULL(r.EventEndDate, '2040-12-31') AS EventEndDate, r.ProductCode, IFNULL(r.ProductBeginDate, r.CallDate) AS ProductBeginDate,
    IFNULL(r.ProductEndDate, r.CallDate) AS ProductEndDate, r.GraviteFlagCode, r.RelatedEffectCode, r.StatusCode,
    r.CreatedDate, r.CreatedBy, r.ModifiedDate, r.ModifiedBy, r.LastUpdate
  FROM BELVONIA_EventReports r
  WHERE r.ProjectCode = ProjectCode AND r.PatientCode = ReportCode AND r.FicheTypeCode = FicheTypeCode
    AND (Mode = 'PatientCode'
      OR (Mode = 'FicheTypeEventCode' AND r.EventCode = EventCode)
      OR (Mode = 'EventCode' AND r.EventCode = EventCode AND DATE(r.CallDate) = DATE(CallDate)))
  ORDER BY r.CreatedDate, r.ReportCode;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_EventReportsInsert(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN FicheTypeCode VARCHAR(50),
  IN ProjectCode VARCHAR(50), IN ReportCode VARCHAR(50), IN PatientCode VARCHAR(50), IN DoctorCode VARCHAR(50), IN CallDate DATETIME,
  IN EventCode VARCHAR(255), IN Description LONGTEXT, IN EventBeginDate DATETIME, IN EventEndDate DATETIME, IN ProductCode VARCHAR(50),
  IN ProductBeginDate DATETIME, IN ProductEndDate DATETIME, IN GraviteFlagCode VARCHAR(50), IN StatusCode VARCHAR(50),
  IN RelatedEffectCode VARCHAR(50), IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50),
  IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_EventReports (FicheTypeCode, ProjectCode, ReportCode, PatientCode, DoctorCode, CallDate, EventCode, Description,
    EventBeginDate, EventEndDate, ProductCode, ProductBeginDate, ProductEndDate, GraviteFlagCode, StatusCode, RelatedEffectCode,
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (FicheTypeCode, ProjectCode, ReportCode, PatientCode, DoctorCode, CallDate, EventCode, Description,
    EventBeginDate, EventEndDate, ProductCode, ProductBeginDate, ProductEndDate, GraviteFlagCode, StatusCode, RelatedEffectCode,
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

CREATE OR REPLACE PROCEDURE BELVONIA_EventReportsUpdate(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN FicheTypeCode VARCHAR(50),
  IN ProjectCode VARCHAR(50), IN ReportCode VARCHAR(50), IN PatientCode VARCHAR(50), IN DoctorCode VARCHAR(50), IN CallDate DATETIME,
  IN EventCode VARCHAR(255), IN Description LONGTEXT, IN EventBeginDate DATETIME, IN EventEndDate DATETIME, IN ProductCode VARCHAR(50),
  IN ProductBeginDate DATETIME, IN ProductEndDate DATETIME, IN GraviteFlagCode VARCHAR(50), IN StatusCode VARCHAR(50),
  IN RelatedEffectCode VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  UPDATE BELVONIA_EventReports r SET r.PatientCode = PatientCode, r.DoctorCode = DoctorCode, r.CallDate = CallDate,
    r.EventCode = EventCode, r.Description = Description, r.EventBeginDate = EventBeginDate, r.EventEndDate = EventEndDate,
    r.ProductCode = ProductCode, r.ProductBeginDate = ProductBeginDate, r.ProductEndDate = ProductEndDate,
    r.GraviteFlagCode = GraviteFlagCode, r.StatusCode = StatusCode, r.RelatedEffectCode = RelatedEffectCode,
    r.ModifiedDate = ModifiedDate, r.ModifiedBy = ModifiedBy, r.LastUpdate = LastUpdate
  WHERE r.ProjectCode = ProjectCode AND r.ReportCode = ReportCode AND r.FicheTypeCode = FicheTypeCode;
END //

-- ReportCode: the sheet and its details.
CREATE OR REPLACE PROCEDURE BELVONIA_EventReportsDelete(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN ReportCode VARCHAR(50), IN FicheTypeCode VARCHAR(50))
BEGIN
  DELETE FROM BELVONIA_EventReportsDetails WHERE BELVONIA_EventReportsDetails.ProjectCode = ProjectCode
    AND BELVONIA_EventReportsDetails.ReportCode = ReportCode;
  DELETE FROM BELVONIA_EventReports WHERE BELVONIA_EventReports.ProjectCode = ProjectCode
    AND BELVONIA_EventReports.ReportCode = ReportCode AND (IFNULL(FicheTypeCode, '') = '' OR BELVONIA_EventReports.FicheTypeCode = FicheTypeCode);
END //

-- ------------------------------------------------------------ event sheet details (EVOLUTION, GRAVITE...)
-- ReportCode: the sheet's details (of the patient and keyword when given).
CREATE OR REPLACE PROCEDURE BELVONIA_EventReportsDetailsList(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN ReportCode VARCHAR(50), IN PatientCode VARCHAR(50), IN keyWord VARCHAR(50))
BEGIN
  SELECT d.ProjectCode, d.ReportCode, d.PatientCode, d.keyWord, d.FieldCode, IFNULL(d.BeginDate, d.CreatedDate) AS BeginDate,
    IFNULL(d.EndDate, d.CreatedDate) AS EndDate, d.CreatedDate, d.CreatedBy, d.ModifiedDate, d.ModifiedBy, d.LastUpdate
  FROM BELVONIA_EventReportsDetails d
  WHERE d.ProjectCode = ProjectCode AND d.ReportCode = ReportCode
    AND (IFNULL(PatientCode, '') = '' OR d.PatientCode = PatientCode) AND (IFNULL(keyWord, '') = '' OR d.keyWord = keyWord)
  ORDER BY d.keyWord, d.FieldCode;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_EventReportsDetailsGet(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN ReportCode VARCHAR(50), IN PatientCode VARCHAR(50), IN keyWord VARCHAR(50), IN FieldCode VARCHAR(50))
BEGIN
  SELECT d.ProjectCode, d.ReportCode, d.PatientCode, d.keyWord, d.FieldCode, IFNULL(d.BeginDate, d.CreatedDate) AS BeginDate,
    IFNULL(d.EndDate, d.CreatedDate) AS EndDate, d.CreatedDate, d.CreatedBy, d.ModifiedDate, d.ModifiedBy, d.LastUpdate
  FROM BELVONIA_EventReportsDetails d
  WHERE d.ProjectCode = ProjectCode AND d.ReportCode = ReportCode AND d.PatientCode = PatientCode AND d.keyWord = keyWord
    AND d.FieldCode = FieldCode;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_EventReportsDetailsCount(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN ReportCode VARCHAR(50), IN PatientCode VARCHAR(50), IN keyWord VARCHAR(50), IN FieldCode VARCHAR(50))
BEGIN
  SELECT COUNT(*) AS `Count` FROM BELVONIA_EventReportsDetails d
  WHERE d.ProjectCode = ProjectCode AND d.ReportCode = ReportCode AND d.PatientCode = PatientCode AND d.keyWord = keyWord
    AND d.FieldCode = FieldCode;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_EventReportsDetailsInsert(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN ReportCode VARCHAR(50), IN PatientCode VARCHAR(50), IN keyWord VARCHAR(50), IN FieldCode VARCHAR(50), IN BeginDate DATETIME,
  IN EndDate DATETIME, IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50),
  IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_EventReportsDetails (ProjectCode, ReportCode, PatientCode, keyWord, FieldCode, BeginDate, EndDate,
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (ProjectCode, ReportCode, IFNULL(PatientCode, ''), keyWord, FieldCode, BeginDate, EndDate,
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

CREATE OR REPLACE PROCEDURE BELVONIA_EventReportsDetailsUpdate(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN ReportCode VARCHAR(50), IN PatientCode VARCHAR(50), IN keyWord VARCHAR(50), IN FieldCode VARCHAR(50), IN BeginDate DATETIME,
  IN EndDate DATETIME, IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  UPDATE BELVONIA_EventReportsDetails d SET d.BeginDate = BeginDate, d.EndDate = EndDate, d.ModifiedDate = ModifiedDate,
    d.ModifiedBy = ModifiedBy, d.LastUpdate = LastUpdate
  WHERE d.ProjectCode = ProjectCode AND d.ReportCode = ReportCode AND d.PatientCode = PatientCode AND d.keyWord = keyWord
    AND d.FieldCode = FieldCode;
END //

-- KeyWord: the sheet's details of that keyword (every patient when none is given).
CREATE OR REPLACE PROCEDURE BELVONIA_EventReportsDetailsDelete(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN ReportCode VARCHAR(50), IN PatientCode VARCHAR(50), IN keyWord VARCHAR(50), IN FieldCode VARCHAR(50))
BEGIN
  DELETE FROM BELVONIA_EventReportsDetails
  WHERE BELVONIA_EventReportsDetails.ProjectCode = ProjectCode AND BELVONIA_EventReportsDetails.ReportCode = ReportCode
    AND (IFNULL(PatientCode, '') = '' OR BELVONIA_EventReportsDetails.PatientCode = PatientCode)
    AND BELVONIA_EventReportsDetails.keyWord = keyWord
    AND (IFNULL(FieldCode, '') = '' OR BELVONIA_EventReportsDetails.FieldCode = FieldCode);
END //

DELIMITER ;

-- Reference lists of the events journal and the event sheets.
INSERT IGNORE INTO Privetec_References (KeyWord, Code, LabelFr, LabelEn, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) VALUES
  ('EVENTMODE', 'MANUEL', 'Manuel', 'Manual', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVENTMODE', 'AUTO', 'Automatique', 'Automatic', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVENTSTATUS', '00', 'Ouvert', 'Open', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVENTSTATUS', '01', 'Clôturé', 'Closed', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('CATEGORY', '1', 'Appel entrant', 'Incoming call', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('CATEGORY', '2', 'Appel sortant', 'Outgoing call', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('CATEGORY', '3', 'Automatique', 'Automatic', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('FEITYPE', 'STOP', 'Fiche arrêt', 'Stop sheet', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('FEITYPE', 'EFFECT', 'Fiche effet indésirable', 'Adverse effect sheet', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('FEISTATUS', '00', 'Enregistrée', 'Saved', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('FEISTATUS', '01', 'Validée', 'Validated', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVENTFICHELABEL', '23', 'Effet lié au traitement', 'Effect related to the treatment', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVENTFICHELABEL', '24', 'Oui', 'Yes', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVENTFICHELABEL', '25', 'Non', 'No', NOW(), 'admin', NOW(), 'admin', NOW());

-- Types of the automatic journal events (mode AUTO, labelled from these references): the codes the
-- code writes itself (EventsInsertAuto callers, FollowUpSend's reassignment "10", which the
-- editions' events choice leaves out).
INSERT IGNORE INTO Privetec_References (KeyWord, Code, LabelFr, LabelEn, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) VALUES
  ('EVENT', '0', 'Visite décalée', 'Follow-up shifted', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVENT', '1', 'Visite abandonnée après retards', 'Follow-up dropped after delays', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVENT', '2', 'Visite annulée', 'Follow-up cancelled', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVENT', '3', 'Effet indésirable', 'Adverse effect', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVENT', '4', 'Interruption du patient', 'Patient break', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVENT', '5', 'Arrêt du patient', 'Patient stop', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVENT', '6', 'Reprise du patient', 'Patient return', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVENT', '7', 'Echantillons hors visite', 'Samples outside a visit', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVENT', '9', 'Visite annulée par l''interruption', 'Follow-up cancelled by the break', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVENT', '10', 'Visite transférée', 'Follow-up reassigned', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVENT', '11', 'Inscription du patient', 'Patient registration', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVENT', '12', 'Echantillons d''une visite rectifiés', 'Samples of a visit corrected', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVENT', '13', 'Fin de programme', 'End of programme', NOW(), 'admin', NOW(), 'admin', NOW());

INSERT IGNORE INTO Privetec_Referenciels (KeyWord, Code, Label, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) VALUES
  ('REFERENCIEL', 'EVENT', 'Evénements', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('REFERENCIEL', 'INDESIRABLEEVENT', 'Evénements indésirables', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('REFERENCIEL', 'INDESIRABLEEFFECT', 'Effets indésirables', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('REFERENCIEL', 'EVOLUTION', 'Evolutions', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('REFERENCIEL', 'GRAVITE', 'Gravités', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('REFERENCIEL', 'MALADIE', 'Maladies', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVENT', 'EV1', 'Appel du patient', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVENT', 'EV2', 'Appel du médecin', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('INDESIRABLEEFFECT', 'IE1', 'Nausées', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('INDESIRABLEEFFECT', 'IE2', 'Céphalées', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('INDESIRABLEEVENT', 'IV1', 'Arrêt du traitement', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVOLUTION', 'EO1', 'Guérison', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('EVOLUTION', 'EO2', 'En cours', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('GRAVITE', 'GR1', 'Hospitalisation', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('GRAVITE', 'GR2', 'Incapacité', NOW(), 'admin', NOW(), 'admin', NOW());
