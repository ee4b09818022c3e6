Imports CvLicenca.Cyraren.Rotinas
Imports System.Data.SqlClient

Namespace Cyraren.Classes
''' <summary>
''' An unset variable of this type is Provisoria, since that is 0.
''' </summary>
Public Enum CyrarenTipoLicenca
    Provisoria = 0
    Definitiva = 1
    Subscricao = 2
End Enum
Public Enum CyrarenMoedas
    Escudos = 0
    Euros
    Outra
End Enum
End Namespace
