Imports System.Configuration
Imports System.Drawing
Imports Gizmox.WebGUI.Forms

''' <summary>The login page's footer and the stored entry image.</summary>
Public Class LoginTests
    Private Shared Function Definida(nome As String) As Color
        ' Turns the HTML colour string from the configuration into a Color to compare with the
        ' rendered controls.
        Return ColorTranslator.FromHtml(ConfigurationManager.AppSettings(nome))
    End Function

    ''' <summary>A view model of the tests' key on an empty base.</summary>
    Private Shared Function NovoVM() As MenuDestaquesVM
        ' The base is cleared and a fresh request with a session is installed before the view
        ' model is created.
        BaseVazia()
        NovoPedido()
        Return New MenuDestaquesVM(Configuracao.AnoLetivo, Configuracao.Programa, Color.Empty, Color.Empty, Cnn, Cnn, "")
    End Function

    ''' <summary>Saved as MenuDestaques saves.</summary>
    Private Shared Sub Grava(vm As MenuDestaquesVM)
        ' The destaques are saved under the view model's key, so a Login page opened later with
        ' limpar set to False reads them.
        Call New NewModelPersistence_(Cnn).SerializeModel(vm.GetDestaques(), vm.DaKeyDestaques())
    End Sub

    Private Shared Function Cor(p As Form, controlo As String) As Color
        ' Find returns an object, so it is cast to Control to read its colour.
        Return CType(Application.Find(p, controlo), Control).BackColor
    End Function

    <Fact>
    Public Sub RodapeMostraDestaqueAtivo()
        Dim vm = NovoVM()
        vm.SetNomeSeccao1("Avisos")
        Dim d = vm.CriarDestaque("Avisos", "Reunião", "<p>Sexta</p>", 1)
        ' Section 1 is deactivated first, so setting Ativo afterwards leaves d as the active
        ' destaque.
        vm.DesativaDestaque1()
        d.Ativo = True
        Grava(vm)
        ' limpar:=False keeps the model saved just above.
        Dim p = Abrir("Login", limpar:=False)
        Dim v = Vista(p)
        Assert.Contains("""Avisos""", Linha(v, "LblNomeSec1"))
        Assert.Contains("""Reunião""", Linha(v, "LblTitulo1"))
        ' Without a browser set, the message content is rendered in white.
        Assert.EndsWith("color:white; font-family:Arial""><p>Sexta</p></span>", Linha(v, "HtmlBox1"))
        Assert.Matches("background=logo_pq_splash\.png \([1-9]", Linha(v, "PbLogoGalmelio"))
        Assert.Contains("© " & Now.Year & " ", Linha(v, "lblInfoGalmelio"))
        Assert.Equal(Definida("CorFundo"), Cor(p, "VisualizarDestaqueLogin1"))
        Assert.Equal(Definida("CorFooter"), Cor(p, "PnlFooter"))
        Assert.Equal(DockStyle.Bottom, CType(Application.Find(p, "PnlFooter"), Control).Dock)
        ' Clicking the logo must make the next rendered view show the link.
        Enviar(p, "PbLogoGalmelio", "Click")
        Assert.Contains("[link] http://www.empresa.example/", Vista(p))
    End Sub

    <Fact>
    Public Sub SoAtivosNoRodapeAPretoNoIE()
        Dim vm = NovoVM()
        ' Before anything is saved, both destaques come back inactive with an empty title. The
        ' given colours are returned unchanged, and the key equals the tests' Chave.
        Dim lf = MenuDestaquesVM.MostraMensagemLogin(Configuracao.AnoLetivo, Configuracao.Programa, Color.Red, Color.Blue, Cnn, Cnn)
        Assert.False(lf.destaque1.Ativo Or lf.destaque2.Ativo)
        Assert.Equal("", lf.destaque2.Titulo)
        Assert.Equal({Color.Red, Color.Blue}, {lf.corFundo, lf.corFooter})
        Assert.Equal(Chave, lf.Key)

        ' Section 1 gets only an inactive destaque and section 2 an active one.
        vm.CriarDestaque("Avisos", "Velho", "v", 1)
        vm.CriarDestaque("Eventos", "Festa", "<b>Sábado</b>", 2).Ativo = True
        Grava(vm)
        lf = MenuDestaquesVM.MostraMensagemLogin(Configuracao.AnoLetivo, Configuracao.Programa, Color.Red, Color.Blue, Cnn, Cnn)
        ' An inactive destaque is not carried over, so section 1 comes back inactive and untitled
        ' while section 2 carries its title.
        Assert.False(lf.destaque1.Ativo)
        Assert.Equal("", lf.destaque1.Titulo)
        Assert.Equal("Festa", lf.destaque2.Titulo)

        ' The browser name goes into the request's capabilities, and for "IE" the footer's text is
        ' expected in black.
        Dim p = Abrir("Login", limpar:=False, browser:="IE")
        Dim v = Vista(p)
        Assert.Contains("""Eventos""", Linha(v, "LblNomeSec2"))
        Assert.EndsWith("color:black; font-family:Arial""><b>Sábado</b></span>", Linha(v, "HtmlBox2"))
        ' Section 1's box, which has no active destaque, is also rendered in black.
        Assert.Contains("color:black", Linha(v, "HtmlBox1"))
        Assert.Equal(Color.Black, CType(Application.Find(p, "LblTitulo2"), Control).ForeColor)
    End Sub

    <Fact>
    Public Sub RodapePorDefeitoSemDestaqueAtivo()
        Dim vm = NovoVM()
        vm.CriarDestaque("Avisos", "Velho", "v", 1)
        Grava(vm)
        Dim p = Abrir("Login", limpar:=False)
        Dim v = Vista(p)
        ' With no active destaque, the default view is shown and no destaque control is rendered.
        Assert.DoesNotContain("VisualizarDestaqueLogin", v)
        Assert.Equal(Definida("CorFundo"), Cor(p, "VisualizarLoginDefault1"))
        Assert.Equal(Definida("CorFooter"), Cor(p, "PnlFooter"))
        Assert.Matches("background=logo_galmelio\.png \([1-9]", Linha(v, "pb_logoGalmelio"))
        Assert.Contains("© " & Now.Year & " ", Linha(v, "lbl_copyright"))
        Enviar(p, "pb_logoGalmelio", "Click")
        Assert.Contains("[link] http://www.empresa-exemplo.example/", Vista(p))
    End Sub

    <Fact>
    Public Sub ImagemDaEscolaGuardadaEDevolvida()
        Dim vm = NovoVM()
        ' On an empty base there is no stored school image.
        Assert.False(vm.VerificaSeTemImagemEscola())
        Dim f = IO.Path.GetTempFileName()
        Using b As New Bitmap(3, 2)
            b.Save(f, Imaging.ImageFormat.Png)
        End Using
        ' The PNG is stored under the view model's key. The file is deleted right after, so the
        ' size checked below must come from the base.
        vm.SendFileToSaveToDB(f, vm.DaKeyDestaques())
        IO.File.Delete(f)
        Assert.True(vm.VerificaSeTemImagemEscola())
        Assert.Equal(New Size(3, 2), vm.GetLogoInDb().Size)
    End Sub
End Class
