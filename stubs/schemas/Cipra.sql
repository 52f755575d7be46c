-- Schema of the host weather program's database Cipra.mdb, in its plainest form, as the program
-- reads it (ModuleBdCipra, ModuleMÀJDonnéesMétéo, ModuleRapportMétéo, ModuleRapportSynthèse).
-- The DAO stand-in (stubs/dao.vb) opens the file as an SQLite database and runs the program's
-- SQL as given, so every name is spelled exactly as that SQL writes it, accents included
-- (SQLite folds case for ASCII letters only).
-- The program converts file names straight to String, so they must never be NULL ('' = none).

-- First row: structure version; VérifierVersionBdCipra accepts 11 only.
CREATE TABLE Notes (
    VersionStructure INTEGER NOT NULL
);

CREATE TABLE Groupe (
    NoGroupe  INTEGER PRIMARY KEY,
    NomGroupe TEXT NOT NULL UNIQUE
);

CREATE TABLE StationMétéo (
    NoStation     INTEGER PRIMARY KEY,
    NomStation    TEXT NOT NULL UNIQUE,
    Latitude      REAL NOT NULL,   -- degrees, north positive
    Longitude     REAL NOT NULL,   -- degrees, east positive (west negative)
    Altitude      REAL NOT NULL,   -- metres
    FuseauHoraire REAL NOT NULL    -- hours added to a forecast's UTC time, e.g. -5
);

CREATE TABLE StationParGroupe (
    NoGroupe  INTEGER NOT NULL REFERENCES Groupe (NoGroupe),
    NoStation INTEGER NOT NULL REFERENCES StationMétéo (NoStation),
    PRIMARY KEY (NoGroupe, NoStation)
);

-- One row per station and year; the files lie in DossierPrincipalAnnées/<Année>,
-- the normals database in DossierFichNormales.
CREATE TABLE NomsFichiersDonnéesMétéo (
    NoStation                 INTEGER NOT NULL REFERENCES StationMétéo (NoStation),
    Année                     INTEGER NOT NULL,
    NomFichDonnéesMétéoBrutes TEXT NOT NULL DEFAULT '',  -- raw weather file from the station
    NomFichDonnéesMétéoCipra  TEXT NOT NULL DEFAULT '',  -- .cip file the program writes
    NomFichPrévMétéoBrutes    TEXT NOT NULL DEFAULT '',  -- raw forecast file ('' = no forecast)
    NomFichPrévMétéoCipra     TEXT NOT NULL DEFAULT '',  -- .prv file the program writes
    NomFichNormales           TEXT NOT NULL DEFAULT '',  -- normals database
    PRIMARY KEY (NoStation, Année)
);
