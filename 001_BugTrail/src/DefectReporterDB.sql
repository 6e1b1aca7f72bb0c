-- BugTrail database (SQLite): schema and the rows a fresh install needs.
-- The build runs: sqlite3 DefectReporterDB.db < DefectReporterDB.sql
-- Ids are given by the code as MAX(id)+1, except in the four simple lists, which the code
-- inserts without an id (their generated id is column 0). Dates are stored as text.

CREATE TABLE tblRoleMaster (RoleId INTEGER PRIMARY KEY, RoleName TEXT, RoleRemarks TEXT, RoleStatus TEXT DEFAULT 'N');
CREATE TABLE tblFunctionMaster (FunctionId INTEGER PRIMARY KEY, FunctionName TEXT);
CREATE TABLE tblRoleFunctions (RoleId INTEGER, FunctionId INTEGER, RolePermission TEXT);
-- MyStatus: N active, Y deactivated, R reserved. ProjectStatus: A all projects, S selected ones.
CREATE TABLE tblUserMaster (UserId INTEGER PRIMARY KEY, UserName TEXT, DisplayName TEXT, ContactName TEXT,
  Password TEXT, RoleId INTEGER, MyStatus TEXT DEFAULT 'N', ProjectStatus TEXT DEFAULT 'A');
CREATE TABLE tblUserProjects (UserId INTEGER, ProjectId INTEGER);
CREATE TABLE tblUserLog (LoginIp TEXT, Login TEXT, Logout TEXT, LoginTime TEXT, LogOutTime TEXT);
CREATE TABLE tblDefaults (ProjectId INTEGER, ModuleId INTEGER, Username TEXT);

CREATE TABLE tblCustomer (CustomerId INTEGER PRIMARY KEY, Customer TEXT, Address TEXT, Phone TEXT, Fax TEXT, MyStatus TEXT DEFAULT 'N');
CREATE TABLE tblContacts (ContactId INTEGER PRIMARY KEY, Contact TEXT, Phone TEXT, Email TEXT, Remarks TEXT, MyStatus TEXT DEFAULT 'N');
CREATE TABLE tblCustContacts (CustomerId INTEGER, ContactId INTEGER);
-- Id is the key; ProjectId is the short name, the prefix of the project's defect ids.
CREATE TABLE tblProjects (Id INTEGER PRIMARY KEY, ProjectId TEXT, Project TEXT, StartDt TEXT, EndDt TEXT,
  CustomerId INTEGER, Remarks TEXT, MyStatus TEXT DEFAULT 'N');
CREATE TABLE tblPrjContacts (ProjectId INTEGER, ContactId INTEGER);
CREATE TABLE tblModule (ModuleId INTEGER PRIMARY KEY, Module TEXT, ProjectId INTEGER, Remarks TEXT, MyStatus TEXT DEFAULT 'N');
CREATE TABLE tblProgram (ProgramId INTEGER PRIMARY KEY, Program TEXT, ProjectId INTEGER, ModuleId INTEGER, Remarks TEXT, MyStatus TEXT DEFAULT 'N');

CREATE TABLE tblDTypes (DTypeId INTEGER PRIMARY KEY, DefectType TEXT);
CREATE TABLE tblDPriorities (DPriorityId INTEGER PRIMARY KEY, Priority TEXT);
CREATE TABLE tblDSeverities (DSeverityId INTEGER PRIMARY KEY, Severity TEXT);
CREATE TABLE tblDReproducibles (DReproducibleId INTEGER PRIMARY KEY, Reproducible TEXT);
-- Column order matters: frmDefectStatus inserts by position.
CREATE TABLE tblDStatus (DStatusId INTEGER PRIMARY KEY, DefectStatus TEXT, SortType TEXT, PosId INTEGER, ArchievalStat TEXT DEFAULT 'N');

