-- Rows the programs need to start, a small sample data set to try their jobs with, and the
-- database accounts the code connects with. Loaded by db/start.sh after evvalin.sql.
-- config.License and config.VerifierData stay empty: every licence check keeps refusing.
SET NAMES utf8mb4;
SET sql_mode = 'NO_AUTO_VALUE_ON_ZERO';
USE evvalin;

-- Versions: MajorVersion.MinorVersion is what Dataserver.aspx reports to the agents;
-- ClientVersion is compared with the control center's assembly minor version (1.0.0.0).
-- The share folders are made by db/start.sh.
INSERT INTO config (MajorVersion, MinorVersion, ClientVersion, SystemPassword, LTShare, LocalLTshare,
  SiteName, AgentIP, SupportEmail, MailServer)
VALUES (1, 0, 0, 'evvalin', '/tmp/evvalin-share', '/tmp/evvalin-share',
  'http://127.0.0.1/EvvaLin', '127.0.0.1', 'support@localhost', '127.0.0.1');

INSERT INTO configoutlook (ID) VALUES (1);

INSERT INTO ticketstatus VALUES (1, 'New'), (2, 'Open'), (3, 'Stalled'), (4, 'Completed');

INSERT INTO ticketdatatypes VALUES (1, 'Original'), (2, 'Response'), (3, 'Comment'), (4, 'Reassigned'),
  (5, 'Taken'), (6, 'Finished'), (7, 'Appointment'), (9, 'Work'), (12, 'Equipment In'),
  (13, 'Equipment Out'), (15, 'Parts'), (16, 'Parts Arrived'), (17, 'Quote'), (18, 'Quote Sent'),
  (19, 'Quote Approved'), (10, 'Escalated');

INSERT INTO auditactions (ActionID, Level) VALUES (1, 0), (2, 0), (3, 0), (4, 0), (5, 0), (6, 0),
  (7, 0), (8, 0), (9, 0), (10, 0);

-- The command numbers the code sends; Level 0 lets every technician send them.
INSERT INTO remotecommands (ID, Name, Level) VALUES (2, 'Run Command', 0), (16, 'Update Event Logs', 0),
  (17, 'Run Hardware Inventory', 0), (18, 'Update Processes', 0), (21, 'Run Software Inventory', 0),
  (24, 'Set Registry Value', 0), (58, 'Restart Service', 0), (67, 'Logoff User', 0),
  (68, 'Reboot', 0), (83, 'Update Services', 0), (85, 'Agent Alert', 0), (86, 'Defragment Drive', 0),
  (87, 'Scan Drive', 0), (204, 'Clean Temp Files', 0), (6, 'Update Agent', 0), (25, 'Run Agent', 0),
  (26, 'Push Agent', 0), (27, 'Remove Startup Item', 0), (28, 'Delete Startup File at Boot', 0);

INSERT INTO commandactions (ActionID, ActionName, Sort) VALUES (1, 'Restart Service', 1);

INSERT INTO timecategory (ID, Name) VALUES (1, 'Support'), (2, 'Travel');

-- Schedule: minutes between inventories, then each scan on (1) or off (0).
INSERT INTO schedule VALUES (1, 'Default', 60, 1, 1, 1, 1, 1, 1, 1, 0, 0);

-- Router 0 stands for "no router": frmLocation joins every location to a routers row.
INSERT INTO routers (RouterID, MFG, Model) VALUES (0, 'None', ''), (1, 'Generic', 'Router');

INSERT INTO ipservices (Name, protocol, port) VALUES ('FTP', 6, 21), ('SSH', 6, 22), ('Telnet', 6, 23),
  ('SMTP', 6, 25), ('DNS', 17, 53), ('HTTP', 6, 80), ('POP3', 6, 110), ('SNMP', 17, 161),
  ('HTTPS', 6, 443), ('RDP', 6, 3389), ('MySQL', 6, 3306), ('VNC', 6, 5900);

INSERT INTO smartattributenames (AttributeID, Name) VALUES (1, 'Raw Read Error Rate'),
  (3, 'Spin Up Time'), (5, 'Reallocated Sectors Count'), (9, 'Power On Hours'),
  (12, 'Power Cycle Count'), (194, 'Temperature'), (197, 'Current Pending Sectors');

-- The administrator: every permission, all clients; password 'admin' (AES_ENCRYPT(pw, UserID)).
-- The users_ai trigger adds its users_extend row. Its permissions were set long ago (Last_Date):
-- the control center reloads permissions only 45 s after a change.
INSERT INTO users (UserID, ClientID, Name, Password, Email, Permissions, Last_Date, Flags, TicketLevel,
  OpenTickets, NewTickets, Secondary, CommandLevel, Manager, AuditLevel, TicketRouter)
VALUES (1, '0,', 'Admin', AES_ENCRYPT('admin', 1), 'admin@localhost', REPEAT('F', 100), '2000-01-01', 1, 9,
  50, 50, '0,', 9, 1, 9, 1);

-- The permission group a new user starts from (frmUsers): read everything, work tickets and
-- time slips. One hex digit per permission, in the order of modEnums.Permissions.
INSERT INTO `groups` (Name, Permissions) VALUES ('Users', '1111111111111111111111FF11');

-- Sample data: client 1, location 1, computer 1, contact 1, ticket 1, password 1, document 1,
-- timer 1.
INSERT INTO clients (ClientID, Name, FirstName, LastName, Company, Address1, City, State, Zip, Phone,
  Country, SupportMins)
