-- The empty message store (SQLite; the ADODB stand-in opens it for the Access driver).
-- The message log copies it to winmcm.dat; CompactMessageFile copies it to winmcmnew.dat.
-- Build: sqlite3 winmcmo.dat < winmcmo.sql
CREATE TABLE MESSAGES (
    UID INTEGER PRIMARY KEY AUTOINCREMENT,
    [Date] DATETIME,
    Subject TEXT,
    MSGText TEXT,
    VisitURL TEXT,
    PictureName TEXT,
    RTFName TEXT,
    IsRead YESNO NOT NULL DEFAULT 0,
    IsDeleted YESNO NOT NULL DEFAULT 0
);
