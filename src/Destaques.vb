' Model of the two announcement (destaque) sections of one programa and school year.
Namespace Destaques

    ''' <summary>
    ''' Serializable lets BinaryFormatter write this class, as NewModelPersistence_ does. Destaque
    ''' sits inside the lists of SeccaoDeDestaquesDaAplicacao, so without this attribute serializing
    ''' a whole section would throw.
    ''' </summary>
    <Serializable>
    Public Class Destaque
        Public Property NomeSeccao As String
        Public Property Titulo As String
        Public Property Mensagem As String
        Public Property Ativo As Boolean

        ''' <summary>
        ''' The parameters share the property names, so the Me. prefix is what sends each value to
        ''' the property instead of back to the parameter.
        ''' </summary>
        Sub New(NomeSeccao As String, Titulo As String, Mensagem As String, Ativo As Boolean)
            Me.NomeSeccao = NomeSeccao
            Me.Titulo = Titulo
            Me.Mensagem = Mensagem
            Me.Ativo = Ativo
        End Sub
    End Class

    <Serializable>
    Public Class SeccaoDeDestaquesDaAplicacao
        Public Property anoLetivo As Integer
        Public Property programa As String
        ''' <summary>
        ''' The section names start as empty strings rather than Nothing.
        ''' </summary>
        Public Property seccao1 As String = ""
        Public Property seccao2 As String = ""
        ''' <summary>
        ''' Both lists start empty, so a new section holds no destaques but never a Nothing list.
        ''' </summary>
        Public Property LDestaques1 As New List(Of Destaque)
        Public Property LDestaques2 As New List(Of Destaque)

        Sub New(anoLetivo As Integer, programa As String)
            Me.anoLetivo = anoLetivo
            Me.programa = programa
        End Sub
    End Class

    Public Class Styler
        Public Property BtNovoLogotipo As String = "BtNovoLogotipo"
        Public Property BtApagarLogotipo As String = "BtApagarLogotipo"
        Public Property BtGravar As String = "BtGravar"
        Public Property BtPrevisualizar As String = "BtPrevisualizar"
    End Class

End Namespace
