' Stand-in for the editor library's script manager and rich text editor: the editor is a plain textarea.
Imports System.Collections.Specialized
Imports System.Web
Imports System.Web.UI

Namespace Telerik.Web.UI

    Public Class RadScriptManager
        Inherits Control

        ''' <summary>
        ''' Renders nothing here. Telerik's RadScriptManager, like the ASP.NET ScriptManager it
        ''' extends, writes the page's script references.
        ''' </summary>
        Protected Overrides Sub Render(writer As HtmlTextWriter)
        End Sub
    End Class

    Public Class RadEditor
        Inherits Control
        Implements IPostBackDataHandler

        Public Property Content As String
            Get
                Return CStr(ViewState("Content"))
            End Get
            Set(value As String)
                ViewState("Content") = value
            End Set
        End Property

        Public Function LoadPostData(postDataKey As String, postCollection As NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            Content = postCollection(postDataKey)
            Return False
        End Function

        Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
        End Sub

        Protected Overrides Sub Render(writer As HtmlTextWriter)
            writer.Write("<textarea id=""" & ClientID & """ name=""" & UniqueID & """ style=""width:100%;height:300px"">" & vbLf)
            writer.Write(HttpUtility.HtmlEncode(Content))
            writer.Write("</textarea>")
        End Sub
    End Class

End Namespace
