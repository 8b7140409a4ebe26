' Stand-in for the maker's shared library, InovarMais.Core names: base forms, download, paths, styles, enum descriptions.
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.CompilerServices
Imports System.Web
Imports System.Web.SessionState

Namespace InovarMais.Core.Web

    Public Class FormBase
        Inherits Gizmox.WebGUI.Forms.Form
    End Class

    Public Class UserControlBase
        Inherits Gizmox.WebGUI.Forms.UserControl

        Public ReadOnly Property Session As HttpSessionState
            Get
                Return HttpContext.Current.Session
            End Get
        End Property

        Public Sub SendFile(path As String, name As String, type As DownloadContentType)
            Dim response = HttpContext.Current.Response
            response.ClearContent()
            response.ContentType = InovarMais.Core.Extensions.GetDescription(type)
            response.AddHeader("Content-Disposition", "attachment; filename=""" & name & """")
            response.WriteFile(path)
        End Sub
    End Class

    Public Enum DownloadContentType
        <Description("application/pdf")> Pdf
    End Enum

    Public Module Utils
        Public Function GetPhysicalWebPath(control As Gizmox.WebGUI.Forms.Control) As String
            Dim root = If(HttpRuntime.AppDomainAppPath, AppDomain.CurrentDomain.BaseDirectory)
            If Not root.EndsWith(Path.DirectorySeparatorChar) Then root &= Path.DirectorySeparatorChar
            Return root
        End Function
    End Module

End Namespace

Namespace InovarMais.Core.Web.Style

    Public Class Styler
        ' The stand-in has no theme, so there are no CustomTemplate styles to apply.
        Public Shared Sub ForceApply(control As Gizmox.WebGUI.Forms.Control)
        End Sub
    End Class

End Namespace

Namespace InovarMais.Core.Extensions

    Public Module EnumExtensions
        <Extension>
        Public Function GetDescription(value As [Enum]) As String
            Dim name = value.ToString()
            Dim attr = CType(Attribute.GetCustomAttribute(value.GetType().GetField(name), GetType(DescriptionAttribute)), DescriptionAttribute)
            Return If(attr Is Nothing, name, attr.Description)
        End Function
    End Module

End Namespace
