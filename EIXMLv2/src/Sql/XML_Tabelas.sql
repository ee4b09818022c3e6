-- Tabelas de EIXMLv2 (importar/exportar ficheiros XML de produção).
-- As datas são guardadas como texto aaaa-mm-dd (CONVERT(NVARCHAR(10), GETDATE(), 120)).
CREATE TABLE XML_File (
    IdFile INT IDENTITY(1,1) PRIMARY KEY,
    NumeroFile INT,
    DataFile NVARCHAR(10),
    EmissorFile NVARCHAR(50),
    TotalDocFile INT,
    NomeFile NVARCHAR(255),
    StatusFile INT,
    Controlodata NVARCHAR(10),
    Registo NVARCHAR(10),
    ControloUser NVARCHAR(20)
);
CREATE TABLE XML_Doc (
    IdDoc INT IDENTITY(1,1) PRIMARY KEY,
    IdFile INT,
    DocIdDoc INT,
    TipoDoc INT,
    DataDoc NVARCHAR(10),
    RefExtDoc NVARCHAR(50),
    NLinhasDoc INT,
    Controlodata NVARCHAR(10),
    Registo NVARCHAR(10),
    ControloUser NVARCHAR(20)
);
CREATE TABLE XML_Linha (
    IdLinha INT IDENTITY(1,1) PRIMARY KEY,
    IdDoc INT,
    LinIdLinha INT,
    ProcIdLinha INT,
    StatusProcLinha INT,
    RefProdLinha NVARCHAR(50),
    QtLinha DECIMAL(18,4),
    QtELinha DECIMAL(18,4),
    UnidadeLinha NVARCHAR(10),
    CustoULinha DECIMAL(18,4),
    CustoPUCLinha DECIMAL(18,4),
    DataEntrega NVARCHAR(10),
    Controlodata NVARCHAR(10),
    Registo NVARCHAR(10),
    ControloUser NVARCHAR(20)
);
