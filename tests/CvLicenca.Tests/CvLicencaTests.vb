''' <summary>
''' The three modes of CvLicenca against the SQL Server stand-in on 127.0.0.1,14330, each on a
''' fresh database made from Sql/CvLicenca.sql, then the rules they rest on.
''' </summary>
Public Class CvLicencaTests
    ''' <summary>
    ''' Every connection string in these tests points at this server; the database part changes per
    ''' test.
    ''' </summary>
    Private Const Servidor As String = "127.0.0.1,14330"
    ''' <summary>
    ''' This folder holds the built CvLicenca.exe and the Sql folder with the schema script. It is
    ''' also the folder that OpenLicenca_PrefersLicencasAndFallsBackToFactOnlyForGestaoComercial
    ''' gives to ClsCfgPosto.
    ''' </summary>
    Private Shared ReadOnly Pasta As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' Builds a SqlClient connection string for the given database, with the same login in every
    ''' test.
    ''' </summary>
    Private Shared Function Ligacao(ByVal sBase As String) As String
        Return "SERVER=" & Servidor & ";DATABASE=" & sBase & ";UID=sa;PWD=x"
    End Function

    ''' <summary>
    ''' Opens a new connection on each call and returns the first column of the first row. It runs
    ''' whole scripts, where the result is ignored, and it also reads single values.
    ''' </summary>
    Private Shared Function Sql(ByVal sBase As String, ByVal sSql As String) As Object
        Using oConn As New SqlConnection(Ligacao(sBase))
            oConn.Open()
            Return New SqlCommand(sSql, oConn).ExecuteScalar()
        End Using
    End Function

    Private Shared Function NovaBase(ByVal sDados As String) As String
        ' "CVL" plus 12 hex characters of a new GUID gives each test its own database, so no test
        ' sees another test's rows.
        Dim sBase As String = "CVL" & Guid.NewGuid().ToString("N").Substring(0, 12)
        Sql(sBase, File.ReadAllText(Path.Combine(Pasta, "Sql", "CvLicenca.sql")))
        ' An empty sDados skips seeding and leaves only the schema, which
        ' L2_DatabaseWithoutLicenceIsLeftUnchanged needs.
        If sDados <> "" Then Sql(sBase, sDados)
        Return sBase
    End Function

    Private Shared Sub Correr(ByVal sArgs As String)
        ' Quotes the exe path so a folder with spaces stays one argument, then appends sArgs
        ' exactly as given.
        Dim psi As New Diagnostics.ProcessStartInfo("mono", """" & Path.Combine(Pasta, "CvLicenca.exe") & """ " & sArgs)
        psi.UseShellExecute = False
        ' MONO_IOMAP=all makes mono resolve Windows-style paths, with backslashes and any letter
        ' case, on the host file system.
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Diagnostics.Process = Diagnostics.Process.Start(psi)
            ' Waits at most 120 seconds; if the program is still running, the test fails and the
            ' message names the arguments.
            Assert.True(p.WaitForExit(120000), "CvLicenca " & sArgs & " did not end")
        End Using
    End Sub

    ''' <summary>Shows the form modally and runs the steps once it is on screen.</summary>
    Private Shared Function Conduzir(ByVal oForm As Form, ByVal Passos As Action) As DialogResult
        ' The steps run inside the Shown handler, on the dialog's message loop, so an exception
        ' there is kept and rethrown after ShowDialog returns.
        Dim oErro As Exception = Nothing
        AddHandler oForm.Shown, Sub()
                                    Try
                                        Passos()
                                    Catch ex As Exception
                                        oErro = ex
                                    End Try
                                    ' If the steps left the form open (DialogResult still None),
                                    ' setting Cancel closes it, so ShowDialog returns instead of
                                    ' waiting for a user.
                                    If oForm.DialogResult = DialogResult.None Then oForm.DialogResult = DialogResult.Cancel
                                End Sub
        Dim r As DialogResult = oForm.ShowDialog()
        If oErro IsNot Nothing Then Throw New Exception("form steps failed", oErro)
        Return r
    End Function

    Private Shared Function C(ByVal oForm As Form, ByVal sNome As String) As Control
        ' Also searches nested containers (True) and takes the first match; a name that matches
        ' nothing throws.
        Return oForm.Controls.Find(sNome, True)(0)
    End Function

    Private Shared Sub Clicar(ByVal oForm As Form, ByVal sNome As String)
        ' Raises Click as a user click would; the cast throws if the named control is not a
        ' Button.
        CType(C(oForm, sNome), Button).PerformClick()
    End Sub

    Private Shared Function Posto(ByVal sLigacao As String) As ClsCfgPosto
        ' Each call gets its own GUID-named temp folder, so the Posto.cfg files of different tests
        ' never overwrite one another.
        Dim sDir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))).FullName
        File.WriteAllText(Path.Combine(sDir, "Posto.cfg"), sLigacao & vbCrLf)
        Return New ClsCfgPosto(sDir)
    End Function

    <Fact>
    Public Sub AC_SS_LoginThenRegistoSavesHasp()
        ' One LicencaFact row with HASP 111 is all the database holds, so the first Ler can only
        ' find 111 there.
        Dim sBase As String = NovaBase("INSERT INTO LicencaFact (IDFichaHasp) VALUES (111)")
        ' The Posto connection has no login part, so the user and password typed on the login form
        ' decide whether it connects.
        Dim oPosto As ClsCfgPosto = Posto("SERVER=" & Servidor & ";DATABASE=" & sBase), Licenca As New ClsLicenca
        Dim Login As New LoginForm1(oPosto, Licenca)
        ' A wrong password must show the message and keep DialogResult None, so the form stays
        ' open; then the right password must close it with OK.
        Assert.Equal(DialogResult.OK, Conduzir(Login, Sub()
                                                          C(Login, "UsernameTextBox").Text = "sa"
                                                          C(Login, "PasswordTextBox").Text = "errada"
                                                          Clicar(Login, "OK")
                                                          Assert.Equal("Utilizador ou senha inválidos.", C(Login, "MensagemLabel").Text)
                                                          Assert.Equal(DialogResult.None, Login.DialogResult)
                                                          C(Login, "PasswordTextBox").Text = "x"
                                                          Clicar(Login, "OK")
                                                      End Sub))
        ' Registo gets the same oPosto and Licenca the login filled in. The two texts are copied
        ' out so they can be checked after the dialog closes.
        Dim Reg As New Registo(oPosto, Licenca), sLida As String = "", sRelida As String = ""
        Conduzir(Reg, Sub()
                          CType(C(Reg, "AppComboBox"), ComboBox).SelectedItem = "GestaoComercial"
                          Clicar(Reg, "LerButton")
                          sLida = C(Reg, "HaspTextBox").Text
                          C(Reg, "HaspTextBox").Text = "222"
                          Clicar(Reg, "GravarButton")
                          Clicar(Reg, "LerButton")
                          sRelida = C(Reg, "HaspTextBox").Text
                          Clicar(Reg, "FecharButton")
                      End Sub)
        Assert.Equal("111", sLida)
        Assert.Equal("222", sRelida)
    End Sub

    <Fact>
    Public Sub L2_CopiesFactLicenceHaspIntoLicencas()
        Dim sBase As String = NovaBase("INSERT INTO LicencaFact (IDFichaHasp) VALUES (4711)")
        ' Arguments for mode L: app 2, server, database, user, then the "PWD=" text.
        Correr("L 2 " & Servidor & " " & sBase & " sa PWD=x")
        ' The HASP from LicencaFact must now sit in the Licencas row for AppID 2.
        Assert.Equal(4711, CInt(Sql(sBase, "SELECT HaspID FROM Licencas WHERE AppID=2")))
    End Sub

    <Fact>
    Public Sub L2_DatabaseWithoutLicenceIsLeftUnchanged()
        Dim sBase As String = NovaBase("")
        Correr("L 2 " & Servidor & " " & sBase & " sa PWD=x")
        ' With no LicencaFact row, the run must not create any Licencas row.
        Assert.Equal(0, CInt(Sql(sBase, "SELECT COUNT(*) FROM Licencas")))
    End Sub

    <Fact>
    Public Sub U_ConvertsUsersOnceOnly()
        Dim sBase As String = NovaBase("INSERT INTO UsersFact (Codigo, Nome) VALUES ('ANA', 'Ana'); INSERT INTO UsersFact (Codigo, Nome) VALUES ('RUI', 'Rui')")
        ' Two runs over two source users must still give two rows, so the second run adds nothing
        ' already converted. Codigo lands in Utilizador and Nome in Nome.
        Correr("U x " & Servidor & " " & sBase & " sa PWD=x")
        Correr("U x " & Servidor & " " & sBase & " sa PWD=x")
        Assert.Equal(2, CInt(Sql(sBase, "SELECT COUNT(*) FROM Utilizadores WHERE AppID=2")))
        Assert.Equal("Rui", Sql(sBase, "SELECT Nome FROM Utilizadores WHERE Utilizador='RUI'"))
    End Sub

    <Fact>
    Public Sub U_SeventhArgumentNamesTheDatabaseThatReceivesTheUsers()
        Dim sFact As String = NovaBase("INSERT INTO UsersFact (Codigo, Nome) VALUES ('ANA', 'Ana')")
        Dim sSuite As String = NovaBase("")
        ' Reads users through the connection's database and writes them into the database named by
        ' the argument; it returns how many it converted, here 1.
        Assert.Equal(1, New CvUsersFact(Ligacao(sFact)).ConverterUsers(sSuite))
        Assert.Equal(1, CInt(Sql(sSuite, "SELECT COUNT(*) FROM Utilizadores")))
        Assert.Equal(0, CInt(Sql(sFact, "SELECT COUNT(*) FROM Utilizadores")))
    End Sub

    <Fact>
    Public Sub OpenLicenca_PrefersLicencasAndFallsBackToFactOnlyForGestaoComercial()
        Dim sBase As String = NovaBase("INSERT INTO LicencaFact (IDFichaHasp) VALUES (5)")
        Dim oPosto As New ClsCfgPosto(Pasta), Lic As New ClsLicenca
        Using oConn As New SqlConnection(Ligacao(sBase))
            oConn.Open()
            ' Contabilidade has no Licencas row and no fallback, so nothing is found.
            Lic.AppID = Cyraren_AppID.Contabilidade
            Assert.False(Lic.OpenLicenca(oConn, oPosto))
            ' GestaoComercial without a Licencas row falls back to LicencaFact and reads its 5.
            Lic.AppID = Cyraren_AppID.GestaoComercial
            Assert.True(Lic.OpenLicenca(oConn, oPosto))
            Assert.Equal(5, Lic.IDFichaHaspLida)
            Lic.HaspID = 6
            ' The test saves 6, then 7, and reads back 7 while exactly one Licencas row exists. So
            ' the first ActualizarLicenca inserts, the second updates that row, and OpenLicenca
            ' then prefers Licencas over LicencaFact's 5.
            Lic.ActualizarLicenca(oConn, oPosto)
            Lic.HaspID = 7
            Lic.ActualizarLicenca(oConn, oPosto)
            Assert.True(Lic.OpenLicenca(oConn, oPosto))
            Assert.Equal(7, Lic.IDFichaHaspLida)
        End Using
        Assert.Equal(1, CInt(Sql(sBase, "SELECT COUNT(*) FROM Licencas")))
    End Sub

    <Fact>
    Public Sub ClsCfgPosto_ReadsFirstLineAndDecodesSS()
        Dim k As New WindowsApplication1.cls0000Criptar
        ' The encrypted text goes into an "[SS]" line after a blank first line, with an extra line
        ' after it. Ligacao must come back as the plain text, without the leading "07" and
        ' trailing "##", and without the extra line.
        k.DoEncrypta("07SERVER=s;DATABASE=d##", "sa")
        Assert.Equal("SERVER=s;DATABASE=d", Posto(vbCrLf & "[SS]" & k.Cripta & vbCrLf & "ignorada").Ligacao)
        ' A folder without Posto.cfg gives an empty Ligacao rather than an error.
        Assert.Equal("", New ClsCfgPosto(Path.Combine(Pasta, "nada")).Ligacao)
    End Sub
End Class
