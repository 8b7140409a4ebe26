''' <summary>
''' Fills a login footer with two highlight entries (section name, title and HTML message each) plus
''' a logo and an info line, taking texts and colours from the passed model. PopulateForm sets
''' everything in one pass, and the logo click opens a fixed site address.
''' </summary>
Public Class VisualizarDestaqueLogin
    Inherits GalmelioMais.Core.Web.UserControlBase


    Public Sub PopulateForm(ByVal p As MenuDestaquesVM.LoginFooter)


        ' The model and both of its highlight entries must be non-null, or this throws before any
        ' colours are set.
        Me.LblNomeSec1.Text = p.destaque1.NomeSeccao
        Me.LblNomeSec2.Text = p.destaque2.NomeSeccao
        Me.LblTitulo1.Text = p.destaque1.Titulo
        Me.LblTitulo2.Text = p.destaque2.Titulo

        HtmlBox1.BackColor = Drawing.Color.Transparent
        HtmlBox2.BackColor = Drawing.Color.Transparent

        ' Only an exact "IE" browser name matches. IE gets black labels and black message text;
        ' other browsers keep the labels' existing colour and get white message text.
        If System.Web.HttpContext.Current.Request.Browser.Browser = "IE" Then
            Me.LblNomeSec1.ForeColor = Drawing.Color.Black
            Me.LblNomeSec2.ForeColor = Drawing.Color.Black
            Me.LblTitulo1.ForeColor = Drawing.Color.Black
            Me.LblTitulo2.ForeColor = Drawing.Color.Black
            ' Mensagem is inserted as-is inside the span, which only adds size, colour and font
            ' around it.
            Me.HtmlBox1.Html = "<span  style=""font-size:11px; color:black; font-family:Arial"">" & p.destaque1.Mensagem & "</span>"
            Me.HtmlBox2.Html = "<span style=""font-size:11px; color:black; font-family:Arial"">" & p.destaque2.Mensagem & "</span>"
        Else
            Me.HtmlBox1.Html = "<span  style=""font-size:11px; color:white; font-family:Arial"">" & p.destaque1.Mensagem & "</span>"
            Me.HtmlBox2.Html = "<span style=""font-size:11px; color:white; font-family:Arial"">" & p.destaque2.Mensagem & "</span>"
        End If



        Me.BackColor = p.corFundo
        Me.PnlFooter.BackColor = p.corFooter

        Me.PbLogoGalmelio.BackgroundImage = MyResources.GetImage(MyResourcesImages.LogoGalmelioSplash)
        Dim strInfo As String = "Empresa Exemplo - Sistemas de Informação© {0} - Todos os direitos reservados http:www.empresa.example | geral@empresa.example | +351 200 000 000"
        ' The {0} placeholder receives the server's current year on each call.
        Me.lblInfoGalmelio.Text = String.Format(strInfo, DateTime.Now.Year)

    End Sub

    Private Sub PbLogoGalmelio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PbLogoGalmelio.Click
        Gizmox.WebGUI.Forms.Link.Open("http://www.empresa.example/")
    End Sub
End Class
