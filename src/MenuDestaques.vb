' Edits two sections of footer highlights, left and right, and a logo image. Each section has its
' own grid, title box, message editor and save button, and the code for each section mirrors the
' other. PopulateForm must run first, because it creates the view model and the persistence object
' that every later handler uses. It also stores this control in the session. Grid rows carry their
' Destaque in Tag, and clicks load a row into the editor. The save, delete, activate and rename
' handlers change the view model, serialize it under its key, rebuild the grid and invoke the
' onChanged callback. Message text comes back from the editor through the session keys Mensagem1
' and Mensagem2.
Imports System.Drawing
Imports System.IO
Imports System.Web
Imports Gizmox.WebGUI.Common.Resources
Imports Gizmox.WebGUI.Forms
Imports InovarMais.Core.Shared
Imports InovarMais.Core.Web

Public Class MenuDestaques
    Inherits UserControlBase
    Implements IDadosDestaques

    ''' <summary>
    ''' View model holding both sections' destaques, the active ones and the storage key. It is
    ''' created in PopulateForm, so any handler that runs before that call finds it Nothing.
    ''' </summary>
    Private vm As MenuDestaquesVM
    ''' <summary>
    ''' Persists the model through the identity connection passed to PopulateForm, and is used only
    ''' by SerializeModelAndRaiseOnChanged.
    ''' </summary>
    Private mp As NewModelPersistence_
    Public Event ApagaImagem(ByVal key As String)
    ''' <summary>
    ''' Returns whatever the session holds under the destaques key, which is this control once
    ''' PopulateForm has run.
    ''' </summary>
    Private ReadOnly Property SessaoDados As IDadosDestaques
        Get
            Return Session(globaisx.SESSION_KEYDestaques)
        End Get
    End Property
    Private seccao1, seccao2, msg1, msg2, NomePrograma As String
    Private _podeEditar1, _podeEditar2 As Boolean
    ''' <summary>
    ''' True once a grid row has been loaded into the editor and False after the new-destaque link.
    ''' The save handlers use it to choose between updating the current row's destaque and creating
    ''' a new one.
    ''' </summary>
    Private estaEditar1, estaEditar2 As Boolean
    Public dirtyWarningSec1, dirtyWarningSec2 As New WarningOnDirty
    ''' <summary>
    ''' Images connection string, kept for MostraFoto to build the logo's resource handler.
    ''' </summary>
    Private conImagens As String

    Public Sub PopulateForm(ByVal anoletivo As Integer, ByVal programa As String, ByVal corFundo As Color,
                            ByVal corFooter As Color, ByVal s As Destaques.Styler, ByVal cnnIdent As String, ByVal cnnImagens As String, user As String, onChanged As Action)
        ' The images connection goes to the view model and the logo handler, while the identity
        ' connection goes to the persistence object.
        mp = New NewModelPersistence_(cnnIdent)
        conImagens = cnnImagens
        btAdicionaImg.CustomTemplate = s.BtNovoLogotipo
        btApagaImg.CustomTemplate = s.BtApagarLogotipo
        btGravar1.CustomTemplate = s.BtGravar
        btGravar2.CustomTemplate = s.BtGravar
        btPrevisualizar1.CustomTemplate = s.BtPrevisualizar
        btPrevisualizar2.CustomTemplate = s.BtPrevisualizar
        NomePrograma = programa
        dirtyWarningSec1.SetWarningControl(btGravar1)
        dirtyWarningSec1.SetControlsToHandlerWhenDirty(TxtTituloSec1)
        dirtyWarningSec2.SetWarningControl(btGravar2)
        dirtyWarningSec2.SetControlsToHandlerWhenDirty(TxtTituloSec2)
        ' Dirty warnings stay off while the fields are filled from code below and are switched
        ' back on at the end of this method. The save and activate handlers use the same off/on
        ' bracket.
        dirtyWarningSec1.SetWarningsToEnableTo(False)
        dirtyWarningSec2.SetWarningsToEnableTo(False)
        dirtyWarningSec1.SetOriginalWarningControlTemplate()
        dirtyWarningSec2.SetOriginalWarningControlTemplate()
        _onChanged = onChanged
        ' This control is stored in the session under the key that SessaoDados and the editor pages
        ' read back.
        Me.Session(globaisx.SESSION_KEYDestaques) = Me

        vm = New MenuDestaquesVM(anoletivo, programa, corFundo, corFooter, cnnImagens, cnnIdent, user)
        ' The group box captions start from the view model's section names, and
        ' DaNomeSeccao1/DaNomeSeccao2 rewrite them after a rename.
        GroupBoxDestaque1.Text = vm.DaNomeSeccao1 + " (Título da secção esquerda do rodapé)"
        GroupBoxDestaque2.Text = vm.DanomeSeccao2 + " (Título da secção direita do rodapé)"
        PreencheSeccao1()
        PreencheSeccao2()
        MostraFoto()
        ' Styling is applied only after both grids and the logo have been filled, so it reaches
        ' the rows added by PreencheSeccao1 and PreencheSeccao2.
        InovarMais.Core.Web.Style.Styler.ForceApply(Me)
        dirtyWarningSec1.SetWarningsToEnableTo(True)
        dirtyWarningSec2.SetWarningsToEnableTo(True)
        ' The same control is stored a second time under the key "RefMenuDestaques".
        HttpContext.Current.Session("RefMenuDestaques") = Me
    End Sub

    ''' <summary>
    ''' Shows both footer sections side by side in a modal preview, using the view model's preview
    ''' colours and section names with the two given destaques' titles and messages.
    ''' </summary>
    Private Sub ShowPreview(ByVal Destaque1 As Destaques.Destaque, ByVal Destaque2 As Destaques.Destaque)

        Dim F As New JPreVisualizarDestaque
        Dim P As New JPreVisualizarDestaque.PreVisualizarHelper With {
            .CorFundo = vm.CorGeralPreVisualizar,
            .CorFooter = vm.CorBarraPreVisualizar,
            .NomeSeccao1 = vm.DaNomeSeccao1,
            .NomeSeccao2 = vm.DanomeSeccao2,
            .Titulo1 = Destaque1.Titulo,
            .Titulo2 = Destaque2.Titulo,
            .Mensagem1 = Destaque1.Mensagem, .Mensagem2 = Destaque2.Mensagem
        }
        F.PopulateForm(P)
        F.ShowDialog()
    End Sub

    Private Sub Previsualizar1_Click(sender As Object, e As EventArgs) Handles btPrevisualizar1.Click
        Dim T = GetDestaquesAtivosTopreview()
        ShowPreview(T.Item1, T.Item2)
    End Sub
    Private Sub Previsualizar2_Click(sender As Object, e As EventArgs) Handles btPrevisualizar2.Click
        Dim T = GetDestaquesAtivosTopreview()
        ShowPreview(T.Item1, T.Item2)
    End Sub

    ''' <summary>
    ''' Builds the preview from unsaved input. It takes the active destaque of each section,
    ''' overwrites their titles with the title boxes and their messages with the session editor
    ''' text, and returns the pair. A missing session message becomes a single space, so a section
    ''' with no editor text still gets a non-null message.
    ''' </summary>
    Private Function GetDestaquesAtivosTopreview() As Tuple(Of Destaques.Destaque, Destaques.Destaque)
        Dim d1 As Destaques.Destaque = vm.DaDestaqueAtivo1
        Dim d2 As Destaques.Destaque = vm.DaDestaqueAtivo2
        Dim m1 = HttpContext.Current.Session("Mensagem1")
        Dim m2 = HttpContext.Current.Session("Mensagem2")
        Dim ms1 As String = If(m1 Is Nothing, " ", m1.ToString)
        Dim ms2 As String = If(m2 Is Nothing, " ", m2.ToString)
        d1.Titulo = TxtTituloSec1.Text
        d1.Mensagem = ms1
        d2.Titulo = TxtTituloSec2.Text
        d2.Mensagem = ms2
        Return Tuple.Create(d1, d2)
    End Function

    ''' <summary>
    ''' Rebuilds the section 1 grid from the view model. Each row shows "NomeSeccao - Titulo", for
    ''' example "Avisos - Reunião", and keeps its Destaque in Tag for the click handlers. It then
    ''' clears the title and message and disables editing until a row or the new link is clicked.
    ''' </summary>
    Public Sub PreencheSeccao1()
        DGBtAtivar1.Image = MyResources.GetIcon(MyResourcesIcons.ativar)
        DGBtPreVisualizar1.Image = MyResources.GetIcon(MyResourcesIcons.previsualizar)
        DGBtApagar1.Image = MyResources.GetIcon(MyResourcesIcons.delete)
        ' Only the program name "InovarALunos" gets the alternative delete icon.
        If NomePrograma = "InovarALunos" Then
            DGBtApagar1.Image = MyResources.GetIcon(MyResourcesIcons.deleteNovo)
        End If
        DGVSeccao1.Rows.Clear()
        For Each D In vm.DaListaDestaquesSeccao1
            DGVSeccao1.Rows.Add(D.Ativo, D.NomeSeccao & " - " & D.Titulo)
            DGVSeccao1.LastRow.Tag = D
        Next
        TxtTituloSec1.Text = ""
        msg1 = ""
        AtribuirEnables1(False)
    End Sub

    Public Sub PreencheSeccao2()
        DGBtAtivar2.Image = MyResources.GetIcon(MyResourcesIcons.ativar)
        DGBtPrevisualizar2.Image = MyResources.GetIcon(MyResourcesIcons.previsualizar)
        DGBtApagar2.Image = MyResources.GetIcon(MyResourcesIcons.delete)
        If NomePrograma = "InovarALunos" Then
            DGBtApagar2.Image = MyResources.GetIcon(MyResourcesIcons.deleteNovo)
        End If
        DGVSeccao2.Clear()
        For Each D In vm.DaListaDestaquesSeccao2
            DGVSeccao2.Rows.Add(D.Ativo, D.NomeSeccao & " - " & D.Titulo)
            DGVSeccao2.LastRow.Tag = D
        Next
        TxtTituloSec2.Text = ""
        msg2 = ""
        AtribuirEnables2(False)
    End Sub

    ''' <summary>
    ''' Any cell click first loads the clicked row into the editor with editing disabled, then acts
    ''' on the column. Only the title column re-enables editing. The delete column asks for
    ''' confirmation before calling ApagaDestaque1, and the preview column pairs this row with
    ''' section 2's active destaque.
    ''' </summary>
    Private Sub DGVSeccao1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVSeccao1.CellClick
        If DGVSeccao1.SkipCellClick(e) Then Exit Sub
        AtribuirEnables1(False)
        EditarDestaque1()
        If DGVSeccao1.Columns(e.ColumnIndex).Name = DGBtApagar1.Name Then
            MyMsg.YN("Deseja apagar o destaque selecionado?", AddressOf ApagaDestaque1)
        ElseIf DGVSeccao1.Columns(e.ColumnIndex).Name = Destaque1.Name Then
            AtribuirEnables1(True)
        ElseIf DGVSeccao1.Columns(e.ColumnIndex).Name = DGBtAtivar1.Name Then
            AtivaDestaque1()
        ElseIf DGVSeccao1.Columns(e.ColumnIndex).Name = DGBtPreVisualizar1.Name Then
            Dim D = TryCast(DGVSeccao1.Rows(e.RowIndex).Tag, Destaques.Destaque)
            If D IsNot Nothing Then
                ShowPreview(D, vm.DaDestaqueAtivo2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the section 1 handler. Here the preview pairs section 1's active destaque with the
    ''' clicked row.
    ''' </summary>
    Private Sub DGVSeccao2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVSeccao2.CellClick
        If DGVSeccao2.SkipCellClick(e) Then Exit Sub
        AtribuirEnables2(False)
        EditarDestaque2()
        If DGVSeccao2.Columns(e.ColumnIndex).Name = DGBtApagar2.Name Then
            MyMsg.YN("Deseja apagar o destaque selecionado?", AddressOf ApagaDestaque2)
        ElseIf DGVSeccao2.Columns(e.ColumnIndex).Name = Destaque2.Name Then
            AtribuirEnables2(True)
        ElseIf DGVSeccao2.Columns(e.ColumnIndex).Name = DGBtAtivar2.Name Then
            AtivaDestaque2()
        ElseIf DGVSeccao2.Columns(e.ColumnIndex).Name = DGBtPrevisualizar2.Name Then
            Dim D = TryCast(DGVSeccao2.Rows(e.RowIndex).Tag, Destaques.Destaque)
            If D IsNot Nothing Then
                ShowPreview(vm.DaDestaqueAtivo1, D)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The dialog reports a new name through AlterouNomeSeccao, which DaNomeSeccao1 applies and
    ''' persists.
    ''' </summary>
    Private Sub LblLinkNomeSeccao1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LblLinkNomeSeccao1.LinkClicked
        Dim F As New JNomeSeccao
        AddHandler F.AlterouNomeSeccao, AddressOf DaNomeSeccao1
        F.ShowDialog()
    End Sub

    Private Sub LblLinkNomeSeccao2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LblLinkNomeSeccao2.LinkClicked
        Dim F As New JNomeSeccao
        AddHandler F.AlterouNomeSeccao, AddressOf DaNomeSeccao2
        F.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs as the confirmation callback, so it reads the destaque from the row that is current at
    ''' that moment. It removes the row, deletes the destaque in the view model and persists.
    ''' Because SerializeModelAndRaiseOnChanged already invokes the callback, onChanged runs twice
    ''' per delete.
    ''' </summary>
    Private Sub ApagaDestaque1()
        Dim d As Destaques.Destaque = DGVSeccao1.CurrentRow.Tag
        DGVSeccao1.Rows.Remove(DGVSeccao1.CurrentRow)
        vm.ApagaDestaque1(d)
        SerializeModelAndRaiseOnChanged()
        RaiseOnChanged()
        TxtTituloSec1.Text = ""
        msg1 = ""
        ' The editor is recreated after msg1 is emptied, so the new editor is built with the
        ' cleared message.
        RefreshEditor(APB_contentorMensagem1, GroupBoxDestaque1)
    End Sub

    Private Sub ApagaDestaque2()
        Dim d As Destaques.Destaque = DGVSeccao2.CurrentRow.Tag
        DGVSeccao2.Rows.Remove(DGVSeccao2.CurrentRow)
        vm.ApagaDestaque2(d)
        SerializeModelAndRaiseOnChanged()
        RaiseOnChanged()
        TxtTituloSec2.Text = ""
        msg2 = ""
        RefreshEditor(APB_contentorMensagem2, GroupBoxDestaque2)
    End Sub

    ''' <summary>
    ''' Copies the current row's title and message into the editor fields and marks section 1 as
    ''' editing an existing destaque.
    ''' </summary>
    Private Sub EditarDestaque1()
        Dim d As Destaques.Destaque = DGVSeccao1.CurrentRow.Tag
        TxtTituloSec1.Text = d.Titulo
        msg1 = d.Mensagem
        RefreshEditor(APB_contentorMensagem1, GroupBoxDestaque1)
        estaEditar1 = True
    End Sub

    ''' <summary>
    ''' Replaces the editor with a fresh instance that copies its layout and Path. Because the
    ''' parameter is ByRef, the caller's editor variable ends up pointing at the new control. The
    ''' old editor is renamed with a trailing space so the new one can take the original name, for
    ''' example "APB_contentorMensagem1 " then "APB_contentorMensagem1". Spaces inside the original
    ''' name are also stripped from the new name.
    ''' </summary>
    Private Sub RefreshEditor(ByRef original As EditorAspxBox, container As GroupBox)
        Dim page As New EditorAspxBox
        page.Anchor = original.Anchor
        page.Location = original.Location
        original.Name &= " "
        page.Name = original.Name.Replace(" ", "")
        page.Path = original.Path
        page.Size = original.Size
        page.TabIndex = original.TabIndex
        container.Controls.Remove(original)
        original.Dispose()
        container.Controls.Add(page)
        original = page
    End Sub
    Private Sub EditarDestaque2()
        Dim d As Destaques.Destaque = DGVSeccao2.CurrentRow.Tag
        TxtTituloSec2.Text = d.Titulo
        msg2 = d.Mensagem
        RefreshEditor(APB_contentorMensagem2, GroupBoxDestaque2)
        estaEditar2 = True
    End Sub
    ''' <summary>
    ''' Saves section 1. The message is read from the session, where a missing value becomes empty,
    ''' and one trailing "&lt;br&gt;" is removed in any letter case, so "Texto&lt;BR&gt;" is stored
    ''' as "Texto". The handler then updates the current row's destaque or creates one for section
    ''' 1, persists, and offers to activate it if it is inactive.
    ''' </summary>
    Private Sub Gravar1_Click(sender As Object, e As EventArgs) Handles btGravar1.Click
        dirtyWarningSec1.SetWarningsToEnableTo(False)
        If HttpContext.Current.Session("Mensagem1") Is Nothing Then msg1 = ""
        Dim d As Destaques.Destaque
        Dim ms1 As String = If(HttpContext.Current.Session("Mensagem1") Is Nothing, "", HttpContext.Current.Session("Mensagem1").ToString)
        Dim str As String = "<br>"
        If ms1.ToLower.EndsWith(str) Then
            ms1 = ms1.Substring(0, ms1.Length - str.Length)
        End If
        If estaEditar1 Then
            d = DGVSeccao1.CurrentRow.Tag
            d.Titulo = TxtTituloSec1.Text
            d.Mensagem = ms1
        Else
            d = vm.CriarDestaque(vm.DaNomeSeccao1, TxtTituloSec1.Text, ms1, 1)
        End If
        SerializeModelAndRaiseOnChanged()
        If Not d.Ativo Then MyMsg.YN("Deseja ativar o destaque criado?", AddressOf Ativa1, d)
        RefreshEditor(APB_contentorMensagem1, GroupBoxDestaque1)
        ' Repopulating clears the title and message and disables editing again, so every save ends
        ' with the editor empty.
        PreencheSeccao1()
        dirtyWarningSec1.SetWarningsToEnableTo(True)
    End Sub

    Private Sub Gravar2_Click(sender As Object, e As EventArgs) Handles btGravar2.Click
        dirtyWarningSec2.SetWarningsToEnableTo(False)
        If HttpContext.Current.Session("Mensagem2") Is Nothing Then msg2 = ""
        Dim d As Destaques.Destaque
        Dim ms2 As String = If(HttpContext.Current.Session("Mensagem2") Is Nothing, "", HttpContext.Current.Session("Mensagem2").ToString)
        Dim str As String = "<br>"
        If ms2.ToLower.EndsWith(str) Then
            ms2 = ms2.Substring(0, ms2.Length - str.Length)
        End If
        If estaEditar2 Then
            d = DGVSeccao2.CurrentRow.Tag
            d.Titulo = TxtTituloSec2.Text
            d.Mensagem = ms2
        Else
            d = vm.CriarDestaque(vm.DanomeSeccao2, TxtTituloSec2.Text, ms2, 2)
        End If
        SerializeModelAndRaiseOnChanged()
        If Not d.Ativo Then MyMsg.YN("Deseja ativar o destaque criado?", AddressOf Ativa2, d)
        RefreshEditor(APB_contentorMensagem2, GroupBoxDestaque2)
        PreencheSeccao2()
        dirtyWarningSec2.SetWarningsToEnableTo(True)
    End Sub

    ''' <summary>
    ''' Confirmation callback that receives the destaque as an Object. It calls DesativaDestaque1
    ''' before marking this destaque active, then persists and rebuilds the grid.
    ''' </summary>
    Private Sub Ativa1(ByVal i As Object)
        dirtyWarningSec1.SetWarningsToEnableTo(False)
        Dim d As Destaques.Destaque = i
        vm.DesativaDestaque1()
        d.Ativo = True
        SerializeModelAndRaiseOnChanged()
        PreencheSeccao1()
        dirtyWarningSec1.SetWarningsToEnableTo(True)
    End Sub

    Private Sub Ativa2(ByVal i As Object)
        dirtyWarningSec2.SetWarningsToEnableTo(False)
        Dim d As Destaques.Destaque = i
        vm.DesativaDestaque2()
        d.Ativo = True
        SerializeModelAndRaiseOnChanged()
        PreencheSeccao2()
        dirtyWarningSec2.SetWarningsToEnableTo(True)
    End Sub

    ''' <summary>
    ''' Toggle from the grid. DesativaDestaque1 runs in both branches, and the destaque is set
    ''' active only when it was inactive before the click.
    ''' </summary>
    Private Sub AtivaDestaque1()

        Dim d As Destaques.Destaque = DGVSeccao1.CurrentRow.Tag
        If d.Ativo Then
            vm.DesativaDestaque1()
        Else
            vm.DesativaDestaque1()
            d.Ativo = True
        End If
        SerializeModelAndRaiseOnChanged()
        PreencheSeccao1()
    End Sub

    Private Sub AtivaDestaque2()
        Dim d As Destaques.Destaque = DGVSeccao2.CurrentRow.Tag
        If d.Ativo Then
            vm.DesativaDestaque2()
        Else
            vm.DesativaDestaque2()
            d.Ativo = True
        End If
        SerializeModelAndRaiseOnChanged()
        PreencheSeccao2()
    End Sub

    ''' <summary>
    ''' One switch for the title box, the save button and the flag that PodeEditar1 exposes, so the
    ''' three always change together.
    ''' </summary>
    Private Sub AtribuirEnables1(ByVal state As Boolean)
        TxtTituloSec1.Enabled = state
        btGravar1.Enabled = state
        _podeEditar1 = state
    End Sub

    Private Sub AtribuirEnables2(ByVal state As Boolean)
        TxtTituloSec2.Enabled = state
        btGravar2.Enabled = state
        _podeEditar2 = state
    End Sub

    ''' <summary>
    ''' Starts a new destaque: clearing estaEditar1 makes the next save create one instead of
    ''' updating the selected row. It empties the fields and recreates the editor.
    ''' </summary>
    Private Sub btNovoDestaque1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles btNovoDestaque1.LinkClicked
        estaEditar1 = False
        AtribuirEnables1(True)
        If DGVSeccao1.RowCount >= 0 Then
            TxtTituloSec1.Text = ""
            msg1 = ""
            RefreshEditor(APB_contentorMensagem1, GroupBoxDestaque1)
            TxtTituloSec1.Focus()
        End If
    End Sub

    Private Sub btNovoDestaque2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles btNovoDestaque2.LinkClicked
        estaEditar2 = False
        AtribuirEnables2(True)
        If DGVSeccao2.RowCount >= 0 Then
            TxtTituloSec2.Text = ""
            msg2 = ""
            RefreshEditor(APB_contentorMensagem2, GroupBoxDestaque2)
            TxtTituloSec2.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Returns msg1, which EditarDestaque1 fills with the selected message and which the fill, new
    ''' and delete paths reset to empty.
    ''' </summary>
    Public Property Mensagem1 As String Implements IDadosDestaques.Mensagem1
        Get
            Return msg1
        End Get
        Set(value As String)

        End Set
    End Property

    Public Property Mensagem2 As String Implements IDadosDestaques.Mensagem2
        Get
            Return msg2
        End Get
        Set(value As String)

        End Set
    End Property

    ''' <summary>
    ''' AtribuirEnables1 sets this to True exactly when the title box and the save button are
    ''' enabled.
    ''' </summary>
    Public Property PodeEditar1 As Boolean Implements IDadosDestaques.PodeEditar1
        Get
            Return _podeEditar1
        End Get
        Set(value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' Mirrors PodeEditar1 for section 2, set only by AtribuirEnables2.
    ''' </summary>
    Public Property PodeEditar2 As Boolean Implements IDadosDestaques.PodeEditar2
        Get
            Return _podeEditar2
        End Get
        Set(value As Boolean)

        End Set
    End Property
    ''' <summary>
    ''' Callback passed to PopulateForm. RaiseOnChanged invokes it only when it is set.
    ''' </summary>
    Dim _onChanged As Action
    ''' <summary>
    ''' Configures a single-file picker limited to image types by default. The upload itself happens
    ''' in OpenFileDialog1_FileOk.
    ''' </summary>
    Private Sub btAdicionaImg_Click(sender As Object, e As EventArgs) Handles btAdicionaImg.Click
        Cursor = Cursors.WaitCursor
        OpenFileDialog1.Multiselect = False
        Me.OpenFileDialog1.Filter =
            "Ficheiros JPEG (*.jpg)|*.jpg|Ficheiros GIF (*.gif)|*.gif|Ficheiros PNG (*.png)|*.png|Todos os Ficheiros (*.*)|*.*"
        OpenFileDialog1.ShowDialog()
        Cursor = Cursors.Default
    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles OpenFileDialog1.FileOk

        Dim dlg As OpenFileDialog = CType(sender, OpenFileDialog)
        Dim filePath = dlg.FileName
        ' The file name comes from the posted file handle of the first selected file, not from
        ' FileName.
        Dim fileName As String = Path.GetFileName(CType(dlg.Files(0), HttpPostedFileHandle).PostedFileName)

        If filePath <> "" And fileName <> "" Then
            Cursor = Cursors.WaitCursor
            ' The image is stored under the same key as the serialized model. Only onChanged is
            ' raised after it, and the model is not serialized again.
            vm.SendFileToSaveToDB(filePath, vm.DaKeyDestaques)
            RaiseOnChanged()
            Cursor = Cursors.Default
        End If
        MostraFoto()
    End Sub

    ''' <summary>
    ''' If the view model reports a stored image, the logo is served from the database by key
    ''' through the images connection. Otherwise it shows the white placeholder image.
    ''' </summary>
    Public Sub MostraFoto()
        If vm.VerificaSeTemImagemEscola = True Then
            logo.Image = New DBFileResourceHandler(vm.DaKeyDestaques, conImagens)
        Else
            logo.Image = MyResources.GetImage(MyResourcesImages.white)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the image through the view model and refreshes the logo, without raising onChanged.
    ''' </summary>
    Private Sub btApagaImg_Click(sender As Object, e As EventArgs) Handles btApagaImg.Click
        vm.ApagarImagem()
        MostraFoto()
    End Sub

    ''' <summary>
    ''' Handler for the rename dialog. It updates the caption, rewrites NomeSeccao on every section
    ''' 1 destaque, stores the name in the view model and persists. It then rebuilds the grid so the
    ''' row labels show the new prefix.
    ''' </summary>
    Private Sub DaNomeSeccao1(nome As String)
        seccao1 = nome
        GroupBoxDestaque1.Text = seccao1 + " (Título da secção esquerda do rodapé)"
        vm.DaListaDestaquesSeccao1.ForEach(Sub(d) d.NomeSeccao = seccao1)
        vm.SetNomeSeccao1(nome)
        SerializeModelAndRaiseOnChanged()
        PreencheSeccao1()
    End Sub

    Private Sub DaNomeSeccao2(nome As String)
        seccao2 = nome
        GroupBoxDestaque2.Text = seccao2 + " (Título da secção direita do rodapé)"
        vm.DaListaDestaquesSeccao2.ForEach(Sub(d) d.NomeSeccao = seccao2)
        vm.SetNomeSeccao2(nome)
        SerializeModelAndRaiseOnChanged()
        PreencheSeccao2()
    End Sub

    ''' <summary>
    ''' Serializes the view model's destaques as SeccaoDeDestaquesDaAplicacao under its key, then
    ''' notifies the host. It needs mp, so it can only work after PopulateForm.
    ''' </summary>
    Private Sub SerializeModelAndRaiseOnChanged()
        mp.SerializeModel(Of Destaques.SeccaoDeDestaquesDaAplicacao)(vm.GetDestaques, vm.DaKeyDestaques)
        RaiseOnChanged()
    End Sub

    Private Sub RaiseOnChanged()
        If _onChanged IsNot Nothing Then
            _onChanged.Invoke()
        End If
    End Sub

    ''' <summary>
    ''' Sends the manual PDF from the application's physical web path as a download named
    ''' Destaques.pdf.
    ''' </summary>
    Private Sub LinkLabelManual_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelManual.LinkClicked
        SendFile(Utils.GetPhysicalWebPath(Me) & "Manuais/Destaques.pdf", "Destaques.pdf", DownloadContentType.Pdf)
    End Sub
End Class
