Imports Gizmox.WebGUI.Common
Imports Gizmox.WebGUI.Forms
Imports GalmelioMais.Core.Web

Public Class VisualizarLoginDefault
    Inherits UserControlBase

    Public Sub New()
        ' Initializes the web designer generated components.
        InitializeComponent()
    End Sub

    Public Sub PopulateForm(ByVal p As MenuDestaquesVM.LoginFooter)
        Me.BackColor = p.corFundo
        PnlFooter.BackColor = p.corFooter
        ' The logo is a background image, not the Image property.
        pb_logoGalmelio.BackgroundImage = MyResources.GetImage(MyResourcesImages.logoGalmelio)

        Dim texto As String = "Empresa Exemplo - Sistemas de Informação© {0} - Todos os direitos reservados"
        ' The year comes from the server clock each time the footer is populated, replacing the
        ' fixed year set in the designer.
        lbl_copyright.Text = String.Format(texto, Date.Now.Year)
    End Sub

    Private Sub pb_logoGalmelio_Click(sender As Object, e As EventArgs) Handles pb_logoGalmelio.Click
        Link.Open("http://www.empresa-exemplo.example/")
    End Sub
End Class
