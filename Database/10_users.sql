-- Procedures of the users provider (005 SqlUsersProvider): users, treatment authorizations,
-- project authorizations. Parameter names are the callers' names without '@' (the helper binds
-- by name). Inside the procedures every column is written with its table alias, because a
-- parameter of the same name would otherwise be read in its place.
--
-- Result of BELVONIA_UsersGet / BELVONIA_UsersList (one row per user):
--   UserName, InterveningKey, InterveningName, LanguageCode, ThemeCode, ProfileCode, ProfileLabel,
--   LastTreatmentCode, LastTreatmentURL, LastIP, Comment, AccesCode, IsConnected (bool),
--   LastLoginDate, LastLogoutDate, IP, IsActif, FollowUpFlagCode, Email, Phone, Image,
--   CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate
-- Result of the TreatmentAuthorizations Get/List:
--   ProfileCode, ProfileLabel, ModuleCode, TreatmentCode, AuthorizationCode, UserName,
--   CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate

DELIMITER //

CREATE VIEW BELVONIA_UsersView AS
  SELECT u.UserName, u.InterveningKey, CONCAT_WS(' ', i.Name, i.FirstName) AS InterveningName,
         u.LanguageCode, u.ThemeCode, u.ProfileCode, r.Label AS ProfileLabel,
         u.LastTreatmentCode,
         (SELECT t.Url FROM Privetec_Treatments t WHERE t.TreatmentCode = u.LastTreatmentCode ORDER BY t.ThemeCode LIMIT 1) AS LastTreatmentURL,
         u.LastIP, u.Comment, u.AccesCode, u.IsConnected, u.LastLoginDate, u.LastLogoutDate, u.IP, u.IsActif,
         u.FollowUpFlagCode,
         (SELECT a.Email FROM Privetec_Addresses a WHERE a.FieldName = 'INTERVENING' AND a.FieldCode = u.InterveningKey
           AND a.Email IS NOT NULL AND a.Email <> '' ORDER BY a.AdrCode LIMIT 1) AS Email,
         i.Phone, i.Image,
         u.CreatedDate, u.CreatedBy, u.ModifiedDate, u.ModifiedBy, u.LastUpdate
  FROM BELVONIA_Users u
  LEFT JOIN Privetec_Intervening i ON i.InterveningKey = u.InterveningKey
  LEFT JOIN Privetec_Referenciels r ON r.KeyWord = 'PROFILE' AND r.Code = u.ProfileCode //

-- Modes: UserName (any case): by user name; InterveningKey: @UserName carries an InterveningKey;
-- IsConnected: the user, if marked connected.
CREATE PROCEDURE BELVONIA_UsersGet(IN Mode VARCHAR(50), IN UserName VARCHAR(100))
BEGIN
  IF Mode = 'InterveningKey' THEN
    SELECT v.* FROM BELVONIA_UsersView v WHERE v.InterveningKey = UserName;
  ELSEIF Mode = 'IsConnected' THEN
    SELECT v.* FROM BELVONIA_UsersView v WHERE v.UserName = UserName AND v.IsConnected = 1;
  ELSE
    SELECT v.* FROM BELVONIA_UsersView v WHERE v.UserName = UserName;
  END IF;
END //

-- Modes: All; IsConnected: the connected users; ProjectHelper: @UserName carries a ProjectCode,
-- the users who may help on that project (not disabled on it; ProjectHelperManagement offers them).
CREATE PROCEDURE BELVONIA_UsersList(IN Mode VARCHAR(50), IN UserName VARCHAR(100))
BEGIN
  IF Mode = 'IsConnected' THEN
    SELECT v.* FROM BELVONIA_UsersView v WHERE v.IsConnected = 1 ORDER BY v.UserName;
  ELSEIF Mode = 'ProjectHelper' THEN
    SELECT v.* FROM BELVONIA_UsersView v
    WHERE NOT EXISTS (SELECT 1 FROM BELVONIA_ProjectAuthorizations a WHERE a.ProjectCode = UserName
                      AND a.UserName = v.UserName AND a.AuthorizationCode = 'DESABLED')
    ORDER BY v.UserName;
  ELSE
    SELECT v.* FROM BELVONIA_UsersView v ORDER BY v.UserName;
  END IF;
