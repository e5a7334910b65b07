-- Parameters and Administration (Commun) screens: the procedures their jobs reach that no other
-- file gives. The Projects procedures below are created only where none stands yet, so that the
-- Projects area's own versions, loaded later, replace them.
DELIMITER //

-- Trace list (TraceManagement) joins the forms of every project (mode ALL); also a project's
-- forms (mode ProjectCode).
CREATE PROCEDURE IF NOT EXISTS BELVONIA_FormHeadersList(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN ProjectCode VARCHAR(50), IN FormCode VARCHAR(50))
BEGIN
  SELECT f.ProjectCode, f.FormCode, f.FormLabel, f.ReducedLabel, f.CreatedDate, f.CreatedBy, f.ModifiedDate, f.ModifiedBy, f.LastUpdate
  FROM BELVONIA_FormHeaders f
  WHERE Mode = 'ALL' OR f.ProjectCode = ProjectCode
  ORDER BY f.ProjectCode, f.FormCode;
END //

-- Work places of an intervening party (mode Doctor: InterveningDetail's work-place view).
CREATE PROCEDURE IF NOT EXISTS BELVONIA_VisibilityWorkPlaces(IN Mode VARCHAR(50), IN ReferencementFlag VARCHAR(50),
  IN UserKey VARCHAR(50), IN Top INT, IN ProjectCode VARCHAR(50), IN StructCode VARCHAR(50),
  IN InterveningKey VARCHAR(50), IN SectorCode VARCHAR(50))
BEGIN
  SELECT w.FieldCode, m.CorporateName, COALESCE(m.StructTypeCode, w.StructTypeCode) AS StructTypeCode,
         CONCAT_WS(' ', a.Address, a.PostalCode, a.City) AS AddressComplete, COALESCE(w.Phone, m.Phone) AS Phone,
         a.GeographicalSectorCode
  FROM BELVONIA_WorkPlaces w
  LEFT JOIN BELVONIA_MedicalStructs m ON m.StructCode = w.FieldCode
  LEFT JOIN Privetec_Addresses a ON a.FieldName = w.FieldName AND a.FieldCode = w.FieldCode AND a.AdrCode = w.AdrCode
  WHERE w.InterveningKey = InterveningKey
  ORDER BY m.CorporateName;
END //

DELIMITER ;

-- The keyword list of Reference.aspx lists the rows of keyword REFERENCE (one per editable keyword);
-- the intervening forms list the INTERVENINGTYPE values.
INSERT IGNORE INTO Privetec_References (KeyWord, Code, LabelFr, LabelEn, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) VALUES
  ('REFERENCE', 'ROLE', 'Rôles', 'Roles', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('REFERENCE', 'STATUSPRJ', 'Statuts de projet', 'Project statuses', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('REFERENCE', 'TRACENATURE', 'Natures de trace', 'Trace natures', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('REFERENCE', 'TRACETYPE', 'Types de trace', 'Trace types', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('REFERENCE', 'INTERVENINGTYPE', 'Types d''intervenant', 'Intervening types', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('REFERENCE', 'FOLLOWUPSTATUS', 'Statuts de suivi', 'Follow-up statuses', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('INTERVENINGTYPE', '01', 'Interne', 'Internal', NOW(), 'admin', NOW(), 'admin', NOW()),
  ('INTERVENINGTYPE', '02', 'Externe', 'External', NOW(), 'admin', NOW(), 'admin', NOW());

-- The intervening screens show the address and make a work place for the doctors, function '01'.
INSERT IGNORE INTO Privetec_Referenciels (KeyWord, Code, Label, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) VALUES
  ('FUNCTION', '01', 'Médecin', NOW(), 'admin', NOW(), 'admin', NOW());
