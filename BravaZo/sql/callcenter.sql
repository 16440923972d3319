-- CallCenter schema (MariaDB). Column order matters where the code reads `select *` by position.
DROP DATABASE IF EXISTS CallCenter;
CREATE DATABASE CallCenter CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE CallCenter;

-- T-SQL LEN: length without trailing blanks
CREATE FUNCTION LEN(s LONGTEXT) RETURNS INT DETERMINISTIC SQL SECURITY INVOKER
  RETURN CHAR_LENGTH(TRIM(TRAILING ' ' FROM s));

-- 1. Settings, security, log
CREATE TABLE tbCCSsetting (setting_id INT AUTO_INCREMENT PRIMARY KEY, setting_name VARCHAR(100), setting_value VARCHAR(500));
CREATE TABLE tbSecurityUser (sUserId VARCHAR(50) PRIMARY KEY, sUserName VARCHAR(100), sUserPassword VARCHAR(50),
  UserGroupId INT, sDept VARCHAR(50), sShowAddedBy CHAR(1), sShowByType CHAR(1),
  JobType1 INT, JobType2 INT, JobType3 INT, JobType4 INT, JobType5 INT, JobType6 INT, JobType7 INT, JobType8 INT, JobType9 INT,
  UseSystemDate INT, StartDate VARCHAR(20), Enddate VARCHAR(20),
  nStatus0 INT, nStatus1 INT, nStatus2 INT, nStatus3 INT, nStatus4 INT, nStatus5 INT, RefreshTime INT NULL);
CREATE TABLE tbSecurityUserGroup (UserGroupId INT PRIMARY KEY, description VARCHAR(100));
CREATE TABLE tbSecurityUserGroupFunction (UserGroupId INT, FunctionID INT);
CREATE TABLE tbSecurityFunction (FunctionId INT PRIMARY KEY, description VARCHAR(100));
CREATE TABLE Log (id INT AUTO_INCREMENT PRIMARY KEY, sType VARCHAR(3), sUser VARCHAR(50), sIP VARCHAR(50), dtDateTime DATETIME, logtext VARCHAR(1000));
CREATE TABLE tbiosLogin (id INT AUTO_INCREMENT PRIMARY KEY, DateTime DATETIME DEFAULT CURRENT_TIMESTAMP, username CHAR(50));

-- 2. Jobs (tbJobMaster: ID is the unnamed leading column; fields 2..20 by position; transID, sEmail, Amt last)
CREATE TABLE tbJobMaster (ID INT AUTO_INCREMENT PRIMARY KEY, nJobID INT, dtAddedDate DATETIME, sAddedBy VARCHAR(50), nStatus INT,
  sRoomNo VARCHAR(50), sExtNo VARCHAR(50), sGuestCode VARCHAR(50), sJobType CHAR(3), sGuestName VARCHAR(255), nAssignType INT,
  sAssignToDept VARCHAR(255), sAssignToUser TEXT, sRemarks TEXT, sSettledBy VARCHAR(50), dtSettledDate DATETIME NULL,
  nIsNew INT, sNotifyUsers VARCHAR(255), nCount INT DEFAULT 0, nTurnAroundTime INT DEFAULT 0, sAddedUserDept VARCHAR(50),
  sJobCode VARCHAR(10), sCourtesy INT DEFAULT 0, Duration INT, dtNextExpire DATETIME, sMobileNo TEXT, sOther VARCHAR(255),
  sQty VARCHAR(20), nPicture INT, transID VARCHAR(50), sEmail CHAR(50), Amt DECIMAL(19,4), KEY (nJobID));
CREATE TABLE tbJobMasterSchedule (nJobID INT PRIMARY KEY, dtAddedDate DATETIME, sAddedBy VARCHAR(50), nStatus INT,
  sRoomNo VARCHAR(50), sExtNo VARCHAR(50), sGuestCode VARCHAR(50), sJobType CHAR(3), sGuestName VARCHAR(255), nAssignType INT,
  sAssignToDept VARCHAR(255), sAssignToUser TEXT, sRemarks TEXT, nIsNew INT, sNotifyUsers VARCHAR(255), sAddedUserDept VARCHAR(50),
  sJobCode VARCHAR(10), sCourtesy INT DEFAULT 0, Duration INT, dtNextExpire DATETIME, sMobileNo TEXT, sOther VARCHAR(255),
  sQty VARCHAR(20), nPicture INT, nCount INT DEFAULT 0, dtSettledDate DATETIME NULL, transID VARCHAR(50), sEmail CHAR(50), Amt DECIMAL(19,4));
