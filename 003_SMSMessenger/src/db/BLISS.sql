-- Schema and seed rows of db/BLISS.mdb, the program's own database. Built by BLISS.targets with
-- sqlite3 into the file the Jet stand-in (stubs/Jet) opens. Declared types give the .NET types
-- Mono.Data.Sqlite reports: INT Int32, INTEGER Int64, DOUBLE Double, DATETIME DateTime,
-- CURRENCY Decimal, YESNO Boolean; text compares without case, as in Jet.
CREATE TABLE CUSTOMTEMPLATE (TemplateID INT, TemplateName TEXT COLLATE NOCASE DEFAULT '', TemplateDS TEXT COLLATE NOCASE DEFAULT '',
  TemplatePath TEXT COLLATE NOCASE DEFAULT '', OptionalPWD TEXT COLLATE NOCASE DEFAULT '', AdditionalInfo TEXT COLLATE NOCASE DEFAULT '',
  MobileField TEXT COLLATE NOCASE DEFAULT '', TempMessage TEXT COLLATE NOCASE DEFAULT '', MobileFieldType TEXT COLLATE NOCASE DEFAULT '',
  REMOVEDUPLICATE YESNO DEFAULT 0, Condition TEXT COLLATE NOCASE DEFAULT '', Flag TEXT COLLATE NOCASE DEFAULT '', Custom TEXT COLLATE NOCASE DEFAULT '');
CREATE TABLE TEMPLATE (TemplateID INT, TemplateName TEXT COLLATE NOCASE DEFAULT '', TemplateDS TEXT COLLATE NOCASE DEFAULT '',
  TemplatePath TEXT COLLATE NOCASE DEFAULT '', OptionalPWD TEXT COLLATE NOCASE DEFAULT '', AdditionalInfo TEXT COLLATE NOCASE DEFAULT '',
  MobileField TEXT COLLATE NOCASE DEFAULT '', TempMessage TEXT COLLATE NOCASE DEFAULT '', MobileFieldType TEXT COLLATE NOCASE DEFAULT '',
  REMOVEDUPLICATE YESNO DEFAULT 0, Condition TEXT COLLATE NOCASE DEFAULT '', Flag TEXT COLLATE NOCASE DEFAULT '', Custom TEXT COLLATE NOCASE DEFAULT '');
-- MESSAGESETUP is read by position; RESERVED1/RESERVED2 are the two columns the program never writes.
CREATE TABLE MESSAGESETUP (MOBILESELECT YESNO, RESERVED1 TEXT COLLATE NOCASE, RESERVED2 TEXT COLLATE NOCASE, GSM YESNO, CDMA YESNO,
  COMPORT TEXT COLLATE NOCASE DEFAULT '', MULTIPART YESNO, DELIVERYREPORT YESNO, FLASHMESSAGE YESNO, GATEWAYSETTING YESNO,
  SENDERNAME TEXT COLLATE NOCASE DEFAULT '', REQUESTSEND YESNO, REQUESTEDNAME TEXT COLLATE NOCASE DEFAULT '', SENDERSIGN TEXT COLLATE NOCASE DEFAULT '');
CREATE TABLE APPOINT (AP_ID INTEGER PRIMARY KEY AUTOINCREMENT, AP_DATE DATETIME, AP_TIME TEXT COLLATE NOCASE DEFAULT '',
  ALERT TEXT COLLATE NOCASE DEFAULT 'No', ALERTeSMS TEXT COLLATE NOCASE DEFAULT 'No', ALERT_DATE DATETIME, ALERT_TIME TEXT COLLATE NOCASE DEFAULT '',
  NAME TEXT COLLATE NOCASE DEFAULT '', Mobile TEXT COLLATE NOCASE DEFAULT '', AP_TYPE TEXT COLLATE NOCASE DEFAULT '',
  DETAILS TEXT COLLATE NOCASE DEFAULT '', Executed TEXT COLLATE NOCASE DEFAULT 'No');
