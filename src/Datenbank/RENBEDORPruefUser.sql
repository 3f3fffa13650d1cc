-- Schema of RENBEDORPruefUser.fgd, the user's own data (projects, additional Prüfbücher).
-- The file is a SQLite database for the Jet stand-in (stubs/OleDb); it is built from this script:
--   sqlite3 RENBEDORPruefUser.fgd < RENBEDORPruefUser.sql
-- and embedded as the resource RENBEDORPruefUser, which MakeExtractDB writes out on first start.
-- Tables and columns are those the program's SQL and DataTable column names use.
PRAGMA page_size = 1024;

CREATE TABLE staProjekte (
    IDProjekt VARCHAR(50) NOT NULL PRIMARY KEY,
    IDPruefbuch VARCHAR(50),
    IDPruefbuchZ VARCHAR(50),
    Projektkennung VARCHAR(255),
    Projektdaten MEMO,
    Beschreibung MEMO,
    ONLVDaten MEMO,
    ONLVNamespaceUri VARCHAR(255),
    ONLVSchema MEMO,
    Erstelldatum DATETIME,
    Aenderung DATETIME,
    AenderungVon VARCHAR(255)
);

CREATE TABLE staProjekteDaten (
    IDProjektDaten VARCHAR(50) NOT NULL PRIMARY KEY,
    IDProjekt VARCHAR(50),
    HG VARCHAR(10),
    HGBezeichnung MEMO,
    OG VARCHAR(10),
    OGBezeichnung MEMO,
    LG VARCHAR(10),
    ULG VARCHAR(10),
    Pos VARCHAR(10),
    FPos VARCHAR(10),
    LGULFPos VARCHAR(50),
    Bezeichnung MEMO,
    Herkunftskennzeichen VARCHAR(50),
    Einheit VARCHAR(50),
    Normalposition VARCHAR(50),
    Leistungsteil VARCHAR(50),
    LVMenge VARCHAR(50),
    Zeile INTEGER,
    Pruefgut MEMO,
    Pruefart MEMO,
    Kurzbeschreibung MEMO,
    Beschreibung MEMO,
    Haeufigkeit MEMO,
    Veranlassung MEMO,
    Durchführung MEMO,
    Kostentragung MEMO,
    Grundlagen MEMO,
    Hilfsmittel MEMO,
    Dokumentation MEMO,
    Bemerkung MEMO,
    Aenderung DATETIME,
    AenderungVon VARCHAR(255)
);
CREATE INDEX idxProjekteDatenIDProjekt ON staProjekteDaten (IDProjekt);

CREATE TABLE staProjektExport (
    IDProjektExport VARCHAR(50) NOT NULL PRIMARY KEY,
    IDProjekt VARCHAR(50)
);

CREATE TABLE staPruefbuchZ (
    IDPruefbuchZ VARCHAR(50) NOT NULL PRIMARY KEY,
    IDPruefbuch VARCHAR(50),
    Bezeichnung VARCHAR(255),
    nAktiv INTEGER,
    Aenderung DATETIME,
    AenderungVon VARCHAR(255)
);

CREATE TABLE staPruefbuchZDaten (
    IDPruefbuchZDaten VARCHAR(50) NOT NULL PRIMARY KEY,
    IDPruefbuchZ VARCHAR(50),
    LG VARCHAR(10),
    ULG VARCHAR(10),
    Pos VARCHAR(10),
    FPos VARCHAR(10),
    LGULFPos VARCHAR(50),
    Zeile INTEGER,
    Pruefgut MEMO,
    Pruefart MEMO,
    Kurzbeschreibung MEMO,
    Beschreibung MEMO,
    Haeufigkeit MEMO,
    Veranlassung MEMO,
    Durchführung MEMO,
    Kostentragung MEMO,
    Grundlagen MEMO,
    Hilfsmittel MEMO,
    Dokumentation MEMO,
    Bemerkung MEMO,
    Aenderung DATETIME,
    AenderungVon VARCHAR(255)
);
CREATE INDEX idxPruefbuchZDatenIDPruefbuchZ ON staPruefbuchZDaten (IDPruefbuchZ);
