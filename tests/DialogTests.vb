Imports System.Threading
Imports Gizmox.WebGUI.Forms

''' <summary>The dialog helpers MyMsg, MyOwnMessageBox, JLegenda and MyYesOrNoMessageBox.</summary>
Public Class DialogTests
    Private Shared Function Texto(controlo As String) As String
        ' Looks up the named control with Nothing as the page and reads its Text. These tests
        ' reach the open dialogs' controls this way.
        Return CType(Application.Find(Nothing, controlo), Control).Text
    End Function

    <Fact>
    Public Sub AvisoFechaNoOKEChamaFechado()
        NovoPedido()
        Dim fechado = False
        ' W opens a single form titled AVISO. Clicking OK closes it and then runs the callback.
        MyMsg.W("Dados gravados.", Sub() fechado = True)
        Assert.Equal("AVISO", Application.OpenForms.Single().Text)
        Assert.Equal("Dados gravados.", Texto("txtMsg"))
        Enviar(Nothing, "btnOK", "Click")
        Assert.Empty(Application.OpenForms)
        Assert.True(fechado)
    End Sub

    <Fact>
    Public Sub MensagensArgumentosLinhasEFechoPorOutraVia()
        NovoPedido()
        MyMsg.W(MyMsg.MyWarnings.ForamImportadosXRegistosComSucesso, "3")
        Assert.Equal("Foram importados 3 registo(s) com sucesso.", Texto("txtMsg"))
        MyMsg.W(MyMsg.MyWarnings.NaoSelecionouATurma)
        Assert.Equal("Não selecionou a turma.", Texto("txtMsg"))
        ' Array lines are joined with vbCrLf unless a separator is given. Earlier warnings remain
        ' open, and every open one is titled AVISO.
        MyMsg.W({"a", "b"})
        Assert.Equal("a" & vbCrLf & "b", Texto("txtMsg"))
        MyMsg.W({"a", "b"}, " | ")
        Assert.Equal("a | b", Texto("txtMsg"))
        Assert.All(Application.OpenForms, Sub(f) Assert.Equal("AVISO", f.Text))
        Assert.Throws(Of FormatException)(Sub() MyMsg.W(MyMsg.MyWarnings.ForamImportadosXRegistosComSucesso, New String() {}))

        NovoPedido()
        Dim fechado = 0
        ' With a custom title, closing the form through its Close event, not OK, still runs the
        ' callback exactly once.
        MyMsg.W("Corpo", "Aviso Importante", Sub() fechado += 1)
        Assert.Equal("Aviso Importante", Application.OpenForms.Single().Text)
        Enviar(Nothing, "MyOwnMessageBox", "Close")
        Assert.Empty(Application.OpenForms)
        Assert.Equal(1, fechado)
    End Sub

    <Fact>
    Public Sub LegendaMostraEFechaAoClicar()
        NovoPedido()
        MyMsg.L("Dados gravados.")
        Assert.Equal("Dados gravados.", Texto("lblLegenda"))
        Enviar(Nothing, "lblLegenda", "Click")
        Assert.Empty(Application.OpenForms)
    End Sub

    <Fact>
    Public Sub CurtaFechaSozinhaApos2sEOCliqueParaOTemporizador()
        NovoPedido()
        Dim clicada = 0, sozinha = 0
        ' A Short legend that is clicked closes and runs its callback once. The assertion at the
        ' end shows that the timer does not run the callback again afterwards.
        MyMsg.L("Clicada", Sub() clicada += 1, JLegenda.Time.Short)
        Enviar(Nothing, "lblLegenda", "Click")
        MyMsg.L({"a", "b"}, " - ")
        Assert.Equal("a - b", Texto("lblLegenda"))
        Enviar(Nothing, "lblLegenda", "Click")
        MyMsg.L("Sozinha", Sub() sozinha += 1, JLegenda.Time.Short)
        Assert.Equal("Sozinha", Texto("lblLegenda"))
        ' The Short legend is still open after one second and has closed by itself after two and a
        ' half.
        Thread.Sleep(1000)
        Assert.Single(Application.OpenForms)
        Thread.Sleep(1500)
        Assert.Empty(Application.OpenForms)
        Assert.Equal({1, 1}, {clicada, sozinha})
    End Sub

    <Fact>
    Public Sub SimCorreSimComTituloEmMaiusculas()
        NovoPedido()
        Dim sim = 0, nao = 0
        ' YN shows the title in upper case. Yes runs only the yes handler and closes the form.
        MyMsg.YN("Apagar?", "confirmar", Sub() sim += 1, Sub() nao += 1)
        Assert.Equal("CONFIRMAR", Application.OpenForms.Single().Text)
        Assert.Equal("Apagar?", Texto("txtMsg"))
        Enviar(Nothing, "BtSim", "Click")
        Assert.Equal({1, 0}, {sim, nao})
        Assert.Empty(Application.OpenForms)
    End Sub

    <Fact>
    Public Sub NaoArgumentosGuardadosEHandlersDesligados()
        NovoPedido()
        Dim sim = 0, nao = 0
        MyMsg.YN("Apagar?", Sub() sim += 1, Sub() nao += 1)
        Dim btNao = Application.Find(Nothing, "BtNao")
        ' The second click on the same button does nothing, because the handlers are detached
        ' after the first answer.
        Application.Fire(btNao, "Click")
        Application.Fire(btNao, "Click")
        Assert.Equal({0, 1}, {sim, nao})
        Assert.Empty(Application.OpenForms)

        Dim recebido As New List(Of Object)
        ' This overload passes the stored argument, "A" or "B", to whichever handler runs. With no
        ' no-handler given, answering No adds nothing.
        MyMsg.YN("Ativar?", Sub(o) recebido.Add(o), "A", Sub(o) recebido.Add(o), "B")
        Dim btSim = Application.Find(Nothing, "BtSim")
        Application.Fire(btSim, "Click")
        Application.Fire(btSim, "Click")
        MyMsg.YN("Ativar?", Sub(o) recebido.Add(o), "A", Sub(o) recebido.Add(o), "B")
        Enviar(Nothing, "BtNao", "Click")
        MyMsg.YN("Ativar?", Sub(o) recebido.Add(o), "C")
        Enviar(Nothing, "BtNao", "Click")
        Assert.Equal(New Object() {"A", "B"}, recebido)
        Assert.Empty(Application.OpenForms)
    End Sub
End Class
