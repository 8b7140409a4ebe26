' Stand-in for Visual WebGUI (Gizmox.WebGUI): resource handles (images served to the browser) and
' the handle of an uploaded file.
Imports System.IO
Imports System.Reflection

Namespace Gizmox.WebGUI.Common.Resources
    Public MustInherit Class ResourceHandle
        Public ReadOnly Property Name As String

        Protected Sub New(name As String)
            Me.Name = name
        End Sub

        Public MustOverride Function GetBytes() As Byte()
    End Class

    ''' <summary>The file embedded in the assembly under that name.</summary>
    Public Class AssemblyResourceHandle
        Inherits ResourceHandle
        Private ReadOnly assembly As Assembly

        Public Sub New(assembly As Assembly, file As String)
            MyBase.New(file)
            Me.assembly = assembly
        End Sub

        Public Overrides Function GetBytes() As Byte()
            Using s = assembly.GetManifestResourceStream(Name)
                If s Is Nothing Then Return Nothing
                Using m As New MemoryStream()
                    s.CopyTo(m)
                    Return m.ToArray()
                End Using
            End Using
        End Function
    End Class

    Public Class HttpPostedFileHandle
        Public ReadOnly Property PostedFileName As String

        Public Sub New(postedFileName As String)
            Me.PostedFileName = postedFileName
        End Sub
    End Class
End Namespace
