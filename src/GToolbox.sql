-- Die Vorlagen der Graphik Toolbox. AUTOINCREMENT vergibt keine ID zweimal, auch nicht nach dem
-- Löschen: die Bildschlüssel der Vorlagenliste hängen daran.
CREATE TABLE Templates (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Name TEXT NOT NULL,
    Image BLOB NOT NULL,
    Ebene TEXT,
    Theme TEXT,
    GewerkId INTEGER,
    Alignment INTEGER,
    Scale INTEGER,
    ScaleFaktor REAL,
    Width REAL,
    Height REAL,
    Rotation REAL,
    ShowPositionDialog INTEGER
);
