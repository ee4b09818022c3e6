-- Tables read by ClsDocExp (PrgCIUS). Run once on the company database.
CREATE TABLE Empresa (
    ID INT NOT NULL PRIMARY KEY,
    Nome NVARCHAR(100) NOT NULL,
    NIF NVARCHAR(20) NOT NULL,
    Morada NVARCHAR(100) NULL,
    Localidade NVARCHAR(50) NULL,
    CodigoPostal NVARCHAR(20) NULL,
    Pais NVARCHAR(2) NOT NULL,
    Email NVARCHAR(100) NULL
);

CREATE TABLE Clientes (
    ID INT NOT NULL PRIMARY KEY,
    Nome NVARCHAR(100) NOT NULL,
    NIF NVARCHAR(20) NOT NULL,
    Morada NVARCHAR(100) NULL,
    Localidade NVARCHAR(50) NULL,
    CodigoPostal NVARCHAR(20) NULL,
    Pais NVARCHAR(2) NOT NULL,
    Email NVARCHAR(100) NULL
);

CREATE TABLE Documentos (
    ID INT NOT NULL PRIMARY KEY,
    Tipo NVARCHAR(2) NOT NULL,
    Sigla NVARCHAR(10) NOT NULL,
    Serie NVARCHAR(20) NOT NULL,
    Numero INT NOT NULL,
    Data DATETIME NOT NULL,
    DataVencimento DATETIME NULL,
    ClienteID INT NOT NULL
);

CREATE TABLE DocLinhas (
    DocID INT NOT NULL,
    Linha INT NOT NULL,
    Artigo NVARCHAR(50) NOT NULL,
    Descricao NVARCHAR(200) NOT NULL,
    Quantidade DECIMAL(18,3) NOT NULL,
    Unidade NVARCHAR(3) NOT NULL,
    Preco DECIMAL(18,4) NOT NULL,
    TaxaIVA DECIMAL(5,2) NOT NULL,
    PRIMARY KEY (DocID, Linha)
);
