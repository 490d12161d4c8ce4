Imports System.IO
Imports Microsoft.Win32
Imports SMSSender

' Unregistered: no valid activation key is entered or written.
Public Class FormRegistroTests
    Implements IDisposable

    Private ReadOnly Modem As New FormModem
    Private ReadOnly Mensagens As New List(Of String)

    Public Sub New()
        Modem.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Modem.Close()
    End Sub

    <Fact>
    Public Sub RegistroMostraAChaveDoClienteERecusaChaveErrada()
        ' The WMI stand-in's volume serial, taken last, first, last but one, second, ...
        Dim s As String = File.ReadAllText("/etc/machine-id").Substring(0, 8).ToUpper()
        Dim chaveDoCliente As String = s(7) & s(0) & s(6) & s(1) & s(5) & s(2) & s(4) & s(3)
        Dim cliente As String = Nothing

        QuandoAbrir("FormRegistro",
            Sub(registro As FormRegistro)
                cliente = registro.txtCliente.Text
                For Each chave As String In {"CHAVE-ERRADA", ""}
                    registro.txtAtivacao.Text = chave
                    FechaMensagem(Mensagens)
                    registro.cmdRegistrar.PerformClick()
                Next
                registro.btnCancelar.PerformClick()
            End Sub)
        Chama(Modem.linkRegistro, "OnClick", EventArgs.Empty)

        Assert.Equal(chaveDoCliente, cliente)
        Assert.Equal({"A chave de ativação não é válida!", "A chave de ativação não é válida!"}, Mensagens)
        Assert.Null(Registry.LocalMachine.OpenSubKey("Software\ShortMessagingServiceJT"))
        Assert.True(Modem.Visible)
        Assert.EndsWith("Clique aqui para registrar!", Modem.linkRegistro.Text)
    End Sub

    <Fact>
    Public Sub LinkDoSiteMostraOErroSemFecharORegistro()
        Dim registro As New FormRegistro
        registro.Show()
        FechaMensagem(Mensagens)
        Chama(registro.lblLinkJoin, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(registro.lblLinkJoin.Links(0)))
        Assert.NotEmpty(Mensagens.Single)
        Assert.True(registro.Visible)
        registro.Close()
    End Sub

End Class
