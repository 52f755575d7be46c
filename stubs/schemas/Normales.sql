-- Schema of a normals database of the host weather program, in its plainest form, as
-- ModuleBdNormales reads it. The DAO stand-in (stubs/dao.vb) opens the file as an SQLite
-- database and runs the program's SQL as given; names are spelled exactly as that SQL writes
-- them, accents included.

-- First row: structure version; OuvrirBdNormalesEnLectureSeulement accepts 1 only.
CREATE TABLE Notes (
    VersionStructure INTEGER NOT NULL
);

-- The program takes the site nearest to the station.
CREATE TABLE Site (
    NoSite    INTEGER PRIMARY KEY,
    Latitude  REAL NOT NULL,   -- degrees, north positive
    Longitude REAL NOT NULL    -- degrees, east positive (west negative)
);

-- One row per hour of a leap year for each site, NoDonnée 1 (January 1, hour 0) to 8784
-- (December 31, hour 23), with no gap; rows 1417 to 1440 are February 29, which
-- LireNormalesHoraires leaves out for a common year.
CREATE TABLE DonnéesHoraires (
    NoSite   INTEGER NOT NULL REFERENCES Site (NoSite),
    NoDonnée INTEGER NOT NULL,
    Mois     INTEGER NOT NULL,  -- 1 to 12
    Jour     INTEGER NOT NULL,  -- 1 to 31
    Heure    INTEGER NOT NULL,  -- 0 to 23
    TempMax  REAL NOT NULL,     -- °C
    TempMin  REAL NOT NULL,     -- °C
    HumRel   REAL NOT NULL,     -- %
    Précip   REAL NOT NULL,     -- mm in the hour
    PRIMARY KEY (NoSite, NoDonnée)
);
