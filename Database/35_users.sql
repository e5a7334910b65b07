-- Procedures reached by the Users module beyond 10_users.sql: the access-inheritance
-- rows a new user gets for himself (UserNew.ascx -> ProjectManager.HeritageAccessDelete /
-- HeritageAccesInsert). Parameter names are the callers' names without '@'; columns are written
-- with their table alias, because a parameter of the same name would otherwise be read instead.

DELIMITER //

-- Mode AccesKey: the one row of @InterveningKey and @AccesKey (the user's self-access row from
-- UserNew, or the replacement row selected in the user replacements list).
CREATE OR REPLACE PROCEDURE BELVONIA_HeritageAccesDelete(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN AccesKey VARCHAR(50))
BEGIN
  DELETE ha FROM BELVONIA_HeritageAcces ha
  WHERE ha.InterveningKey = InterveningKey AND ha.AccesKey = AccesKey;
END //

CREATE OR REPLACE PROCEDURE BELVONIA_HeritageAccesInsert(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN AccesKey VARCHAR(50), IN CreatedDate DATETIME, IN CreatedBy VARCHAR(50), IN ModifiedDate DATETIME,
  IN ModifiedBy VARCHAR(50), IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_HeritageAcces (InterveningKey, AccesKey, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (InterveningKey, AccesKey, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

DELIMITER ;
