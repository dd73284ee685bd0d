-- The program's database, data\VoiceData.mdb, is made from this file when it is absent.
-- Columns stand in the order the inserts without a column list write them. Dates are text as the
-- program writes them; Validity, which the program only compares, is yyyy-MM-dd. Text compares
-- whatever its case, as in Jet.
CREATE TABLE outbox (autono INTEGER, mobileno TEXT COLLATE NOCASE, audiofile TEXT COLLATE NOCASE, channel TEXT COLLATE NOCASE, createddttm TEXT COLLATE NOCASE, priority INTEGER, status TEXT COLLATE NOCASE, msgid INTEGER, attempt INTEGER);
CREATE TABLE inbox (autono INTEGER, mobileno TEXT COLLATE NOCASE, message TEXT COLLATE NOCASE, channel TEXT COLLATE NOCASE, createddttm TEXT COLLATE NOCASE, duration INTEGER, callcomplete BOOLEAN, reason TEXT COLLATE NOCASE, detail TEXT COLLATE NOCASE, replytype TEXT COLLATE NOCASE, failtext TEXT COLLATE NOCASE);
CREATE TABLE fail (autono INTEGER, transactionid TEXT COLLATE NOCASE, outboxid TEXT COLLATE NOCASE, apikey TEXT COLLATE NOCASE, channel TEXT COLLATE NOCASE, submitdate TEXT COLLATE NOCASE, mulmob INTEGER, CallDttm TEXT COLLATE NOCASE, calltime INTEGER, reason TEXT COLLATE NOCASE, detail TEXT COLLATE NOCASE, failtext TEXT COLLATE NOCASE, dno TEXT COLLATE NOCASE, priority INTEGER);
CREATE TABLE success (autono INTEGER, transactionid TEXT COLLATE NOCASE, outboxid TEXT COLLATE NOCASE, apikey TEXT COLLATE NOCASE, channel TEXT COLLATE NOCASE, submitdate TEXT COLLATE NOCASE, mulmob INTEGER, CallDttm TEXT COLLATE NOCASE, smsno INTEGER, calltime TEXT COLLATE NOCASE, callcomplete BOOLEAN, reason TEXT COLLATE NOCASE, dtmfentry TEXT COLLATE NOCASE, dno TEXT COLLATE NOCASE, username TEXT COLLATE NOCASE);
CREATE TABLE schedule (autono INTEGER, mobileno TEXT COLLATE NOCASE, audiofile TEXT COLLATE NOCASE, channel TEXT COLLATE NOCASE, priority INTEGER, scheduledate TEXT COLLATE NOCASE, scheduletime TEXT COLLATE NOCASE, status TEXT COLLATE NOCASE);
CREATE TABLE settings (channel TEXT COLLATE NOCASE, dialdelay INTEGER, defaultfile TEXT COLLATE NOCASE, playtype TEXT COLLATE NOCASE, playdelay INTEGER, indelay INTEGER, volume INTEGER, connectdelay INTEGER, enable BOOLEAN, dtmfthresold INTEGER, dtmfinterval INTEGER);
CREATE TABLE TempCallRecord (MessageId INTEGER, transactionid TEXT COLLATE NOCASE, outboxid TEXT COLLATE NOCASE, apikey TEXT COLLATE NOCASE, channel TEXT COLLATE NOCASE, submitdate TEXT COLLATE NOCASE, mulmob INTEGER, calldttm TEXT COLLATE NOCASE, smsno INTEGER, mobileno TEXT COLLATE NOCASE, audiofile TEXT COLLATE NOCASE, status TEXT COLLATE NOCASE, detail TEXT COLLATE NOCASE, dno INTEGER, username TEXT COLLATE NOCASE, priority INTEGER);
CREATE TABLE UserManagement (UserName TEXT COLLATE NOCASE, UPassword TEXT COLLATE NOCASE, Validity TEXT COLLATE NOCASE, Credit INTEGER, CheckActive BOOLEAN, Priority INTEGER, Channel TEXT COLLATE NOCASE, VProfile TEXT COLLATE NOCASE);
CREATE TABLE voiceprofile (vprofilename TEXT COLLATE NOCASE, VPersonName TEXT COLLATE NOCASE, volume INTEGER, rate INTEGER, ftype INTEGER);
CREATE TABLE voiceweboutbox (autono INTEGER, imeino TEXT COLLATE NOCASE, username TEXT COLLATE NOCASE, password TEXT COLLATE NOCASE, fetchsize INTEGER, queuesize INTEGER, webdelay INTEGER, queuedelay INTEGER, channel TEXT COLLATE NOCASE, priority INTEGER);
CREATE TABLE voicewebaudio (audiopath TEXT COLLATE NOCASE, webpath TEXT COLLATE NOCASE);
CREATE TABLE portsetting (channel TEXT COLLATE NOCASE, imeino TEXT COLLATE NOCASE);
CREATE TABLE contactmaster (mobileno TEXT COLLATE NOCASE, groupname TEXT COLLATE NOCASE);
CREATE TABLE forwardgroup (groupname TEXT COLLATE NOCASE, channel TEXT COLLATE NOCASE, priority INTEGER);
CREATE TABLE replytable (Replyurlstr TEXT COLLATE NOCASE);