CREATE TABLE tbJobMasterScheduleLog (nJobID INT, dtAddedDate DATETIME, sAddedBy VARCHAR(50), sRoomNo VARCHAR(50), sGuestName VARCHAR(255),
  sAssignToUser TEXT, sRemarks TEXT, dtCreated DATETIME, nAction INT);
CREATE TABLE tbJobDetail (sJobType CHAR(3) PRIMARY KEY, Description VARCHAR(100));
CREATE TABLE tbJobInput (ID INT AUTO_INCREMENT PRIMARY KEY, sJobGroup CHAR(3), JobDetail VARCHAR(255), sJobCode VARCHAR(10));
CREATE TABLE tbJobSent (nJobID INT, sJobcode VARCHAR(10), nQty NUMERIC(18,0) NULL);
CREATE TABLE tbJobFollowUp (id INT AUTO_INCREMENT PRIMARY KEY, nJobID INT, sAddedBy VARCHAR(50), dtAddedDate DATETIME, nStatus INT, sRemarks TEXT, nIsNew INT);
CREATE TABLE tbJobReminder (JobReminderIdx INT AUTO_INCREMENT PRIMARY KEY, nJobID INT, sAddedBy VARCHAR(50), dtAddedDate DATETIME, nStatus INT,
  sRemarks TEXT, nIsNew INT, sPagingName VARCHAR(100));
CREATE TABLE tbCourtesy (JobID INT, cDate VARCHAR(10), cTime VARCHAR(8), Status INT, Agent VARCHAR(50), Remarks TEXT);
CREATE TABLE tbPrintSlipRequest (nJobID INT);
CREATE TABLE CounterJob (CounterNo INT);
CREATE TABLE CounterMessage (CounterType VARCHAR(20), Count INT);
CREATE TABLE tbGCMMessage (sType VARCHAR(10), JobID INT, userPaged VARCHAR(255), sAddedBy VARCHAR(50), sMessage TEXT, nPicture INT);
CREATE TABLE tbGroupPaging (AdhocID INT NULL, dtAddedDate DATETIME, sAddedBy VARCHAR(50), sPagingGroupNo VARCHAR(100), sJobType VARCHAR(3),
  sRemarks TEXT, nPicture INT, dtReadDate DATETIME NULL);
CREATE TABLE tbMobilePhoto (nJobID INT, sPath VARCHAR(255), nPhotoType VARCHAR(20));
CREATE TABLE tbPM (ID INT AUTO_INCREMENT PRIMARY KEY, Category VARCHAR(100), JobCode VARCHAR(10), LocationType INT, Location VARCHAR(100),
  Jobstatus INT, CreateDate DATETIME, IntervalType INT, `Interval` VARCHAR(20), CommenceDate DATETIME, NextRun DATETIME, LastRun DATETIME, Expire DATETIME);
CREATE TABLE ScheduleReport (ID INT AUTO_INCREMENT PRIMARY KEY, `Interval` CHAR(20), Commence DATETIME, NextRun DATETIME, LastRun DATETIME,
  Expire DATETIME, Users VARCHAR(500), Email VARCHAR(500), status TINYINT, reportname CHAR(50), reportType CHAR(50), SaveFileLocation CHAR(200));
CREATE TABLE tbPrintSlip (id INT AUTO_INCREMENT PRIMARY KEY, sJobGroup VARCHAR(50), sSite CHAR(1), sPrintServer VARCHAR(255), sHeader VARCHAR(255));

-- 3. Staff, paging, escalation (tbPagingGroup: sPagingName first, so it is field 32 of tbJobMaster joined with it)
CREATE TABLE tbPagingGroup (sPagingName VARCHAR(100), id INT AUTO_INCREMENT PRIMARY KEY, sPagerNo VARCHAR(100), sCallingNo VARCHAR(50),
  sProperty VARCHAR(100), sDepartment VARCHAR(100));
