-- Schema of song.mdb, the song database (run with sqlite3; see the README).
-- Tbl_Song has the 14 columns that qty_SongNew reads besides Song_LastPlay: dbOpen adds that
-- column and the view on first open.
CREATE TABLE Tbl_Song (
    Song_ID INTEGER PRIMARY KEY,
    Song_Title TEXT,
    Song_Singer INTEGER,
    Song_SingerList TEXT,
    Song_Word INTEGER,
    Song_Type INTEGER,
    Song_Volume INTEGER DEFAULT 100,
    Song_Channel INTEGER,
    Song_Path TEXT,
    Song_FileName TEXT,
    Song_Count INTEGER DEFAULT 0,
    Song_CreateDate DATETIME DEFAULT (datetime('now', 'localtime')),
    Song_Stroke INTEGER,
    Song_Juyin TEXT
);
CREATE TABLE Tbl_Singer (
    Singer_ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Singer_Name TEXT COLLATE NOCASE,
    Singer_Sex INTEGER,
    Singer_Juyin TEXT,
    Singer_Stroke INTEGER
);
CREATE TABLE tbl_type (
    Type_ID INTEGER PRIMARY KEY,
    Type_Title TEXT
);
INSERT INTO tbl_type (Type_ID, Type_Title) VALUES (1, '國語'), (2, '台語'), (3, '粵語'), (4, '客語'), (5, '英語'), (6, '日語');
