' Stand-in for Visual WebGUI (Gizmox.WebGUI): the HTTP router for *.wgx pages. GET answers the
' page's text view; POST fires the event named by the fields "control" and "event" (the other
' fields, and an uploaded file, go with it) and answers the view, unless a handler sent a file.
Imports System.IO
Imports System.Web
Imports System.Web.SessionState
Imports Gizmox.WebGUI.Forms

Namespace Gizmox.WebGUI.Server
    Public Class Router
        Implements IHttpHandler, IRequiresSessionState

        Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
            Get
                Return True
            End Get
        End Property

        Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
            Dim request = context.Request
            Dim response = context.Response
            SyncLock Application.Gate
                Dim page = Application.GetPage(Path.GetFileNameWithoutExtension(request.Path))
                If page Is Nothing Then
                    response.StatusCode = 404
                    Return
                End If
                response.ContentType = "text/plain"
                response.ContentEncoding = Text.Encoding.UTF8
                If request.HttpMethod = "POST" Then
                    Dim target = Application.Find(page, request.Form("control"))
                    If target Is Nothing Then
                        response.StatusCode = 404
                        response.Write("no control " & request.Form("control"))
                        Return
                    End If
                    Dim fields As New List(Of String)
                    For Each key In request.Form.AllKeys.Where(Function(k) k <> "control" AndAlso k <> "event")
                        fields.Add(key)
                        fields.Add(request.Form(key))
                    Next
                    If request.Files.Count > 0 Then
                        Dim temp = Path.GetTempFileName()
                        request.Files(0).SaveAs(temp)
                        fields.AddRange({"FileName", temp, "PostedFileName", request.Files(0).FileName})
                    End If
                    Application.Fire(target, request.Form("event"), fields.ToArray())
                End If
                If response.ContentType = "text/plain" Then response.Write(Application.Render(page))
            End SyncLock
        End Sub
    End Class
End Namespace
