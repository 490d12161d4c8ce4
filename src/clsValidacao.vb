Imports Microsoft.Win32
Imports System.Management
''' <summary>
''' Derives an activation key from the C: volume serial, stores it under HKLM\Software, and reads it
''' back to decide whether the system is registered.
''' </summary>
Public Class clsValidacao

    Private Function NumSerialComputador() As String

        Dim queryCollection As ManagementObjectSearcher

        Dim m As ObjectQuery = New ObjectQuery("SELECT * FROM Win32_LogicalDisk " & "WHERE Name = 'C:'")

        queryCollection = New ManagementObjectSearcher(m)

        Dim mo As ManagementObject
        NumSerialComputador = ""

        ' If several objects match, the last one read wins.
        For Each mo In queryCollection.Get

            NumSerialComputador = mo("VolumeSerialNumber").ToString()

        Next

        ' When no C: volume is returned, a fixed literal stands in so later steps never get an
        ' empty serial.
        If NumSerialComputador = "" Then
            NumSerialComputador = "a1f2r3h4p5"
        End If

        NumSerialComputador = NumSerialComputador.ToUpper()

    End Function

    Public ReadOnly Property SistemaRegistrado() As Boolean
        Get
            Dim sChaveAtivacao As String
            Dim sChaveRegistro As String


            ' Recomputes the expected key and compares it to the stored one, ignoring case. The
            ' sentinel text returned when nothing is stored contains spaces, which a generated key
            ' never does, so it yields False.
            sChaveAtivacao = NumSerialComputadorEncript()
            sChaveAtivacao = GeraChaveAtivacao(sChaveAtivacao)
            sChaveRegistro = ConsultaChaveRegistro()

            If sChaveRegistro.ToUpper = sChaveAtivacao.ToUpper Then
                Return True
            Else
                Return False
            End If

        End Get

    End Property

    Public Function NumSerialComputadorEncript() As String
        Dim sSerial As String
        Dim sSerialEct As String
        Dim b As Boolean
        sSerial = NumSerialComputador()
        sSerialEct = ""
        b = False
        ' Takes characters alternately from the end and the front until the serial is used up. For
        ' example, "ABCD" becomes "DACB".
        Do While sSerial <> ""

            If b = True Then

                sSerialEct = sSerialEct & sSerial.Substring(0, 1)
                If sSerial.Length > 1 Then
                    sSerial = sSerial.Substring(1)
                Else
                    sSerial = ""
                End If
            Else
                sSerialEct = sSerialEct & sSerial.Substring(sSerial.Length - 1, 1)
                If sSerial.Length > 1 Then
                    sSerial = sSerial.Substring(0, sSerial.Length - 1)
                Else
                    sSerial = ""
                End If
            End If

            b = Not b
        Loop

        Return sSerialEct

    End Function

    Public Function GeraChaveAtivacao(ByVal sChaveCliente As String) As String

        Dim lSoma, lPosicao, lLetra As Integer
        Dim sNumero As String
        Dim sKey As String

        sNumero = sChaveCliente
        sKey = ""

        lSoma = 1

        ' For "12": position 1 gives "12" plus 1*2*1, so "122", and the sum becomes 4. Position 2
        ' appends "21" plus 2*5*4, giving "1222140". Val reads letters as 0, so only digit
        ' characters change lSoma.
        For lPosicao = 1 To Len(sNumero)
            sKey = sKey & Mid(sNumero, lPosicao, 1) & Mid(sNumero, Len(sNumero) - lPosicao + 1, 1)
            sKey = sKey & lPosicao * Len(sKey) * lSoma

            ' alterar a soma também 
            lSoma = lSoma + Val(Mid(sNumero, lPosicao, 1)) + _
                    Val(Mid(sNumero, Len(sNumero) - lPosicao + 1, 1))
        Next

        sNumero = sKey
        sNumero = Mid(sNumero, 1, 30)

        ' Drops a trailing character so the text splits into two-character pairs.
        If Len(sNumero) Mod 2 > 0 Then
            sNumero = Mid(sNumero, 1, Len(sNumero) - 1)
        End If

        sKey = ""

        For lPosicao = 1 To Len(sNumero) Step 2

            ' Pairs from 65 to 90 become uppercase ASCII letters; anything else keeps its last
            ' digit. "122214" becomes "224".
            lLetra = Val(Mid(sNumero, lPosicao, 2))

            If lLetra >= 65 And lLetra <= 90 Then
                sKey = sKey & Chr(lLetra)
            Else
                sKey = sKey & (lLetra Mod 10)
            End If
        Next

        ' Replaces zeros with K and letter O with Y.
        sKey = Replace(sKey, "0", "K")
        sKey = Replace(sKey, "O", "Y")

        GeraChaveAtivacao = sKey

    End Function

    Private Function GeraChaveRegistro(ByVal sChaveAtivacao As String) As Boolean
        Try
            Dim registro As Microsoft.Win32.RegistryKey
            ' Needs write access to HKLM. On any failure a message box appears and the function
            ' returns the default False.
            registro = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software", True)

            Dim Chave As RegistryKey = registro.CreateSubKey("ShortMessagingServiceJT")
            Chave.SetValue("SChave", sChaveAtivacao)

            GeraChaveRegistro = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Erro ao gerar chave")
        End Try

    End Function


    Public Function ConsultaChaveRegistro() As String
        Try
            Dim Ramificacao1 As Microsoft.Win32.RegistryKey
            Ramificacao1 = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software", False)
            Dim Ramificacao2 As Microsoft.Win32.RegistryKey
            Ramificacao2 = Ramificacao1.OpenSubKey("ShortMessagingServiceJT", False)
            ' Any failure, such as a missing key or value, returns the sentinel text instead of
            ' throwing.
            ConsultaChaveRegistro = Ramificacao2.GetValue("SChave").ToString
        Catch ex As Exception
            ConsultaChaveRegistro = "Chave não registrada"
        End Try

    End Function

    Public Function ValidaSerial(ByVal sSerial As String) As Boolean
        Dim sSerialGerado As String
        sSerialGerado = NumSerialComputadorEncript()
        sSerialGerado = GeraChaveAtivacao(sSerialGerado)
        ' Here the comparison is case-sensitive. The key is written to the registry only when it
        ' matches exactly.
        If sSerialGerado <> sSerial Then
            ValidaSerial = False
        Else
            ValidaSerial = GeraChaveRegistro(sSerial)
        End If
    End Function

End Class
