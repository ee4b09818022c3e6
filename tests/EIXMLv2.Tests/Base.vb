' Helpers: a fresh database on the SQL Server stand-in (127.0.0.1,14330) with the part's schema,
' and a run of the built EIXMLv2.exe under mono that returns the two lines of MR.TXT.
Module Base
    Public ReadOnly Pasta As String = AppDomain.CurrentDomain.BaseDirectory

    Public Function Cns(db As String) As String
        Return "SERVER=127.0.0.1,14330;DATABASE=" & db & ";UID=sa;PWD=x"
    End Function

    ' Returns the new database's name.
    Public Function NovaBase() As String
        Dim db = "eixml" & Guid.NewGuid().ToString("N")
        Using c As New SqlConnection(Cns(db))
            c.Open()
            Call New SqlCommand(File.ReadAllText(Path.Combine(Pasta, "Sql", "XML_Tabelas.sql")), c).ExecuteNonQuery()
        End Using
        Return db
    End Function

    ' A "[SS]" line as DescodificarSenha reads it: "09" (shift 2), the text shifted back by 2, two filler characters.
    Public Function LinhaSS(texto As String) As String
        Dim c As New WindowsApplication1.cls0000Criptar
        c.DoEncrypta("09" & New String(texto.Select(Function(ch) ChrW(AscW(ch) - 2)).ToArray()) & "00", "sa")
        Return "[SS]" & c.Texto
    End Function

    Public Function Valor(db As String, sql As String) As Object
        Using c As New SqlConnection(Cns(db))
            c.Open()
            Return New SqlCommand(sql, c).ExecuteScalar()
        End Using
    End Function

    ' MsgBox (wrong call) keeps the program open, so it is ended once MR.TXT holds its answer.
    ' Mono splits the command line by shell rules, so each argument goes in single quotes.
    Public Function Correr(ParamArray args() As String) As String()
        Dim mr = Path.Combine(Pasta, "MR.TXT")
        File.Delete(mr)
        Dim psi As New ProcessStartInfo("mono", String.Join(" ", {Path.Combine(Pasta, "EIXMLv2.exe")}.Concat(args).Select(Function(a) "'" & a & "'"))) With {.UseShellExecute = False}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p = Process.Start(psi)
            Dim fim = DateTime.Now.AddSeconds(60)
            While Not p.WaitForExit(200) AndAlso DateTime.Now < fim
                If File.Exists(mr) AndAlso New FileInfo(mr).Length > 0 AndAlso Not p.WaitForExit(1500) Then Exit While
            End While
            If Not p.HasExited Then p.Kill() : p.WaitForExit()
        End Using
        Return If(File.Exists(mr), File.ReadAllLines(mr, Text.Encoding.Unicode), New String() {})
    End Function
End Module
