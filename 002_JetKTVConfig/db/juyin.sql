-- Schema of juyin.mdb, the phonetic (juyin) and stroke tables (run with sqlite3; see the README).
CREATE TABLE Tbl_Spell (
    Spe_CWord TEXT,
    Spe_Juyin TEXT
);
CREATE TABLE Tbl_Stroke (
    Str_CWord TEXT,
    Str_Stroke INTEGER
);