CREATE TABLE MESSAGEVIANET (MSGDATE DATETIME, MOBILE TEXT COLLATE NOCASE DEFAULT '', MESSAGE TEXT COLLATE NOCASE DEFAULT '', MSGLEN INT,
  MODE TEXT COLLATE NOCASE DEFAULT '', MSGSTATUS TEXT COLLATE NOCASE DEFAULT '', MSGNO INTEGER PRIMARY KEY AUTOINCREMENT,
  REASONIFFAILED TEXT COLLATE NOCASE DEFAULT '');
CREATE TABLE MESSAGEGSM (MSGDATE DATETIME, MOBILE TEXT COLLATE NOCASE DEFAULT '', MESSAGE TEXT COLLATE NOCASE DEFAULT '', MSGLEN INT,
  MODE TEXT COLLATE NOCASE DEFAULT '', MSGSTATUS TEXT COLLATE NOCASE DEFAULT '', MSGNO INTEGER PRIMARY KEY AUTOINCREMENT,
  REASONIFFAILED TEXT COLLATE NOCASE DEFAULT '');
CREATE TABLE MSGCATEGORY (CATEGORYID INT, CATEGORYNAME TEXT COLLATE NOCASE DEFAULT '');
CREATE TABLE MESSAGELIB (MESSAGEID INT, MESSAGETEXT TEXT COLLATE NOCASE DEFAULT '', CATEGORYID INT);
CREATE TABLE CUSTOMMESSAGE (MESSAGEID INT, MESSAGETEXT TEXT COLLATE NOCASE DEFAULT '', CATEGORYID INT);
CREATE TABLE CUSTOMMESSAGEHINDI (MESSAGEID INT, MESSAGETEXT TEXT COLLATE NOCASE DEFAULT '', CATEGORYID INT);
CREATE TABLE GROUPS (GROUPNAME TEXT COLLATE NOCASE DEFAULT '');

