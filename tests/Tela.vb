Imports System.Reflection

' Forms are driven on the test's own thread: a modal window (a dialog, a MsgBox) runs its own
' message loop, where the timers of QuandoAbrir answer it.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Tela

    ' Runs the message loop until the condition holds, for 40 seconds at most.
    Sub Aguarda(ByVal condicao As Func(Of Boolean))
        Dim limite As DateTime = DateTime.Now.AddSeconds(40)
        Do Until condicao() OrElse DateTime.Now > limite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(condicao())
    End Sub

    ' Once a window of the type named opens, hands it to acao.
    Sub QuandoAbrir(ByVal sTipo As String, ByVal acao As Action(Of Form))
        Dim relogio As New Timer With {.Interval = 100}
        AddHandler relogio.Tick,
            Sub()
                Dim janela As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType.Name = sTipo AndAlso f.Visible)
                If janela IsNot Nothing Then
                    relogio.Dispose()
                    acao(janela)
                End If
            End Sub
        relogio.Start()
    End Sub

    ' Closes the next MsgBox and adds its text to mensagens.
    Sub FechaMensagem(ByVal mensagens As List(Of String))
        QuandoAbrir("MessageBoxForm",
            Sub(caixa)
                mensagens.Add(caixa.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(caixa))
                caixa.Close()
            End Sub)
    End Sub

    ' Calls a member the form keeps to itself, as the user's click or the program would.
    Sub Chama(ByVal alvo As Object, ByVal sMetodo As String, ByVal ParamArray args() As Object)
        alvo.GetType.GetMethod(sMetodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(alvo, args)
    End Sub

End Module
