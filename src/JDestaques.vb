''' <summary>
''' Start form of the admin page (Destaques.wgx): MenuDestaques, filled from the settings.
''' </summary>
Public Class JDestaques
    Private Sub JDestaques_Load(sender As Object, e As EventArgs) Handles Me.Load
        MenuDestaques1.PopulateForm(AnoLetivo, Programa, CorFundo, CorFooter, New Destaques.Styler(),
                                    CnnIdent, CnnImagens, User, Nothing)
    End Sub
End Class
