Imports CvLicenca.Cyraren.Rotinas
Imports CvLicenca.Cyraren.Classes
Imports System.Windows.Forms
Imports System.Data.SqlClient

Module Principal
    <STAThread()>
    Public Sub main()
        Dim Posto As New ClsCfgPosto(ModBase.Path)
        Dim ssLicenca As New ClsLicenca
        ' TempoCmd is raised from its default of 30 before any mode runs, so every ClsLicenca call
        ' that receives Posto sees 120.
        With Posto
            .TempoCmd = 120
        End With

        Dim args As New ArrayList

        ' If copying fails, only a message is shown, and the dispatch below then works with
        ' whatever arguments were copied, possibly none.
        Try
            For i As Integer = 0 To My.Application.CommandLineArgs.Count - 1
                args.Add(My.Application.CommandLineArgs.Item(i))
            Next
        Catch ex As Exception
            MsgBox("Argumentos Inválidos:" & ex.Message)
        End Try

        ' No arguments, or any combination other than those tested here, ends main without doing
        ' anything. AC_SS is compared case-sensitively, while L and U are not.
        If args.Count > 0 Then
            If ((args.Count() = 1) And (CStr(args.Item(0)) = "AC_SS")) Then
                Dim frmLogin As New LoginForm1(Posto, ssLicenca)
                If frmLogin.ShowDialog() = DialogResult.OK Then
                    Dim RegistoDoLic As New Registo(Posto, ssLicenca)
                    RegistoDoLic.ShowDialog()
                End If
            ElseIf (args.Count() >= 6 And args.Count() <= 7) Then

                ' L needs exactly six arguments and the application code "2"; any other code, or a
                ' seventh argument, falls through and does nothing.
                If CStr(args.Item(0)).ToUpper() = "L" And args.Count() = 6 Then
                    If CStr(args.Item(1)) = "2" Then
                        ' "2" converts to GestaoComercial, which has value 2 in Cyraren_AppID.
                        Dim App As Cyraren_AppID = args.Item(1)
                        ' The sixth argument is appended verbatim after UID, so it must be in
                        ' key=value form itself.
                        Dim conn As String = "SERVER=" & args.Item(2) & ";DATABASE=" & args.Item(3) & ";UID=" & args.Item(4) & ";" & args.Item(5)
                        Dim MsgDialog As New Msg
                        MsgDialog.Show()
                        Try
                            Dim oConn As New SqlConnection(conn)
                            oConn.Open()
                            ssLicenca.AppID = App
                            ' The HASP id just read is copied into HaspID, so ActualizarLicenca
                            ' writes back the licence's own id, whereas Registo takes it from the
                            ' user.
                            If ssLicenca.OpenLicenca(oConn, Posto) Then
                                ssLicenca.HaspID = ssLicenca.IDFichaHaspLida
                                ssLicenca.ActualizarLicenca(oConn, Posto)

                            End If


                        Catch ex As Exception
                        End Try
                        ' This runs whether or not the update failed, because errors are swallowed
                        ' above.
                        MsgDialog.Close()
                        MsgDialog.Dispose()
                    End If

                ElseIf CStr(args.Item(0)).ToUpper() = "U" Then

                    ' U accepts six or seven arguments. The count ConverterUsers returns,
                    ' including -1 on error, is not used; its own message box reports failures.
                    Dim conn As String = "SERVER=" & args.Item(2) & ";DATABASE=" & args.Item(3) & ";UID=" & args.Item(4) & ";" & args.Item(5)
                    Dim Actualizar As New CvUsersFact(conn)

                    ' The optional seventh argument is passed on to ConverterUsers.
                    If args.Count() > 6 Then
                        Actualizar.ConverterUsers(CStr(args.Item(6)))
                    Else
                        Actualizar.ConverterUsers()
                    End If

                End If

            End If
        End If

    End Sub
End Module
