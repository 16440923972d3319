-- Seed rows the jobs need to start and be tried. Login: admin / admin (EncryptPassword 1).
USE CallCenter;
INSERT INTO tbCCSsetting (setting_name, setting_value) VALUES
 ('ConnectingString','127.0.0.1'), ('DatabaseUpdated','1'), ('EncryptPassword','1'), ('BravaZo_version','4.0.4'),
 ('Server_URL','http://127.0.0.1:8000'), ('FTP_Login','ftpuser'), ('FTP_Password','ftppass'), ('Company_Name','Demo Hotel'),
 ('FormatMsg_New','#<JobID>#R<Room> <GuestName> <Content> (<JobDuration>min)'), ('SmartoneApp','0'),
 ('EmailGuest_NewJob','0'), ('EmailGuest_CompletedJob','0'), ('EmailBCC_Address',''),
 ('smtp_ssl','0'), ('smtp_server','127.0.0.1'), ('smtp_port','25'), ('smtp_admin_name','Admin'), ('smtp_admin_email','admin@localhost'),
 ('smtp_auth_email',''), ('smtp_auth_password',''), ('smtp_email_subject','Job notification'),
 ('Send_CheckoutAssignRoom','0'), ('EscalationAlert','0'), ('ReplyJobOK','0');
INSERT INTO tbSecurityFunction VALUES (4,'View Print Report'), (9,'View Supervisor Escalation'), (10,'View New Job'), (14,'Job Input'),
 (15,'Divert'), (16,'Mobile'), (17,'Assign Room'), (18,'Adhoc Speed Dial'), (19,'Pms Option'), (20,'User Login'),
 (21,'Adhoc Messaging'), (22,'Preventive Maintenance'), (23,'DM Log');
INSERT INTO tbSecurityUserGroup VALUES (1,'Administrator');
INSERT INTO tbSecurityUserGroupFunction SELECT 1, FunctionId FROM tbSecurityFunction;
-- password = Crypto.Encrypt("admin", "vms123" & "admin")
INSERT INTO tbSecurityUser VALUES ('admin','Administrator','c8mp7MPB7nc=',1,'ADMIN','3','3',1,1,1,1,1,1,1,1,1,
 1,'01/01/2024','01/01/2024',1,1,1,1,1,1,30);
INSERT INTO tbJobDetail VALUES ('001','Housekeeping'), ('002','Engineering'), ('003','Front Office'), ('004','Concierge'),
 ('005','Food & Beverage'), ('006','Laundry'), ('007','Security'), ('008','IT'), ('009','Others');
INSERT INTO BlockNo VALUES (1,'Hotel','_Hotel');
INSERT INTO CounterJob VALUES (0);
INSERT INTO CounterMessage VALUES ('Adhoc',0);
INSERT INTO tbExpirylevel VALUES (1),(2),(3),(4),(5),(6);
INSERT INTO tbJobExpireAction (sJobType,nExpireLevel,nActionType,nRecipientType,nExpireTimer)
 SELECT sJobType, 1, 2, 1, 30 FROM tbJobDetail;
INSERT INTO tbDutyRosterRemark (remarkDesc) VALUES ('---'), ('DND');
