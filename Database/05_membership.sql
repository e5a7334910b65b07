-- Sign-in accounts and profile values, kept by the membership and profile stand-ins
-- (stubs/SignIn: SignIn.MariaDbMembershipProvider, SignIn.MariaDbProfileProvider).
-- A password is stored as PasswordHash = SHA2(CONCAT(PasswordSalt, password), 256) (lowercase hex);
-- dates are UTC. Profile_Properties holds one row per profile property (Culture, Theme,
-- ProfileCode, FollowUpFlagCode, InterveningKey) of a user name or of an anonymous visitor's id.

CREATE TABLE Membership_Users (
  UserName VARCHAR(256) NOT NULL PRIMARY KEY, Email VARCHAR(256),
  PasswordSalt VARCHAR(64) NOT NULL, PasswordHash CHAR(64) NOT NULL, IsApproved TINYINT(1) NOT NULL DEFAULT 1,
  CreationDate DATETIME NOT NULL, LastLoginDate DATETIME, LastPasswordChangedDate DATETIME);

CREATE TABLE Profile_Properties (
  UserName VARCHAR(256) NOT NULL, PropertyName VARCHAR(128) NOT NULL, PropertyValue TEXT,
  LastUpdatedDate DATETIME NOT NULL,
  PRIMARY KEY (UserName, PropertyName));

-- The application's first user (its row in BELVONIA_Users comes with the seed data).
SET @salt = LEFT(SHA2(UUID(), 256), 32);
INSERT INTO Membership_Users (UserName, Email, PasswordSalt, PasswordHash, IsApproved, CreationDate, LastPasswordChangedDate)
VALUES ('admin', NULL, @salt, SHA2(CONCAT(@salt, 'Admin#2026'), 256), 1, UTC_TIMESTAMP(), UTC_TIMESTAMP());
