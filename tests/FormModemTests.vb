Imports System.IO
Imports Microsoft.Win32
Imports SMSSender

' Runs under the 3G modem stand-in (stubs/modem/start) with a registry of the test run's own,
' unregistered: no valid activation key is entered or written.
Public Class FormModemTests
    Implements IDisposable

    ''' <summary>
    ''' Expected combo entry for the test modem, in the form the list uses: port path, " - ", then
    ''' the model.
    ''' </summary>
    Private Const ModemDoStandIn As String = "/dev/ttyUSB0 - Modem 3G stand-in"
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own FormModem and an empty
    ''' Mensagens list; the constructor shows the form and Dispose closes it.
    ''' </summary>
    Private ReadOnly Modem As New FormModem
    ''' <summary>
    ''' Texts of the message boxes that FechaMensagem closed, in the order they appeared; asserts
    ''' using Single rely on exactly one box per armed call.
    ''' </summary>
    Private ReadOnly Mensagens As New List(Of String)

    Public Sub New()
        ' Show runs the form's Load, which fills cmbPorta and sets the title and registration link
        ' that the tests read without further setup.
        Modem.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Modem.Close()
    End Sub

    <Fact>
    Public Sub RetiraCharNumeroERetiraAcentosLimpamNumeroETexto()
        ' Every non-digit is stripped, and a string with no digits gives an empty string rather
        ' than an error.
        Assert.Equal("1198765432", Modem.RetiraCharNumero("(11) 9876-5432"))
        Assert.Equal("", Modem.RetiraCharNumero("sem numero"))
        ' Accents are dropped, "/" and "\" become "-", and "&" becomes "E", so "Já & É" gives "Ja
        ' E E".
        Assert.Equal("Acao-Ja E E c-x", Modem.RetiraAcentos("Ação/Já & É ç\x"))
        Assert.Equal("", Modem.RetiraAcentos(""))
    End Sub

    <Fact>
    Public Sub AberturaAbreATelaDoModemEFecha()
        Dim abertura As New FormSplashScreen
        abertura.Show()
        ' The splash closes itself from its timer; Aguarda pumps messages so the Tick can fire,
        ' and fails after 40 seconds.
        Aguarda(Function() abertura.IsDisposed)
        ' The splash opens a second FormModem, separate from this test's own; it is closed here so
        ' it does not linger into later tests.
        Dim aberta As FormModem = Application.OpenForms.OfType(Of FormModem).First(Function(f) f IsNot Modem)
        Assert.Contains(ModemDoStandIn, aberta.cmbPorta.Items.Cast(Of String))
        aberta.Close()
    End Sub

    <Fact>
    Public Sub SemRegistroMostraDemonstracao()
        ' With no activation key in the registry, the title carries the demo suffix.
        Assert.EndsWith("Demonstração (Limite de 10 SMS)", Modem.Text)
        Assert.EndsWith("Clique aqui para registrar!", Modem.linkRegistro.Text)
    End Sub

    <Fact>
    Public Sub ListaOModemEAtualizaSemModemRegistrado()
        Assert.Contains(ModemDoStandIn, Modem.cmbPorta.Items.Cast(Of String))
        Modem.cmdAtualizar.PerformClick()
        Assert.Contains(ModemDoStandIn, Modem.cmbPorta.Items.Cast(Of String))

        ' Opened writable; subkey 0000 holds the modem's AttachedTo port and Model, which together
        ' make the entry's text.
        Dim classe As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\ControlSet001\Control\Class\{4D36E96D-E325-11CE-BFC1-08002BE10318}", True)
        Dim driver As RegistryKey = classe.OpenSubKey("0000")
        Dim porta As Object = driver.GetValue("AttachedTo"), modelo As Object = driver.GetValue("Model")
        ' With the driver key removed, ports have no model, so each entry ends in " - ".
        classe.DeleteSubKeyTree("0000")
        Try
            ' This machine's console port stays listed without a model (README).
            Modem.cmdAtualizar.PerformClick()
            Assert.All(Modem.cmbPorta.Items.Cast(Of String), Sub(item) Assert.EndsWith(" - ", item))
        Finally
            ' Restores the key with the saved values even when the assertion fails, since later
            ' tests expect the modem listed.
            driver = classe.CreateSubKey("0000")
            driver.SetValue("AttachedTo", porta)
            driver.SetValue("Model", modelo)
        End Try
    End Sub

    <Fact>
    Public Sub CarregaSoOsDigitosEDezNumerosNaDemonstracao()
        ' CarregaArquivo reads the numbers from the path in txtCaminho.
        Modem.txtCaminho.Text = Path.GetTempFileName()
        File.WriteAllLines(Modem.txtCaminho.Text, {"(11) 9876-5432", "", "sem numero", "[21] 99999 0000"})
        Chama(Modem, "CarregaArquivo")
        ' Blank lines and lines without digits are skipped, and "[21] 99999 0000" keeps only its
        ' digits.
        Assert.Equal({"1198765432", "21999990000"}, Modem.lstNumeros.Items.Cast(Of String))

        ' Eleven lines, 11900000001 to 11900000009, then 11900000000 and 11900000001 again for i =
        ' 11; the demo keeps 10 and shows one warning.
        File.WriteAllLines(Modem.txtCaminho.Text, Enumerable.Range(1, 11).Select(Function(i) "1190000000" & (i Mod 10)))
        ' Armed before the call, because the MsgBox blocks CarregaArquivo until the timer closes
        ' it.
        FechaMensagem(Mensagens)
        Chama(Modem, "CarregaArquivo")
        Assert.Equal(10, Modem.lstNumeros.Items.Count)
        Assert.StartsWith("Na versão de demonstração são permitidos apenas 10 envios!", Mensagens.Single)
    End Sub

    <Fact>
    Public Sub ContaOsCaracteresDaMensagem()
        Modem.txtMensagem.Text = "Olá!"
        Assert.Equal("4/150", Modem.lblChar.Text)
    End Sub

    <Fact>
    Public Sub EnviaAMensagemACadaNumeroPeloModem()
        Dim caixaDeSaida As String = Environment.GetEnvironmentVariable("MODEM_OUTBOX")
        ' Counts the lines already in the outbox, so the later check reads only this test's sends.
        Dim enviadas As Integer = If(File.Exists(caixaDeSaida), File.ReadAllLines(caixaDeSaida).Length, 0)
        ' Never this machine's console: nothing is sent unless the stand-in's entry is selected.
        Modem.cmbPorta.SelectedItem = ModemDoStandIn
        Assert.Equal(ModemDoStandIn, Modem.cmbPorta.Text)

        ' Whitespace-only text is refused with a message box before anything is sent.
        Modem.txtMensagem.Text = "  "
        Modem.lstNumeros.Items.Add("11987654321")
        FechaMensagem(Mensagens)
        Modem.Button1.PerformClick()
        Assert.Equal("Informe a mensagem a ser enviada!", Mensagens.Single)

        Modem.lstNumeros.Items.Add("21999990000")
        Modem.txtMensagem.Text = "Promoção válida até 10/12"
        Modem.Button1.PerformClick()
        ' Each send adds number, tab and text: accents stripped, "/" turned into "-", and "
        ' (Registre)" appended while unregistered.
        Assert.Equal({"11987654321" & vbTab & "Promocao valida ate 10-12(Registre)",
                      "21999990000" & vbTab & "Promocao valida ate 10-12(Registre)"},
                     File.ReadAllLines(caixaDeSaida).Skip(enviadas))
        ' Sent numbers leave the list, the counter reads 2 and the status reports completion.
        Assert.Empty(Modem.lstNumeros.Items)
        Assert.EndsWith(": 2", Modem.lblSMSs.Text)
        Assert.StartsWith("Finalizado! ", Modem.toolMensagem.Text)
    End Sub

    <Fact>
    Public Sub ModemDesconectadoNoEnvioLiberaAPortaEMantemONumero()
        ' A modem of the test's own, unplugged (its socat stopped) once the send has opened it.
        Dim porta As String = Path.GetTempFileName() & ".tty"
        ' socat makes a pseudo-terminal linked at porta, with cat echoing its input; killing it
        ' makes the port vanish mid-send.
        Dim outroModem As Process = Process.Start("socat", "PTY,link=" & porta & ",rawer EXEC:cat")
        Aguarda(Function() File.Exists(porta))
        ' Items.Add returns the new index, so the entry is added and selected in one step.
        Modem.cmbPorta.SelectedIndex = Modem.cmbPorta.Items.Add(porta & " - Modem desconectado")
        Modem.txtMensagem.Text = "Teste"
        Modem.lstNumeros.Items.Add("11987654321")
        ' PerformClick blocks this thread in the send, so a background task waits for the sending
        ' status and then kills socat.
        Task.Run(Sub()
                     Do Until Modem.toolMensagem.Text.StartsWith("Enviando SMS para ")
                         Threading.Thread.Sleep(20)
                     Loop
                     outroModem.Kill()
                 End Sub)
        FechaMensagem(Mensagens)
        Modem.Button1.PerformClick()

        Assert.StartsWith("ERRO: ", Modem.toolMensagem.Text)
        Assert.Equal({"11987654321"}, Modem.lstNumeros.Items.Cast(Of String))
        ' Lists this process's open descriptors; a "(deleted)" pts entry would mean the serial
        ' port was left open.
        Dim abertos As String = Process.Start(New ProcessStartInfo("ls", "-l /proc/" & Process.GetCurrentProcess.Id & "/fd") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
        Assert.DoesNotMatch("/dev/pts/\d+ \(deleted\)", abertos)
    End Sub

    <Fact>
    Public Sub RegistroMostraAChaveDoClienteERecusaChaveErrada()
        ' The WMI stand-in's volume serial, taken last, first, last but one, second, ...
        Dim s As String = File.ReadAllText("/etc/machine-id").Substring(0, 8).ToUpper()
        Dim cliente As String = Nothing

        ' Armed before the click, because FormRegistro opens modally and blocks until btnCancelar
        ' closes it.
        QuandoAbrir("FormRegistro",
            Sub(registro As FormRegistro)
                cliente = registro.txtCliente.Text
                ' A wrong key and an empty key each bring the same refusal box.
                For Each chave As String In {"CHAVE-ERRADA", ""}
                    registro.txtAtivacao.Text = chave
                    FechaMensagem(Mensagens)
                    registro.cmdRegistrar.PerformClick()
                Next
                registro.btnCancelar.PerformClick()
            End Sub)
        Chama(Modem.linkRegistro, "OnClick", EventArgs.Empty)

        ' The client code interleaves the serial from both ends: "ABCD1234" gives "4A3B2C1D".
        Assert.Equal(s(7) & s(0) & s(6) & s(1) & s(5) & s(2) & s(4) & s(3), cliente)
        Assert.Equal({"A chave de ativação não é válida!", "A chave de ativação não é válida!"}, Mensagens)
        ' Refused keys write no registration key, and cancelling leaves the modem form shown and
        ' unregistered.
        Assert.Null(Registry.LocalMachine.OpenSubKey("Software\ShortMessagingServiceJT"))
        Assert.True(Modem.Visible)
        Assert.EndsWith("Clique aqui para registrar!", Modem.linkRegistro.Text)
    End Sub

    <Fact>
    Public Sub LinksDoSiteMostramOErroSemFecharAsTelas()
        Dim registro As New FormRegistro
        registro.Show()
        For Each link As LinkLabel In {Modem.lblLinkJoin, registro.lblLinkJoin}
            FechaMensagem(Mensagens)
            ' OnLinkClicked is not public, so Chama invokes it by reflection with the link's first
            ' entry; each click should bring one box, and neither form closes.
            Chama(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
        Next
        Assert.Equal(2, Mensagens.Count)
        Assert.True(Modem.Visible AndAlso registro.Visible)
        registro.Close()
    End Sub

End Class
