-- Interfaces: planned tasks, the export batch that carries them out, data errors.
-- Procedures of Privetec/Providers/SqlInterfacesProvider.cs, parameters as the provider binds them.
--
-- A planned task is one record for the export batch (LunchCode '01') to transfer: TaskCode 01 a
-- form (BELVONIA_FormDataHeaders), 02 an event (BELVONIA_Events), 03 a visit (BELVONIA_FollowUps).
-- OtherCode names the record: for forms and visits 'ProjectCode|PatientCode|FormCode' (the pages read
-- the patient and the form from the 2nd and 3rd parts), for events the EventKey. OriginalLastUpdate is
-- the record's LastUpdate when the task was planned. LunchLabel and TaskLabel are the labels of the
-- references LUNCHMODE and TASKTYPE.
-- A data error category holds in Request the SQL text that lists its offending rows; the page runs
-- that text as given to show them, and the refresh counts them.

DELIMITER //

-- ---------------------------------------------------------------- tasks
-- Mode ProjectCode: the tasks of the projects matching ProjectCode ('%' = all).
CREATE OR REPLACE PROCEDURE BELVONIA_TasksList(IN Mode VARCHAR(50), IN LunchCode VARCHAR(50), IN TaskCode VARCHAR(50),
  IN ProjectCode VARCHAR(50), IN OtherCode VARCHAR(50))
BEGIN
  SELECT t.LunchCode, t.LunchLabel, t.TaskCode, t.TaskLabel, t.ProjectCode, t.OtherCode, t.OriginalLastUpdate,
         t.CreatedDate, t.CreatedBy, t.ModifiedDate, t.ModifiedBy, t.LastUpdate
    FROM BELVONIA_Tasks t
   WHERE t.ProjectCode LIKE IFNULL(ProjectCode, '%')
   ORDER BY t.ProjectCode, t.TaskCode, t.OtherCode;
END //

-- Mode OtherCode: one task by its key.
CREATE OR REPLACE PROCEDURE BELVONIA_TasksGet(IN Mode VARCHAR(50), IN LunchCode VARCHAR(50), IN TaskCode VARCHAR(50),
  IN ProjectCode VARCHAR(50), IN OtherCode VARCHAR(50))
BEGIN
  SELECT t.LunchCode, t.LunchLabel, t.TaskCode, t.TaskLabel, t.ProjectCode, t.OtherCode, t.OriginalLastUpdate,
         t.CreatedDate, t.CreatedBy, t.ModifiedDate, t.ModifiedBy, t.LastUpdate
    FROM BELVONIA_Tasks t
   WHERE t.LunchCode = LunchCode AND t.TaskCode = TaskCode AND t.ProjectCode = ProjectCode AND t.OtherCode = OtherCode;
END //

-- Mode OtherCode: one task by its key.
-- Mode FilteredList: the tasks the list shows under its filters; the page passes the launch label,
-- the task label, the project and the other code as typed in the filters ('%' when empty), in the
-- LunchCode, TaskCode, ProjectCode and OtherCode parameters. A filter matches the start of the value,
-- '*' standing for any text, as the list filters do.
CREATE OR REPLACE PROCEDURE BELVONIA_TasksDelete(IN Mode VARCHAR(50), IN LunchCode VARCHAR(255), IN TaskCode VARCHAR(255),
  IN ProjectCode VARCHAR(255), IN OtherCode VARCHAR(255))
