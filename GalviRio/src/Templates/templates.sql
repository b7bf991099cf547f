-- Schemas of the embedded *_template.mdb files that FrmOffline.CheckNeededFiles extracts. They are
-- SQLite databases, read and written through the OleDb stand-in (stubs/OleDb.vb). Each file was made
-- once with the sqlite3 CLI: sqlite3 <name>_template.mdb "<its CREATE TABLE below>", and
-- sqlite3 itemstatus_template.mdb "VACUUM;".

-- usage: one row per SIP2 exchange and payment (frmDatabase.Logsip2/LogPayment), read by FrmStatistics
-- and copied into the e-mailed report (modEmailDiags, modEmailOffline). frmDatabase.ReadTable shows the
-- first seven columns. TransTime is kept as 'yyyy-MM-dd HH:mm:ss' text, which the stand-in writes and
-- reads back as a Date; Okay holds Jet's -1/0 and reads back as a Boolean.
CREATE TABLE Transactions (TransTime DATETIME, TransType TEXT, PatronID TEXT, ItemID TEXT,
  MediaType TEXT, Okay BOOLEAN, Response TEXT, Request TEXT, Amount TEXT, IType TEXT, MediaFee TEXT,
  Balance TEXT);

-- offline: checkouts stored while the ILS is offline (FrmOffline.SaveOffLine), read by position
-- (0 AutoID, 1 ItemID, 2 PatronID, 4 DueDate). DueDate may be "Unavailable*"; SentToILS holds 0 or
-- "Blocked".
CREATE TABLE Transactions (AutoID INTEGER PRIMARY KEY AUTOINCREMENT, ItemID TEXT, PatronID TEXT,
  TimeOfCheckout TEXT, DueDate TEXT, SentToILS TEXT);

-- patronstatus: statuses imported from the delinquent file (frmImport), looked up by
-- FrmOffline.GetPatronStatus. frmImport reads ID as column 0 and Status as column 4; Notes is not used
-- by the program and only keeps Status in that place.
CREATE TABLE Patron (ID INTEGER PRIMARY KEY AUTOINCREMENT, PatronID TEXT, LastUpdated TEXT, Notes TEXT,
  Status TEXT);

-- itemstatus: extracted but never opened by the program, so it is an empty database.
