Imports System.Windows
Imports Microsoft.VisualBasic
Imports System.Management
Imports Microsoft.Win32

Public Class FormGeraChave

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub FormGeraChave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub txtCliente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCliente.TextChanged

        ' A key is generated only once the client code exceeds six characters. Shorter input
        ' clears the activation field, so a partial code never shows a key. Each keystroke builds
        ' a fresh clsValidacao and recomputes the key from the whole text.
        If txtCliente.Text.Length > 6 Then
            Dim clsVal As New clsValidacao
            txtAtivacao.Text = clsVal.GeraChaveAtivacao(txtCliente.Text)
        Else
            txtAtivacao.Text = ""
        End If

    End Sub

End Class
