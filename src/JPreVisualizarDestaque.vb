' Pré-visualização do rodapé da página de login com os destaques indicados.
Public Class JPreVisualizarDestaque

    Public Sub PopulateForm(p As PreVisualizarHelper)
        ' Both destaques are forced to Ativo = True, so the preview shows both sections whatever
        ' state they were saved in. The colours come straight from the helper.
        Dim lf As New MenuDestaquesVM.LoginFooter With {
            .destaque1 = New Destaques.Destaque(p.NomeSeccao1, p.Titulo1, p.Mensagem1, True),
            .destaque2 = New Destaques.Destaque(p.NomeSeccao2, p.Titulo2, p.Mensagem2, True),
            .corFundo = p.CorFundo,
            .corFooter = p.CorFooter
        }
        VisualizarDestaqueLogin1.PopulateForm(lf)
    End Sub

    ''' <summary>
    ''' This holds the values the caller typed in, which are not yet saved, for one preview.
    ''' </summary>
    Public Class PreVisualizarHelper
        Public Property CorFundo As System.Drawing.Color
        Public Property CorFooter As System.Drawing.Color
        Public Property NomeSeccao1 As String
        Public Property NomeSeccao2 As String
        Public Property Titulo1 As String
        Public Property Titulo2 As String
        Public Property Mensagem1 As String
        Public Property Mensagem2 As String
    End Class

End Class
