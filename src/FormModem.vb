' Lists the serial ports that have a modem model in the registry, loads phone numbers from a text
' file, and sends each one an SMS by writing AT commands to the chosen port. Startup scans the
' ports (CarregaPortas) and reads the licence state (VerificaLicensa). The licence flag caps the
' file load at 10 numbers and picks the message suffix. Button1_Click then takes numbers from the
' top of lstNumeros and calls EnviaSms for each. EnviaSms opens and closes the port on every
' message, updates the shared counters iCont and iSegundosTotais, and sets bCancelar on an
' exception so the loop stops.
Imports System.IO.Ports
Imports System.Threading

Public Class FormModem
    ''' <summary>
    ''' Count of messages sent in the current Button1_Click run; it divides iSegundosTotais for the
    ''' average and drives the 10-second pause every 9 sends.
    ''' </summary>
    Dim iCont As Integer
    Dim iSegundosTotais As Integer
    ''' <summary>
    ''' Set by EnviaSms when a send throws; Button1_Click clears it at the start of a run and stops
    ''' the loop when it is True.
    ''' </summary>
    Dim bCancelar As Boolean

    Dim bSistemaRegistrado As Boolean

    ''' <summary>
    ''' Keeps only the characters that IsNumeric accepts on their own, such as digits, so "(11)
    ''' 98765-4321" becomes "11987654321". Empty input returns "".
    ''' </summary>
    Public Function RetiraCharNumero(ByVal sNumero As String) As String
        Dim sRes As String = ""
        Dim I As Integer

        For I = 1 To Len(sNumero)
            If IsNumeric(Mid(sNumero, I, 1)) Then
                sRes &= Mid(sNumero, I, 1)
            End If
        Next

        Return sRes
    End Function

    ''' <summary>
    ''' Works one character at a time: accented vowels and cedillas become their plain letters,
    ''' "&amp;" becomes "E", and "\" and "/" become "-", so "Ação/Já" gives "Acao-Ja". Every other
    ''' character passes through unchanged.
    ''' </summary>
    Public Function RetiraAcentos(ByVal Texto As String) As String
        Dim TextoSemAcentos As String = ""
        Dim I As Integer
        Dim str_Letra As String

        If Len(Texto) = 0 Then
            Return ""
        End If

        For I = 1 To Len(Texto)
            str_Letra = Mid(Texto, I, 1)
            Select Case str_Letra
                ' "&" is caught here and becomes uppercase "E", so the "&" case in the lowercase
                ' block never sees it.
                Case "Á", "À", "Ã", "Â"
                    str_Letra = "A"
                Case "É", "È", "Ê", "&"
                    str_Letra = "E"
                Case "Í", "Ì", "Î"
                    str_Letra = "I"
                Case "Ó", "Ò", "Ô", "Õ"
                    str_Letra = "O"
                Case "Ú", "Ù", "Û"
                    str_Letra = "U"
                Case "Ç"
                    str_Letra = "C"
            End Select

            Select Case str_Letra
                Case "á", "à", "ã", "â"
                    str_Letra = "a"
                Case "é", "è", "ê", "&"
                    str_Letra = "e"
                Case "í", "ì", "î"
                    str_Letra = "i"
                Case "ó", "ò", "ô", "õ"
                    str_Letra = "o"
                Case "ú", "ù", "û"
                    str_Letra = "u"
                Case "ç"
                    str_Letra = "c"
            End Select

            str_Letra = str_Letra.Replace("\", "-")
            str_Letra = str_Letra.Replace("/", "-")

            TextoSemAcentos = TextoSemAcentos + str_Letra

        Next

        RetiraAcentos = TextoSemAcentos
    End Function

    ''' <summary>
    ''' Returns the "Model" value of the first subkey under the class key whose "AttachedTo" equals
    ''' the port name, or "" when nothing matches. ControlSet002 is tried first, falling back to
    ''' ControlSet001, and then ControlSet001 is searched again.
    ''' </summary>
    Private Function BuscaNomeModem(ByVal sPorta As String) As String
        Dim Reg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Dim sc, Ctrl, Clas, Sub_key As Microsoft.Win32.RegistryKey
        Dim key As Microsoft.Win32.RegistryKey = Reg.OpenSubKey("SYSTEM")

        sc = key.OpenSubKey("ControlSet002")
        If sc Is Nothing Then
            sc = key.OpenSubKey("ControlSet001")
        End If

        Ctrl = sc.OpenSubKey("Control")
        Clas = Ctrl.OpenSubKey("Class")
        Sub_key = Clas.OpenSubKey("{4D36E96D-E325-11CE-BFC1-08002BE10318}")
        Dim arr As String() = Sub_key.GetSubKeyNames
        Dim str As String
        Dim es As Microsoft.Win32.RegistryKey
        For Each str In arr
            ' Only subkey names containing "0" (such as "0000") are opened, which skips the other
            ' entries under the class key.
            If str.IndexOf("0") >= 0 Then
                es = Sub_key.OpenSubKey(str)
                If es.GetValue("AttachedTo") = sPorta Then
                    Return CType(es.GetValue("Model"), String)
                End If
            End If
        Next

        key = Reg.OpenSubKey("SYSTEM")
        sc = key.OpenSubKey("ControlSet001")
        Ctrl = sc.OpenSubKey("Control")
        Clas = Ctrl.OpenSubKey("Class")
        Sub_key = Clas.OpenSubKey("{4D36E96D-E325-11CE-BFC1-08002BE10318}")
        Dim arr1 As String() = Sub_key.GetSubKeyNames
        Dim str1 As String
        Dim es1 As Microsoft.Win32.RegistryKey
        For Each str1 In arr1
            If str1.IndexOf("0") >= 0 Then
                es1 = Sub_key.OpenSubKey(str1)
                If es1.GetValue("AttachedTo") = sPorta Then
                    Return CType(es1.GetValue("Model"), String)
                End If
            End If
        Next
        Return ""
    End Function

    Private Sub CarregaPortas()
        Dim sPortas() As String = SerialPort.GetPortNames
        Dim sPorta As String
        Dim I As Int16

        cmbPorta.Items.Clear()

        For Each sPorta In sPortas
            ' Each item reads "PORT - Model", and EnviaSms later cuts the port name back out at
            ' the first "-".
            sPorta = sPorta & " - " & BuscaNomeModem(sPorta)
            cmbPorta.Items.Add(sPorta)
        Next

        'Se o nome do modem não for carregado, não é uma porta serial de modem
        For I = cmbPorta.Items.Count - 1 To 0 Step -1
            ' A port with no model gives "COM3 - " (7 characters) or "COM10 - " (8), so the cut at
            ' 8 drops those. It also drops a one-letter model on a four-character port, because
            ' "COM3 - X" is exactly 8.
            If cmbPorta.Items(I).ToString.Length <= 8 Then
                cmbPorta.Items.Remove(cmbPorta.Items(I))
            End If
        Next
        cmbPorta.Sorted = True
        ' With no modem, a placeholder is shown and Button1 is disabled, so Button1_Click never
        ' treats the placeholder as a port.
        If cmbPorta.Items.Count = 0 Then
            cmbPorta.Items.Add("< Nenhum modem encontrado >")
            cmbPorta.SelectedIndex = 0
            cmbPorta.Enabled = False
            Button1.Enabled = False
        Else
            Button1.Enabled = True
            cmbPorta.Enabled = True
            If cmbPorta.Items.Count = 1 Then cmbPorta.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Reads the registered flag from clsValidacao. CarregaArquivo and Button1_Click both depend on
    ''' it, so it is read again after the registration dialog.
    ''' </summary>
    Private Sub VerificaLicensa()
        Dim ValidaChave As New clsValidacao
        Me.bSistemaRegistrado = ValidaChave.SistemaRegistrado

        If Me.bSistemaRegistrado Then
            Me.Text = "SMS Sender - Envio de SMS via Moden 3G - Sistema Registrado"
            ' Only the demo text contains "registrar". linkRegistro_Click checks for that word to
            ' decide whether to open the registration dialog.
            linkRegistro.Text = "Sistema registrado: " & ValidaChave.ConsultaChaveRegistro()
            linkRegistro.LinkBehavior = LinkBehavior.NeverUnderline
        Else
            Me.Text = "SMS Sender - Envio de SMS via Moden 3G - Demonstração (Limite de 10 SMS)"
            linkRegistro.Text = "Versão Demonstração limitada a 10 envios. Clique aqui para registrar!"
        End If

        ToolTip1.SetToolTip(linkRegistro, linkRegistro.Text)
    End Sub

    ''' <summary>
    ''' Replaces lstNumeros with the numbers from the file at txtCaminho.Text. An unreadable path
    ''' throws from the FileStream constructor back to cmdSelArquivo_Click.
    ''' </summary>
    Private Sub CarregaArquivo()
        Dim objFileStream As System.IO.FileStream
        Dim objStreamReader As System.IO.StreamReader

        objFileStream = New System.IO.FileStream(txtCaminho.Text, IO.FileMode.Open, IO.FileAccess.Read)

        '### Create a new instance of a StreamReader
        objStreamReader = New System.IO.StreamReader(objFileStream)
        Dim sLinha As String
        Me.Cursor = Cursors.WaitCursor
        lstNumeros.Items.Clear()
        toolMensagem.Text = "Carregando lista..."
        StatusStrip1.Refresh()
        objStreamReader.BaseStream.Seek(0, IO.SeekOrigin.Begin)

        Do While objStreamReader.Peek() > -1
            sLinha = objStreamReader.ReadLine
            ' Blank or all-letter lines become "" and are skipped.
            sLinha = RetiraCharNumero(sLinha)
            If sLinha = "" Then Continue Do
            ' The check runs before adding, so the demo keeps at most 10 numbers. The message
            ' appears only if an 11th number exists.
            If lstNumeros.Items.Count = 10 And Not bSistemaRegistrado = True Then
                MsgBox("Na versão de demonstração são permitidos apenas 10 envios! Registre para utilizar o sistema de forma ilimitada!", MsgBoxStyle.Information)
                Exit Do
            End If
            lstNumeros.Items.Add(sLinha)
        Loop

        ' Closing the reader also closes the underlying FileStream.
        objStreamReader.Close()
        Me.Cursor = Cursors.Arrow
        lblTitulo.Text = "Telefones a enviar: " & lstNumeros.Items.Count
        toolMensagem.Text = "Carregados " & lstNumeros.Items.Count & " números!"
    End Sub

    ''' <summary>
    ''' Clears both buffers, sends the command ended by a carriage return, and waits a fixed 300 ms.
    ''' The modem's reply is never read, so that delay is the only pacing between commands.
    ''' </summary>
    Private Sub ExecutaComando(ByRef PortaSerial As SerialPort, ByVal sComando As String)
        PortaSerial.DiscardOutBuffer()
        PortaSerial.DiscardInBuffer()
        PortaSerial.Write(sComando & vbCr)
        Thread.Sleep(300)
    End Sub

    Private Sub EnviaSms(ByVal sNumero As String, ByVal sMensagem As String)
        Dim sPorta As String
        Dim PortaSerial As SerialPort
        Dim PrazoPorta As DateTime
        Dim Inicio As DateTime

        ' Takes the text before the first "-", so "COM3 - Modem" gives "COM3".
        sPorta = cmbPorta.Text.Substring(0, cmbPorta.Text.IndexOf("-")).Trim
        PortaSerial = New SerialPort(sPorta)
        ' Character 26 (Ctrl-Z) ends the message body after AT+CMGS.
        sMensagem = sMensagem & Char.ConvertFromUtf32(26) & "\r"

        Try
            toolMensagem.Text = "Preparando para enviar..."
            Me.Refresh()
            Inicio = DateTime.Now
            PortaSerial.PortName = sPorta
            PortaSerial.Open()
            PrazoPorta = DateTime.Now.AddSeconds(2)
            ' Open throws on failure, which the Catch handles. This loop only covers a port that
            ' reports not open for up to 2 seconds. Returning here leaves bCancelar False, so the
            ' caller still removes the number.
            While Not PortaSerial.IsOpen
                toolMensagem.Text = "Aguardando abertura da porta..."
                Application.DoEvents()
                If (PrazoPorta < DateTime.Now) Then
                    toolMensagem.Text = "ERRO ao abrir porta"
                    Return
                End If
            End While

            toolMensagem.Text = "Enviando SMS para " & sNumero & "..."
            Application.DoEvents()
            Thread.Sleep(1000)

            ' The order matters: AT checks the modem, AT+CMGF=1 selects text mode, AT+CMGS gives
            ' the destination, and then the body is written.
            ExecutaComando(PortaSerial, "AT")
            ExecutaComando(PortaSerial, "AT+CMGF=1")
            ExecutaComando(PortaSerial, "AT+CMGS=""" & sNumero & """")
            ExecutaComando(PortaSerial, sMensagem)
            Thread.Sleep(2000)
            Application.DoEvents()
            ' The port is closed after every message, and the next EnviaSms call opens it again.
            PortaSerial.Close()

            Thread.Sleep(400)
            Application.DoEvents()
            PrazoPorta = DateTime.Now.AddSeconds(2)
            While PortaSerial.IsOpen
                toolMensagem.Text = "Aguardando fechamento da porta..."
                Application.DoEvents()
                If (PrazoPorta < DateTime.Now) Then
                    toolMensagem.Text = "ERRO ao fechar porta"
                    Return
                End If
            End While

            'Aguarda 1 segundo para normalizar
            Thread.Sleep(1000)
            iCont = iCont + 1
            ' Each send includes at least 5.6 s of fixed sleeps: 1000 + 4×300 + 2000 + 400 + 1000 ms.
            iSegundosTotais = iSegundosTotais + DateDiff(DateInterval.Second, Inicio, DateTime.Now)

            lblTempo.Text = "Tempo médio de cada envio: " & Format(iSegundosTotais / iCont, "0.0") & " segundos"
            lblSMSs.Text = "SMSs envidados: " & CStr(iCont)
            toolMensagem.Text = "Enviado!"

        Catch ex As Exception
            ' bCancelar stops the caller before the current number is removed, so it stays at the
            ' top of lstNumeros for the next run.
            PortaSerial.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Erro na comunicação serial")
            toolMensagem.Text = "ERRO: " & ex.Message
            Me.bCancelar = True
        End Try
    End Sub

    ''' <summary>
    ''' Each pass sends to item 0 and removes it only after EnviaSms returns without setting
    ''' bCancelar. The Sleep calls run on the UI thread, and DoEvents inside them keeps the form
    ''' painting.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Inicio As DateTime
        Dim sMensagem As String

        Inicio = DateTime.Now
        bCancelar = False
        iCont = 0
        iSegundosTotais = 0

        If txtMensagem.Text.Trim = "" Then
            MsgBox("Informe a mensagem a ser enviada!", MsgBoxStyle.Exclamation)
            Return
        End If

        If cmbPorta.Text = "" Then
            MsgBox("Selecione a porta de comunicação serial!", MsgBoxStyle.Exclamation)
            Return
        End If
        Button1.Enabled = False
        cmbPorta.Enabled = False

        While lstNumeros.Items.Count > 0
            If bSistemaRegistrado Then
                'Insere o contador de SMS enviados se registrado...
                sMensagem = RetiraAcentos(txtMensagem.Text) & " (" & CStr(iCont) & ")"
            Else
                ' The demo suffix is appended with no space before it.
                sMensagem = RetiraAcentos(txtMensagem.Text) & "(Registre)"
            End If

            ' A non-numeric entry clears the rest of the list and ends the run.
            If Not IsNumeric(lstNumeros.Items(0).ToString) Then
                lstNumeros.Items.Clear()
                Exit While
            End If

            toolMensagem.Text = "Enviando para " & lstNumeros.Items(0).ToString & "..."
            EnviaSms(lstNumeros.Items(0).ToString, sMensagem)
            If bCancelar Then
                Exit While
            End If
            lstNumeros.Items.Remove(lstNumeros.Items(0))
            lblTitulo.Text = "Telefones a enviar: " & lstNumeros.Items.Count
            ' Runs after 9, 18, 27… counted sends. If iCont is still 0 because the first send
            ' returned early, 0 Mod 9 is 0, so the pause runs then too.
            If iCont Mod 9 = 0 Then
                toolMensagem.Text = "Aguardando 10s antes de continuar envio... (Evitar bloqueio)"
                Application.DoEvents()
                Thread.Sleep(10000)
            End If
        End While
        Button1.Enabled = True
        cmbPorta.Enabled = True

        ' When a run ends on an error, the error text stays in the status bar instead of the total
        ' time.
        If Not Me.bCancelar Then toolMensagem.Text = "Finalizado! Tempo total: " & Format((DateTime.Now - Inicio).TotalMinutes, "0.0") & " minutos"
    End Sub

    Private Sub FormModem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        CarregaPortas()
        toolMensagem.Text = ""
        ' The licence is read here, before any file can be loaded, because CarregaArquivo applies
        ' the 10-number cap from bSistemaRegistrado.
        Me.VerificaLicensa()
    End Sub

    Private Sub cmdSelArquivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelArquivo.Click
        Dim OpenDialog As OpenFileDialog
        Dim sFiltro As String

        OpenDialog = New OpenFileDialog()
        sFiltro = "Arquivos Texto (*.txt)|*.txt|Todos os arquivos (*.*)|*.*"
        OpenDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        OpenDialog.Filter = sFiltro

        If OpenDialog.ShowDialog(Me) = DialogResult.OK Then
            txtCaminho.Text = OpenDialog.FileName
            ' CarregaArquivo is not wrapped in Try here, so a failure opening the file propagates
            ' out of this handler.
            Me.CarregaArquivo()
        End If
    End Sub

    Private Sub txtMensagem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMensagem.TextChanged
        ' Shows the current length against the box's MaxLength, for example "42/160".
        lblChar.Text = txtMensagem.Text.Length & "/" & txtMensagem.MaxLength
    End Sub

    Private Sub lblLinkJoin_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblLinkJoin.LinkClicked
        Try
            ' Process.Start hands the link to the system's default handler, and any failure is
            ' shown in a message box.
            System.Diagnostics.Process.Start("http://www.softexemplo.example")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub linkRegistro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles linkRegistro.Click
        ' A registered licence shows text without "registrar", so clicking it only repeats that
        ' text. After the dialog closes, VerificaLicensa refreshes the title, link and flag.
        If linkRegistro.Text.IndexOf("registrar") > 0 Then
            FormRegistro.ShowDialog()
            Me.VerificaLicensa()
        Else
            MsgBox(linkRegistro.Text, MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub cmdAtualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAtualizar.Click
        Me.Cursor = Cursors.WaitCursor
        ' The button stays disabled during the rescan, because each port triggers a registry
        ' search.
        cmdAtualizar.Enabled = False
        CarregaPortas()
        cmdAtualizar.Enabled = True
        Me.Cursor = Cursors.Arrow
    End Sub
End Class
