''' <summary>
''' Cifra de 2001: a mesma cifra de cls0000Criptar, tentada primeiro por DescodificarSenha.
''' </summary>
Public Class Cls2001Criptar
    Inherits cls0000Criptar
End Class
