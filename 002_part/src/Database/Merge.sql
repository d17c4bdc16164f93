-- The merge tool's template Merge.mdb, in SQLite's words for the Jet stand-in (stubs/OleDb).
-- Center's columns stand in the order LoadConfig reads them by position; its key counts on as
-- Jet's AutoNumber does, until MergeTable sets it back to 1.
CREATE TABLE User_Pw (Pw TEXT);
INSERT INTO User_Pw (Pw) VALUES ('DBMerge');
CREATE TABLE Descr (DESCR_ID INTEGER PRIMARY KEY, Name TEXT);
CREATE TABLE SubDescr (SUBDESCR_ID INTEGER PRIMARY KEY, Name TEXT);
CREATE TABLE Source (SOURCE_ID INTEGER PRIMARY KEY, Name TEXT);
CREATE TABLE Jurisdiction (JURISDICTION_ID INTEGER PRIMARY KEY, Name TEXT);
CREATE TABLE Item (ITEM_ID INTEGER PRIMARY KEY, Name TEXT);
CREATE TABLE SubItem (SUBITEM_ID INTEGER PRIMARY KEY, Name TEXT);
CREATE TABLE SubItemCoherence (SUBITEM_COHERENCE_ID INTEGER PRIMARY KEY, Name TEXT);
CREATE TABLE [Read] (READ_ID INTEGER PRIMARY KEY, Name TEXT);
CREATE TABLE Center (
    CENTER_ID INTEGER PRIMARY KEY AUTOINCREMENT,
    ID TEXT,
    Udate DATETIME,
    Createdate DATETIME,
    Name TEXT,
    Image BLOB,
    Disabled BIT NOT NULL DEFAULT 0,
    [Exists] BIT NOT NULL DEFAULT 0,
    Hidden BIT NOT NULL DEFAULT 0,
    Dirty BIT NOT NULL DEFAULT 0,
    Image_String TEXT,
    IntPhoto INTEGER,
    Ti BIT NOT NULL DEFAULT 0,
    Pw BIT NOT NULL DEFAULT 0
);
-- The Center rows that have an image (CopyRelationRows reads and fills it); RecordMerge refers
-- to Center rows too and is emptied with Center.
CREATE TABLE RecordMerge (RECORDMERGE_ID INTEGER PRIMARY KEY, CENTER_ID INTEGER);
CREATE TABLE RecordMerge1 (CENTER_ID INTEGER);
