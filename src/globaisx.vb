''' <summary>
''' Session key under which the message pages find their IDadosDestaques object.
''' </summary>
Public Module globaisx
    Public Const SESSION_KEYDestaques As String = "kjfgahsdgfsajdkfxxxxxDestaques"
End Module
