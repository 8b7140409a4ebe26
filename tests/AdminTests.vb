''' <summary>The admin screen, MenuDestaques in its start form (J1 to J11).</summary>
Public Class AdminTests
    <Fact>
    Public Sub J1_AbreVazioComImagemBrancaEBotoesDesligados()
        Dim v = Vista(Abrir("Destaques"))
        Assert.Contains("image=white.jpg", Linha(v, "logo"))
        Assert.Contains("disabled", Linha(v, "btGravar1"))
        Assert.Contains("disabled", Linha(v, "TxtTituloSec2"))
        Assert.DoesNotContain("row 0", v)
    End Sub
End Class
