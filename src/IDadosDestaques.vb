''' <summary>
''' Two message texts with their edit flags, kept in session for the message pages.
''' </summary>
Public Interface IDadosDestaques
    Property Mensagem1 As String
    Property Mensagem2 As String
    Property PodeEditar1 As Boolean
    Property PodeEditar2 As Boolean
End Interface
