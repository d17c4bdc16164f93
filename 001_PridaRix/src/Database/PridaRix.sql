-- The caller-ID program's database (version 2), in SQLite's words for the Jet stand-in
-- (stubs/OleDb). Columns stand in the order the readers read them by position.
CREATE TABLE History (
    HistoryKey INTEGER PRIMARY KEY AUTOINCREMENT,
    HistoryPhoneNumber TEXT,
    HistoryDate DATETIME,
    HistoryTime DATETIME,
    HistoryPhoneLine TEXT
);
CREATE TABLE Directory (
    CallerIDPhoneNumber TEXT PRIMARY KEY,
    CallerIDName TEXT,
    DirectoryNumber TEXT,
    DirectoryName TEXT,
    Block BIT NOT NULL DEFAULT 0,
    Picture BLOB
);
