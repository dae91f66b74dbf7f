-- Stand-in schema (SQLite) of the host products' and the sync tables that 002, 003 and 004 read and write.
-- Type names are chosen so that Mono.Data.Sqlite returns what Jet and SQL Server give: INT -> Integer,
-- SMALLINT -> Short, BIT -> Boolean, DATETIME -> Date, NVARCHAR/NTEXT -> String. GUIDs are text (Guid.ToString()).
-- AutoNumber/IDENTITY columns are INT (INTEGER would come back as Long) numbered by a trigger.

-- Sync tables (main connection; LP SYNCH.MDB for Worship on Access)
CREATE TABLE tbTelsaLiaPlannerActions (ID INT PRIMARY KEY, ProductID NVARCHAR(38), Action INT, LWID INT,
  EventLabelID INT, LPEventGuid NVARCHAR(38), EventSubject NVARCHAR(255), EventMessage NTEXT, EventLabelColor INT,
  StartDateTime DATETIME, Location NVARCHAR(255), Utvalg NVARCHAR(255), Success BIT NOT NULL DEFAULT 0,
  Posted DATETIME, Prosessed DATETIME);
CREATE TABLE tbTelsaLiaPlannerEvents (ID INT PRIMARY KEY, LPEventGuid NVARCHAR(38), LWEventID INT);
CREATE TABLE tbTelsaLiaPlannerSyncedResources (ID INT PRIMARY KEY, LWEventID INT, LPEventGuid NVARCHAR(38),
  LPResourceGuid NVARCHAR(38), LPResourceCaption NVARCHAR(255), LPResourceType INT);
CREATE TABLE tbTelsaLiaPlannerColors (LPLocationGuid NVARCHAR(38), LPLabelColor INT, LPLabelID NVARCHAR(38));
CREATE TABLE tbTelsaLiaPlannerDefaultTimeLength (DefaultLength INT);
CREATE TABLE tbTelsaLiaPlannerUsers (LWUserID INT, LWUserName NVARCHAR(255), LWPassWord NVARCHAR(255),
  LPUserGuid NVARCHAR(38), LPUserName NVARCHAR(255), LPPassWord NVARCHAR(255));
CREATE TRIGGER tbTelsaLiaPlannerActions_ID AFTER INSERT ON tbTelsaLiaPlannerActions WHEN NEW.ID IS NULL BEGIN
  UPDATE tbTelsaLiaPlannerActions SET ID = (SELECT IFNULL(MAX(ID), 0) + 1 FROM tbTelsaLiaPlannerActions) WHERE rowid = NEW.rowid; END;
CREATE TRIGGER tbTelsaLiaPlannerEvents_ID AFTER INSERT ON tbTelsaLiaPlannerEvents WHEN NEW.ID IS NULL BEGIN
  UPDATE tbTelsaLiaPlannerEvents SET ID = (SELECT IFNULL(MAX(ID), 0) + 1 FROM tbTelsaLiaPlannerEvents) WHERE rowid = NEW.rowid; END;
CREATE TRIGGER tbTelsaLiaPlannerSyncedResources_ID AFTER INSERT ON tbTelsaLiaPlannerSyncedResources WHEN NEW.ID IS NULL BEGIN
  UPDATE tbTelsaLiaPlannerSyncedResources SET ID = (SELECT IFNULL(MAX(ID), 0) + 1 FROM tbTelsaLiaPlannerSyncedResources) WHERE rowid = NEW.rowid; END;

-- Worship system file (SystemFile)
CREATE TABLE tbOptions (pName NVARCHAR(255), pValue NVARCHAR(255), pParam1 NVARCHAR(255));
CREATE TABLE tbUserSettings (UserID INT PRIMARY KEY, InsertStaffType INT);
CREATE TABLE tbUsers (id INT PRIMARY KEY, Name NVARCHAR(255));

-- Worship plan file (PlanFile)
CREATE TABLE tbMainPlan (ID INT PRIMARY KEY, Date DATETIME, Time DATETIME, Feast NVARCHAR(255), Theme NVARCHAR(255),
  ServType NVARCHAR(255), Location NVARCHAR(255), DayColor INT, Coffe BIT NOT NULL DEFAULT 0, Donation NVARCHAR(255),
  Music NVARCHAR(255), Detail_ID INT, Sermon_ID INT, BibTxt_ID INT, BibRef NVARCHAR(255), Template_ID INT, Feast_ID INT,
  Communion BIT NOT NULL DEFAULT 0, Baptizm BIT NOT NULL DEFAULT 0, FamilyService BIT NOT NULL DEFAULT 0,
  OTReading NVARCHAR(255), EPReading NVARCHAR(255));
CREATE TABLE tbChurches (ID SMALLINT PRIMARY KEY, Name NVARCHAR(255));
CREATE TABLE tbStaff (Sign NVARCHAR(50), FirstName NVARCHAR(255), LastName NVARCHAR(255));
CREATE TABLE tbStaffFunctions (Name NVARCHAR(255));
-- One text column per tbStaffFunctions.Name is added with the data (ALTER TABLE tbStaffLink ADD [name] NVARCHAR(255)).
CREATE TABLE tbStaffLink (Serv_ID INT);

-- Liturgy: tbFeasts/tbBibleText in the Access LiturgyFile, the 1044/2068 ones in the SQL Server plan database
CREATE TABLE tbFeasts (ID INT PRIMARY KEY, FeastName NVARCHAR(255));
CREATE TABLE tbFeasts1044 (ID INT PRIMARY KEY, FeastName NVARCHAR(255));
CREATE TABLE tbFeasts2068 (ID INT PRIMARY KEY, FeastName NVARCHAR(255));
CREATE TABLE tbBibleText (ID INT PRIMARY KEY, HTM_DATA NTEXT);
CREATE TABLE tbBibleText1044 (ID INT PRIMARY KEY, HTM_DATA NTEXT);
CREATE TABLE tbBibleText2068 (ID INT PRIMARY KEY, HTM_DATA NTEXT);

-- LabSak (Saksbehandler) database and its user database
CREATE TABLE tbMøter (ID INT PRIMARY KEY, Dato DATETIME, Kl DATETIME);
CREATE TABLE tbMSteder (Navn NVARCHAR(255));
CREATE TABLE tbUtvalg (Navn NVARCHAR(255));
CREATE TABLE tbSettings ([Key] NVARCHAR(255), [Value] NVARCHAR(255), UserId INT);
CREATE TABLE tbSlsUsers (Id INT PRIMARY KEY, Name NVARCHAR(255));