BEGIN
  IF Mode = 'FilteredList' THEN
    DELETE t FROM BELVONIA_Tasks t
     WHERE IFNULL(t.LunchLabel, '') LIKE CONCAT(REPLACE(TRIM(IFNULL(LunchCode, '%')), '*', '%'), '%')
       AND IFNULL(t.TaskLabel, '') LIKE CONCAT(REPLACE(TRIM(IFNULL(TaskCode, '%')), '*', '%'), '%')
       AND t.ProjectCode LIKE CONCAT(REPLACE(TRIM(IFNULL(ProjectCode, '%')), '*', '%'), '%')
       AND t.OtherCode LIKE CONCAT(REPLACE(TRIM(IFNULL(OtherCode, '%')), '*', '%'), '%');
  ELSE
    DELETE t FROM BELVONIA_Tasks t
     WHERE t.LunchCode = LunchCode AND t.TaskCode = TaskCode AND t.ProjectCode = ProjectCode AND t.OtherCode = OtherCode;
  END IF;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_TasksInsert(IN Mode VARCHAR(50), IN LunchCode VARCHAR(50), IN LunchLabel VARCHAR(255),
  IN TaskCode VARCHAR(50), IN TaskLabel VARCHAR(255), IN ProjectCode VARCHAR(50), IN OtherCode VARCHAR(50),
  IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN OriginalLastUpdate DATETIME, IN ModifiedDate DATETIME,
  IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_Tasks (LunchCode, LunchLabel, TaskCode, TaskLabel, ProjectCode, OtherCode, OriginalLastUpdate,
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (LunchCode, LunchLabel, TaskCode, TaskLabel, ProjectCode, OtherCode, OriginalLastUpdate,
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

CREATE OR REPLACE PROCEDURE BELVONIA_TasksUpdate(IN Mode VARCHAR(50), IN LunchCode VARCHAR(50), IN LunchLabel VARCHAR(255),
  IN TaskCode VARCHAR(50), IN TaskLabel VARCHAR(255), IN ProjectCode VARCHAR(50), IN OtherCode VARCHAR(50),
  IN OriginalLastUpdate DATETIME, IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  UPDATE BELVONIA_Tasks t
     SET t.LunchLabel = LunchLabel, t.TaskLabel = TaskLabel, t.OriginalLastUpdate = OriginalLastUpdate,
         t.ModifiedDate = ModifiedDate, t.ModifiedBy = ModifiedBy, t.LastUpdate = LastUpdate
   WHERE t.LunchCode = LunchCode AND t.TaskCode = TaskCode AND t.ProjectCode = ProjectCode AND t.OtherCode = OtherCode;
END //

-- Mode Insert: plans the tasks of the project (or of every project with '%') for the forms, events and
-- visits last updated within the period. BeginDate and EndDate come as typed (dd/mm/yyyy, or
-- yyyy-mm-dd); 'NULL' or empty leaves that end of the period open. The period takes whole days.
-- A record already planned keeps its task, with the record's new LastUpdate.
CREATE OR REPLACE PROCEDURE BELVONIA_TaskTreatments(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN BeginDate VARCHAR(50), IN EndDate VARCHAR(50), IN CreatedBy VARCHAR(50))
BEGIN
  DECLARE v_begin DATETIME DEFAULT NULL;
  DECLARE v_end DATETIME DEFAULT NULL;
  DECLARE v_project VARCHAR(50) DEFAULT IFNULL(NULLIF(TRIM(ProjectCode), ''), '%');
  DECLARE v_lunch VARCHAR(255);

  IF TRIM(BeginDate) REGEXP '^[0-9]{1,2}/[0-9]{1,2}/[0-9]{4}' THEN
    SET v_begin = STR_TO_DATE(SUBSTRING_INDEX(TRIM(BeginDate), ' ', 1), '%d/%m/%Y');
  ELSEIF TRIM(BeginDate) REGEXP '^[0-9]{4}-[0-9]{1,2}-[0-9]{1,2}' THEN
    SET v_begin = STR_TO_DATE(SUBSTRING_INDEX(TRIM(BeginDate), ' ', 1), '%Y-%m-%d');
  END IF;
  IF TRIM(EndDate) REGEXP '^[0-9]{1,2}/[0-9]{1,2}/[0-9]{4}' THEN
    SET v_end = STR_TO_DATE(SUBSTRING_INDEX(TRIM(EndDate), ' ', 1), '%d/%m/%Y');
  ELSEIF TRIM(EndDate) REGEXP '^[0-9]{4}-[0-9]{1,2}-[0-9]{1,2}' THEN
    SET v_end = STR_TO_DATE(SUBSTRING_INDEX(TRIM(EndDate), ' ', 1), '%Y-%m-%d');
  END IF;
  SET v_begin = IFNULL(v_begin, '1000-01-01');
  SET v_end = IFNULL(v_end + INTERVAL 1 DAY, '9999-01-01');
  SET v_lunch = (SELECT r.LabelFr FROM Privetec_References r WHERE r.KeyWord = 'LUNCHMODE' AND r.Code = '01');

  INSERT INTO BELVONIA_Tasks (LunchCode, LunchLabel, TaskCode, TaskLabel, ProjectCode, OtherCode, OriginalLastUpdate,
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  SELECT '01', v_lunch, s.TaskCode, (SELECT r.LabelFr FROM Privetec_References r WHERE r.KeyWord = 'TASKTYPE' AND r.Code = s.TaskCode),
         s.ProjectCode, s.OtherCode, s.RecordUpdate, NOW(), CreatedBy, NOW(), CreatedBy, NOW()
    FROM (SELECT '01' AS TaskCode, f.ProjectCode, CONCAT(f.ProjectCode, '|', f.PatientCode, '|', f.FormCode) AS OtherCode,
                 f.LastUpdate AS RecordUpdate
            FROM BELVONIA_FormDataHeaders f
           WHERE f.ProjectCode LIKE v_project AND f.LastUpdate >= v_begin AND f.LastUpdate < v_end
          UNION ALL
          SELECT '02', e.ProjectCode, e.EventKey, e.LastUpdate
            FROM BELVONIA_Events e
           WHERE e.ProjectCode LIKE v_project AND e.LastUpdate >= v_begin AND e.LastUpdate < v_end
          UNION ALL
          SELECT '03', u.ProjectCode, CONCAT(u.ProjectCode, '|', u.PatientCode, '|', u.FormCode), MAX(u.LastUpdate)
            FROM BELVONIA_FollowUps u
           WHERE u.ProjectCode LIKE v_project AND u.LastUpdate >= v_begin AND u.LastUpdate < v_end
             AND IFNULL(u.PatientCode, '') <> '' AND IFNULL(u.FormCode, '') <> ''
           GROUP BY u.ProjectCode, u.PatientCode, u.FormCode) s
  ON DUPLICATE KEY UPDATE OriginalLastUpdate = VALUES(OriginalLastUpdate), ModifiedDate = NOW(),
    ModifiedBy = VALUES(ModifiedBy), LastUpdate = NOW();
END //

-- ---------------------------------------------------------------- batch
-- Mode LunchCode: the batch of that launch code.
CREATE OR REPLACE PROCEDURE BELVONIA_BatchsGet(IN Mode VARCHAR(50), IN LunchCode VARCHAR(50))
BEGIN
  SELECT b.LunchCode, b.ActivityFlagCode, b.LastExecution, b.TaskNumber, b.ReturnCode,
         b.CreatedDate, b.CreatedBy, b.ModifiedDate, b.ModifiedBy, b.LastUpdate
    FROM BELVONIA_Batchs b
   WHERE b.LunchCode = LunchCode;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_BatchsList(IN Mode VARCHAR(50))
BEGIN
  SELECT b.LunchCode, b.ActivityFlagCode, b.LastExecution, b.TaskNumber, b.ReturnCode,
         b.CreatedDate, b.CreatedBy, b.ModifiedDate, b.ModifiedBy, b.LastUpdate
    FROM BELVONIA_Batchs b
   ORDER BY b.LunchCode;
END //

-- Mode ActivityFlagCode: switches the batch on ('1') or off ('0').
CREATE OR REPLACE PROCEDURE BELVONIA_BatchsUpdate(IN Mode VARCHAR(50), IN LunchCode VARCHAR(50), IN ActivityFlagCode VARCHAR(50),
  IN LastExecution DATETIME, IN TaskNumber INT, IN ReturnCode VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50),
  IN LastUpdate DATETIME)
BEGIN
  IF Mode = 'ActivityFlagCode' THEN
    UPDATE BELVONIA_Batchs b
       SET b.ActivityFlagCode = ActivityFlagCode, b.ModifiedDate = ModifiedDate, b.ModifiedBy = ModifiedBy, b.LastUpdate = LastUpdate
     WHERE b.LunchCode = LunchCode;
  ELSE
    UPDATE BELVONIA_Batchs b
       SET b.ActivityFlagCode = ActivityFlagCode, b.LastExecution = LastExecution, b.TaskNumber = TaskNumber,
           b.ReturnCode = ReturnCode, b.ModifiedDate = ModifiedDate, b.ModifiedBy = ModifiedBy, b.LastUpdate = LastUpdate
     WHERE b.LunchCode = LunchCode;
  END IF;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_BatchsInsert(IN Mode VARCHAR(50), IN LunchCode VARCHAR(50), IN ActivityFlagCode VARCHAR(50),
  IN LastExecution DATETIME, IN TaskNumber INT, IN ReturnCode VARCHAR(50), IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50),
  IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_Batchs (LunchCode, ActivityFlagCode, LastExecution, TaskNumber, ReturnCode,
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (LunchCode, ActivityFlagCode, LastExecution, TaskNumber, ReturnCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

CREATE OR REPLACE PROCEDURE BELVONIA_BatchsDelete(IN Mode VARCHAR(50), IN LunchCode VARCHAR(50))
BEGIN
  DELETE b FROM BELVONIA_Batchs b WHERE b.LunchCode = LunchCode;
END //

-- ---------------------------------------------------------------- data errors
-- Mode All: every category, errors (ErrorFlag 1) before warnings.
CREATE OR REPLACE PROCEDURE BELVONIA_DataErrorsList(IN Mode VARCHAR(50))
BEGIN
  SELECT d.ErrorLabel, d.Request, d.ErrorCount, d.ErrorFlag, d.CreatedDate, d.CreatedBy, d.ModifiedDate, d.ModifiedBy, d.LastUpdate
    FROM BELVONIA_DataErrors d
   ORDER BY d.ErrorFlag DESC, d.ErrorCode;
END //

-- Mode All: counts again the rows each category's Request lists.
CREATE OR REPLACE PROCEDURE BELVONIA_DataErrorsRefresh(IN Mode VARCHAR(50), IN Culture VARCHAR(10))
BEGIN
  DECLARE v_done INT DEFAULT 0;
  DECLARE v_code VARCHAR(50);
  DECLARE v_request LONGTEXT;
  DECLARE c_errors CURSOR FOR SELECT d.ErrorCode, d.Request FROM BELVONIA_DataErrors d WHERE IFNULL(d.Request, '') <> '';
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET v_done = 1;

  OPEN c_errors;
  read_loop: LOOP
    FETCH c_errors INTO v_code, v_request;
    IF v_done = 1 THEN
      LEAVE read_loop;
    END IF;
    SET @belvonia_error_count = 0;
    EXECUTE IMMEDIATE CONCAT('SELECT COUNT(*) INTO @belvonia_error_count FROM (', TRIM(TRAILING ';' FROM TRIM(v_request)), ') r');
    UPDATE BELVONIA_DataErrors d
       SET d.ErrorCount = @belvonia_error_count, d.ModifiedDate = NOW(), d.ModifiedBy = 'BATCH', d.LastUpdate = NOW()
     WHERE d.ErrorCode = v_code;
  END LOOP;
  CLOSE c_errors;
END //

DELIMITER ;

-- Labels of the launch mode, the task types and the batch's return codes; the title of the task list
-- export (SIMEDITION 060101); the export batch '01' (active), which the monitoring page shows.
INSERT IGNORE INTO Privetec_References (KeyWord, Code, LabelFr, LabelEn, CreatedDate, CreatedBy) VALUES
  ('LUNCHMODE', '01', 'Export des données', 'Data export', NOW(), 'admin'),
  ('TASKTYPE', '01', 'Formulaire', 'Form', NOW(), 'admin'),
  ('TASKTYPE', '02', 'Evénement', 'Event', NOW(), 'admin'),
  ('TASKTYPE', '03', 'Visite', 'Visit', NOW(), 'admin'),
  ('LUNCHRETURN', '00', 'Terminé sans erreur', 'Completed without error', NOW(), 'admin'),
  ('LUNCHRETURN', '01', 'Terminé avec erreurs', 'Completed with errors', NOW(), 'admin'),
  ('SIMEDITION', '060101', 'Tâches planifiées', 'Planned tasks', NOW(), 'admin');
INSERT IGNORE INTO BELVONIA_Batchs (LunchCode, ActivityFlagCode, LastExecution, TaskNumber, ReturnCode,
  CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
VALUES ('01', '1', NOW(), 0, '00', NOW(), 'admin', NOW(), 'admin', NOW());

-- Two categories of data errors, counted by the refresh: visits of no patient (error) and patients of
-- a project that does not exist (warning).
INSERT IGNORE INTO BELVONIA_DataErrors (ErrorCode, ErrorLabel, Request, ErrorCount, ErrorFlag, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) VALUES
  ('01', 'Visites sans patient',
   'SELECT u.ProjectCode, u.FollowupLabel, u.FormCode, u.FollowupDate FROM BELVONIA_FollowUps u WHERE IFNULL(u.PatientCode, '''') = ''''',
   0, 1, NOW(), 'admin', NOW(), 'admin', NOW()),
  ('02', 'Patients d''un projet inconnu',
   'SELECT p.ProjectCode, p.PatientCode FROM BELVONIA_Patients p LEFT JOIN BELVONIA_Projects j ON j.ProjectCode = p.ProjectCode WHERE j.ProjectCode IS NULL',
   0, 0, NOW(), 'admin', NOW(), 'admin', NOW());
