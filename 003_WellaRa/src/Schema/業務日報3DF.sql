-- Template of one project's daily work report, DBG<設計番号>.mdb (copied from 業務日報3DF.mdb).
-- The grid reads the columns by position in this order. An entry saved without a date reads back
-- as 1900/01/01, which the program shows blank.
CREATE TABLE 業務日報 (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    年月日 DATETIME DEFAULT '1900-01-01 00:00:00',
    表題 TEXT,
    記入者 TEXT,
    メモ TEXT
);
