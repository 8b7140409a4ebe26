Imports System.Configuration
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>
''' The editor pages over HTTP, against the host that the README starts: the admin page and
''' the editor page share one session.
''' </summary>
Public Class HostTests
    ''' <summary>
    ''' A single handler with a cookie container keeps the session cookie, so the admin page and the
    ''' editor page share one session across all requests.
    ''' </summary>
    Private ReadOnly cliente As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()}) With {
        .BaseAddress = New Uri(ConfigurationManager.AppSettings("Host"))}

    ''' <summary>
    ''' The arguments are read as name and value pairs. The loop stops at Length - 2, so a trailing
    ''' name without a value is dropped; five arguments give two pairs. The call blocks on Result
    ''' and returns the response body.
    ''' </summary>
    Private Function Enviar(ParamArray campos As String()) As String
        Dim pares As New List(Of KeyValuePair(Of String, String))
        For i = 0 To campos.Length - 2 Step 2
            pares.Add(New KeyValuePair(Of String, String)(campos(i), campos(i + 1)))
        Next
        Return cliente.PostAsync("Destaques.wgx", New FormUrlEncodedContent(pares)).Result.Content.ReadAsStringAsync().Result
    End Function

    Private Function Editor(html As String) As String
        ' Takes the first textarea's content, skips one leading newline and decodes HTML entities;
        ' with no textarea it returns an empty string.
        Return WebUtility.HtmlDecode(Regex.Match(html, "<textarea[^>]*>\n?(.*?)</textarea>", RegexOptions.Singleline).Groups(1).Value)
    End Function

    <Fact>
    Public Sub PaginaDoEditorMostraAMensagemEGuardaAEditada()
        ' A random suffix lets the test find its own row among rows already stored on the host.
        Dim titulo = "Teste " & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' The first GET opens the session that the following posts rely on.
        cliente.GetStringAsync("Destaques.wgx").Wait()
        Enviar("control", "btNovoDestaque1", "event", "LinkClicked")
        Enviar("control", "TxtTituloSec1", "event", "TextChanged", "Text", titulo)
        Enviar("control", "APB_contentorMensagem1", "event", "message", "CaixaAtiva", "1", "messagetext", "<p>Original</p>")
        Enviar("control", "btGravar1", "event", "Click")
        Dim vista = Enviar("control", "BtNao", "event", "Click")
        ' Each view line gives the row index in group 1 and the title in group 2.
        Dim linhas = Regex.Matches(vista, "row (\d+): \S+ \| .* - (.*)").Cast(Of Match)()
        ' First throws if no row carries the title, so the test fails here when the save did not
        ' happen.
        Dim linha = linhas.First(Function(m) m.Groups(2).Value.Trim() = titulo).Groups(1).Value
        Enviar("control", "DGVSeccao1", "event", "CellClick", "RowIndex", linha, "ColumnIndex", "1")

        Dim pagina = cliente.GetStringAsync("WebComponent/Mensagem1.aspx").Result
        Assert.Equal("<p>Original</p>", Editor(pagina))

        ' The page's script sends each change; a postback of the page must not put the stored text back.
        Enviar("control", "APB_contentorMensagem1", "event", "message", "CaixaAtiva", "1", "messagetext", "<p>Editada</p>")
        ' The view state comes from the earlier page load and is posted back with the changed
        ' editor text.
        Dim viewState = Regex.Match(pagina, "id=""__VIEWSTATE"" value=""([^""]*)""").Groups(1).Value
        cliente.PostAsync("WebComponent/Mensagem1.aspx", New FormUrlEncodedContent(New Dictionary(Of String, String) From {
            {"__VIEWSTATE", viewState}, {"RadEditor1", "<p>Editada</p>"}})).Result.EnsureSuccessStatusCode()
        Enviar("control", "btGravar1", "event", "Click")

        Enviar("control", "DGVSeccao1", "event", "CellClick", "RowIndex", linha, "ColumnIndex", "1")
        Assert.Equal("<p>Editada</p>", Editor(cliente.GetStringAsync("WebComponent/Mensagem1.aspx").Result))
        Enviar("control", "DGVSeccao1", "event", "CellClick", "RowIndex", linha, "ColumnIndex", "4")
        ' Column 4 followed by BtSim must leave a view in which the test's title no longer
        ' appears.
        Assert.DoesNotContain(titulo, Enviar("control", "BtSim", "event", "Click"))
    End Sub
End Class
