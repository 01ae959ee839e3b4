-- Template of the project list of the daily work reports, 業務日報ＤＢ3.mdb.
CREATE TABLE 業務日報ＤＢ (
    設計番号 TEXT,
    工事名称 TEXT
);
