' Declares the SQL engine kinds, numbered from 1, and the application identifiers whose integer
' values ClsLicenca uses as AppID.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Namespace Cyraren.Classes
Public Enum CyrarenEngineSQL
    Access = 1
    SQLServer = 2
    SQLMSDE = 3
    SQLCe = 4
End Enum

Public Enum Cyraren_AppID
    None
    Contabilidade
    GestaoComercial
    Tesouraria
    Salarios
    Condominios
    Assistencia
    ClienteEnc
    VendedorEnc
    ProducaoMono
    ''' <summary>
    ''' Shares 9 with ProducaoMono, so Jorinf is 10 and Cfg is 16.
    ''' </summary>
    TemposMono = ProducaoMono
    Jorinf
    GestorSQL
    Imobilizado
    Documental
    ToqueSeguro
    POSSeguro
    Cfg
    GestaoProducao = 24
    RecolhaTempos = 25
    CNA = 26
    PDA = 30
End Enum
End Namespace
