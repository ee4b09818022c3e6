''' <summary>
''' Checks how ClsCfgConn turns a configuration line into a SqlClient connection string and that the
''' result really connects to a fresh database. An OLE DB style line is rebuilt with User ID,
''' Password and a 45-second timeout, and the same line without UID is refused with a message. An
''' "[SS]" line, or an "[SS]" password inside a plain line, is decoded first, and a line with
''' unknown keys is rejected. Ligar connects through CriarTestarConnection, then closes the
''' connection.
''' </summary>
Public Class ClsCfgConnTests
    Private Shared Function Ligar(o As ClsCfgConn) As Boolean
        Dim c As SqlConnection = Nothing
        Ligar = o.CriarTestarConnection(c)
        c.Close()
    End Function

    <Fact>
    Public Sub FormatoProviderRefazALigacao()
        Dim db = NovaBase(), o As New ClsCfgConn(0)
        Assert.True(o.GetConnectionString("Provider=SQLOLEDB.1;SERVER=127.0.0.1,14330;UID=sa;Database=" & db & ";Pwd=x"))
        Assert.Equal("SERVER=127.0.0.1,14330;DATABASE=" & db & ";User ID=sa;Password=x;Connect Timeout=45;", o.ConnectStr)
        Assert.True(Ligar(o))
        Assert.False(o.GetConnectionString("Provider=SQLOLEDB.1;SERVER=127.0.0.1,14330;Database=" & db))
        Assert.Equal("UID=? não existe nos parametros da ligação.", o.Mensagem)
    End Sub

    <Fact>
    Public Sub LinhaSSDescodificadaLiga()
        Dim db = NovaBase(), o As New ClsCfgConn(0)
        Assert.True(o.GetConnectionString(LinhaSS(Cns(db))))
        Assert.Equal(db, o.BaseDados)
        Assert.True(Ligar(o))
        ' The password of a plain line may itself be a "[SS]" text.
        Assert.True(o.GetConnectionString("SERVER=127.0.0.1,14330;DATABASE=" & db & ";UID=sa;PWD=" & LinhaSS("segredo")))
        Assert.Contains("Password=segredo", o.ConnectStr)
    End Sub

    <Fact>
    Public Sub LinhaInvalidaRecusada()
        Dim o As New ClsCfgConn(0)
        Assert.False(o.GetConnectionString("Servidor=x;Base=y"))
        Assert.StartsWith("Configuração da Ligação inválida:", o.Mensagem)
    End Sub
End Class
