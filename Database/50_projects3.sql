-- Projects, part 3: question library, questionnaire design, form dependencies, quotas.
-- MariaDB procedures of the jobs of this area, written from what their callers pass and read.
-- Load: mariadb -uroot belvonia < Database/50_projects3.sql

DELIMITER //

-- ------------------------------------------------------------ SQL batches handed over as text
-- Question.QuestionInsert hands over a whole batch: statements one after the other, not
-- separated by ';' (DELETE ... INSERT ... VALUES (...) DELETE ... INSERT ... SELECT ... UNION ALL
-- SELECT ...). It is run as given, one statement at a time: a statement starts at each DELETE or
-- INSERT keyword that stands outside a quoted literal, and, as T-SQL reads it, at a SELECT that
-- follows a complete SELECT without UNION ALL (FormArea.FormDataAreaInsert leaves the UNION ALL out
-- after a question whose next one is not kept: that SELECT is then a statement of its own).
CREATE OR REPLACE PROCEDURE BELVONIA_RunBatch(IN Request LONGTEXT)
BEGIN
  DECLARE i INT DEFAULT 1;
  DECLARE n INT DEFAULT CHAR_LENGTH(Request);
  DECLARE startPos INT DEFAULT 1;
  DECLARE inQuote BOOLEAN DEFAULT FALSE;
  DECLARE c CHAR(1);
  DECLARE stmt LONGTEXT;
  DECLARE hasSelect BOOLEAN DEFAULT FALSE;
  WHILE i <= n + 1 DO
    SET c = IF(i <= n, SUBSTRING(Request, i, 1), '');
    IF c = '''' THEN
      SET inQuote = NOT inQuote;
    ELSEIF i > n OR (NOT inQuote AND i > startPos
         AND (i = 1 OR SUBSTRING(Request, i - 1, 1) IN (' ', '\t', '\r', '\n', ')'))
         AND (UPPER(SUBSTRING(Request, i, 7)) IN ('DELETE ', 'INSERT ')
           OR (hasSelect AND UPPER(SUBSTRING(Request, i, 7)) = 'SELECT '
             AND UPPER(TRIM(SUBSTRING(Request, startPos, i - startPos))) NOT LIKE '%UNION ALL'))) THEN
      SET stmt = TRIM(SUBSTRING(Request, startPos, i - startPos));
      IF stmt <> '' THEN
        EXECUTE IMMEDIATE stmt;
      END IF;
      SET startPos = i;
      SET hasSelect = UPPER(SUBSTRING(Request, i, 7)) = 'SELECT ';
    ELSEIF NOT inQuote AND i > 1 AND UPPER(SUBSTRING(Request, i, 7)) = 'SELECT '
         AND SUBSTRING(Request, i - 1, 1) IN (' ', '\t', '\r', '\n', ')') THEN
      SET hasSelect = TRUE;
    END IF;
    SET i = i + 1;
  END WHILE;
END //

-- ------------------------------------------------------------ question library
-- Questions (T0) and their choices (T1, in their order). Modes: All, NotLinkedProject (questions
-- of no project: ProjectCode '00' or empty), ProjectCode.
CREATE OR REPLACE PROCEDURE BELVONIA_QuestionsList(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50))
BEGIN
  SELECT q.* FROM BELVONIA_Questions q
  WHERE Mode = 'All'
     OR (Mode = 'NotLinkedProject' AND (q.ProjectCode IS NULL OR q.ProjectCode IN ('', '00')))
     OR (Mode = 'ProjectCode' AND q.ProjectCode = ProjectCode)
  ORDER BY q.QuestionCode;
  SELECT c.* FROM BELVONIA_QuestionChoices c JOIN BELVONIA_Questions q ON q.QuestionCode = c.QuestionCode
  WHERE Mode = 'All'
     OR (Mode = 'NotLinkedProject' AND (q.ProjectCode IS NULL OR q.ProjectCode IN ('', '00')))
     OR (Mode = 'ProjectCode' AND q.ProjectCode = ProjectCode)
  ORDER BY c.QuestionCode, c.SequenceChoice;
END //

-- One question (T0) and its choices (T1).
CREATE OR REPLACE PROCEDURE BELVONIA_QuestionsGet(IN Mode VARCHAR(50), IN QuestionCode VARCHAR(50))
BEGIN
  SELECT q.* FROM BELVONIA_Questions q WHERE q.QuestionCode = QuestionCode;
  SELECT c.* FROM BELVONIA_QuestionChoices c WHERE c.QuestionCode = QuestionCode ORDER BY c.SequenceChoice;
END //

-- Mode QuestionLabel: questions with that label.
CREATE OR REPLACE PROCEDURE BELVONIA_QuestionsCount(IN Mode VARCHAR(50), IN QuestionCode VARCHAR(50), IN QuestionLabel VARCHAR(1000))
BEGIN
  SELECT COUNT(*) AS Count FROM BELVONIA_Questions q
  WHERE (Mode = 'QuestionLabel' AND q.QuestionLabel = QuestionLabel)
     OR (Mode = 'QuestionCode' AND q.QuestionCode = QuestionCode);
END //

-- Mode Insert: the batch built by Question.QuestionInsert (delete and insert of the question and
-- its choices), run as given.
CREATE OR REPLACE PROCEDURE BELVONIA_QuestionsInsert(IN Mode VARCHAR(50), IN Request LONGTEXT, IN UserName VARCHAR(256))
BEGIN
  CALL BELVONIA_RunBatch(Request);
END //

-- Mode QuestionCode: the question and its choices.
CREATE OR REPLACE PROCEDURE BELVONIA_QuestionsDelete(IN Mode VARCHAR(50), IN QuestionCode VARCHAR(50))
BEGIN
  DELETE c FROM BELVONIA_QuestionChoices c WHERE c.QuestionCode = QuestionCode;
  DELETE q FROM BELVONIA_Questions q WHERE q.QuestionCode = QuestionCode;
END //

-- Mode ChoiceValue: a choice renamed in the library is renamed in the answers already given.
CREATE OR REPLACE PROCEDURE BELVONIA_FormDataChoicesUpdate(IN Mode VARCHAR(50), IN ProjectCode VARCHAR(50), IN PatientCode VARCHAR(50),
  IN FormCode VARCHAR(50), IN SequenceArea INT, IN QuestionCode VARCHAR(50), IN ChoiceCode VARCHAR(50), IN ChoiceValue VARCHAR(1000),
  IN PrecisionValue VARCHAR(1000), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  IF Mode = 'ChoiceValue' THEN
    UPDATE BELVONIA_FormDataChoices f SET f.ChoiceValue = ChoiceValue, f.ModifiedDate = ModifiedDate, f.ModifiedBy = ModifiedBy, f.LastUpdate = LastUpdate
    WHERE f.QuestionCode = QuestionCode AND f.ChoiceCode = ChoiceCode;
  END IF;
END //

-- ------------------------------------------------------------ questionnaire design
-- Forms: ALL (every project's forms), QuestionCode (the forms that hold the question given in
-- @FormCode), otherwise the forms of @ProjectCode.
CREATE OR REPLACE PROCEDURE BELVONIA_FormHeadersList(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN ProjectCode VARCHAR(50), IN FormCode VARCHAR(50))
BEGIN
  SELECT f.ProjectCode, f.FormCode, f.FormLabel, f.ReducedLabel, f.CreatedDate, f.CreatedBy, f.ModifiedDate, f.ModifiedBy, f.LastUpdate
  FROM BELVONIA_FormHeaders f
  WHERE Mode = 'ALL'
     OR (Mode = 'QuestionCode' AND EXISTS (SELECT 1 FROM BELVONIA_FormDetails d
           WHERE d.ProjectCode = f.ProjectCode AND d.FormCode = f.FormCode AND d.QuestionCode = FormCode))
     OR (Mode NOT IN ('ALL', 'QuestionCode') AND f.ProjectCode = ProjectCode)
  ORDER BY f.ProjectCode, f.FormCode;
END //

-- A form (T0) and, for FillForm (mode Questionnaires), its areas in rank order (T1), their
-- questions in order (T2), the questions' definitions (T3) and their choices in order (T4).
CREATE OR REPLACE PROCEDURE BELVONIA_FormHeadersGet(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN ProjectCode VARCHAR(50), IN FormCode VARCHAR(50))
BEGIN
  SELECT h.ProjectCode, h.FormCode, h.FormLabel, h.ReducedLabel, h.CreatedDate, h.CreatedBy, h.ModifiedDate, h.ModifiedBy, h.LastUpdate
  FROM BELVONIA_FormHeaders h WHERE h.ProjectCode = ProjectCode AND h.FormCode = FormCode;
  IF Mode = 'Questionnaires' THEN
    SELECT a.ProjectCode, a.FormCode, a.AreaLabel, a.SequenceArea, a.AreaRank, a.RoleCode, a.CategoryCode,
           a.CreatedDate, a.CreatedBy, a.ModifiedDate, a.ModifiedBy, a.LastUpdate
    FROM BELVONIA_FormAreas a WHERE a.ProjectCode = ProjectCode AND a.FormCode = FormCode
    ORDER BY a.AreaRank, a.SequenceArea;
    SELECT d.ProjectCode, d.FormCode, d.SequenceArea, d.QuestionCode, d.SequenceQuestion, d.OrientationCode, d.VisibilityCode,
           d.QuestionVisibilityCode, d.QuestionVisibilityDate, d.CreatedDate, d.CreatedBy, d.ModifiedDate, d.ModifiedBy, d.LastUpdate
    FROM BELVONIA_FormDetails d WHERE d.ProjectCode = ProjectCode AND d.FormCode = FormCode
    ORDER BY d.SequenceArea, d.SequenceQuestion;
    SELECT q.* FROM BELVONIA_Questions q
    WHERE q.QuestionCode IN (SELECT d.QuestionCode FROM BELVONIA_FormDetails d WHERE d.ProjectCode = ProjectCode AND d.FormCode = FormCode);
    SELECT c.* FROM BELVONIA_QuestionChoices c
    WHERE c.QuestionCode IN (SELECT d.QuestionCode FROM BELVONIA_FormDetails d WHERE d.ProjectCode = ProjectCode AND d.FormCode = FormCode)
    ORDER BY c.QuestionCode, c.SequenceChoice;
  END IF;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_FormAreasInsert(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN FormCode VARCHAR(50), IN AreaLabel VARCHAR(255), IN SequenceArea INT, IN RoleCode VARCHAR(50), IN CategoryCode VARCHAR(50),
  IN AreaRank INT, IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_FormAreas (ProjectCode, FormCode, SequenceArea, AreaLabel, RoleCode, CategoryCode, AreaRank,
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (ProjectCode, FormCode, SequenceArea, AreaLabel, RoleCode, CategoryCode, AreaRank, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

-- SequenceArea: the area row (FormAreaInsert deletes its questions apart); ClearArea: the area
-- and its questions.
CREATE OR REPLACE PROCEDURE BELVONIA_FormAreasDelete(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN FormCode VARCHAR(50), IN SequenceArea INT)
BEGIN
  IF Mode = 'ClearArea' THEN
    DELETE d FROM BELVONIA_FormDetails d WHERE d.ProjectCode = ProjectCode AND d.FormCode = FormCode AND d.SequenceArea = SequenceArea;
  END IF;
  DELETE a FROM BELVONIA_FormAreas a WHERE a.ProjectCode = ProjectCode AND a.FormCode = FormCode AND a.SequenceArea = SequenceArea;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_FormDetailsInsert(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN FormCode VARCHAR(50), IN SequenceArea INT, IN QuestionCode VARCHAR(50), IN SequenceQuestion INT, IN OrientationCode VARCHAR(50),
  IN VisibilityCode VARCHAR(50), IN QuestionVisibilityCode VARCHAR(50), IN QuestionVisibilityDate VARCHAR(50),
  IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_FormDetails (ProjectCode, FormCode, SequenceArea, QuestionCode, SequenceQuestion, OrientationCode, VisibilityCode,
    QuestionVisibilityCode, QuestionVisibilityDate, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (ProjectCode, FormCode, SequenceArea, QuestionCode, SequenceQuestion, OrientationCode, VisibilityCode,
    QuestionVisibilityCode, QuestionVisibilityDate, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

-- SequenceArea: every question of the area; otherwise the one question.
CREATE OR REPLACE PROCEDURE BELVONIA_FormDetailsDelete(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN FormCode VARCHAR(50), IN SequenceArea INT, IN QuestionCode VARCHAR(50))
BEGIN
  DELETE d FROM BELVONIA_FormDetails d
  WHERE d.ProjectCode = ProjectCode AND d.FormCode = FormCode AND d.SequenceArea = SequenceArea
    AND (Mode = 'SequenceArea' OR d.QuestionCode = QuestionCode);
END //

-- FormCopy: the form @NewFormCode becomes a copy of @OldFormCode (areas and questions).
-- PaveCopy: the area @OldSequenceArea of @OldFormCode is copied into the area @NewSequenceArea of
-- @NewFormCode at rank @AreaRank, replacing what that area held.
CREATE OR REPLACE PROCEDURE BELVONIA_FormDetailsCopy(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN NewFormCode VARCHAR(50), IN OldFormCode VARCHAR(50), IN NewSequenceArea INT, IN OldSequenceArea INT, IN AreaRank INT,
  IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  IF Mode = 'FormCopy' THEN
    DELETE d FROM BELVONIA_FormDetails d WHERE d.ProjectCode = ProjectCode AND d.FormCode = NewFormCode;
    DELETE a FROM BELVONIA_FormAreas a WHERE a.ProjectCode = ProjectCode AND a.FormCode = NewFormCode;
    INSERT INTO BELVONIA_FormAreas (ProjectCode, FormCode, SequenceArea, AreaLabel, RoleCode, CategoryCode, AreaRank,
      CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
    SELECT a.ProjectCode, NewFormCode, a.SequenceArea, a.AreaLabel, a.RoleCode, a.CategoryCode, a.AreaRank,
      CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate
    FROM BELVONIA_FormAreas a WHERE a.ProjectCode = ProjectCode AND a.FormCode = OldFormCode;
    INSERT INTO BELVONIA_FormDetails (ProjectCode, FormCode, SequenceArea, QuestionCode, SequenceQuestion, OrientationCode, VisibilityCode,
      QuestionVisibilityCode, QuestionVisibilityDate, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
    SELECT d.ProjectCode, NewFormCode, d.SequenceArea, d.QuestionCode, d.SequenceQuestion, d.OrientationCode, d.VisibilityCode,
      d.QuestionVisibilityCode, d.QuestionVisibilityDate, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate
    FROM BELVONIA_FormDetails d WHERE d.ProjectCode = ProjectCode AND d.FormCode = OldFormCode;
  ELSEIF Mode = 'PaveCopy' THEN
    DELETE d FROM BELVONIA_FormDetails d WHERE d.ProjectCode = ProjectCode AND d.FormCode = NewFormCode AND d.SequenceArea = NewSequenceArea;
    DELETE a FROM BELVONIA_FormAreas a WHERE a.ProjectCode = ProjectCode AND a.FormCode = NewFormCode AND a.SequenceArea = NewSequenceArea;
    INSERT INTO BELVONIA_FormAreas (ProjectCode, FormCode, SequenceArea, AreaLabel, RoleCode, CategoryCode, AreaRank,
      CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
    SELECT a.ProjectCode, NewFormCode, NewSequenceArea, a.AreaLabel, a.RoleCode, a.CategoryCode, AreaRank,
      CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate
    FROM BELVONIA_FormAreas a WHERE a.ProjectCode = ProjectCode AND a.FormCode = OldFormCode AND a.SequenceArea = OldSequenceArea;
    INSERT INTO BELVONIA_FormDetails (ProjectCode, FormCode, SequenceArea, QuestionCode, SequenceQuestion, OrientationCode, VisibilityCode,
      QuestionVisibilityCode, QuestionVisibilityDate, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
    SELECT d.ProjectCode, NewFormCode, NewSequenceArea, d.QuestionCode, d.SequenceQuestion, d.OrientationCode, d.VisibilityCode,
      d.QuestionVisibilityCode, d.QuestionVisibilityDate, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate
    FROM BELVONIA_FormDetails d WHERE d.ProjectCode = ProjectCode AND d.FormCode = OldFormCode AND d.SequenceArea = OldSequenceArea;
  END IF;
END //

-- ------------------------------------------------------------ quotas (samples delivered to doctors)
-- Header per doctor of a project: its totals are kept by the screens (sum of the deliveries).
CREATE OR REPLACE PROCEDURE BELVONIA_QuotasHeadersList(IN Mode VARCHAR(50), IN ProjectInterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50))
BEGIN
  SELECT h.* FROM BELVONIA_QuotasHeaders h WHERE h.ProjectCode = ProjectCode ORDER BY h.InterveningKey;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_QuotasHeadersGet(IN Mode VARCHAR(50), IN ProjectInterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN InterveningKey VARCHAR(50))
BEGIN
  SELECT h.* FROM BELVONIA_QuotasHeaders h WHERE h.ProjectCode = ProjectCode AND h.InterveningKey = InterveningKey;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_QuotasHeadersInsert(IN Mode VARCHAR(50), IN ProjectInterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN InterveningKey VARCHAR(50), IN LivredQuantity INT, IN OfferedQuantity INT, IN NeededQuantity INT, IN NeededNearQuantity INT,
  IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_QuotasHeaders (ProjectCode, InterveningKey, LivredQuantity, OfferedQuantity, NeededQuantity, NeededNearQuantity,
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (ProjectCode, InterveningKey, IFNULL(LivredQuantity, 0), IFNULL(OfferedQuantity, 0), IFNULL(NeededQuantity, 0), IFNULL(NeededNearQuantity, 0),
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

CREATE OR REPLACE PROCEDURE BELVONIA_QuotasHeadersUpdate(IN Mode VARCHAR(50), IN ProjectInterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN InterveningKey VARCHAR(50), IN LivredQuantity INT, IN OfferedQuantity INT, IN NeededQuantity INT, IN NeededNearQuantity INT,
  IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  UPDATE BELVONIA_QuotasHeaders h SET h.LivredQuantity = IFNULL(LivredQuantity, 0), h.OfferedQuantity = IFNULL(OfferedQuantity, 0),
    h.NeededQuantity = IFNULL(NeededQuantity, 0), h.NeededNearQuantity = IFNULL(NeededNearQuantity, 0),
    h.ModifiedDate = ModifiedDate, h.ModifiedBy = ModifiedBy, h.LastUpdate = LastUpdate
  WHERE h.ProjectCode = ProjectCode AND h.InterveningKey = InterveningKey;
END //

-- InterveningKey: the doctor's header and deliveries.
CREATE OR REPLACE PROCEDURE BELVONIA_QuotasHeadersDelete(IN Mode VARCHAR(50), IN ProjectInterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN InterveningKey VARCHAR(50))
BEGIN
  DELETE d FROM BELVONIA_QuotasDetails d WHERE d.ProjectCode = ProjectCode AND d.InterveningKey = InterveningKey;
  DELETE h FROM BELVONIA_QuotasHeaders h WHERE h.ProjectCode = ProjectCode AND h.InterveningKey = InterveningKey;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_QuotasDetailsList(IN Mode VARCHAR(50), IN ProjectInterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN InterveningKey VARCHAR(50))
BEGIN
  SELECT d.* FROM BELVONIA_QuotasDetails d WHERE d.ProjectCode = ProjectCode AND d.InterveningKey = InterveningKey ORDER BY d.LivredDate;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_QuotasDetailsGet(IN Mode VARCHAR(50), IN ProjectInterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN InterveningKey VARCHAR(50), IN LivredDate DATETIME)
BEGIN
  SELECT d.* FROM BELVONIA_QuotasDetails d
  WHERE d.ProjectCode = ProjectCode AND d.InterveningKey = InterveningKey AND d.LivredDate = LivredDate;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_QuotasDetailsInsert(IN Mode VARCHAR(50), IN ProjectInterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN InterveningKey VARCHAR(50), IN LivredQuantity INT, IN LivredDate DATETIME, IN LivredBy VARCHAR(100), IN StructCode VARCHAR(50),
  IN LivredIn VARCHAR(255), IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_QuotasDetails (ProjectCode, InterveningKey, LivredQuantity, LivredDate, LivredBy, StructCode, LivredIn,
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (ProjectCode, InterveningKey, IFNULL(LivredQuantity, 0), LivredDate, LivredBy, StructCode, LivredIn,
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

CREATE OR REPLACE PROCEDURE BELVONIA_QuotasDetailsUpdate(IN Mode VARCHAR(50), IN ProjectInterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN InterveningKey VARCHAR(50), IN LivredQuantity INT, IN LivredDate DATETIME, IN LivredBy VARCHAR(100), IN StructCode VARCHAR(50),
  IN LivredIn VARCHAR(255), IN ModifiedDate DATETIME, IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  UPDATE BELVONIA_QuotasDetails d SET d.LivredQuantity = IFNULL(LivredQuantity, 0), d.LivredBy = LivredBy, d.StructCode = StructCode,
    d.LivredIn = LivredIn, d.ModifiedDate = ModifiedDate, d.ModifiedBy = ModifiedBy, d.LastUpdate = LastUpdate
  WHERE d.ProjectCode = ProjectCode AND d.InterveningKey = InterveningKey AND d.LivredDate = LivredDate;
END //

-- LivredDate: one delivery, its quantity taken off the doctor's delivered total (the screen reads
-- the header back after the delete and writes it as read).
CREATE OR REPLACE PROCEDURE BELVONIA_QuotasDetailsDelete(IN Mode VARCHAR(50), IN ProjectInterveningKey VARCHAR(50), IN ProjectCode VARCHAR(50),
  IN InterveningKey VARCHAR(50), IN LivredDate DATETIME)
BEGIN
  UPDATE BELVONIA_QuotasHeaders h
  JOIN BELVONIA_QuotasDetails d ON d.ProjectCode = h.ProjectCode AND d.InterveningKey = h.InterveningKey
  SET h.LivredQuantity = h.LivredQuantity - d.LivredQuantity
  WHERE d.ProjectCode = ProjectCode AND d.InterveningKey = InterveningKey AND d.LivredDate = LivredDate;
  DELETE d FROM BELVONIA_QuotasDetails d
  WHERE d.ProjectCode = ProjectCode AND d.InterveningKey = InterveningKey AND d.LivredDate = LivredDate;
END //

DELIMITER ;

-- ------------------------------------------------------------ reference lists of the question library
INSERT IGNORE INTO Privetec_References (KeyWord, Code, LabelFr, LabelEn, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
SELECT k, c, fr, en, NOW(), 'admin', NOW(), 'admin', NOW() FROM (
            SELECT 'RESPONSETYPE' AS k, '1' AS c, 'Numérique' AS fr, 'Numeric' AS en
  UNION ALL SELECT 'RESPONSETYPE', '2', 'Texte court', 'Short text'
  UNION ALL SELECT 'RESPONSETYPE', '3', 'Texte long', 'Long text'
  UNION ALL SELECT 'RESPONSETYPE', '4', 'Date', 'Date'
  UNION ALL SELECT 'RESPONSETYPE', '5', 'Liste de choix', 'Choice list'
  UNION ALL SELECT 'RESPONSETYPE', '6', 'Oui / Non', 'Yes / No'
  UNION ALL SELECT 'RESPONSETYPE', '7', 'Texte avec dosage', 'Text with dosage'
  UNION ALL SELECT 'RESPONSETYPE', '8', 'Recherche multicritère', 'Multicriteria search'
  UNION ALL SELECT 'QUESTIONNATURE', '1', 'Liste', 'List'
  UNION ALL SELECT 'QUESTIONNATURE', '2', 'Requête', 'Request'
  UNION ALL SELECT 'QUESTIONDISPOSITION', '1', 'Liste déroulante', 'Drop-down list'
  UNION ALL SELECT 'QUESTIONDISPOSITION', '2', 'Boutons radio', 'Radio buttons'
  UNION ALL SELECT 'QUESTIONDISPOSITION', '3', 'Cases multiples', 'Multiple check boxes'
  UNION ALL SELECT 'QUESTIONDISPOSITION', '4', 'Case unique', 'Single check box'
  UNION ALL SELECT 'QUESTIONTYPE', '1', 'Question', 'Question'
  UNION ALL SELECT 'QUESTIONVISIBILITY', '0', 'Affichée', 'Shown'
  UNION ALL SELECT 'QUESTIONVISIBILITY', '1', 'Non affichée', 'Not shown'
  UNION ALL SELECT 'QUESTIONVISIBILITY', '2', 'Non affichée, signalée', 'Not shown, marked'
  UNION ALL SELECT 'ORIENTATION', '1', 'Horizontal', 'Horizontal'
  UNION ALL SELECT 'ORIENTATION', '2', 'Vertical', 'Vertical'
  UNION ALL SELECT 'ASSOCIATEDTREAT', '00', 'Aucun', 'None'
  UNION ALL SELECT 'ASSOCIATEDTREAT', '03', 'Fiche arrêt', 'Stop sheet'
  UNION ALL SELECT 'ASSOCIATEDTREAT', '04', 'Fiche effet', 'Effect sheet'
  UNION ALL SELECT 'AUTOLINK', '1', 'Lien automatique', 'Automatic link'
  UNION ALL SELECT 'INTERACTIFLINK', '1', 'Lien interactif', 'Interactive link'
  UNION ALL SELECT 'ANALYSISLINK', '0', 'Aucun', 'None'
  UNION ALL SELECT 'USERANALYSISLINK', '0', 'Aucun', 'None'
) r;
