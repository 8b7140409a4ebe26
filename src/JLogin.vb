Imports Gizmox.WebGUI.Forms

''' <summary>
''' Start form of the login page (Login.wgx): its footer shows the active destaques, or the default
''' footer when neither section has one.
''' </summary>
Public Class JLogin
    Private Sub JLogin_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim lf = MenuDestaquesVM.MostraMensagemLogin(AnoLetivo, Programa, CorFundo, CorFooter, CnnImagens, CnnIdent)
        If lf.destaque1.Ativo OrElse lf.destaque2.Ativo Then
            Dim footer As New VisualizarDestaqueLogin With {.Name = "VisualizarDestaqueLogin1", .Dock = DockStyle.Bottom}
            Controls.Add(footer)
            footer.PopulateForm(lf)
        Else
            Dim footer As New VisualizarLoginDefault With {.Name = "VisualizarLoginDefault1", .Dock = DockStyle.Bottom}
            Controls.Add(footer)
            footer.PopulateForm(lf)
        End If
    End Sub
End Class