-- ProjectId is the project's short name; DStatus the status name; ReportedDt yyyy-MM-dd.
CREATE TABLE tblDefectLog (DefectId TEXT PRIMARY KEY, ProjectId TEXT, ModuleId INTEGER, ProgramId INTEGER,
  ReportedDt TEXT, DefectType TEXT, DefectSeviarity TEXT, DefectPriority TEXT, userid INTEGER, Remarks TEXT,
  Status TEXT DEFAULT 'N', Reproducible TEXT, DStatus TEXT, ArchievalStat TEXT DEFAULT 'N');
-- DStatus holds the status id here; AssignedTo -1 means nobody.
CREATE TABLE tblDefectHistory (Sno INTEGER PRIMARY KEY, DefectId TEXT, DStatus INTEGER, UserId INTEGER,
  HistoryDate TEXT, AssignedTo INTEGER, OthersNotified TEXT, Remarks TEXT);
CREATE TABLE tblBugNotify (Sno INTEGER, DefectId TEXT, UserName TEXT, NotifyDate TEXT);
CREATE TABLE tblDLImageDt (DefectId TEXT, ImageName TEXT, Comment TEXT, ImgIndex INTEGER, ImgData BLOB);
CREATE TABLE tblDAttachments (DefectId TEXT, sFileName TEXT, sFilePath TEXT, sFileStatus TEXT);
CREATE TABLE tblDFiles (DefectId TEXT, sFileName TEXT, sFile BLOB);
CREATE TABLE tblDefectSysInformation (DefectId TEXT, SysInformation TEXT);
-- Name is a WMI class name; Status Y means captured with every defect save.
CREATE TABLE tblSInformation (Name TEXT PRIMARY KEY, Description TEXT, Status TEXT DEFAULT 'N');
CREATE TABLE tblMailOptions (smtpmailset TEXT, mailserver TEXT, mailserverport TEXT, fromuser TEXT,
  fromuserpwd TEXT, mailsubject TEXT, bodyheader TEXT, bodyfooter TEXT);

CREATE VIEW UserFunctions AS
  SELECT u.UserId, u.UserName, r.RoleId, f.FunctionId, f.FunctionName, r.RolePermission
  FROM tblUserMaster u JOIN tblRoleFunctions r ON r.RoleId = u.RoleId JOIN tblFunctionMaster f ON f.FunctionId = r.FunctionId;
CREATE VIEW RoleFunctions AS
  SELECT m.RoleId, m.RoleName, f.FunctionId, f.FunctionName, r.RolePermission
  FROM tblRoleMaster m JOIN tblRoleFunctions r ON r.RoleId = m.RoleId JOIN tblFunctionMaster f ON f.FunctionId = r.FunctionId;
CREATE VIEW UserProjects AS
  SELECT p.Id, p.ProjectId, p.Project, p.MyStatus, u.UserId, u.UserName
  FROM tblUserProjects up JOIN tblUserMaster u ON u.UserId = up.UserId JOIN tblProjects p ON p.Id = up.ProjectId;
CREATE VIEW ProjectNames AS
  SELECT up.UserId, p.Id, p.ProjectId AS ProjectShortName, p.Project
  FROM tblUserProjects up JOIN tblProjects p ON p.Id = up.ProjectId WHERE p.MyStatus = 'N';
CREATE VIEW vDefaults AS
  SELECT d.Username, d.ProjectId, p.Project, d.ModuleId, m.Module
  FROM tblDefaults d LEFT JOIN tblProjects p ON p.Id = d.ProjectId LEFT JOIN tblModule m ON m.ModuleId = d.ModuleId;
CREATE VIEW CustContacts AS
  SELECT cc.CustomerId, c.ContactId, c.Contact, c.Phone, c.Email
  FROM tblCustContacts cc JOIN tblContacts c ON c.ContactId = cc.ContactId;
CREATE VIEW PrjContacts AS
  SELECT pc.ProjectId, c.ContactId, c.Contact, c.Phone, c.Email
  FROM tblPrjContacts pc JOIN tblContacts c ON c.ContactId = pc.ContactId;
