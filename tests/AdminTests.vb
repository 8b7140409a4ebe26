Imports System.Drawing
Imports System.Web
Imports Gizmox.WebGUI.Forms

''' <summary>The admin screen, MenuDestaques in its start form.</summary>
Public Class AdminTests
    ''' <summary>
    ''' The question the page asks after a new highlight is saved inactive. The tests look for it in
    ''' the txtMsg line of the view.
    ''' </summary>
    Private Const Ativar As String = "Deseja ativar o destaque criado?"

    ''' <summary>Stored: "Avisos" with A (active) and B, "Eventos" with E (active); a new session on it.</summary>
    Private Function Semeado() As Form
        BaseVazia()
        Dim vm = Guardado()
        vm.SetNomeSeccao1("Avisos")
        vm.SetNomeSeccao2("Eventos")
        ' CriarDestaque returns the created item, so setting Ativo here changes the item in the
        ' list that is serialized below. B is left inactive, and the expected grid row "row 1:
        ' False" depends on that.
        vm.CriarDestaque("Avisos", "A", "<p>a</p>", 1).Ativo = True
        vm.CriarDestaque("Avisos", "B", "<p>b</p>", 1)
        vm.CriarDestaque("Eventos", "E", "<p>e</p>", 2).Ativo = True
        ' Stores the seeded list under Chave through a separate persistence object, so the page
        ' that is opened next has to load it from storage. The page is opened with limpar:=False,
        ' the same way RenomeiaSeccaoEGuarda reopens it to read back what was saved.
        Call New NewModelPersistence_(Cnn).SerializeModel(vm.GetDestaques, Chave)
        Return Abrir("Destaques", limpar:=False)
    End Function

    Private Function Guardado() As MenuDestaquesVM
        ' Each call builds a new view-model over Cnn. The tests use it after events to read what
        ' was stored, not what the open page holds.
        Return New MenuDestaquesVM(AnoLetivo, Programa, Color.Empty, Color.Empty, Cnn, Cnn, "")
    End Function

    Private Function Menu(p As Form) As MenuDestaques
        ' Reaches the MenuDestaques user control inside the page by its control name, so a test
        ' can use members such as dirtyWarningSec1 directly.
        Return CType(Application.Find(p, "MenuDestaques1"), MenuDestaques)
    End Function

    Private Function Filas(v As String, grelha As String) As String()
        ' Splits the view into trimmed lines, finds the first line that starts with the grid name
        ' and " (", and returns the unbroken run of "row " lines after it. With the lines
        ' "DGVSeccao1 (...)", "row 0: True | Avisos - A", "row 1: False | Avisos - B", "DGVSeccao2
        ' (...)" and the name DGVSeccao1, it returns the two row lines. If the grid is missing,
        ' FindIndex gives -1 and Skip(0) starts at the top of the view.
        Dim l = v.Split({vbLf}, StringSplitOptions.None).Select(Function(x) x.Trim()).ToList()
        Return l.Skip(l.FindIndex(Function(x) x.StartsWith(grelha & " (")) + 1).TakeWhile(Function(x) x.StartsWith("row ")).ToArray()
    End Function

    Private Function Ativos(l As List(Of Destaques.Destaque)) As String()
        ' Titles of the active highlights, in list order. Tests compare them to an array to check
        ' which item is the active one, or that none is.
        Return l.Where(Function(d) d.Ativo).Select(Function(d) d.Titulo).ToArray()
    End Function

    Private Sub Msg(p As Form, n As Integer, texto As String)
        ' Imitates editor box n posting its text: a "message" event whose CaixaAtiva field names
        ' the box and whose messagetext field carries the HTML.
        Enviar(p, "APB_contentorMensagem" & n, "message", "CaixaAtiva", CStr(n), "messagetext", texto)
    End Sub

    Private Sub Clica(p As Form, n As Integer, fila As Integer, coluna As Integer)
        ' Grid columns as the tests use them: 1 loads the row for editing, 2 toggles active, 3
        ' previews and 4 asks to delete. RowIndex and ColumnIndex are sent as text fields.
        Enviar(p, "DGVSeccao" & n, "CellClick", "RowIndex", CStr(fila), "ColumnIndex", CStr(coluna))
    End Sub

    Private Sub Cria(p As Form, n As Integer, titulo As String, texto As String)
        ' The new-highlight link has to come first. MensagemSoComGravarLigado... shows that a
        ' TextChanged on the title box is not applied while the box is disabled.
        Enviar(p, "btNovoDestaque" & n, "LinkClicked")
        Enviar(p, "TxtTituloSec" & n, "TextChanged", "Text", titulo)
        Msg(p, n, texto)
        Enviar(p, "btGravar" & n, "Click")
    End Sub

    Private Function Template(p As Form, botao As String) As String
        ' Returns the text after "template=" on the button's view line, for example "BtGravar" in
        ' quotes, or a value containing AlertGravar when the section has unsaved changes. Indexing
        ' (1) throws if the line has no template.
        Return Linha(Vista(p), botao).Split({"template="}, StringSplitOptions.None)(1)
    End Function

    <Fact>
    Public Sub AbreVazioEComSeccoesGuardadas()
        ' With an empty store, the logo shows the white.jpg placeholder, both sections' title
        ' boxes and save buttons are disabled, and no grid has rows.
        Dim v = Vista(Abrir("Destaques"))
        Assert.Contains("image=white.jpg", Linha(v, "logo"))
        For Each c In {"TxtTituloSec1", "TxtTituloSec2", "btGravar1", "btGravar2"}
            Assert.Contains("disabled", Linha(v, c))
        Next
        Assert.DoesNotContain("row 0", v)

        v = Vista(Semeado())
        ' Each row reads "Active | Section - Title". Each group box caption joins the section name
        ' to a fixed left or right footer caption.
        Assert.Equal({"row 0: True | Avisos - A", "row 1: False | Avisos - B"}, Filas(v, "DGVSeccao1"))
        Assert.Equal({"row 0: True | Eventos - E"}, Filas(v, "DGVSeccao2"))
        Assert.Contains("""Avisos (Título da secção esquerda do rodapé)""", Linha(v, "GroupBoxDestaque1"))
        Assert.Contains("""Eventos (Título da secção direita do rodapé)""", Linha(v, "GroupBoxDestaque2"))
        ' Seeding alone does not enable editing. The fields stay disabled until a row is clicked
        ' or New is pressed.
        Assert.Contains("disabled", Linha(v, "TxtTituloSec1"))
        Assert.Contains("disabled", Linha(v, "btGravar2"))
    End Sub

    <Fact>
    Public Sub CriaGravaEPerguntaSeAtiva()
        Dim p = Semeado()
        ' The message is stored without its trailing <BR>: "<p>Sexta</p><BR>" becomes
        ' "<p>Sexta</p>".
        Cria(p, 1, "Reunião", "<p>Sexta</p><BR>")
        ' The new highlight is appended last and saved inactive. The view then asks whether to
        ' activate it.
        Dim d = Guardado().DaListaDestaquesSeccao1.Last()
        Assert.Equal({"Reunião", "<p>Sexta</p>", "False"}, {d.Titulo, d.Mensagem, CStr(d.Ativo)})
        Dim v = Vista(p)
        Assert.Equal("row 2: False | Avisos - Reunião", Filas(v, "DGVSeccao1")(2))
        Assert.Contains(Ativar, Linha(v, "txtMsg"))

        ' Yes makes Reunião the only active highlight of section 1. A, which was active before, is
        ' switched off.
        Enviar(p, "BtSim", "Click")
        Assert.Equal({"Reunião"}, Ativos(Guardado().DaListaDestaquesSeccao1))
        Assert.Equal({"row 0: False | Avisos - A", "row 1: False | Avisos - B", "row 2: True | Avisos - Reunião"},
                     Filas(Vista(p), "DGVSeccao1"))
        Assert.DoesNotContain("[dialog]", Vista(p))
    End Sub

    <Fact>
    Public Sub Seccao2NaoDeixaInativoECortaSoUmBr()
        Dim p = Semeado()
        ' The message "x<br><br>" is stored as "x<br>", so only one trailing break is removed. No
        ' leaves F inactive and E still active.
        Cria(p, 2, "F", "x<br><br>")
        Assert.Contains(Ativar, Vista(p))
        Enviar(p, "BtNao", "Click")
        Dim l = Guardado().DaListaDestaquesSeccao2
        Assert.Equal({"E", "F"}, l.Select(Function(d) d.Titulo))
        Assert.Equal("x<br>", l(1).Mensagem)
        Assert.Equal({"E"}, Ativos(l))
        Assert.Equal({"row 0: True | Eventos - E", "row 1: False | Eventos - F"}, Filas(Vista(p), "DGVSeccao2"))
        ' Section 1 keeps its two seeded items, so saving in section 2 does not touch it.
        Assert.Equal(2, Guardado().DaListaDestaquesSeccao1.Count)
    End Sub

    <Fact>
    Public Sub EditaNoLugar()
        Dim p = Semeado()
        ' Column 1 on row 1 loads B: the title box is enabled and filled, and its message goes to
        ' the session object stored under SESSION_KEYDestaques as Mensagem1.
        Clica(p, 1, 1, 1)
        Dim v = Vista(p)
        Assert.Contains("""B""", Linha(v, "TxtTituloSec1"))
        Assert.DoesNotContain("disabled", Linha(v, "TxtTituloSec1"))
        Assert.DoesNotContain("disabled", Linha(v, "btGravar1"))
        Dim dados = CType(HttpContext.Current.Session(SESSION_KEYDestaques), IDadosDestaques)
        Assert.Equal("<p>b</p>", dados.Mensagem1)

        ' The current message is sent back from the box before the title change. Then the new
        ' message replaces it and the item is saved.
        Msg(p, 1, dados.Mensagem1)
        Enviar(p, "TxtTituloSec1", "TextChanged", "Text", "B2")
        Msg(p, 1, "<p>b2</p>")
        Enviar(p, "btGravar1", "Click")
        Dim l = Guardado().DaListaDestaquesSeccao1
        ' B is changed in place and keeps position 1, so no new item is appended.
        Assert.Equal({"A", "B2"}, l.Select(Function(d) d.Titulo))
        Assert.Equal("<p>b2</p>", l(1).Mensagem)
        Assert.Equal({"row 0: True | Avisos - A", "row 1: False | Avisos - B2"}, Filas(Vista(p), "DGVSeccao1"))
    End Sub

    <Fact>
    Public Sub GravarDestaqueJaAtivoNaoPergunta()
        Dim p = Semeado()
        ' Editing and saving A, which is already active, asks no question. A stays the only active
        ' item, and only its message changes.
        Clica(p, 1, 0, 1)
        Msg(p, 1, "<p>a2</p>")
        Enviar(p, "btGravar1", "Click")
        Assert.DoesNotContain("[dialog]", Vista(p))
        Dim l = Guardado().DaListaDestaquesSeccao1
        Assert.Equal({"A"}, Ativos(l))
        Assert.Equal({"<p>a2</p>", "<p>b</p>"}, l.Select(Function(d) d.Mensagem))
    End Sub

    <Fact>
    Public Sub ApagaPerguntaSimRemoveNaoMantem()
        Dim p = Semeado()
        ' Column 4 only asks for confirmation. No leaves both rows in the view and in the store.
        ' Clicking again and answering Yes removes B.
        Clica(p, 1, 1, 4)
        Assert.Contains("Deseja apagar o destaque selecionado?", Linha(Vista(p), "txtMsg"))
        Enviar(p, "BtNao", "Click")
        Assert.Equal(2, Filas(Vista(p), "DGVSeccao1").Length)
        Assert.Equal(2, Guardado().DaListaDestaquesSeccao1.Count)

        Clica(p, 1, 1, 4)
        Enviar(p, "BtSim", "Click")
        Assert.Equal({"row 0: True | Avisos - A"}, Filas(Vista(p), "DGVSeccao1"))
        Assert.Equal({"A"}, Guardado().DaListaDestaquesSeccao1.Select(Function(d) d.Titulo))
    End Sub

    <Fact>
    Public Sub AtivarDeixaSoEssaOuNenhuma()
        Dim p = Semeado()
        ' Column 2 on inactive B makes B the only active item of section 1. A second click on B
        ' leaves section 1 with no active item. Section 2's E is never affected.
        Clica(p, 1, 1, 2)
        Assert.Equal({"row 0: False | Avisos - A", "row 1: True | Avisos - B"}, Filas(Vista(p), "DGVSeccao1"))
        Assert.Equal({"B"}, Ativos(Guardado().DaListaDestaquesSeccao1))

        Clica(p, 1, 1, 2)
        Assert.Equal({"row 0: False | Avisos - A", "row 1: False | Avisos - B"}, Filas(Vista(p), "DGVSeccao1"))
        Assert.Empty(Ativos(Guardado().DaListaDestaquesSeccao1))
        Assert.Equal({"E"}, Ativos(Guardado().DaListaDestaquesSeccao2))
    End Sub

    <Fact>
    Public Sub PrevisualizaComCaixaEEditorOuPelaLinha()
        Dim p = Semeado()
        Clica(p, 1, 1, 1)
        ' Both preview buttons show both sections from what is currently being edited: the typed
        ' title "Novo" and the messages posted to both boxes, none of them saved.
        Enviar(p, "TxtTituloSec1", "TextChanged", "Text", "Novo")
        Msg(p, 1, "<p>m1</p>")
        Msg(p, 2, "<p>m2</p>")
        For Each bt In {"btPrevisualizar1", "btPrevisualizar2"}
            Enviar(p, bt, "Click")
            Dim v = Vista(p)
            Assert.Contains("(JPreVisualizarDestaque)", v)
            Assert.Contains("""Avisos""", Linha(v, "LblNomeSec1"))
            Assert.Contains("""Novo""", Linha(v, "LblTitulo1"))
            Assert.Contains("<p>m1</p>", Linha(v, "HtmlBox1"))
            Assert.Contains("""Eventos""", Linha(v, "LblNomeSec2"))
            Assert.Contains("<p>m2</p>", Linha(v, "HtmlBox2"))
            Enviar(p, "JPreVisualizarDestaque", "Close")
        Next

        ' Previewing from a row shows that row in its own section and the active item of the other
        ' section. Here that is B, which is inactive, beside E. In section 2 the same rule gives A
        ' beside E.
        Clica(p, 1, 1, 3)
        Dim w = Vista(p)
        Assert.Contains("""B""", Linha(w, "LblTitulo1"))
        Assert.Contains("<p>b</p>", Linha(w, "HtmlBox1"))
        Assert.Contains("""E""", Linha(w, "LblTitulo2"))
        Assert.Contains("<p>e</p>", Linha(w, "HtmlBox2"))
        Enviar(p, "JPreVisualizarDestaque", "Close")
        Assert.DoesNotContain("[dialog]", Vista(p))
    End Sub

    <Fact>
    Public Sub RenomeiaSeccaoEGuarda()
        Dim p = Semeado()
        ' The section rename link opens the JNomeSeccao dialog. Confirming it closes the dialog
        ' and renames the group caption and the section prefix of every row.
        Enviar(p, "LblLinkNomeSeccao1", "LinkClicked")
        Assert.Contains("(JNomeSeccao)", Vista(p))
        Enviar(p, "txtNomeSeccao", "TextChanged", "Text", "Notícias")
        Enviar(p, "btConfirmar", "Click")
        ' The check runs on the current view and on a freshly reopened page, so the new name must
        ' be stored as well as shown.
        For Each v In {Vista(p), Vista(Abrir("Destaques", limpar:=False))}
            Assert.DoesNotContain("[dialog]", v)
            Assert.Contains("""Notícias (Título da secção esquerda do rodapé)""", Linha(v, "GroupBoxDestaque1"))
            Assert.Equal({"row 0: True | Notícias - A", "row 1: False | Notícias - B"}, Filas(v, "DGVSeccao1"))
            Assert.Equal({"row 0: True | Eventos - E"}, Filas(v, "DGVSeccao2"))
        Next
        Assert.Equal("Notícias", Guardado().DaNomeSeccao1)
    End Sub

    <Fact>
    Public Sub GuardaEApagaImagem()
        Dim p = Abrir("Destaques")
        Enviar(p, "btAdicionaImg", "Click")
        Assert.Contains("(OpenFileDialog)", Vista(p))
        Dim f = IO.Path.GetTempFileName()
        IO.File.WriteAllBytes(f, {1, 2, 3, 4, 5})
        ' FileOk carries the saved temp file (5 bytes) in FileName and the name from the client's
        ' machine in PostedFileName. The logo then shows Chave and the byte count.
        Enviar(p, "OpenFileDialog", "FileOk", "FileName", f, "PostedFileName", "C:\fotos\logo.png")
        Dim v = Vista(p)
        Assert.Contains("image=" & Chave & " (5 bytes)", Linha(v, "logo"))
        Assert.DoesNotContain("[dialog]", v)
        Assert.True(Guardado().VerificaSeTemImagemEscola())

        ' Deleting the image brings back the white.jpg placeholder and clears the stored image.
        Enviar(p, "btApagaImg", "Click")
        Assert.Contains("image=white.jpg", Linha(Vista(p), "logo"))
        Assert.False(Guardado().VerificaSeTemImagemEscola())
        IO.File.Delete(f)
    End Sub

    <Fact>
    Public Sub SemNomeDoFicheiroNaoGuarda()
        Dim p = Abrir("Destaques")
        Enviar(p, "btAdicionaImg", "Click")
        Dim f = IO.Path.GetTempFileName()
        ' A FileOk whose PostedFileName is empty leaves the placeholder in place and stores
        ' nothing.
        Enviar(p, "OpenFileDialog", "FileOk", "FileName", f, "PostedFileName", "")
        Assert.Contains("image=white.jpg", Linha(Vista(p), "logo"))
        Assert.False(Guardado().VerificaSeTemImagemEscola())
        IO.File.Delete(f)
    End Sub

    <Fact>
    Public Sub EscreverMarcaEGravarRepoe()
        Dim p = Abrir("Destaques")
        Enviar(p, "btNovoDestaque1", "LinkClicked")
        ' Typing after New marks only this section's save button with AlertGravar. btGravar2 keeps
        ' the plain template. Saving removes the mark.
        Enviar(p, "TxtTituloSec1", "TextChanged", "Text", "T")
        Assert.Contains("AlertGravar", Template(p, "btGravar1"))
        Assert.Equal("""BtGravar""", Template(p, "btGravar2"))
        Enviar(p, "btGravar1", "Click")
        Assert.Equal("""BtGravar""", Template(p, "btGravar1"))
    End Sub

    <Fact>
    Public Sub MensagemSoComGravarLigadoECaixaDesligadaOuAvisosDesligadosNaoMarcam()
        Dim p = Abrir("Destaques")
        ' Before New, a posted message is still kept in the session as Mensagem1. The title change
        ' is ignored and the save button is not marked.
        Msg(p, 1, "m")
        Enviar(p, "TxtTituloSec1", "TextChanged", "Text", "T")
        Assert.DoesNotContain("""T""", Linha(Vista(p), "TxtTituloSec1"))
        Assert.Equal("""BtGravar""", Template(p, "btGravar1"))
        Assert.Equal("m", HttpContext.Current.Session("Mensagem1"))

        ' After New in section 2, a message alone is enough to mark btGravar2.
        Enviar(p, "btNovoDestaque2", "LinkClicked")
        Msg(p, 2, "m")
        Assert.Contains("AlertGravar", Template(p, "btGravar2"))

        Enviar(p, "btNovoDestaque1", "LinkClicked")
        ' With section 1's warnings turned off, neither a title change nor a message marks
        ' btGravar1, even in new mode.
        Menu(p).dirtyWarningSec1.SetWarningsToEnableTo(False)
        Enviar(p, "TxtTituloSec1", "TextChanged", "Text", "U")
        Msg(p, 1, "n")
        Assert.Equal("""BtGravar""", Template(p, "btGravar1"))
    End Sub

    <Fact>
    Public Sub Editor_RenovarDuasVezesDeixaUmaCaixa()
        Dim p = Abrir("Destaques")
        Enviar(p, "btNovoDestaque1", "LinkClicked")
        ' Pressing New twice leaves a single editor box. It sits between GroupBoxDestaque1 and
        ' btApagaImg in view order, it still passes messages to the session, and its Click handler
        ' runs once per click.
        Enviar(p, "btNovoDestaque1", "LinkClicked")
        Dim v = Vista(p)
        Dim caixas = v.Split({vbLf}, StringSplitOptions.None).Where(Function(l) l.Contains("APB_contentorMensagem1")).ToArray()
        Assert.Single(caixas)
        Assert.StartsWith("APB_contentorMensagem1 (EditorAspxBox) path=WebComponent/Mensagem1.aspx", caixas(0).Trim())
        Dim i = v.IndexOf(caixas(0))
        Assert.InRange(i, v.IndexOf("GroupBoxDestaque1 ("), v.IndexOf("btApagaImg ("))
        Msg(p, 1, "<p>nova</p>")
        Assert.Equal("<p>nova</p>", HttpContext.Current.Session("Mensagem1"))
        Dim cliques = 0
        AddHandler CType(Application.Find(p, "APB_contentorMensagem1"), Control).Click, Sub() cliques += 1
        Enviar(p, "APB_contentorMensagem1", "Click")
        Assert.Equal(1, cliques)
    End Sub

    <Fact>
    Public Sub LimparLargaOContentorVigiadoESeusFilhos()
        Dim aviso As New WarningOnDirty
        Dim bt As New Button With {.CustomTemplate = "BtGravar"}
        Dim caixa As New TextBox
        Dim painel As New Panel
        painel.Controls.Add(caixa)
        aviso.SetWarningControl(bt)
        ' The watched container is the panel, and the text box is inside it. A text change in the
        ' child appends " AlertGravar" to the button template.
        aviso.SetControlsToHandlerWhenDirty(painel)
        aviso.SetWarningsToEnableTo(True)
        caixa.Text = "a"
        Assert.Equal("BtGravar AlertGravar", bt.CustomTemplate)
        aviso.IsInEditMode = False
        ' Once edit mode is off and the watched controls are cleared, the panel is empty. A later
        ' edit on the detached box leaves the template as the plain BtGravar.
        aviso.ClearControlsToHandlerWhenDirty()
        Assert.Empty(painel.Controls)
        caixa.Text = "b"
        Assert.Equal("BtGravar", bt.CustomTemplate)
    End Sub

    <Fact>
    Public Sub Grelha_CliqueForaDasLinhasNaoFazNada()
        Dim p = Abrir("Destaques")
        ' Clicks are ignored when there are no rows at all, when the row is -1, and when the row
        ' is just past the end (row 2 of a two-row grid). No dialog opens, and the editor stays
        ' disabled.
        Clica(p, 1, 0, 4)
        Assert.DoesNotContain("[dialog]", Vista(p))
        p = Semeado()
        Clica(p, 1, -1, 4)
        Clica(p, 1, 2, 4)
        Dim v = Vista(p)
        Assert.DoesNotContain("[dialog]", v)
        Assert.Contains("disabled", Linha(v, "TxtTituloSec1"))
    End Sub

    <Fact>
    Public Sub Seccao2_ApagaAtivaPrevisualizaERenomeia()
        Dim p = Semeado()
        Cria(p, 2, "F", "<p>f</p>")
        Enviar(p, "BtNao", "Click")
        ' Toggling F in section 2 makes F the only active item, so E is switched off. The preview
        ' from row 0 shows E beside section 1's active A, and deleting E with Yes leaves only F.
        Clica(p, 2, 1, 2)
        Assert.Equal({"F"}, Ativos(Guardado().DaListaDestaquesSeccao2))
        Clica(p, 2, 0, 3)
        Dim v = Vista(p)
        Assert.Contains("""A""", Linha(v, "LblTitulo1"))
        Assert.Contains("""E""", Linha(v, "LblTitulo2"))
        Enviar(p, "JPreVisualizarDestaque", "Close")
        Clica(p, 2, 0, 4)
        Enviar(p, "BtSim", "Click")
        Assert.Equal({"row 0: True | Eventos - F"}, Filas(Vista(p), "DGVSeccao2"))
        Enviar(p, "LblLinkNomeSeccao2", "LinkClicked")
        Enviar(p, "txtNomeSeccao", "TextChanged", "Text", "Agenda")
        Enviar(p, "btConfirmar", "Click")
        v = Vista(p)
        Assert.Contains("""Agenda (Título da secção direita do rodapé)""", Linha(v, "GroupBoxDestaque2"))
        Assert.Equal({"row 0: True | Agenda - F"}, Filas(v, "DGVSeccao2"))
        ' Renaming section 2 also rewrites the stored NomeSeccao of each of its items, not just
        ' the caption.
        Assert.Equal({"Agenda"}, Guardado().DaListaDestaquesSeccao2.Select(Function(d) d.NomeSeccao))
    End Sub
End Class
