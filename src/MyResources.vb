' Builds resource handles for files embedded in this assembly, turning icon and image enum values
' into resource names through their description text, and writes byte arrays out to temporary
' files whose paths callers can use.
Imports System.Reflection
Imports Gizmox.WebGUI.Common.Resources
Imports InovarMais.Core.Extensions

Friend Class MyResources
    ''' <summary>
    ''' Captured once when the class is first used; because this code runs from the same assembly,
    ''' every handle points at resources compiled into it.
    ''' </summary>
    Private Shared resourceAssembly As Assembly = Reflection.Assembly.GetExecutingAssembly
    Private Shared Function GetHandle(ByVal file As String) As AssemblyResourceHandle
        Return New AssemblyResourceHandle(resourceAssembly, file)
    End Function

    Friend Shared Function GetIcon(ByVal icon As MyResourcesIcons) As AssemblyResourceHandle
        Return GetHandle(icon.GetDescription)
    End Function
    Friend Shared Function GetImage(ByVal image As MyResourcesImages) As AssemblyResourceHandle
        Return GetHandle(image.GetDescription)
    End Function

    ''' <summary>
    ''' Returns "" on any failure, after deleting a temp file that was already created.
    ''' </summary>
    Public Shared Function GetTempPath(ByVal file As Byte()) As String
        Dim tempFile = ""
        Try
            ' GetTempFileName already creates an empty file on disk, which is why the catch must
            ' remove it when the write fails.
            tempFile = System.IO.Path.GetTempFileName()
            System.IO.File.WriteAllBytes(tempFile, file)
            Return tempFile
        Catch
            If tempFile <> "" Then System.IO.File.Delete(tempFile)
            Return ""
        End Try
    End Function
End Class
