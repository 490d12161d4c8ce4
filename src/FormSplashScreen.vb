Public Class FormSplashScreen

    Private Sub FormSplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Timer1.Start()
    End Sub

    ' Depois de um instante abre a tela do modem e fecha a abertura.
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        My.Forms.FormModem.Show()
        Me.Close()
    End Sub

End Class
