Imports System.IO
Imports System.Reflection

Public Class GeraChaveTests

    <Fact>
    Public Sub MostraAChaveDeAtivacaoSoParaChaveDeMaisDeSeisCaracteres()
        ' Loads the separate key-generator program from the test output folder and builds its form
        ' by reflection.
        Dim programa As Assembly = Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GeraChave.exe"))
        Dim gerador As Form = Activator.CreateInstance(programa.GetType("SMSSender.FormGeraChave"))
        gerador.Show()

        gerador.Controls("txtCliente").Text = "ABCD1234"
        ' The activation field updates as soon as the client code changes.
        Assert.Equal("K25K26K61K42KP3", gerador.Controls("txtAtivacao").Text)
        gerador.Controls("txtCliente").Text = "ABCD12"
        ' Six characters give an empty key, so more than six are needed.
        Assert.Equal("", gerador.Controls("txtAtivacao").Text)
        gerador.Close()
    End Sub

End Class
