-- Schema of RENBEDORPruef.fgd, the common data (the Prüfbücher from the online update).
-- The licence is not kept here: LizenzDatenlesen/LizenzDatenschreiben use Settings.xml (PruefLic).
-- The file is a SQLite database for the Jet stand-in (stubs/OleDb); it is built from this script:
--   sqlite3 RENBEDORPruef.fgd < RENBEDORPruef.sql
-- and embedded as the resource RENBEDORPruef, which MakeExtractDB writes out on first start.
-- Tables and columns are those the program's SQL and DataTable column names use.
PRAGMA page_size = 1024;

CREATE TABLE staPruefbuch (
    IDPruefbuch VARCHAR(50) NOT NULL PRIMARY KEY,
    AppLizenznummer INTEGER,
    Bezeichnung VARCHAR(255),
    LBVIVersion VARCHAR(50),
    ONLVSchema MEMO,
    ONLVSchemaNamespaceUri VARCHAR(255),
    GueltigAb DATETIME,
    GueltigBis DATETIME,
    nAktiv INTEGER,
    Aenderung DATETIME,
    AenderungVon VARCHAR(255)
);

CREATE TABLE staPruefbuchDaten (
    IDPruefbuchDaten VARCHAR(50) NOT NULL PRIMARY KEY,
    IDPruefbuch VARCHAR(50),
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
CREATE INDEX idxPruefbuchDatenIDPruefbuch ON staPruefbuchDaten (IDPruefbuch);