END //

CREATE PROCEDURE BELVONIA_UsersInsert(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50), IN UserName VARCHAR(100),
  IN LanguageCode VARCHAR(10), IN ThemeCode VARCHAR(50), IN ProfileCode VARCHAR(50), IN IsConnected TINYINT(1),
  IN LastIP VARCHAR(50), IN Comment VARCHAR(1000), IN LastTreatmentCode VARCHAR(50), IN LastLoginDate DATETIME,
  IN LastLogoutDate DATETIME, IN AccesCode VARCHAR(50), IN IP VARCHAR(50), IN IsActif VARCHAR(10),
  IN FollowUpFlagCode VARCHAR(50), IN CreatedBy VARCHAR(50), IN CreatedDate DATETIME, IN ModifiedBy VARCHAR(50),
  IN ModifiedDate DATETIME, IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_Users (UserName, InterveningKey, LanguageCode, ThemeCode, ProfileCode, LastTreatmentCode, LastIP,
    Comment, AccesCode, IsConnected, LastLoginDate, LastLogoutDate, IP, IsActif, FollowUpFlagCode,
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (UserName, InterveningKey, LanguageCode, ThemeCode, ProfileCode, LastTreatmentCode, LastIP,
    Comment, AccesCode, IFNULL(IsConnected, 0), LastLoginDate, LastLogoutDate, IP, IsActif, FollowUpFlagCode,
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

-- Mode Update: the whole record but its creation fields. Any other mode (the connection update:
-- sign-in, sign-out, last screen) writes the connection fields only.
CREATE PROCEDURE BELVONIA_UsersUpdate(IN Mode VARCHAR(50), IN interveningKey VARCHAR(50), IN UserName VARCHAR(100),
  IN LanguageCode VARCHAR(10), IN ThemeCode VARCHAR(50), IN ProfileCode VARCHAR(50), IN IsConnected TINYINT(1),
  IN LastIP VARCHAR(50), IN Comment VARCHAR(1000), IN LastTreatmentCode VARCHAR(50), IN LastLoginDate DATETIME,
  IN LastLogoutDate DATETIME, IN AccesCode VARCHAR(50), IN IP VARCHAR(50), IN IsActif VARCHAR(10),
  IN FollowUpFlagCode VARCHAR(50), IN CreatedBy VARCHAR(50), IN CreatedDate DATETIME, IN ModifiedBy VARCHAR(50),
  IN ModifiedDate DATETIME, IN LastUpdate DATETIME)
BEGIN
  IF Mode = 'Update' THEN
    UPDATE BELVONIA_Users u SET u.InterveningKey = interveningKey, u.LanguageCode = LanguageCode, u.ThemeCode = ThemeCode,
      u.ProfileCode = ProfileCode, u.IsConnected = IFNULL(IsConnected, 0), u.LastIP = LastIP, u.Comment = Comment,
      u.LastTreatmentCode = LastTreatmentCode, u.LastLoginDate = LastLoginDate, u.LastLogoutDate = LastLogoutDate,
      u.AccesCode = AccesCode, u.IP = IP, u.IsActif = IsActif, u.FollowUpFlagCode = FollowUpFlagCode,
      u.ModifiedBy = ModifiedBy, u.ModifiedDate = ModifiedDate, u.LastUpdate = LastUpdate
    WHERE u.UserName = UserName;
  ELSE
    UPDATE BELVONIA_Users u SET u.IsConnected = IFNULL(IsConnected, u.IsConnected), u.LastIP = IFNULL(LastIP, u.LastIP),
      u.IP = IFNULL(IP, u.IP), u.LastTreatmentCode = IFNULL(NULLIF(LastTreatmentCode, ''), u.LastTreatmentCode),
      u.LastLoginDate = IFNULL(LastLoginDate, u.LastLoginDate), u.LastLogoutDate = IFNULL(LastLogoutDate, u.LastLogoutDate),
      u.LastUpdate = IFNULL(LastUpdate, NOW())
    WHERE u.UserName = UserName;
  END IF;
END //

CREATE PROCEDURE BELVONIA_UsersDelete(IN Mode VARCHAR(50), IN UserName VARCHAR(100))
BEGIN
  DELETE FROM BELVONIA_ProjectAuthorizations WHERE BELVONIA_ProjectAuthorizations.UserName = UserName;
  DELETE FROM BELVONIA_Users WHERE BELVONIA_Users.UserName = UserName;
END //

-- ------------------------------------------------------------ treatment authorizations
CREATE VIEW BELVONIA_TreatmentAuthorizationsView AS
  SELECT ta.ProfileCode, r.Label AS ProfileLabel, ta.ModuleCode, ta.TreatmentCode, ta.AuthorizationCode,
         ta.CreatedDate, ta.CreatedBy, ta.ModifiedDate, ta.ModifiedBy, ta.LastUpdate
  FROM BELVONIA_TreatmentAuthorizations ta
  LEFT JOIN Privetec_Referenciels r ON r.KeyWord = 'PROFILE' AND r.Code = ta.ProfileCode //

-- Mode UserTreat: @ProfileCode carries a profile code or a user name (the user's profile is then
-- used), @TreatmentCode the treatment; a treatment the profile has no row for comes back as
-- DESABLED. Mode UpdateTreatment: the profile's best authorization on the module @ModuleCode
-- (UPDATE, else VISU; no row when neither). Other modes: by profile, module and treatment.
CREATE PROCEDURE BELVONIA_TreatmentAuthorizationsGet(IN Mode VARCHAR(50), IN ProfileCode VARCHAR(100),
  IN ModuleCode VARCHAR(50), IN TreatmentCode VARCHAR(50), IN AuthorizationCode VARCHAR(50))
BEGIN
  DECLARE vProfile VARCHAR(100);
  DECLARE vUser VARCHAR(100) DEFAULT '';
  IF Mode = 'UserTreat' THEN
    SELECT u.ProfileCode, u.UserName INTO vProfile, vUser FROM BELVONIA_Users u WHERE u.UserName = ProfileCode LIMIT 1;
    IF vProfile IS NULL THEN SET vProfile = ProfileCode; SET vUser = ''; END IF;
    IF EXISTS (SELECT 1 FROM BELVONIA_TreatmentAuthorizations ta WHERE ta.ProfileCode = vProfile AND ta.TreatmentCode = TreatmentCode) THEN
      SELECT v.ProfileCode, v.ProfileLabel, v.ModuleCode, v.TreatmentCode, v.AuthorizationCode, vUser AS UserName,
             v.CreatedDate, v.CreatedBy, v.ModifiedDate, v.ModifiedBy, v.LastUpdate
      FROM BELVONIA_TreatmentAuthorizationsView v WHERE v.ProfileCode = vProfile AND v.TreatmentCode = TreatmentCode LIMIT 1;
    ELSE
      SELECT vProfile AS ProfileCode, (SELECT r.Label FROM Privetec_Referenciels r WHERE r.KeyWord = 'PROFILE' AND r.Code = vProfile) AS ProfileLabel,
             LEFT(TreatmentCode, 2) AS ModuleCode, TreatmentCode AS TreatmentCode, 'DESABLED' AS AuthorizationCode, vUser AS UserName,
             CAST(NULL AS DATETIME) AS CreatedDate, CAST(NULL AS CHAR(50)) AS CreatedBy, CAST(NULL AS DATETIME) AS ModifiedDate,
             CAST(NULL AS CHAR(50)) AS ModifiedBy, CAST(NULL AS DATETIME) AS LastUpdate;
    END IF;
  ELSEIF Mode = 'UpdateTreatment' THEN
    SELECT v.ProfileCode, v.ProfileLabel, v.ModuleCode, v.TreatmentCode, v.AuthorizationCode, '' AS UserName,
           v.CreatedDate, v.CreatedBy, v.ModifiedDate, v.ModifiedBy, v.LastUpdate
    FROM BELVONIA_TreatmentAuthorizationsView v
    WHERE v.ProfileCode = ProfileCode AND v.ModuleCode = ModuleCode AND v.AuthorizationCode IN ('UPDATE', 'VISU')
    ORDER BY CASE v.AuthorizationCode WHEN 'UPDATE' THEN 0 ELSE 1 END, v.TreatmentCode LIMIT 1;
  ELSE
    SELECT v.ProfileCode, v.ProfileLabel, v.ModuleCode, v.TreatmentCode, v.AuthorizationCode, '' AS UserName,
           v.CreatedDate, v.CreatedBy, v.ModifiedDate, v.ModifiedBy, v.LastUpdate
    FROM BELVONIA_TreatmentAuthorizationsView v
    WHERE v.ProfileCode = ProfileCode AND (IFNULL(ModuleCode, '') = '' OR v.ModuleCode = ModuleCode)
      AND (IFNULL(TreatmentCode, '') = '' OR v.TreatmentCode = TreatmentCode);
  END IF;
END //

-- Modes: UserTreat (@ProfileCode = user name or profile, @TreatmentCode), AllTreat and ProfileCode
-- (every row of the profile), ModuleTreat (profile and module), AccesOnlyProfileCode (the
-- profile's rows that give access), NewProfileCode (every treatment, DESABLED, no profile).
CREATE PROCEDURE BELVONIA_TreatmentAuthorizationsList(IN Mode VARCHAR(50), IN ProfileCode VARCHAR(100),
  IN ModuleCode VARCHAR(50), IN TreatmentCode VARCHAR(50), IN AuthorizationCode VARCHAR(50))
BEGIN
  DECLARE vProfile VARCHAR(100);
  DECLARE vUser VARCHAR(100) DEFAULT '';
  IF Mode = 'UserTreat' THEN
    SELECT u.ProfileCode, u.UserName INTO vProfile, vUser FROM BELVONIA_Users u WHERE u.UserName = ProfileCode LIMIT 1;
    IF vProfile IS NULL THEN SET vProfile = ProfileCode; SET vUser = ''; END IF;
    SELECT v.ProfileCode, v.ProfileLabel, v.ModuleCode, v.TreatmentCode, v.AuthorizationCode, vUser AS UserName,
           v.CreatedDate, v.CreatedBy, v.ModifiedDate, v.ModifiedBy, v.LastUpdate
    FROM BELVONIA_TreatmentAuthorizationsView v
    WHERE v.ProfileCode = vProfile AND (IFNULL(TreatmentCode, '') = '' OR v.TreatmentCode = TreatmentCode)
    ORDER BY v.ModuleCode, v.TreatmentCode;
  ELSEIF Mode = 'NewProfileCode' THEN
    SELECT '' AS ProfileCode, '' AS ProfileLabel, t.ModuleCode, t.TreatmentCode, 'DESABLED' AS AuthorizationCode, '' AS UserName,
           CAST(NULL AS DATETIME) AS CreatedDate, CAST(NULL AS CHAR(50)) AS CreatedBy, CAST(NULL AS DATETIME) AS ModifiedDate,
           CAST(NULL AS CHAR(50)) AS ModifiedBy, CAST(NULL AS DATETIME) AS LastUpdate
    FROM Privetec_Treatments t GROUP BY t.ModuleCode, t.TreatmentCode ORDER BY t.ModuleCode, t.TreatmentCode;
  ELSE
    SELECT v.ProfileCode, v.ProfileLabel, v.ModuleCode, v.TreatmentCode, v.AuthorizationCode, '' AS UserName,
           v.CreatedDate, v.CreatedBy, v.ModifiedDate, v.ModifiedBy, v.LastUpdate
    FROM BELVONIA_TreatmentAuthorizationsView v
    WHERE v.ProfileCode = ProfileCode
      AND (Mode <> 'ModuleTreat' OR v.ModuleCode = ModuleCode)
      AND (Mode <> 'AccesOnlyProfileCode' OR v.AuthorizationCode IN ('UPDATE', 'VISU'))
    ORDER BY v.ModuleCode, v.TreatmentCode;
  END IF;
END //

CREATE PROCEDURE BELVONIA_TreatmentAuthorizationsCount(IN Mode VARCHAR(50), IN ProfileCode VARCHAR(100),
  IN Modulecode VARCHAR(50), IN TreatmentCode VARCHAR(50))
BEGIN
  SELECT COUNT(*) AS `Count` FROM BELVONIA_TreatmentAuthorizations ta
  WHERE ta.ProfileCode = ProfileCode AND (IFNULL(Modulecode, '') = '' OR ta.ModuleCode = Modulecode)
    AND (IFNULL(TreatmentCode, '') = '' OR ta.TreatmentCode = TreatmentCode);
END //

CREATE PROCEDURE BELVONIA_TreatmentAuthorizationsInsert(IN Mode VARCHAR(50), IN ProfileCode VARCHAR(50),
  IN ModuleCode VARCHAR(50), IN TreatmentCode VARCHAR(50), IN AuthorizationCode VARCHAR(50), IN CreatedBy VARCHAR(50),
  IN CreatedDate DATETIME, IN ModifiedBy VARCHAR(50), IN ModifiedDate DATETIME, IN LastUpdate DATETIME)
BEGIN
  INSERT INTO BELVONIA_TreatmentAuthorizations (ProfileCode, ModuleCode, TreatmentCode, AuthorizationCode,
    CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate)
  VALUES (ProfileCode, ModuleCode, TreatmentCode, AuthorizationCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate);
END //

CREATE PROCEDURE BELVONIA_TreatmentAuthorizationsUpdate(IN Mode VARCHAR(50), IN ProfileCode VARCHAR(50),
  IN Modulecode VARCHAR(50), IN TreatmentCode VARCHAR(50), IN AuthorizationCode VARCHAR(50), IN ModifiedBy VARCHAR(50),
  IN ModifiedDate DATETIME, IN LastUpdate DATETIME)
BEGIN
  UPDATE BELVONIA_TreatmentAuthorizations ta SET ta.AuthorizationCode = AuthorizationCode, ta.ModifiedBy = ModifiedBy,
    ta.ModifiedDate = ModifiedDate, ta.LastUpdate = LastUpdate
  WHERE ta.ProfileCode = ProfileCode AND ta.ModuleCode = Modulecode AND ta.TreatmentCode = TreatmentCode;
END //

-- Deletes the profile's rows; an empty @ModuleCode / @TreatmentCode widens to all of them.
CREATE PROCEDURE BELVONIA_TreatmentAuthorizationsDelete(IN Mode VARCHAR(50), IN ProfileCode VARCHAR(50),
  IN ModuleCode VARCHAR(50), IN TreatmentCode VARCHAR(50), IN AuthorizationCode VARCHAR(50))
BEGIN
  DELETE ta FROM BELVONIA_TreatmentAuthorizations ta
  WHERE ta.ProfileCode = ProfileCode AND (IFNULL(ModuleCode, '') = '' OR ta.ModuleCode = ModuleCode)
    AND (IFNULL(TreatmentCode, '') = '' OR ta.TreatmentCode = TreatmentCode);
END //

-- ------------------------------------------------------------ project authorizations
-- @InterveningKey is the signed-in person's key (sent by the provider); @UserName is a user name
-- or, failing one, an InterveningKey of a user.
CREATE FUNCTION BELVONIA_ResolveUserName(p VARCHAR(100)) RETURNS VARCHAR(100) READS SQL DATA
BEGIN
  DECLARE v VARCHAR(100);
  SELECT u.UserName INTO v FROM BELVONIA_Users u WHERE u.UserName = p LIMIT 1;
  IF v IS NULL THEN
    SELECT u.UserName INTO v FROM BELVONIA_Users u WHERE u.InterveningKey = p ORDER BY u.UserName LIMIT 1;
  END IF;
  RETURN IFNULL(v, p);
END //

CREATE VIEW BELVONIA_ProjectAuthorizationsView AS
  SELECT pa.ProjectCode, p.ProjectLabel, u.InterveningKey, CONCAT_WS(' ', i.Name, i.FirstName) AS FullName, pa.UserName,
         pa.AuthorizationCode, pa.CreatedDate, pa.CreatedBy, pa.ModifiedDate, pa.ModifiedBy, pa.LastUpdate
  FROM BELVONIA_ProjectAuthorizations pa
  LEFT JOIN BELVONIA_Projects p ON p.ProjectCode = pa.ProjectCode
  LEFT JOIN BELVONIA_Users u ON u.UserName = pa.UserName
  LEFT JOIN Privetec_Intervening i ON i.InterveningKey = u.InterveningKey //

CREATE PROCEDURE BELVONIA_ProjectAuthorizationsList(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN UserName VARCHAR(100), IN ProjectCode VARCHAR(50))
BEGIN
  IF Mode = 'ProjectCode' THEN
    SELECT v.* FROM BELVONIA_ProjectAuthorizationsView v WHERE v.ProjectCode = ProjectCode ORDER BY v.FullName;
  ELSE
    SELECT v.* FROM BELVONIA_ProjectAuthorizationsView v WHERE v.UserName = BELVONIA_ResolveUserName(UserName)
    ORDER BY v.ProjectLabel;
  END IF;
END //

CREATE PROCEDURE BELVONIA_ProjectAuthorizationsGet(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN UserName VARCHAR(100), IN ProjectCode VARCHAR(50))
BEGIN
  SELECT v.* FROM BELVONIA_ProjectAuthorizationsView v
  WHERE v.UserName = BELVONIA_ResolveUserName(UserName) AND v.ProjectCode = ProjectCode;
END //

-- Mode InterveningKey: the signed-in person's authorizations on @ProjectCode; otherwise the
-- user's (@UserName) on the project.
CREATE PROCEDURE BELVONIA_ProjectAuthorizationsCount(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN UserName VARCHAR(100), IN ProjectCode VARCHAR(50))
BEGIN
  IF Mode = 'InterveningKey' THEN
    SELECT COUNT(*) AS `Count` FROM BELVONIA_ProjectAuthorizations pa JOIN BELVONIA_Users u ON u.UserName = pa.UserName
    WHERE u.InterveningKey = InterveningKey AND pa.ProjectCode = ProjectCode;
  ELSE
    SELECT COUNT(*) AS `Count` FROM BELVONIA_ProjectAuthorizations pa
    WHERE pa.UserName = BELVONIA_ResolveUserName(UserName) AND (IFNULL(ProjectCode, '') = '' OR pa.ProjectCode = ProjectCode);
  END IF;
END //

CREATE PROCEDURE BELVONIA_ProjectAuthorizationsInsert(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN UserName VARCHAR(100), IN ProjectCode VARCHAR(50), IN AuthorizationCode VARCHAR(50), IN CreatedBy VARCHAR(50),
  IN CreatedDate DATETIME, IN ModifiedBy VARCHAR(50), IN ModifiedDate DATETIME, IN LastUpdate DATETIME)
BEGIN
  -- The callers pass a user's InterveningKey: every user of that key gets the row once.
  INSERT IGNORE INTO BELVONIA_ProjectAuthorizations (UserName, ProjectCode, AuthorizationCode, CreatedDate, CreatedBy,
    ModifiedDate, ModifiedBy, LastUpdate)
  SELECT u.UserName, ProjectCode, AuthorizationCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate
  FROM BELVONIA_Users u WHERE u.UserName = BELVONIA_ResolveUserName(UserName) OR u.InterveningKey = UserName;
END //

CREATE PROCEDURE BELVONIA_ProjectAuthorizationsUpdate(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN UserName VARCHAR(100), IN ProjectCode VARCHAR(50), IN AuthorizationCode VARCHAR(50), IN ModifiedBy VARCHAR(50),
  IN ModifiedDate DATETIME, IN LastUpdate DATETIME)
BEGIN
  UPDATE BELVONIA_ProjectAuthorizations pa SET pa.AuthorizationCode = AuthorizationCode, pa.ModifiedBy = ModifiedBy,
    pa.ModifiedDate = ModifiedDate, pa.LastUpdate = LastUpdate
  WHERE pa.UserName = BELVONIA_ResolveUserName(UserName) AND pa.ProjectCode = ProjectCode;
END //

-- Mode UserName&Project: one user's authorization on one project; an empty @ProjectCode
-- deletes all of the user's.
CREATE PROCEDURE BELVONIA_ProjectAuthorizationsDelete(IN Mode VARCHAR(50), IN InterveningKey VARCHAR(50),
  IN UserName VARCHAR(100), IN ProjectCode VARCHAR(50))
BEGIN
  DELETE pa FROM BELVONIA_ProjectAuthorizations pa
  WHERE pa.UserName = BELVONIA_ResolveUserName(UserName) AND (IFNULL(ProjectCode, '') = '' OR pa.ProjectCode = ProjectCode);
END //

DELIMITER ;
