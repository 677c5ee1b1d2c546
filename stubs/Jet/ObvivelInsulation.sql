-- Stand-in for the Jet insulation catalogue ObvivelInsulation.<culture>.mdb (not the Jet file
-- itself): the tables of ObvivelInsulationDataSet as SQLite tables, read through Mono.Data.Sqlite
-- where Jet is missing. Column types follow Jet's: AutoNumber ID, Double, Yes/No (BIT), Integer
-- (SMALLINT) and Text. Rows: ObvivelInsulation.<culture>.sql.
CREATE TABLE [Izolace] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Název] TEXT,
    [Typ] TEXT,
    [Lambda0] DOUBLE,
    [FaktorDifOdporu] DOUBLE,
    [emisivita] DOUBLE,
    [cp] DOUBLE,
    [hustota] DOUBLE,
    [web] TEXT,
    [color] TEXT,
    [Potrubí] BIT,
    [tloušťky] TEXT,
    [Katalog] SMALLINT
);
CREATE TABLE [Fólie] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [Název] TEXT,
    [Sd] DOUBLE,
    [R] DOUBLE,
    [Color] TEXT
);