CREATE TABLE tbPagingGroupDetail (ID INT AUTO_INCREMENT PRIMARY KEY, sGroupName VARCHAR(100), sCallingNo VARCHAR(50), sPagerNo VARCHAR(100));
CREATE TABLE tbPagingGroupDivert (ID INT AUTO_INCREMENT PRIMARY KEY, sPagerNo VARCHAR(100), sCallingNo VARCHAR(50), sDivertPagerNo VARCHAR(100),
  sDivertCallingNo VARCHAR(50), dtDateModified DATETIME);
CREATE TABLE tbDivision (DivisionCode VARCHAR(50), Description VARCHAR(100));
CREATE TABLE tbEmergency (id INT AUTO_INCREMENT PRIMARY KEY, code VARCHAR(8), sMessage VARCHAR(500), sProperty VARCHAR(100), sPageGroup VARCHAR(100));
CREATE TABLE tbCallOutMobile (ID INT AUTO_INCREMENT PRIMARY KEY, sProperty VARCHAR(100), code VARCHAR(20), sMobile VARCHAR(50), sVoiceFile VARCHAR(255));
CREATE TABLE tbCallPath (sPath VARCHAR(100), nLevel INT, dtStartTime CHAR(6), dtEndTime CHAR(6), sPagerNo VARCHAR(100));
CREATE TABLE tbEscalationByJobcode (ID INT AUTO_INCREMENT PRIMARY KEY, sJobCode VARCHAR(10), sPath VARCHAR(100), sSite VARCHAR(100));
CREATE TABLE tbRoomEscalationDetail (ID INT AUTO_INCREMENT PRIMARY KEY, sRoom VARCHAR(50), sJobType CHAR(3), sPath VARCHAR(100));
CREATE TABLE tbRoomEscalationDetailByJob (ID INT AUTO_INCREMENT PRIMARY KEY, sRoom VARCHAR(50), sJobCode VARCHAR(10), sPath VARCHAR(100));
CREATE TABLE tbJobExpireLocationByRoom (ID INT AUTO_INCREMENT PRIMARY KEY, sFloor VARCHAR(50), sJobCode VARCHAR(10), sPath VARCHAR(100));
CREATE TABLE tbJobExpireLocation (ID INT AUTO_INCREMENT PRIMARY KEY, sFloor VARCHAR(50), sJobType VARCHAR(10), sPath VARCHAR(100), sSite VARCHAR(100));
CREATE TABLE tbPmsiNotify (ID INT AUTO_INCREMENT PRIMARY KEY, sRoom VARCHAR(50), sPmsType VARCHAR(20), sVIP VARCHAR(50), sCallPath VARCHAR(100));
CREATE TABLE tbJobExpireByJob (ID INT AUTO_INCREMENT PRIMARY KEY, sJobCode VARCHAR(10), nExpireLevel INT, nExpireTimer INT);
CREATE TABLE tbJobExpireAction (sJobType CHAR(3), nExpireLevel INT, nActionType INT, nRecipientType INT, nExpireTimer INT, sPagerNo VARCHAR(100));
CREATE TABLE tbExpirylevel (nExpireLevel INT);

-- 4. Rooms, locations, housekeeping
CREATE TABLE Room (RoomNo VARCHAR(50) PRIMARY KEY, ExtNo VARCHAR(50), GuestName VARCHAR(255), CustomerID VARCHAR(50), CheckInDate DATETIME,
  CheckOutDate DATETIME, Language VARCHAR(50), VIP VARCHAR(50), BlockNo VARCHAR(10), GroupID VARCHAR(50), Email VARCHAR(255), Channel INT,
  StatusID VARCHAR(50), CheckOutTime DATETIME);
CREATE TABLE tbVIP (VIP VARCHAR(50), VIPDesc VARCHAR(100));
CREATE TABLE BlockNo (nBlock INT, BlockDesc VARCHAR(100), sGroupMobile VARCHAR(100));
CREATE TABLE tbLocation (ID INT AUTO_INCREMENT PRIMARY KEY, LocationID VARCHAR(50), Floor VARCHAR(50), Location VARCHAR(100), sProperty VARCHAR(100));
CREATE TABLE tbAssignRoom (id INT AUTO_INCREMENT PRIMARY KEY, Date DATE, Room VARCHAR(50), Property VARCHAR(100), Floor VARCHAR(50),
  AssignTo VARCHAR(100), sPagerNo VARCHAR(100), Remarks TEXT);
