' Serves the bytes that FicheirosDB stores under a key as a resource.
Imports Gizmox.WebGUI.Common.Resources

Public Class DBFileResourceHandler
    Inherits ResourceHandle

    Private ReadOnly cnn As String

    Sub New(key As String, connectionString As String)
        MyBase.New(key)
        cnn = connectionString
    End Sub

    Public Overrides Function GetBytes() As Byte()
        Return New FicheirosDB(cnn).Get(Name)
    End Function
End Class