-- Built-in reminders (DataExportHelper.MergePreview.vb builds their queries): Flag A = agent's LIC.mdb,
-- D = LicDO.mdb, C = LICCLIA.mdb; TemplatePath is set on the settings screen.
INSERT INTO CUSTOMTEMPLATE (TemplateID, TemplateName, TemplateDS, AdditionalInfo, MobileField, MobileFieldType, TempMessage, Flag) VALUES
(1, 'Premium Due', 'Ms Access', 'client,policies', 'mobileno', 'Text', 'Dear <Client Name>, premium of Rs.<Premium> for policy no. <Policy no.> is due on <F.U.P. Date>.', 'A'),
(2, 'Late Fee (up to 180 days)', 'Ms Access', 'client,policies', 'mobileno', 'Text', 'Dear <Client Name>, premium of policy no. <Policy no.> due on <F.U.P. Date> is unpaid. Pay Rs.<Late Fee> with late fee by <Valid Upto>.', 'A'),
(3, 'Survival Benefit Due', 'Ms Access', 'client,policies,sb', 'mobileno', 'Text', 'Dear <Client Name>, survival benefit of Rs.<sb_amount> for policy no. <Policy no.> is due on <sb_duedate>.', 'A'),
(4, 'Maturity', 'Ms Access', 'client,policies', 'mobileno', 'Text', 'Dear <Client Name>, policy no. <Policy no.> matures on <Maturity Date> for Rs.<Maturity Amount>.', 'A'),
(5, 'Lapsed Policies', 'Ms Access', 'client,policies', 'mobileno', 'Text', 'Dear <Client Name>, policy no. <Policy no.> has lapsed since <F.U.P. Date>. Revive it by paying Rs.<Late Fee> by <Valid Upto>.', 'A'),
(6, 'Marriage Anniversary', 'Ms Access', 'client', 'mobileno', 'Text', 'Dear <Client Name>, wishing you a very happy wedding anniversary.', 'A'),
(7, 'Birthday', 'Ms Access', 'client', 'mobileno', 'Text', 'Dear <Client Name>, wishing you a very happy birthday.', 'A'),
(8, 'Other Investment Maturity', 'Ms Access', 'OTHINVEST', 'MOBILENO', 'Text', 'Dear <Client Name>, your <Investment Type> no. <Number> with <Company Name> matures on <Maturity Date> for Rs.<Maturity Amount>.', 'A'),
(9, 'Policy Holder / Customer', 'Ms Access', 'client', 'mobileno', 'Text', 'Dear <Client Name>, thank you for your trust in us.', 'A'),
(10, 'DO - Premium Due', 'Ms Access', 'policies', 'mobileno', 'Text', 'Dear <Client Name>, premium of Rs.<Premium> for policy no. <Policy no.> is due on <F.U.P. Date>.', 'D'),
(11, 'DO - Late Fee (up to 180 days)', 'Ms Access', 'policies', 'mobileno', 'Text', 'Dear <Client Name>, premium of policy no. <Policy no.> due on <F.U.P. Date> is unpaid. Please pay at once.', 'D'),
(12, 'DO - Survival Benefit Due', 'Ms Access', 'policies,sb', 'MobileNo', 'Text', 'Dear <Name of Policy Holder>, survival benefit of Rs.<SB Amount> for policy no. <Policy No> is due on <SB DueDate>.', 'D'),
(13, 'DO - Maturity', 'Ms Access', 'policies', 'mobileno', 'Text', 'Dear <Client Name>, policy no. <Policy no.> matures on <Maturity Date> for Rs.<Maturity Amount>.', 'D'),
(14, 'DO - Lapsed Policies', 'Ms Access', 'policies', 'mobileno', 'Text', 'Dear <Client Name>, policy no. <Policy no.> has lapsed. Please revive it.', 'D'),
(15, 'DO - Marriage Anniversary', 'Ms Access', 'policies', 'mobileno', 'Text', 'Dear <Client Name>, wishing you a very happy wedding anniversary.', 'D'),
(16, 'DO - Birthday', 'Ms Access', 'policies', 'mobileno', 'Text', 'Dear <Client Name>, wishing you a very happy birthday.', 'D'),
(17, 'DO - Agency Renewal', 'Ms Access', 'agmast', 'TelNo', 'Text', 'Dear <Agent Name>, licence of agency <Agency Code> is due for renewal on <Renewal Date>.', 'D'),
(18, 'DO - Agents', 'Ms Access', 'agmast', 'TelNo', 'Text', 'Dear <Client Name> (<Agency Code>), ', 'D'),
(19, 'DO - Policy Holders', 'Ms Access', 'policies', 'mobileno', 'Text', 'Dear <Client Name>, thank you for your trust in us.', 'D'),
(20, 'CLIA - Premium Due', 'Ms Access', 'policies', 'mobileno', 'Text', 'Dear <Client Name>, premium of Rs.<Premium> for policy no. <Policy no.> is due on <F.U.P. Date>.', 'C'),
(21, 'CLIA - Late Fee (up to 180 days)', 'Ms Access', 'policies', 'mobileno', 'Text', 'Dear <Client Name>, premium of policy no. <Policy no.> due on <F.U.P. Date> is unpaid. Please pay at once.', 'C'),
(22, 'CLIA - Survival Benefit Due', 'Ms Access', 'policies,sb', 'MobileNo', 'Text', 'Dear <Name of Policy Holder>, survival benefit of Rs.<SB Amount> for policy no. <Policy No> is due on <SB DueDate>.', 'C'),
(23, 'CLIA - Maturity', 'Ms Access', 'policies', 'mobileno', 'Text', 'Dear <Client Name>, policy no. <Policy no.> matures on <Maturity Date> for Rs.<Maturity Amount>.', 'C'),
(24, 'CLIA - Lapsed Policies', 'Ms Access', 'policies', 'mobileno', 'Text', 'Dear <Client Name>, policy no. <Policy no.> has lapsed. Please revive it.', 'C'),
(25, 'CLIA - Marriage Anniversary', 'Ms Access', 'policies', 'mobileno', 'Text', 'Dear <Client Name>, wishing you a very happy wedding anniversary.', 'C'),
(26, 'CLIA - Birthday', 'Ms Access', 'policies', 'mobileno', 'Text', 'Dear <Client Name>, wishing you a very happy birthday.', 'C'),
(27, 'CLIA - Agency Renewal', 'Ms Access', 'agmast', 'TelNo', 'Text', 'Dear <Agent Name>, licence of agency <Agency Code> is due for renewal on <Renewal Date>.', 'C'),
(28, 'CLIA - Agents', 'Ms Access', 'agmast', 'TelNo', 'Text', 'Dear <Client Name> (<Agency Code>), ', 'C'),
(29, 'CLIA - Policy Holders', 'Ms Access', 'policies', 'mobileno', 'Text', 'Dear <Client Name>, thank you for your trust in us.', 'C'),
(30, 'Branch Balance Notice', 'Ms Access', 'BRANCH', 'MobileNo', 'Text', 'Dear <Name>, please check your branch balance.', 'A'),
(31, 'Due Details of Welcome Letter', 'Ms Access', 'policies,client,family,multipledue', 'MOBILENO', 'Text', 'Dear <Client Name>, premium of Rs.<Premium> for policy no. <Policy no.> is due on <Due Date>.', 'A'),
(32, 'DO - Due Details of Welcome Letter', 'Ms Access', 'policies,multipledue', 'MOBILENO', 'Text', 'Dear <Client Name>, premium of Rs.<Premium> for policy no. <Policy no.> is due on <Due Date>.', 'D'),
(33, 'CLIA - Due Details of Welcome Letter', 'Ms Access', 'policies,multipledue', 'MOBILENO', 'Text', 'Dear <Client Name>, premium of Rs.<Premium> for policy no. <Policy no.> is due on <Due Date>.', 'C'),
(34, 'Policies Lapse Notice', 'Ms Access', 'comsnout,policies,client', 'mobileno', 'Text', 'Dear <Client Name>, premium of policy no. <Policy no.> due on <DUEDATE> was paid on <Date of Deposit>: Rs.<Premium> with late fee Rs.<LATEFEE>.', 'A'),
(35, 'Family Premium Due', 'Ms Access', 'client,policies', 'mobileno', 'Text', 'Dear <Client Name>, premium of Rs.<Total Premium> for your <No. of policy> policies is due in <Month>.', 'A'),
(36, 'Family Late Fee (up to 180 days)', 'Ms Access', 'client,policies', 'mobileno', 'Text', 'Dear <Client Name>, premium of Rs.<Total Premium> for your <No. of policy> policies is unpaid. Pay Rs.<Late Fee> with late fee by <Valid Upto>.', 'A'),
(37, 'Family Lapsed Policies', 'Ms Access', 'client,policies', 'mobileno', 'Text', 'Dear <Client Name>, your <No. of policy> policies have lapsed. Revive them by paying Rs.<Late Fee> by <Valid Upto>.', 'A');
INSERT INTO TEMPLATE SELECT * FROM CUSTOMTEMPLATE;

INSERT INTO MSGCATEGORY VALUES (1, 'Birthday'), (2, 'Anniversary'), (3, 'Festival'), (4, 'Greetings');
INSERT INTO MESSAGELIB VALUES
(1, 'Wishing you a very happy birthday and a wonderful year ahead.', 1),
(2, 'Many happy returns of the day!', 1),
(3, 'Happy anniversary! May your bond grow stronger every year.', 2),
(4, 'Happy Diwali! May the festival of lights bring you joy and prosperity.', 3),
(5, 'Happy New Year! Wishing you health and happiness.', 3),
(6, 'Good morning! Have a nice day.', 4);
INSERT INTO CUSTOMMESSAGEHINDI VALUES (1, 'जन्मदिन की हार्दिक शुभकामनाएँ!', 1), (2, 'दीपावली की हार्दिक शुभकामनाएँ!', 3);
