PRAGMA key = '<db-password>';
.mode tabs
.import Common/FGSlang.txt t
CREATE TABLE Sprache (id TEXT PRIMARY KEY, de TEXT, en TEXT, th TEXT, it TEXT, fr TEXT, es TEXT, pt TEXT, tr TEXT, no TEXT, sv TEXT, sr TEXT, ru TEXT);
INSERT INTO Sprache SELECT id, de, en, en, en, en, en, en, en, en, en, en, en FROM t;
DROP TABLE t;
