''' <summary>
''' Gates FormModem behind an activation key. On load, a machine-derived value is shown in
''' txtCliente. If a stored key matches the key generated from that value, FormModem opens at once;
''' otherwise a typed key must pass ValidaSerial first.
''' </summary>
Public Class FormRegistro

    Private cValidacao As New clsValidacao

    Private Sub cmdRegistrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRegistrar.Click

        If Not cValidacao.ValidaSerial(txtAtivacao.Text) Then

            MsgBox("A chave de ativação não é válida!", MsgBoxStyle.Exclamation)
            Exit Sub

        Else

            My.Forms.FormModem.Show()
            Me.Close()

        End If

    End Sub

    Private Sub FormRegistro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' This text, not a fresh call, is what GeraChaveAtivacao receives below.
        txtCliente.Text = cValidacao.NumSerialComputadorEncript()

        Dim vChaveCripto As String

        vChaveCripto = cValidacao.ConsultaChaveRegistro()

        ' Any mismatch leaves this form open for the user to enter a key.
        If vChaveCripto = cValidacao.GeraChaveAtivacao(txtCliente.Text) Then
            ' Se já está registrado, abre a tela do modem
            My.Forms.FormModem.Show()
            Me.Close()
        End If

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub lblLinkJoin_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblLinkJoin.LinkClicked
        ' Errors opening the link are reported in a message box instead of propagating.
        Try
            Process.Start("http://www.fornecedor-sms.example")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
