-- Editions: saved report selections and the data of the twelve reports (0501-0512).
-- Procedures of Privetec/Providers/EditionProvider.cs, parameters as the provider binds them.
--
-- A selection (header) belongs to a report (EditionCode) and its creator (CreatedBy); its detail rows
-- hold the chosen items by list type: 01 projects, 02 coordinators, 03 educators, 06 projects (out of
-- quotas), 05 users the selection is shared with (the creator included).
--
-- BELVONIA_Editions: one result table per report, columns as the report controls read them. A row
-- passes the selection when the selection holds no item of its own type (selection "" or empty:
-- everything), or when its project (types 01, 06), its coordinator (02) or its educator (03) is one
-- of the items. A patient's coordinator, educator and doctor are those of its latest responsibility.
-- Columns of the temporary tables that share a parameter's name are read qualified.
-- Periods take whole days: from the begin date to the end of the end date.
-- V0, the inclusion visit, is the follow-up of the project's first action (lowest SequenceAction).

DELIMITER //

-- ---------------------------------------------------------------- selection headers
CREATE OR REPLACE PROCEDURE BELVONIA_EditSelectionHeadersInsert(
  IN Mode VARCHAR(50), IN EditionCode VARCHAR(50), IN SelectionCode VARCHAR(50), IN SelectionTypeCode VARCHAR(50),
  IN SelectionLabel VARCHAR(255), IN StartDate VARCHAR(50), IN EndDate VARCHAR(50), IN CreatedDate DATETIME,
  IN CreatedBy VARCHAR(100), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_EditSelectionHeaders (EditionCode, SelectionCode, SelectionTypeCode, SelectionLabel, StartDate, EndDate,
    CreatedBy, CreatedDate, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (EditionCode, SelectionCode, SelectionTypeCode, SelectionLabel, StartDate, EndDate,
    CreatedBy, IFNULL(CreatedDate, NOW()), ModifiedDate, ModifiedBy, LastUpdate);
END //

-- MajSelctDate: the period last executed with the selection.
CREATE OR REPLACE PROCEDURE BELVONIA_EditSelectionHeadersUpdate(
  IN Mode VARCHAR(50), IN EditionCode VARCHAR(50), IN SelectionCode VARCHAR(50), IN SelectionTypeCode VARCHAR(50),
  IN SelectionLabel VARCHAR(255), IN StartDate VARCHAR(50), IN EndDate VARCHAR(50),
  IN CreatedBy VARCHAR(100), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  UPDATE BELVONIA_EditSelectionHeaders h
     SET h.StartDate = StartDate, h.EndDate = EndDate,
         h.ModifiedDate = ModifiedDate, h.ModifiedBy = ModifiedBy, h.LastUpdate = LastUpdate
   WHERE h.EditionCode = EditionCode AND h.SelectionCode = SelectionCode AND h.CreatedBy = CreatedBy;
END //

-- SelectionCode: the selection and its items.
CREATE OR REPLACE PROCEDURE BELVONIA_EditSelectionHeadersDelete(
  IN Mode VARCHAR(50), IN EditionCode VARCHAR(50), IN SelectionCode VARCHAR(50), IN CreatedBy VARCHAR(100))
BEGIN
  DELETE d FROM BELVONIA_EditSelectionDetails d
   WHERE d.EditionCode = EditionCode AND d.SelectionCode = SelectionCode AND d.CreatedBy = CreatedBy;
  DELETE h FROM BELVONIA_EditSelectionHeaders h
   WHERE h.EditionCode = EditionCode AND h.SelectionCode = SelectionCode AND h.CreatedBy = CreatedBy;
END //

-- SelectionCode: one selection of a report. The creator is given by the code when it knows it; a
-- selection shared with the user is found by its code alone.
CREATE OR REPLACE PROCEDURE BELVONIA_EditSelectionHeadersGet(
  IN Mode VARCHAR(50), IN EditionCode VARCHAR(50), IN SelectionCode VARCHAR(50), IN CreatedBy VARCHAR(100))
BEGIN
  SELECT h.EditionCode, h.SelectionCode, h.SelectionTypeCode, h.SelectionLabel, h.StartDate, h.EndDate,
         IFNULL(h.CreatedDate, NOW()) AS CreatedDate, h.CreatedBy, IFNULL(h.ModifiedDate, NOW()) AS ModifiedDate,
         h.ModifiedBy, IFNULL(h.LastUpdate, NOW()) AS LastUpdate
    FROM BELVONIA_EditSelectionHeaders h
   WHERE h.EditionCode = EditionCode AND h.SelectionCode = SelectionCode
     AND (h.CreatedBy = CreatedBy OR EXISTS (SELECT 1 FROM BELVONIA_EditSelectionDetails d
            WHERE d.EditionCode = h.EditionCode AND d.SelectionCode = h.SelectionCode AND d.CreatedBy = h.CreatedBy
              AND d.SelectionListTypeCode = '05' AND d.Code = CreatedBy))
   ORDER BY (h.CreatedBy = CreatedBy)
   LIMIT 1;
END //

-- EditionCode: the selections of a report that the user created or that were shared with him.
CREATE OR REPLACE PROCEDURE BELVONIA_EditSelectionHeadersList(
  IN Mode VARCHAR(50), IN EditionCode VARCHAR(50), IN SelectionTypeCode VARCHAR(50), IN CreatedBy VARCHAR(100))
BEGIN
  SELECT h.EditionCode, h.SelectionCode, h.SelectionTypeCode, h.SelectionLabel, h.StartDate, h.EndDate,
         h.CreatedDate, h.CreatedBy, h.ModifiedDate, h.ModifiedBy, h.LastUpdate
    FROM BELVONIA_EditSelectionHeaders h
   WHERE h.EditionCode = EditionCode
     AND (IFNULL(SelectionTypeCode, '') = '' OR h.SelectionTypeCode = SelectionTypeCode)
     AND (h.CreatedBy = CreatedBy OR EXISTS (SELECT 1 FROM BELVONIA_EditSelectionDetails d
            WHERE d.EditionCode = h.EditionCode AND d.SelectionCode = h.SelectionCode AND d.CreatedBy = h.CreatedBy
              AND d.SelectionListTypeCode = '05' AND d.Code = CreatedBy))
   ORDER BY h.SelectionLabel;
END //

-- SelectionLabel: how many other selections of the report the user has under that title.
CREATE OR REPLACE PROCEDURE BELVONIA_EditSelectionHeadersCount(
  IN Mode VARCHAR(50), IN EditionCode VARCHAR(50), IN SelectionCode VARCHAR(50), IN SelectionLabel VARCHAR(255),
  IN CreatedBy VARCHAR(100))
BEGIN
  SELECT COUNT(*) AS `Count`
    FROM BELVONIA_EditSelectionHeaders h
   WHERE h.EditionCode = EditionCode AND h.SelectionLabel = SelectionLabel AND h.CreatedBy = CreatedBy
     AND h.SelectionCode <> IFNULL(SelectionCode, '');
END //

-- ---------------------------------------------------------------- selection items
CREATE OR REPLACE PROCEDURE BELVONIA_EditSelectionDetailsInsert(
  IN Mode VARCHAR(50), IN EditionCode VARCHAR(50), IN SelectionCode VARCHAR(50), IN SelectionListTypeCode VARCHAR(50),
  IN Code VARCHAR(100), IN Label VARCHAR(255), IN CreatedDate DATETIME, IN CreatedBy VARCHAR(100),
  IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT IGNORE INTO BELVONIA_EditSelectionDetails (EditionCode, SelectionCode, SelectionListTypeCode, Code, Label,
    CreatedBy, CreatedDate, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (EditionCode, SelectionCode, SelectionListTypeCode, Code, Label,
    CreatedBy, IFNULL(CreatedDate, NOW()), ModifiedDate, ModifiedBy, LastUpdate);
END //

-- SelectionListTypeCode: the stored items of one list type.
-- ProjectListBySelectionListTypeCode / CoordinatorListBySelectionListTypeCode /
-- EducatorListBySelectionListTypeCode: the projects, coordinators or educators reached through the
-- items stored under the selection's own type (@SelectionListTypeCode), from the patients'
-- responsibilities; labels are filled by the caller.
CREATE OR REPLACE PROCEDURE BELVONIA_EditSelectionDetailsList(
  IN Mode VARCHAR(50), IN EditionCode VARCHAR(50), IN SelectionCode VARCHAR(50),
  IN SelectionListTypeCode VARCHAR(50), IN CreatedBy VARCHAR(100))
BEGIN
  IF Mode = 'SelectionListTypeCode' THEN
    SELECT d.EditionCode, d.SelectionCode, d.SelectionListTypeCode, d.Code, d.Label,
           d.CreatedDate, d.CreatedBy, d.ModifiedDate, d.ModifiedBy, d.LastUpdate
      FROM BELVONIA_EditSelectionDetails d
     WHERE d.EditionCode = EditionCode AND d.SelectionCode = SelectionCode
       AND d.SelectionListTypeCode = SelectionListTypeCode AND d.CreatedBy = CreatedBy
     ORDER BY d.Label;
  ELSE
    SELECT DISTINCT EditionCode AS EditionCode, SelectionCode AS SelectionCode,
           CASE Mode WHEN 'ProjectListBySelectionListTypeCode' THEN '01'
                     WHEN 'CoordinatorListBySelectionListTypeCode' THEN '02' ELSE '03' END AS SelectionListTypeCode,
           CASE Mode WHEN 'ProjectListBySelectionListTypeCode' THEN r.ProjectCode
                     WHEN 'CoordinatorListBySelectionListTypeCode' THEN r.CoordinatorKey ELSE r.EducatorKey END AS Code,
           '' AS Label, d.CreatedDate, d.CreatedBy, d.ModifiedDate, d.ModifiedBy, d.LastUpdate
      FROM BELVONIA_EditSelectionDetails d
      JOIN BELVONIA_PatientResponsibilities r
        ON d.Code = CASE WHEN SelectionListTypeCode IN ('01', '06') THEN r.ProjectCode
                         WHEN SelectionListTypeCode = '02' THEN r.CoordinatorKey ELSE r.EducatorKey END
     WHERE d.EditionCode = EditionCode AND d.SelectionCode = SelectionCode
       AND d.SelectionListTypeCode = SelectionListTypeCode AND d.CreatedBy = CreatedBy
       AND IFNULL(CASE Mode WHEN 'ProjectListBySelectionListTypeCode' THEN r.ProjectCode
                     WHEN 'CoordinatorListBySelectionListTypeCode' THEN r.CoordinatorKey ELSE r.EducatorKey END, '') <> '';
  END IF;
END //

-- ---------------------------------------------------------------- report data
CREATE OR REPLACE PROCEDURE BELVONIA_Editions(
  IN Mode VARCHAR(50), IN EditionCode VARCHAR(50), IN SelectionCode VARCHAR(50), IN SelectionTypeCode VARCHAR(50),
  IN UserName VARCHAR(100), IN ProjectCode VARCHAR(50), IN CoordinatorKey VARCHAR(50), IN EducatorKey VARCHAR(50),
  IN EventCode LONGTEXT, IN SourceRoleCode VARCHAR(50), IN DestinationRoleCode VARCHAR(50),
  IN BeginPeriod DATETIME, IN EndPeriod DATETIME, IN Culture VARCHAR(10))
BEGIN
  DECLARE v_begin DATETIME DEFAULT DATE(IFNULL(BeginPeriod, '1999-01-01'));
  DECLARE v_end DATETIME DEFAULT DATE(IFNULL(EndPeriod, '2040-01-01')) + INTERVAL 1 DAY;
  DECLARE v_type VARCHAR(50) DEFAULT IFNULL(SelectionTypeCode, '');
  DECLARE v_all INT DEFAULT 1;
  DECLARE v_events LONGTEXT DEFAULT IF(TRIM(IFNULL(EventCode, '')) = '', NULL, EventCode);
  DECLARE v_en INT DEFAULT (UPPER(IFNULL(Culture, '')) = 'EN');

  DROP TEMPORARY TABLE IF EXISTS tmp_EditionItems;
  CREATE TEMPORARY TABLE tmp_EditionItems (Code VARCHAR(100) PRIMARY KEY);
  INSERT IGNORE INTO tmp_EditionItems
    SELECT d.Code FROM BELVONIA_EditSelectionDetails d
     WHERE d.EditionCode = EditionCode AND d.SelectionCode = IFNULL(SelectionCode, '')
       AND d.CreatedBy = IFNULL(UserName, '') AND d.SelectionListTypeCode = v_type;
  SET v_all = (SELECT COUNT(*) FROM tmp_EditionItems) = 0;

  -- each patient's latest responsibility, with the names of its people
  DROP TEMPORARY TABLE IF EXISTS tmp_EditionResp;
  CREATE TEMPORARY TABLE tmp_EditionResp (PRIMARY KEY (ProjectCode, PatientCode)) AS
    SELECT r.ProjectCode, r.PatientCode, r.CoordinatorKey, r.EducatorKey, r.DoctorKey,
           CONCAT_WS(' ', ic.Name, ic.FirstName) AS Coordinator, CONCAT_WS(' ', ie.Name, ie.FirstName) AS Educator,
           CONCAT_WS(' ', id.Name, id.FirstName) AS Doctor
      FROM BELVONIA_PatientResponsibilities r
      LEFT JOIN Privetec_Intervening ic ON ic.InterveningKey = r.CoordinatorKey
      LEFT JOIN Privetec_Intervening ie ON ie.InterveningKey = r.EducatorKey
      LEFT JOIN Privetec_Intervening id ON id.InterveningKey = r.DoctorKey
     WHERE r.ResponsibilitieKey = (SELECT MAX(r2.ResponsibilitieKey) FROM BELVONIA_PatientResponsibilities r2
                                    WHERE r2.ProjectCode = r.ProjectCode AND r2.PatientCode = r.PatientCode);

  -- the rows of the report's source, each with its project, patient and people, kept when they pass the selection
  DROP TEMPORARY TABLE IF EXISTS tmp_EditionRows;
  CREATE TEMPORARY TABLE tmp_EditionRows (
    ProjectCode VARCHAR(50), ProjectLabel VARCHAR(255), PatientCode VARCHAR(50), PatientInformation VARCHAR(255),
    CoordinatorKey VARCHAR(50), Coordinator VARCHAR(255), EducatorKey VARCHAR(50), Educator VARCHAR(255),
    DoctorKey VARCHAR(50), Doctor VARCHAR(255), Label VARCHAR(255), Code VARCHAR(50), Source VARCHAR(255),
    Destination VARCHAR(255), InitialDate DATETIME, RowDate DATETIME, Quantity DOUBLE, IsV0 INT, VisiteType VARCHAR(255));

  IF Mode IN ('0501', '0511') THEN
    -- inclusions: patients registered in the period
    INSERT INTO tmp_EditionRows (ProjectCode, ProjectLabel, PatientCode, PatientInformation, CoordinatorKey, Coordinator,
                                 EducatorKey, Educator, RowDate)
    SELECT pa.ProjectCode, pr.ProjectLabel, pa.PatientCode, CONCAT_WS(' ', pa.Name, pa.FirstName),
           rs.CoordinatorKey, rs.Coordinator, rs.EducatorKey, rs.Educator, pa.InscriptionDate
      FROM BELVONIA_Patients pa
      JOIN BELVONIA_Projects pr ON pr.ProjectCode = pa.ProjectCode
      LEFT JOIN tmp_EditionResp rs ON rs.ProjectCode = pa.ProjectCode AND rs.PatientCode = pa.PatientCode
     WHERE pa.InscriptionDate >= v_begin AND pa.InscriptionDate < v_end;
  ELSEIF Mode IN ('0503', '0504', '0505', '0512') THEN
    -- follow-ups: done in the period (0503, 0504, 0512), or open and due on the begin day (0505)
    INSERT INTO tmp_EditionRows (ProjectCode, ProjectLabel, PatientCode, PatientInformation, CoordinatorKey, Coordinator,
                                 EducatorKey, Educator, DoctorKey, Doctor, Label, Source, Destination, InitialDate, RowDate,
                                 IsV0, VisiteType)
    SELECT f.ProjectCode, pr.ProjectLabel, f.PatientCode, f.PatientInformation, rs.CoordinatorKey, rs.Coordinator,
           rs.EducatorKey, rs.Educator, rs.DoctorKey, rs.Doctor, f.FollowupLabel, f.SourceInformation,
           f.DestinationInformation, f.InitialFollowupDate, f.FollowupDate,
           (a.SequenceAction = (SELECT MIN(a2.SequenceAction) FROM BELVONIA_Actions a2 WHERE a2.ProjectCode = f.ProjectCode)),
           vt.Label
      FROM BELVONIA_FollowUps f
      JOIN BELVONIA_Projects pr ON pr.ProjectCode = f.ProjectCode
      LEFT JOIN BELVONIA_Actions a ON a.ProjectCode = f.ProjectCode AND a.ActionCode = f.ActionCode
      LEFT JOIN tmp_EditionResp rs ON rs.ProjectCode = f.ProjectCode AND rs.PatientCode = f.PatientCode
      LEFT JOIN BELVONIA_FormDataHeaders fh ON fh.ProjectCode = f.ProjectCode AND fh.PatientCode = f.PatientCode AND fh.FormCode = f.FormCode
      LEFT JOIN Privetec_Referenciels vt ON vt.KeyWord = 'VISITETYPE' AND vt.Code = fh.VisiteTypeCode
     WHERE (Mode <> '0505' AND f.FollowupStatusCode = '01' AND f.FollowupDate >= v_begin AND f.FollowupDate < v_end)
        OR (Mode = '0505' AND f.FollowupStatusCode = '00' AND DATE(f.FollowupDate) = DATE(v_begin));
  ELSEIF Mode IN ('0502', '0506', '0510') THEN
    -- events of the period, of the chosen event codes (the list fragment is used as given)
    SET @edition_sql = CONCAT(
      'INSERT INTO tmp_EditionRows (ProjectCode, ProjectLabel, PatientCode, CoordinatorKey, Coordinator, EducatorKey, Educator, ',
      '  Label, Code, RowDate) ',
      'SELECT e.ProjectCode, pr.ProjectLabel, e.ConcerningKey, IFNULL(rs.CoordinatorKey, e.CallingKey), ',
      '  IFNULL(rs.Coordinator, CONCAT_WS('' '', ic.Name, ic.FirstName)), rs.EducatorKey, rs.Educator, ',
      '  IF(?, ev.LabelEn, ev.LabelFr), e.EventCode, e.EventDate ',
      'FROM BELVONIA_Events e JOIN BELVONIA_Projects pr ON pr.ProjectCode = e.ProjectCode ',
      'LEFT JOIN tmp_EditionResp rs ON rs.ProjectCode = e.ProjectCode AND rs.PatientCode = e.ConcerningKey ',
      'LEFT JOIN Privetec_Intervening ic ON ic.InterveningKey = e.CallingKey ',
      'LEFT JOIN Privetec_References ev ON ev.KeyWord = ''EVENT'' AND ev.Code = e.EventCode ',
      'WHERE e.EventDate >= ? AND e.EventDate < ?',
      IF(v_events IS NULL, '', CONCAT(' AND e.EventCode IN (', v_events, ')')));
    SET @edition_en = v_en, @edition_begin = v_begin, @edition_end = v_end;
    PREPARE edition_stmt FROM @edition_sql;
    EXECUTE edition_stmt USING @edition_en, @edition_begin, @edition_end;
    DEALLOCATE PREPARE edition_stmt;
  ELSEIF Mode IN ('0507', '0508') THEN
    -- samples given to patients in the period
    INSERT INTO tmp_EditionRows (ProjectCode, ProjectLabel, PatientCode, PatientInformation, CoordinatorKey, EducatorKey,
                                 DoctorKey, Doctor, Label, InitialDate, RowDate, Quantity)
    SELECT q.ProjectCode, pr.ProjectLabel, q.PatientCode, CONCAT_WS(' ', pa.Name, pa.FirstName), rs.CoordinatorKey, rs.EducatorKey,
           q.DoctorKey, CONCAT_WS(' ', id.Name, id.FirstName), IFNULL(fh.FormLabel, q.FormCode), q.QuotasDate, q.QuotasDate,
           q.OfferedQuantity
      FROM BELVONIA_QuotasPatients q
      JOIN BELVONIA_Projects pr ON pr.ProjectCode = q.ProjectCode
      LEFT JOIN BELVONIA_Patients pa ON pa.ProjectCode = q.ProjectCode AND pa.PatientCode = q.PatientCode
      LEFT JOIN tmp_EditionResp rs ON rs.ProjectCode = q.ProjectCode AND rs.PatientCode = q.PatientCode
      LEFT JOIN Privetec_Intervening id ON id.InterveningKey = q.DoctorKey
      LEFT JOIN BELVONIA_FormHeaders fh ON fh.ProjectCode = q.ProjectCode AND fh.FormCode = q.FormCode
     WHERE q.QuotasDate >= v_begin AND q.QuotasDate < v_end;
  ELSEIF Mode = '0509' THEN
    -- samples still needed by active patients, at their next open follow-up in the period
    INSERT INTO tmp_EditionRows (ProjectCode, ProjectLabel, PatientCode, PatientInformation, CoordinatorKey, EducatorKey,
                                 DoctorKey, Doctor, Label, RowDate, Quantity)
    SELECT pa.ProjectCode, pr.ProjectLabel, pa.PatientCode, CONCAT_WS(' ', pa.Name, pa.FirstName), rs.CoordinatorKey,
           rs.EducatorKey, rs.DoctorKey, rs.Doctor, f.FollowupLabel, f.FollowupDate, pa.NeededOfferedQuantity
      FROM BELVONIA_Patients pa
      JOIN BELVONIA_Projects pr ON pr.ProjectCode = pa.ProjectCode
      JOIN BELVONIA_FollowUps f ON f.ProjectCode = pa.ProjectCode AND f.PatientCode = pa.PatientCode AND f.FollowupStatusCode = '00'
       AND f.FollowupDate = (SELECT MIN(f2.FollowupDate) FROM BELVONIA_FollowUps f2 WHERE f2.ProjectCode = pa.ProjectCode
                              AND f2.PatientCode = pa.PatientCode AND f2.FollowupStatusCode = '00')
      LEFT JOIN tmp_EditionResp rs ON rs.ProjectCode = pa.ProjectCode AND rs.PatientCode = pa.PatientCode
     WHERE pa.NeededOfferedQuantity > 0 AND f.FollowupDate >= v_begin AND f.FollowupDate < v_end;
  END IF;

  IF NOT v_all THEN
    DELETE t FROM tmp_EditionRows t
     WHERE IFNULL(CASE WHEN v_type IN ('01', '06') THEN t.ProjectCode WHEN v_type = '02' THEN t.CoordinatorKey ELSE t.EducatorKey END, '')
           NOT IN (SELECT Code FROM tmp_EditionItems);
  END IF;

  CASE Mode
    WHEN '0501' THEN
      SELECT ProjectLabel, IFNULL(Coordinator, '') AS InitialSourceInformation, IFNULL(Educator, '') AS DestinationInformation,
             COUNT(DISTINCT t.ProjectCode, t.PatientCode) AS `Count`
        FROM tmp_EditionRows t GROUP BY ProjectLabel, Coordinator, Educator ORDER BY ProjectLabel, Coordinator, Educator;
    WHEN '0502' THEN
      SELECT ProjectLabel, IFNULL(Coordinator, '') AS InitialSourceInformation, IFNULL(Educator, '') AS DestinationInformation,
             IFNULL(Label, Code) AS EventType, COUNT(*) AS `Count`
        FROM tmp_EditionRows GROUP BY ProjectLabel, Coordinator, Educator, Label, Code ORDER BY ProjectLabel, Coordinator, Educator, EventType;
    WHEN '0503' THEN
      SELECT ProjectLabel, IFNULL(Coordinator, '') AS InitialSourceInformation, IFNULL(Educator, '') AS DestinationInformation,
             IFNULL(Doctor, '') AS DoctorName, Label AS FollowupLabel, IFNULL(VisiteType, '') AS VisiteTypeLabel, COUNT(*) AS `Count`
        FROM tmp_EditionRows WHERE NOT IFNULL(IsV0, 0)
       GROUP BY ProjectLabel, Coordinator, Educator, Doctor, Label, VisiteType ORDER BY ProjectLabel, Coordinator, Educator, DoctorName, FollowupLabel;
    WHEN '0504' THEN
      SELECT ProjectLabel, IFNULL(Coordinator, '') AS InitialSourceInformation, IFNULL(Educator, '') AS DestinationInformation,
             IFNULL(Doctor, '') AS DoctorName, Label AS FollowupLabel, IFNULL(VisiteType, '') AS VisiteTypeLabel, COUNT(*) AS `Count`
        FROM tmp_EditionRows
       GROUP BY ProjectLabel, Coordinator, Educator, Doctor, Label, VisiteType ORDER BY ProjectLabel, Coordinator, Educator, DoctorName, FollowupLabel;
    WHEN '0505' THEN
      SELECT ProjectLabel, IFNULL(Coordinator, '') AS InitialSourceInformation, IFNULL(Educator, '') AS DestinationInformation,
             PatientCode, PatientInformation, Label AS FollowupLabel, InitialDate AS InitialFollowupDate, RowDate AS FollowupDate
        FROM tmp_EditionRows ORDER BY ProjectLabel, InitialSourceInformation, PatientCode;
    WHEN '0506' THEN
      SELECT ProjectLabel, IFNULL(Coordinator, '') AS InitialSourceInformation, IFNULL(Label, Code) AS Label, COUNT(*) AS `Count`
        FROM tmp_EditionRows GROUP BY ProjectLabel, Coordinator, Label, Code ORDER BY ProjectLabel, InitialSourceInformation, Label;
    WHEN '0507' THEN
      SELECT ProjectLabel, PatientCode, PatientInformation, IFNULL(Doctor, '') AS DoctorName, Label AS FollowupLabel,
             InitialDate AS InitialFollowupDate, Quantity AS OfferedQuantity
        FROM tmp_EditionRows ORDER BY ProjectLabel, PatientCode, InitialFollowupDate;
    WHEN '0508' THEN
      SELECT ProjectLabel, IFNULL(Doctor, '') AS DoctorName, PatientCode, PatientInformation, Label AS FollowupLabel,
             InitialDate AS InitialFollowupDate, Quantity AS OfferedQuantity
        FROM tmp_EditionRows ORDER BY ProjectLabel, DoctorName, PatientCode, InitialFollowupDate;
    WHEN '0509' THEN
      SELECT ProjectLabel, IFNULL(Doctor, '') AS DoctorName, PatientCode, PatientInformation, Label AS FollowupLabel,
             RowDate AS PrescriptionDate, Quantity AS NeededNearOfferedQuantity
        FROM tmp_EditionRows ORDER BY ProjectLabel, DoctorName, PatientCode;
    WHEN '0510' THEN
      SELECT ProjectLabel, IFNULL(Coordinator, '') AS InitialSourceInformation, DATE_FORMAT(RowDate, '%m/%Y') AS `Month`,
             DATE_FORMAT(RowDate, '%Y%m') AS MonthNumber, Code, Code AS ActivityCode, IFNULL(Label, Code) AS Label, COUNT(*) AS `Count`
        FROM tmp_EditionRows
       GROUP BY ProjectLabel, Coordinator, DATE_FORMAT(RowDate, '%Y%m'), DATE_FORMAT(RowDate, '%m/%Y'), Code, Label
       ORDER BY ProjectLabel, InitialSourceInformation, MonthNumber, Label;
    WHEN '0511' THEN
      SELECT ProjectLabel, IFNULL(Coordinator, '') AS InitialSourceInformation, IFNULL(Educator, '') AS DestinationInformation,
             PatientCode, PatientInformation
        FROM tmp_EditionRows ORDER BY ProjectLabel, InitialSourceInformation, DestinationInformation, PatientCode;
    WHEN '0512' THEN
      SELECT ProjectLabel, IFNULL(Coordinator, '') AS InitialSourceInformation, IFNULL(Source, '') AS SourceInformation,
             Label AS FollowupLabel, COUNT(*) AS `Count`
        FROM tmp_EditionRows GROUP BY ProjectLabel, Coordinator, Source, Label ORDER BY ProjectLabel, InitialSourceInformation, SourceInformation, FollowupLabel;
    ELSE
      SELECT ProjectLabel FROM tmp_EditionRows WHERE 1 = 0;
  END CASE;

  DROP TEMPORARY TABLE IF EXISTS tmp_EditionRows;
  DROP TEMPORARY TABLE IF EXISTS tmp_EditionResp;
  DROP TEMPORARY TABLE IF EXISTS tmp_EditionItems;
END //

DELIMITER ;

-- The selection list types (TYPELISTEDIT) of the selection popup. (The report titles of the exports,
-- SIMEDITION <treatment>01, are seeded with the treatments in 90_seed.sql.)
INSERT IGNORE INTO Privetec_References (KeyWord, Code, LabelFr, LabelEn, CreatedDate, CreatedBy) VALUES
  ('TYPELISTEDIT', '01', 'Projets', 'Projects', NOW(), 'admin'),
  ('TYPELISTEDIT', '02', 'Coordinateurs', 'Coordinators', NOW(), 'admin'),
  ('TYPELISTEDIT', '03', 'Educateurs', 'Educators', NOW(), 'admin'),
  ('TYPELISTEDIT', '05', 'Utilisateurs', 'Users', NOW(), 'admin'),
  ('TYPELISTEDIT', '06', 'Projets hors quotas', 'Projects out of quotas', NOW(), 'admin');
