-- Tables CvLicenca reads and writes (SQL Server).
-- The invoicing application's (Fact) own licence record: the HASP id it holds.
CREATE TABLE LicencaFact (
    IDFichaHasp INT NOT NULL
);
-- Licences where the suite's applications now read them, one row per Cyraren_AppID.
CREATE TABLE Licencas (
    AppID INT NOT NULL PRIMARY KEY,
    HaspID INT NOT NULL
);
-- The invoicing application's (Fact) users.
CREATE TABLE UsersFact (
    Codigo NVARCHAR(30) NOT NULL PRIMARY KEY,
    Nome NVARCHAR(60) NULL
);
-- The suite's users, per application.
CREATE TABLE Utilizadores (
    Utilizador NVARCHAR(30) NOT NULL,
    AppID INT NOT NULL,
    Nome NVARCHAR(60) NULL,
    PRIMARY KEY (Utilizador, AppID)
);
