-- Projects, part 3 (issue 8): question library, questionnaire design, form dependencies, quotas.
-- MariaDB procedures of the jobs of this area, written from what their callers pass and read.
-- Load: mariadb -uroot belvonia < Database/50_projects3.sql

DELIMITER //

-- ------------------------------------------------------------ SQL batches handed over as text
-- Question.QuestionInsert hands over a whole batch: statements one after the other, not
-- separated by ';' (DELETE ... INSERT ... VALUES (...) DELETE ... INSERT ... SELECT ... UNION ALL
-- SELECT ...). It is run as given, one statement at a time: a statement starts at each DELETE or
-- INSERT keyword that stands outside a quoted literal.
CREATE OR REPLACE PROCEDURE BELVONIA_RunBatch(IN Request LONGTEXT)
BEGIN
  DECLARE i INT DEFAULT 1;
  DECLARE n INT DEFAULT CHAR_LENGTH(Request);
  DECLARE startPos INT DEFAULT 1;
  DECLARE inQuote BOOLEAN DEFAULT FALSE;
  DECLARE c CHAR(1);
  DECLARE stmt LONGTEXT;
  WHILE i <= n + 1 DO
    SET c = IF(i <= n, SUBSTRING(Request, i, 1), '');
    IF c = '''' THEN
      SET inQuote = NOT inQuote;
    ELSEIF i > n OR (NOT inQuote AND i > startPos
         AND (i = 1 OR SUBSTRING(Request, i - 1, 1) IN (' ', '\t', '\r', '\n', ')'))
         AND UPPER(SUBSTRING(Request, i, 7)) IN ('DELETE ', 'INSERT ')) THEN
      SET stmt = TRIM(SUBSTRING(Request, startPos, i - startPos));
      IF stmt <> '' THEN
        EXECUTE IMMEDIATE stmt;
      END IF;
      SET startPos = i;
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
