''' <summary>
''' Reversibly scrambles a text under a key and derives a check code from it. DoEncrypta puts the
''' key in front of the text and wraps the result in two copies of a nine-digit checksum. It then
''' swaps characters in two passes whose steps come from the key, XORs every character with a
''' key-seeded Rnd sequence, and repacks the result into a reversed string of printable characters.
''' DoDescrypta runs those steps backwards and checks the key prefix and the checksum. All results
''' live in shared fields, so each call overwrites the previous one's.
''' </summary>
Public Class cls0000Criptar

    Private mvarChave As String = ""
    Private mvarSaltoInicial As Integer
    Private mvarSaltoFinal As Integer
    ''' <summary>
    ''' Holds the input, each intermediate form and the final result. Texto and Cripta both return
    ''' it.
    ''' </summary>
    Private mvarTexto As String = ""
    Private mvarMsgErro As String = ""
    ''' <summary>
    ''' Status code: 0 means success, and MsgErro maps each code to text. It starts at 3, so Valido
    ''' is False until an operation succeeds.
    ''' </summary>
    Private mvarValido As Short = 3
    ''' <summary>
    ''' Nine-digit checksum set by Encrypta, or recovered by Descrypta. It becomes "000000000" after
    ''' a failed decryption and is Nothing before any call.
    ''' </summary>
    Private mvarCodSeguranca As String

    Public ReadOnly Property CodigoSeguranca() As String

        Get
            Dim iCodigoSeguranca As Integer
            Dim sSegurancaTexto As String
            ' codigo de segurança
            Try
                ' For example, code "000012345" gives 12345 × 45 = 555525, Mod 100000 = 55525, so
                ' the result is "345-055525". A product too large for Integer throws, and the
                ' Catch retries with half the value.
                iCodigoSeguranca = Int(Val(mvarCodSeguranca) * Val(Right(mvarCodSeguranca, 2))) Mod 100000
                sSegurancaTexto = Right(mvarCodSeguranca, 3) & "-" & iCodigoSeguranca.ToString("000000")
            Catch ex As Exception
                iCodigoSeguranca = Int((Val(mvarCodSeguranca) / 2) * Val(Right(mvarCodSeguranca, 2))) Mod 100000
                sSegurancaTexto = Right(mvarCodSeguranca, 3) & "-" & iCodigoSeguranca.ToString("000000")
            End Try
            Return sSegurancaTexto
        End Get

    End Property

    Public ReadOnly Property Texto() As String
        Get
            Texto = mvarTexto
        End Get
    End Property

    Public ReadOnly Property Cripta() As String
        Get
            Cripta = mvarTexto
        End Get
    End Property

    Public ReadOnly Property MsgErro() As String
        Get

            Select Case mvarValido
                Case 0
                    mvarMsgErro = ""
                Case 1
                    mvarMsgErro = "Texto a encriptar vazio"
                Case 2
                    mvarMsgErro = "Código de Segurãnça inválido"
                Case 3
                    mvarMsgErro = "Inicialização(vazio)"
                Case 4
                    mvarMsgErro = "Texto de encriptação curto < 6"
                Case 5
                    mvarMsgErro = "Encriptação inválida"
            End Select
            MsgErro = mvarMsgErro

        End Get
    End Property
    Public ReadOnly Property NumErro() As Short
        Get
            NumErro = mvarValido
        End Get
    End Property
    Public ReadOnly Property Valido() As Boolean
        Get
            Valido = mvarValido = 0
        End Get
    End Property
    Public ReadOnly Property Seguranca() As String
        Get
            Dim segur As String
            Dim sub1 As Short
            Dim sub2 As Short
            Dim sub3 As Short
            Dim sub4 As Short
            Dim sub5 As Short

            segur = CodigoSeguranca
            ' This reads positions 1, 3, 5, 6 and 10 of the ten-character CodigoSeguranca. Taking
            ' "345-055525": sub1 is 0, so positions 1, 3, 6 and 10 become "D", "P", "F" and "P".
            ' The zeros are then replaced, giving "D4P-ZF552P".
            sub1 = Val(Mid(segur, 5, 1))
            sub2 = Val(Mid(segur, 1, 1)) + sub1
            sub5 = Val(Mid(segur, 3, 1)) + sub1
            sub3 = Val(Mid(segur, 6, 1)) + sub1
            sub4 = Val(Mid(segur, 10, 1)) + sub1
            Mid(segur, 1, 1) = Chr(65 + sub2)
            Mid(segur, 3, 1) = Chr(85 - sub5)
            Mid(segur, 6, 1) = Chr(65 + sub3)
            Mid(segur, 10, 1) = Chr(85 - sub4)
            Seguranca = Replace(segur, "0", "Z")
        End Get
    End Property
    Public Sub DoEncrypta(ByRef stext As String, ByRef sKeyString As String)

        mvarChave = LCase(Trim(sKeyString))
        ' Encryption trims the text but decryption does not, so surrounding spaces are lost on a
        ' round trip.
        mvarTexto = Trim(stext)
        If Len(mvarTexto) > 0 Then
            ' Initializa must run first, because it seeds Rnd for the XOR step in Encrypta.
            Me.Initializa()
            Me.Encrypta()
            Me.FazTexto()
            mvarValido = 0
        Else
            mvarValido = 1
        End If

    End Sub

    Public Sub DoDescrypta(ByRef stext As String, ByRef sKeyString As String)
        mvarTexto = stext 'codigo
        mvarChave = LCase(Trim(sKeyString))
        If Len(mvarTexto) > 0 Then
            ' DesFazTexto uses no Rnd, so Descrypta's XOR sequence starts from the same seeded
            ' state that Encrypta's did.
            Me.Initializa() 'define saltos
            Me.DesFazTexto() 'codigo decodificado
            Me.Descrypta() ' codigo desencriptado
        Else
            mvarValido = 1
            mvarMsgErro = "Texto a encriptar vazio"
        End If
    End Sub
    Private Sub Encrypta()

        Dim j As Integer ' index into stext
        Dim angc As Short ' One char of the stext
        Dim n As Integer
        Dim nx As Integer
        Dim m As String
        Dim auxnum1 As Short

        mvarTexto = mvarChave & mvarTexto

        'obtem contador
        n = 0
        For nx = 1 To Len(mvarTexto)
            ' Position-weighted checksum over key plus text. For "ab" it is 97 × 2 + 98 × 3 = 488,
            ' stored as "000000488". Descrypta recomputes it the same way.
            n = n + Asc(Mid(mvarTexto, nx, 1)) * (nx Mod 13 + 1)
        Next
        If Len(mvarTexto) > 0 Then
            mvarCodSeguranca = n.ToString("000000000")
            ' The text grows by 18 characters here. Descrypta relies on this when it requires more
            ' than 18 characters.
            mvarTexto = n.ToString("000000000") & mvarTexto & n.ToString("000000000")
        Else
            mvarCodSeguranca = "000000000"
        End If

        'aplicar saltos
        nx = 1
        n = Len(mvarTexto)
        ' Swaps mirror pairs from both ends, stepping inward. With length 6 and step 2, it swaps
        ' (1,6) and (3,4). The pairs never overlap, so repeating a pass undoes it.
        Do While nx < n
            m = Mid(mvarTexto, nx, 1)
            Mid(mvarTexto, nx, 1) = Mid(mvarTexto, n, 1)
            Mid(mvarTexto, n, 1) = m
            nx = nx + mvarSaltoInicial
            n = n - mvarSaltoInicial
        Loop

        nx = 1
        n = Len(mvarTexto)
        Do While nx < n
            m = Mid(mvarTexto, nx, 1)
            Mid(mvarTexto, nx, 1) = Mid(mvarTexto, n, 1)
            Mid(mvarTexto, n, 1) = m
            nx = nx + mvarSaltoFinal
            n = n - mvarSaltoFinal
        Loop


        For j = 1 To Len(mvarTexto)
            angc = Asc(Mid(mvarTexto, j, 1))

            ' Produces a value between 40 and 253 from Rnd. Because XOR undoes itself, Descrypta
            ' recovers each character by drawing the same sequence.
            auxnum1 = Int(Rnd() * 7)
            n = 40
            Do While auxnum1 > 0
                n = n + Int(Rnd() * 7)
                auxnum1 = auxnum1 - 1
            Loop
            auxnum1 = Int(n + Rnd() * 178)

            Mid(mvarTexto, j, 1) = Chr(angc Xor auxnum1)
        Next
    End Sub


    Private Sub Descrypta()

        Dim j As Integer
        Dim m As Integer
        Dim nx As Integer 'varivel auxiliar
        Dim n As Integer
        Dim nContador As Integer
        Dim angc As Short
        Dim aux As String
        Dim savem As String = ""
        Dim S1 As String
        Dim sContador As String = ""
        Dim auxnum1 As Short


        S1 = ""
        ' Cálculo da CaveEncriptação
        For j = 1 To Len(mvarTexto)

            angc = Asc(Mid(mvarTexto, j, 1))

            auxnum1 = Int(Rnd() * 7)
            n = 40
            Do While auxnum1 > 0
                n = n + Int(Rnd() * 7)
                auxnum1 = auxnum1 - 1
            Loop
            auxnum1 = Int(n + Rnd() * 178)

            Mid(mvarTexto, j, 1) = Chr(angc Xor auxnum1)
        Next

        'reverter saltos
        m = 1
        n = Len(mvarTexto)
        Do While m < n
            aux = Mid(mvarTexto, m, 1)
            Mid(mvarTexto, m, 1) = Mid(mvarTexto, n, 1)
            Mid(mvarTexto, n, 1) = aux
            m = m + mvarSaltoFinal
            n = n - mvarSaltoFinal
        Loop

        m = 1
        n = Len(mvarTexto)
        Do While m < n
            aux = Mid(mvarTexto, m, 1)
            Mid(mvarTexto, m, 1) = Mid(mvarTexto, n, 1)
            Mid(mvarTexto, n, 1) = aux
            m = m + mvarSaltoInicial
            n = n - mvarSaltoInicial
        Loop

        If Len(mvarTexto) > 18 Then
            'verifica contador
            S1 = Right(mvarTexto, 9)
            savem = Left(mvarTexto, 9)
            mvarTexto = Mid(mvarTexto, 10, Len(mvarTexto) - 18)
            nContador = 0
            For nx = 1 To Len(mvarTexto)
                nContador = nContador + Asc(Mid(mvarTexto, nx, 1)) * (nx Mod 13 + 1)
            Next
            nx = Len(mvarChave)
            If Left(mvarTexto, nx) <> LCase(mvarChave) Then
                mvarValido = 3
                mvarTexto = ""
            Else
                mvarTexto = Mid(mvarTexto, nx + 1)
                ' The checksum is accepted when both stored copies agree and equal the recomputed
                ' sum.
                If Val(S1) = nContador And S1 = savem Then
                    mvarValido = 0
                    mvarMsgErro = ""
                Else
                    sContador = nContador
                    ' Otherwise the leading copy is also accepted if it equals the start of the
                    ' unpadded recomputed sum.
                    If savem = Mid(sContador, 1, Len(savem)) Then
                        mvarValido = 0
                        mvarMsgErro = ""
                    Else
                        mvarValido = 2
                        mvarTexto = ""
                    End If
                End If
            End If
        ElseIf Len(mvarTexto) = 0 Then
            savem = ""
            mvarValido = 0
            mvarMsgErro = ""
        Else
            savem = ""
            mvarValido = 4
            mvarMsgErro = "Texto de encriptação curto"
            mvarTexto = ""
        End If
        ' On success, the trailing checksum copy becomes the security code.
        If mvarValido > 0 Then
            mvarTexto = ""
            mvarCodSeguranca = "000000000"
        Else
            mvarCodSeguranca = S1
        End If
    End Sub

    Private Sub FazTexto()
        Dim num As Integer
        Dim sto As Integer
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim kk As Short
        Dim ii As Short
        Dim m As String
        Dim aux As String
        num = Len(mvarTexto)
        ' One packing character is added per three input characters, rounded up. For example, 4
        ' characters become 6.
        m = Space(num + (num + 2) \ 3)
        For j = 1 To num
            kk = Asc(Mid(mvarTexto, j, 1))
            sto = sto + 1
            ' The low six bits are kept, offset by 59, so each character lands in the range 59 to
            ' 122.
            Mid(m, sto, 1) = Chr((kk And 63) + 59)
            Select Case j Mod 3
                Case 1
                    ' The top two bits of three characters are packed into a fourth character, at
                    ' bit positions 4, 2 and 0.
                    ii = ii Or ((kk \ 64) * 16)
                Case 2
                    ii = ii Or ((kk \ 64) * 4)
                Case 0
                    ii = ii Or kk \ 64
                    sto = sto + 1
                    Mid(m, sto, 1) = Chr(ii + 59)
                    ii = 0
            End Select
        Next
        ' A leftover group of one or two characters still gets its packing character.
        If num Mod 3 Then
            sto = sto + 1
            Mid(m, sto, 1) = Chr(ii + 59)
        End If
        mvarTexto = m

        i = 1
        k = Len(mvarTexto)
        Do While i < k
            aux = Mid(mvarTexto, i, 1)
            Mid(mvarTexto, i, 1) = Mid(mvarTexto, k, 1)
            Mid(mvarTexto, k, 1) = aux
            i = i + 1
            k = k - 1
        Loop

    End Sub

    Private Sub DesFazTexto()
        Dim sh1 As Short
        Dim sh2 As Short

        On Error GoTo dienc

        Dim iIni As Integer
        Dim iFim As Integer
        Dim aux As String

        iIni = 1
        iFim = Len(mvarTexto)
        Do While iIni < iFim
            aux = Mid(mvarTexto, iIni, 1)
            Mid(mvarTexto, iIni, 1) = Mid(mvarTexto, iFim, 1)
            Mid(mvarTexto, iFim, 1) = aux
            iIni = iIni + 1
            iFim = iFim - 1
        Loop


        Dim i1 As Integer
        Dim j1 As Integer
        Dim j2 As Integer
        Dim k1 As Integer
        Dim i2 As Integer
        Dim m1 As Short
        Dim m As String

        i1 = Len(mvarTexto)
        ' Inverts the length formula. For example, 6 encoded characters give 4 plain ones.
        j1 = i1 - 1 - (i1 - 1) \ 4
        m = Space(j1)
        For k1 = 1 To j1
            i2 = i2 + 1
            m1 = Asc(Mid(mvarTexto, i2, 1)) - 59
            Select Case k1 Mod 3
                Case 1
                    ' The packing character sits at every fourth position. For a short final group
                    ' it is the last character.
                    j2 = j2 + 4
                    If j2 > i1 Then
                        j2 = i1
                    End If
                    sh2 = Asc(Mid(mvarTexto, j2, 1)) - 59
                    sh1 = (sh2 \ 16 And 3) * 64
                Case 2
                    sh1 = (sh2 \ 4 And 3) * 64
                Case 0
                    sh1 = (sh2 And 3) * 64
                    ' Skips over the packing character that follows each group of three.
                    i2 = i2 + 1
            End Select
            Mid(m, k1, 1) = Chr(m1 Or sh1)
        Next
        mvarTexto = m

        Exit Sub


dienc:
        mvarValido = 5
        mvarMsgErro = "Encriptação inválida"

    End Sub

    Private Sub Initializa()

        Dim iOrd As Short

        ' Calcula saltos 
        mvarSaltoFinal = 0
        mvarSaltoInicial = 0
        ' Seeding Rnd with negative arguments makes the sequence depend only on the key. The same
        ' key therefore reproduces the same XOR stream.
        Randomize(Rnd(-1))
        For iOrd = 1 To Len(mvarChave)
            Randomize(Rnd(-Rnd() * Asc(Mid(mvarChave, iOrd, 1))))
            mvarSaltoFinal = mvarSaltoFinal + Asc(Mid(mvarChave, iOrd, 1)) * iOrd
        Next
        ' For key "ab", the weighted sum is 97 × 1 + 98 × 2 = 293. That gives an initial step of 3
        ' and a final step of 4.
        mvarSaltoInicial = mvarSaltoFinal Mod 3 + 1
        mvarSaltoFinal = mvarSaltoFinal Mod 5 + 1

    End Sub

End Class