CREATE TABLE tbAssignRA (RAName VARCHAR(100), Floor VARCHAR(50), sPagerNo VARCHAR(100));
CREATE TABLE tbDutyRosterRA (ID INT AUTO_INCREMENT PRIMARY KEY, Property VARCHAR(100), RA VARCHAR(100), bSupervisor TINYINT(1), credit INT NOT NULL DEFAULT 0);
CREATE TABLE tbDutyRoster (roomNumber VARCHAR(50), status VARCHAR(10), maid VARCHAR(100), supervisor VARCHAR(100), workDate DATETIME,
  priority INT, maidInTime DATETIME NULL);
CREATE TABLE tbDutyRosterReport (workDate DATETIME, maidInTime DATETIME, maidOutTime DATETIME, supervisorInTime DATETIME,
  supervisorOutTime DATETIME, priority SMALLINT, active TINYINT, remark VARCHAR(255));
CREATE TABLE tbDutyRosterRemark (remarkID INT AUTO_INCREMENT PRIMARY KEY, remarkDesc CHAR(100) NOT NULL);
CREATE TABLE tbLinenItem (itemId INT AUTO_INCREMENT PRIMARY KEY, itemDesc VARCHAR(100));
CREATE TABLE tbLinen (room VARCHAR(50), ItemID INT, qty INT, txnDate DATETIME, maid VARCHAR(100));
CREATE TABLE tbMaterialItem (itemId INT AUTO_INCREMENT PRIMARY KEY, itemDesc VARCHAR(100));
CREATE TABLE tbMaterial (idx INT AUTO_INCREMENT PRIMARY KEY, nJobID INT, sItemId VARCHAR(20), sItemQty VARCHAR(20), sLastUpdate DATETIME, PostBy VARCHAR(50));
CREATE TABLE tbLostAndFound (ID INT AUTO_INCREMENT PRIMARY KEY, dtFound DATETIME, sLocation VARCHAR(100), sDescription VARCHAR(255), sFoundBy VARCHAR(100),
  sRemarks VARCHAR(255));

-- 5. Concierge
CREATE TABLE tbConcierge (ID INT AUTO_INCREMENT PRIMARY KEY, ConciergeGroup VARCHAR(20), category CHAR(20), sJobCode VARCHAR(5),
  AptCharge DECIMAL(10,4), GuestCharge DECIMAL(10,4), CurrentStock SMALLINT, ReserveStock SMALLINT, Availability SMALLINT);
CREATE TABLE tbConciergeCategory (ID INT AUTO_INCREMENT PRIMARY KEY, Language CHAR(10), CategoryItem CHAR(20), Description VARCHAR(255));
CREATE TABLE tbConciergeJobCode (id INT AUTO_INCREMENT PRIMARY KEY, sJobCode CHAR(5), Language CHAR(10), Description VARCHAR(255));
CREATE TABLE tbConciergeStock (ID INT AUTO_INCREMENT PRIMARY KEY, Time DATETIME NULL DEFAULT CURRENT_TIMESTAMP, sRoomNo VARCHAR(10), Itemcode CHAR(5),
  Quantity SMALLINT, UnitPrice DECIMAL(10,4), TotalPrice DECIMAL(10,4), Direction CHAR(10), sUserId VARCHAR(20), sRemark VARCHAR(100));

-- 6. Duty-manager log
CREATE TABLE tbDMCode (ID INT AUTO_INCREMENT PRIMARY KEY, ServiceCode VARCHAR(100), Dept VARCHAR(100), Items VARCHAR(255));
CREATE TABLE tbDMLog (ID INT AUTO_INCREMENT PRIMARY KEY, Property VARCHAR(100), CreatedDate DATETIME, CreatedBy VARCHAR(50), Room VARCHAR(50),
  GuestName VARCHAR(255), sCheckIn VARCHAR(50), sLanguage VARCHAR(50), sLocation VARCHAR(100), ArrivalDate DATE, DepartureDate DATE,
  sStatus VARCHAR(20), CaseGroup VARCHAR(100), CaseDept VARCHAR(255), IncidentDate DATETIME, sAttachment VARCHAR(10),
  IncidentDetail LONGTEXT, IncidentFinding LONGTEXT, ClosedDate DATETIME, ClosedBy VARCHAR(50), CancelledDate DATETIME, CancelledBy VARCHAR(50),
  bRoom TINYINT(1));
