-- The aircraft database (Preferences.DBPath, EzCfg.cdb): the build makes it from this file with
-- the sqlite3 program. Tank sizes of 65536 and more mean "not given"; a missing fuel table is
-- NULL readings.

CREATE TABLE MANUFACTURERS (
    Mfr_ID INTEGER PRIMARY KEY,
    Mfr_Name TEXT
);

CREATE TABLE ENGINE (
    Engine_ID INTEGER PRIMARY KEY,
    Manufacturer TEXT,
    Engine_Type TEXT,
    Cylinders INTEGER,
    Turbo BOOLEAN,
    Injected BOOLEAN
);

CREATE TABLE AIRCRAFT (
    Model_ID INTEGER PRIMARY KEY,
    Name TEXT,
    Aircraft_Mfr INTEGER REFERENCES MANUFACTURERS (Mfr_ID),
    EngineType INTEGER,
    MainTankSize INTEGER,
    LeftTankSize INTEGER,
    RightTankSize INTEGER,
    LRdg1 INTEGER, LRdg2 INTEGER, LRdg3 INTEGER, LRdg4 INTEGER, LRdg5 INTEGER,
    LGal1 INTEGER, LGal2 INTEGER, LGal3 INTEGER, LGal4 INTEGER, LGal5 INTEGER,
    RRdg1 INTEGER, RRdg2 INTEGER, RRdg3 INTEGER, RRdg4 INTEGER, RRdg5 INTEGER,
    RGal1 INTEGER, RGal2 INTEGER, RGal3 INTEGER, RGal4 INTEGER, RGal5 INTEGER,
    EngTempInC BOOLEAN,
    RatedHP INTEGER
);

INSERT INTO MANUFACTURERS (Mfr_ID, Mfr_Name) VALUES (47, 'EXPERIMENTAL');
INSERT INTO MANUFACTURERS (Mfr_ID, Mfr_Name) VALUES (31, 'GROB AIRCRAFT');

INSERT INTO ENGINE (Engine_ID, Manufacturer, Engine_Type, Cylinders, Turbo, Injected)
    VALUES (1, 'LYCOMING', 'AEIO-360', 4, 0, 1);
INSERT INTO ENGINE (Engine_ID, Manufacturer, Engine_Type, Cylinders, Turbo, Injected)
    VALUES (2, 'LYCOMING', 'AEIO-540', 6, 0, 1);

INSERT INTO AIRCRAFT (Model_ID, Name, Aircraft_Mfr, EngineType, MainTankSize, LeftTankSize, RightTankSize)
    VALUES (1, 'EXPERIMENTAL', 47, 0, 65536, 65536, 65536);
INSERT INTO AIRCRAFT (Model_ID, Name, Aircraft_Mfr, EngineType, MainTankSize, LeftTankSize, RightTankSize, RatedHP)
    VALUES (2, 'G120', 31, 2, 65536, 65536, 65536, 260);
INSERT INTO AIRCRAFT VALUES (3, 'G115', 31, 1, 42, 21, 21,
    100, 300, 500, 700, 900,
    0, 5, 10, 15, 21,
    110, 310, 510, 710, 910,
    0, 5, 10, 15, 21,
    0, 180);