-- History rows of the defects of active projects; MyStatus is the project's.
CREATE VIEW ActionItems AS
  SELECT h.Sno, h.DefectId, h.DStatus, h.UserId, h.HistoryDate, h.AssignedTo, h.OthersNotified, h.Remarks, p.MyStatus
  FROM tblDefectHistory h JOIN tblDefectLog d ON d.DefectId = h.DefectId JOIN tblProjects p ON p.ProjectId = d.ProjectId;
CREATE VIEW DocumentWOImages AS
  SELECT p.Project, m.Module, g.Program, d.DefectId, u.UserName, d.DefectPriority, d.DefectSeviarity, d.DefectType,
    d.ReportedDt, d.ReportedDt AS expReportedDt, d.Reproducible, d.Remarks, d.DStatus, d.Status
  FROM tblDefectLog d JOIN tblProjects p ON p.ProjectId = d.ProjectId LEFT JOIN tblModule m ON m.ModuleId = d.ModuleId
    LEFT JOIN tblProgram g ON g.ProgramId = d.ProgramId LEFT JOIN tblUserMaster u ON u.UserId = d.userid;
-- One row per screenshot (a defect without any gives one row with NULL image); the image bytes are column 0.
CREATE VIEW Document AS
  SELECT i.ImgData, i.ImageName, i.Comment, i.ImgIndex, w.*, s.SysInformation
  FROM DocumentWOImages w LEFT JOIN tblDLImageDt i ON i.DefectId = w.DefectId
    LEFT JOIN tblDefectSysInformation s ON s.DefectId = w.DefectId;

INSERT INTO tblRoleMaster VALUES (1, 'Administrator', 'Full rights on every function', 'N');
-- Guest: the role the user master preselects for a new user; no rights, as a new role starts in the role master.
INSERT INTO tblRoleMaster VALUES (2, 'Guest', '', 'N');
INSERT INTO tblFunctionMaster VALUES (1, 'Defects-New'), (2, 'Masters-Customers'), (3, 'Masters-Contacts'),
  (4, 'Masters-Projects'), (5, 'Masters-Modules'), (6, 'Masters-Programs'), (7, 'Masters-UserMaster'),
  (8, 'Masters-RoleMaster'), (9, 'Masters-Priorities'), (10, 'Masters-Severities'), (11, 'Masters-Reproducibles'),
  (12, 'Masters-DefectTypes'), (13, 'Masters-DefectStatus'), (14, 'Reports-DefectList'), (15, 'Reports-Analysis'),
  (16, 'Options-Preferences'), (17, 'Options-SystemParameters'), (18, 'Help-Registration');
INSERT INTO tblRoleFunctions SELECT 1, FunctionId, 'Full' FROM tblFunctionMaster;
INSERT INTO tblRoleFunctions SELECT 2, FunctionId, 'None' FROM tblFunctionMaster;
-- "All" is the reserved entry the report filters select (MyStatus R: no login, not listed as a user).
INSERT INTO tblUserMaster VALUES (1, 'All', 'All', '', '', 0, 'R', 'A');
-- Admin / Change123: Password is BTUsers.encryptPwd("Change123"), MD5 of the UTF-16LE text.
INSERT INTO tblUserMaster VALUES (2, 'Admin', 'Administrator', '', 'EC-31-3B-5C-F7-30-29-50-59-84-89-93-2C-18-3C-8F', 1, 'N', 'A');
-- Id 0 stands for "no module / no program" in defects; the lists hide it with ModuleId <> 0 / ProgramId <> 0.
INSERT INTO tblModule VALUES (0, '(Select an item from the list)', 0, '', 'N');
INSERT INTO tblProgram VALUES (0, '(Select an item from the list)', 0, NULL, '', 'N');
INSERT INTO tblMailOptions VALUES ('N', '', '25', '', '', '', '', '');
INSERT INTO tblSInformation VALUES ('Win32_OperatingSystem', 'Operating System', 'N'),
  ('Win32_Processor', 'Processor', 'N'), ('Win32_ComputerSystem', 'Computer System', 'N');
