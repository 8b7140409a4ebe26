Imports System.Drawing
Imports System.Web
Imports Gizmox.WebGUI.Forms
Imports InovarMais.Core.Extensions

''' <summary>UiExtensions, MyResources, the manual and the copy of the active destaque.</summary>
Public Class HelperTests
    <Fact>
    Public Sub GrelhaLimpaEUltimaLinha()
        ' With the add-row option off, Rows holds only the two added rows, so LastRow must return
        ' the second one, Rows(1).
        Dim g As New DataGridView With {.AllowUserToAddRows = False}
        g.Rows.Add("a")
        g.Rows.Add("b")
        Assert.Same(g.Rows(1), g.LastRow())
        g.CurrentRow = g.Rows(0)
        ' Clear must empty the rows and also reset CurrentRow to Nothing, which the next two
        ' assertions check.
        g.Clear()
        Assert.Empty(g.Rows)
        Assert.Null(g.CurrentRow)
    End Sub

    <Fact>
    Public Sub UltimaLinhaSaltaALinhaNova()
        ' With the add-row option on, LastRow must still return Rows(1), the last added row, so
        ' any trailing row the grid keeps for new entries is not returned.
        Dim g As New DataGridView With {.AllowUserToAddRows = True}
        g.Rows.Add("a")
        g.Rows.Add("b")
        Assert.Same(g.Rows(1), g.LastRow())
    End Sub

    <Fact>
    Public Sub ListaFilhosCliqueEIntervalo()
        Dim lv As New ListView
        lv.Items.Add("x")
        lv.ClearRows()
        Assert.Empty(lv.Items)

        Dim p As New Panel, filho As New Panel, neto As New Label, apagados As New List(Of String)
        filho.Controls.Add(neto)
        p.Controls.Add(filho)
        ' The Disposed handlers record the order in which the controls are disposed.
        AddHandler neto.Disposed, Sub() apagados.Add("neto")
        AddHandler filho.Disposed, Sub() apagados.Add("filho")
        p.DisposeChildren()
        ' The grandchild must be disposed before the child, so DisposeChildren works from the
        ' deepest level up.
        Assert.Equal({"neto", "filho"}, apagados)
        Assert.Empty(p.Controls)
        ' The child's own collection must be empty as well, so the nested controls are removed,
        ' not only disposed.
        Assert.Empty(filho.Controls)

        Dim g As New DataGridView With {.AllowUserToAddRows = False}
        ' DataGridViewCellEventArgs takes the column first and then the row, so every case here
        ' clicks column 1. With no rows, the click is skipped.
        Assert.True(g.SkipCellClick(New DataGridViewCellEventArgs(1, 0)))
        g.Rows.Add("a")
        ' A row exists but nothing is current, so the click is still skipped.
        Assert.True(g.SkipCellClick(New DataGridViewCellEventArgs(1, 0)))
        g.CurrentRow = g.Rows(0)
        ' Row index -1 lies outside the rows and must be skipped.
        Assert.True(g.SkipCellClick(New DataGridViewCellEventArgs(1, -1)))
        ' Row 1 does not exist in a one-row grid, so it must be skipped too.
        Assert.True(g.SkipCellClick(New DataGridViewCellEventArgs(1, 1)))
        ' Only an existing row, clicked while a current row is set, makes SkipCellClick return
        ' False.
        Assert.False(g.SkipCellClick(New DataGridViewCellEventArgs(1, 0)))

        ' Both bounds are inclusive: 1 and 3 count as between, 0 and 4 do not.
        Assert.Equal({False, True, True, True, False}, {0, 1, 2, 3, 4}.Select(Function(i) i.IsBetween(1, 3)))
        ' The inclusive upper bound also holds for dates.
        Assert.True(#1/31/2026#.IsBetween(#1/1/2026#, #1/31/2026#))
        ' 2.5 is above the upper bound 2.4, so the result must be False.
        Assert.False(2.5.IsBetween(1.0, 2.4))
    End Sub

    <Fact>
    Public Sub ImagemEmbutidaEFicheiroTemporario()
        Dim h = MyResources.GetImage(MyResourcesImages.white)
        Assert.Equal("white.jpg", h.Name)
        Dim b = h.GetBytes()
        ' Checks the leading bytes of the embedded image, not just that some bytes came back.
        Assert.Equal({&HFF, &HD8}, b.Take(2).Select(Function(x) CInt(x)))
        ' GetTempPath writes the bytes to a file and returns its path. The read-back must match
        ' byte for byte before the file is removed.
        Dim f = MyResources.GetTempPath(b)
        Assert.Equal(b, IO.File.ReadAllBytes(f))
        IO.File.Delete(f)
    End Sub

    <Fact>
    Public Sub TodosOsRecursosEFalhaDoTemporario()
        ' Every member of each enum is checked, so a new member must have a resource whose name
        ' equals its Description.
        For Each i As MyResourcesIcons In [Enum].GetValues(GetType(MyResourcesIcons))
            Assert.Equal(i.GetDescription(), MyResources.GetIcon(i).Name)
            Assert.NotEmpty(MyResources.GetIcon(i).GetBytes())
        Next
        For Each i As MyResourcesImages In [Enum].GetValues(GetType(MyResourcesImages))
            Assert.Equal(i.GetDescription(), MyResources.GetImage(i).Name)
            Assert.NotEmpty(MyResources.GetImage(i).GetBytes())
        Next
        ' Nothing must give an empty path rather than an exception.
        Assert.Equal("", MyResources.GetTempPath(Nothing))
    End Sub

    <Fact>
    Public Sub ManualEnviadoComoPdf()
        Dim p = Abrir("Destaques")
        Enviar(p, "LinkLabelManual", "LinkClicked")
        ' This is the response of the HttpContext that Abrir installed through NovoPedido.
        Dim r = HttpContext.Current.Response
        Assert.Equal("application/pdf", r.ContentType)
        Assert.Contains("filename=""Destaques.pdf""", r.Headers("Content-Disposition"))
    End Sub

    <Fact>
    Public Sub DaDestaqueAtivo1_DevolveCopiaIndependente()
        BaseVazia()
        NovoPedido()
        ' The view model is built on the tests' own year and programa, so it uses the same key
        ' that BaseVazia cleared.
        Dim vm As New MenuDestaquesVM(Configuracao.AnoLetivo, Configuracao.Programa, Color.Empty, Color.Empty, Cnn, Cnn, "")
        vm.CriarDestaque("Avisos", "Reunião", "m", 1).Ativo = True
        ' The title is changed on the returned object, and both the section list and a second call
        ' must keep the stored title, so the result is a separate copy.
        Dim c = vm.DaDestaqueAtivo1()
        c.Titulo = "Outro"
        Assert.Equal("Reunião", vm.DaListaDestaquesSeccao1().Single().Titulo)
        Assert.Equal("Reunião", vm.DaDestaqueAtivo1().Titulo)
    End Sub
End Class