VALUES (1, 'Sample Client', 'Jane', 'Doe', 'Sample Client Ltd', '1 Main Street', 'Springfield', 'IL',
  '62701', '555-0100', 'USA', 600);

INSERT INTO contacts (ContactID, LocationID, ClientID, FirstName, LastName, Phone, Email)
VALUES (1, 1, 1, 'Jane', 'Doe', '555-0101', 'jane@sample.example');

INSERT INTO passwords (PasswordID, ClientID, LocationID, Title, UserName, URL, Password, Notes)
VALUES (1, 1, 1, 'Office router', 'admin', 'http://192.168.1.1', AES_ENCRYPT('secret', SHA(CONCAT(' ', 1 + 1))),
  'Sample password');

INSERT INTO locations (LocationID, ClientID, Name, Address, City, State, Zip, Phone, ContactID, Schedule,
  Router, Country, PasswordID)
VALUES (1, 1, 'Main Office', '1 Main Street', 'Springfield', 'IL', '62701', '555-0100', 1, 1, 1, 'USA', 1);

INSERT INTO computers (ComputerID, ClientID, LocationID, Name, Username, Password, Domain, Flags,
  LastContact, LastInventory, ServiceVersion, CPUUsage, TotalMemory, MemoryAvail, Version, OS, WinDir,
  LocalAddress, RouterAddress, Processors, Nic, Memory)
VALUES (1, 1, 1, 'SAMPLE-PC', 'jdoe', 'samplepass', 'SAMPLE', 0, NOW(), NOW(), '1.0', 5, 1024, 512,
  '5.1.2600', 'Microsoft Windows XP Professional', 'C:\\WINDOWS', '192.168.1.10', '127.0.0.1',
  'Intel(R) Pentium(R) 4 CPU:0:2800:L2 512:3:1:1:1|',
  'Ethernet Adapter:00-11-22-33-44-55:192.168.1.10:192.168.1.1|', '1024 MB');

INSERT INTO drives (DriveID, ComputerID, Letter, Size, Free, FileSystem, Model, SmartStatus)
VALUES (1, 1, 'C', 40000, 20000, 'NTFS', 'Sample Disk', 'OK');

INSERT INTO processes (ComputerID, Name, ProcID, Priority, ProcPath, MemSize)
VALUES (1, 'explorer.exe', 1234, 8, 'C:\\WINDOWS\\explorer.exe', 20000);

INSERT INTO software (ComputerID, Name, Location, DateInstalled, Size)
VALUES (1, 'Sample Office Suite', 'C:\\Program Files\\Sample', '20240101', 1000);

INSERT INTO services (ComputerID, Name, Display, State, Startup)
VALUES (1, 'Spooler', 'Print Spooler', 'Running', 'Auto');

INSERT INTO eventlogs (ComputerID, LogName, EventType, Source, TimeGen, Message, EventID)
VALUES (1, 'System', 1, 'Disk', DATE_FORMAT(NOW(), '%m/%d/%Y %H:%i:%S'), 'Sample disk error.', 7);

INSERT INTO tickets (TicketID, ClientID, ComputerID, UserID, Status, Subject, Priority, RequestorEmail, Level)
VALUES (1, 1, 1, 1, 2, 'Printer does not print', 10, 'jane@sample.example', 1);

INSERT INTO ticketdata (TicketID, DataType, Data, UserID)
VALUES (1, 1, 'The office printer stopped printing this morning.', 1);

INSERT INTO documents (DocumentID, ClientID, Filename, Data)
VALUES (1, 1, 'readme.txt', 'Sample document.');

INSERT INTO timers (TimerID, UserID, TicketID, StartTime, Running, TimerStart, Minutes, Notes)
VALUES (1, 1, 1, NOW(), 0, NOW(), 15, 'Sample timer');

-- Database accounts: root (the ODBC DSN's password), the site's aspagent, evvalin, and the
-- technicians, who log in with their own MySQL accounts.
ALTER USER 'root'@'localhost' IDENTIFIED BY 'password';
CREATE USER IF NOT EXISTS 'root'@'127.0.0.1' IDENTIFIED BY 'password';
GRANT ALL PRIVILEGES ON *.* TO 'root'@'127.0.0.1' WITH GRANT OPTION;
CREATE USER IF NOT EXISTS 'aspagent'@'localhost' IDENTIFIED BY 'aspagent', 'aspagent'@'%' IDENTIFIED BY 'aspagent';
CREATE USER IF NOT EXISTS 'evvalin'@'localhost' IDENTIFIED BY 'evvalin', 'evvalin'@'%' IDENTIFIED BY 'evvalin';
CREATE USER IF NOT EXISTS 'Admin'@'localhost' IDENTIFIED BY 'admin', 'Admin'@'%' IDENTIFIED BY 'admin';
GRANT ALL PRIVILEGES ON evvalin.* TO 'aspagent'@'localhost', 'aspagent'@'%', 'evvalin'@'localhost',
  'evvalin'@'%', 'Admin'@'localhost', 'Admin'@'%';
-- The administrator makes the accounts of the technicians he adds (frmUsers).
GRANT CREATE USER ON *.* TO 'Admin'@'localhost', 'Admin'@'%';
GRANT ALL PRIVILEGES ON evvalin.* TO 'Admin'@'localhost', 'Admin'@'%' WITH GRANT OPTION;
FLUSH PRIVILEGES;
