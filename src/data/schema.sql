-- The program's database, data\VoiceData.mdb, is made from this file when it is absent.
-- Columns stand in the order the inserts without a column list write them. Dates are text as the
-- program writes them; Validity, which the program only compares, is yyyy-MM-dd.
CREATE TABLE outbox (autono INTEGER, mobileno TEXT, audiofile TEXT, channel TEXT, createddttm TEXT, priority INTEGER, status TEXT, msgid INTEGER, attempt INTEGER);
CREATE TABLE inbox (autono INTEGER, mobileno TEXT, message TEXT, channel TEXT, createddttm TEXT, duration INTEGER, callcomplete BOOLEAN, reason TEXT, detail TEXT, replytype TEXT, failtext TEXT);
CREATE TABLE fail (autono INTEGER, transactionid TEXT, outboxid TEXT, apikey TEXT, mobileno TEXT, submitdate TEXT, mulmob INTEGER, CallDttm TEXT, calltime INTEGER, reason TEXT, detail TEXT, failtext TEXT, dno TEXT, priority INTEGER);
CREATE TABLE success (autono INTEGER, transactionid TEXT, outboxid TEXT, apikey TEXT, mobileno TEXT, submitdate TEXT, mulmob INTEGER, CallDttm TEXT, smsno INTEGER, calltime TEXT, callcomplete BOOLEAN, reason TEXT, dtmfentry TEXT, dno TEXT, username TEXT);
CREATE TABLE schedule (autono INTEGER, mobileno TEXT, audiofile TEXT, channel TEXT, priority INTEGER, scheduledate TEXT, scheduletime TEXT, status TEXT);
CREATE TABLE settings (channel TEXT, dialdelay INTEGER, defaultfile TEXT, playtype TEXT, playdelay INTEGER, indelay INTEGER, volume INTEGER, connectdelay INTEGER, enable BOOLEAN, dtmfthresold INTEGER, dtmfinterval INTEGER);
CREATE TABLE TempCallRecord (MessageId INTEGER, transactionid TEXT, outboxid TEXT, apikey TEXT, channel TEXT, submitdate TEXT, mulmob INTEGER, calldttm TEXT, smsno INTEGER, mobileno TEXT, audiofile TEXT, status TEXT, detail TEXT, dno INTEGER, username TEXT, priority INTEGER);
CREATE TABLE UserManagement (UserName TEXT, UPassword TEXT, Validity TEXT, Credit INTEGER, CheckActive BOOLEAN, Priority INTEGER, Channel TEXT, VProfile TEXT);
CREATE TABLE voiceprofile (vprofilename TEXT, VPersonName TEXT, volume INTEGER, rate INTEGER, ftype INTEGER);
CREATE TABLE voiceweboutbox (autono INTEGER, imeino TEXT, username TEXT, password TEXT, fetchsize INTEGER, queuesize INTEGER, webdelay INTEGER, queuedelay INTEGER, channel TEXT, priority INTEGER);
CREATE TABLE voicewebaudio (audiopath TEXT, webpath TEXT);
CREATE TABLE portsetting (channel TEXT, imeino TEXT);
CREATE TABLE contactmaster (mobileno TEXT, groupname TEXT);
CREATE TABLE forwardgroup (groupname TEXT, channel TEXT, priority INTEGER);
CREATE TABLE replytable (Replyurlstr TEXT);
