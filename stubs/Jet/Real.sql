-- Stand-in for the Jet materials database Real.<culture>.mdb (not the Jet file itself): the
-- tables of RealDataSet as SQLite tables, read through Mono.Data.Sqlite where Jet is missing.
-- Column types follow Jet's: AutoNumber ID, Double numbers, Text. Rows: Real.<culture>.sql.
CREATE TABLE [Materiál] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Materiál] TEXT,
    [lambda] DOUBLE,
    [lambdaCharakteristicka] DOUBLE,
    [FaktorDifOdporu] DOUBLE,
    [hustota] DOUBLE,
    [cp] DOUBLE,
    [color] TEXT
);
CREATE TABLE [Hmoždinky] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [typ] TEXT,
    [bodový činitel prostupu tepla] DOUBLE
);
CREATE TABLE [Nátěry] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Název] TEXT,
    [Sd] DOUBLE,
    [R] DOUBLE,
    [Color] TEXT
);
CREATE TABLE [Povrchy] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Název] TEXT,
    [emisivita] DOUBLE
);
