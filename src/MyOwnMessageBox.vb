''' <summary>
''' Shows a caption and message that callers set through SetTitle and SetMessage; pressing OK closes
''' the form, and closing by any route disposes it through the FormClosing handler.
''' </summary>
Public Class MyOwnMessageBox
    Inherits InovarMais.Core.Web.FormBase
    Public Sub SetTitle(ByVal title As String)
        Me.Text = title
    End Sub
    Public Sub SetMessage(ByVal message As String)
        Me.txtMsg.Text = message
    End Sub
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub MyOwnMessageBox_FormClosing(ByVal sender As Object, ByVal e As Gizmox.WebGUI.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dispose()
    End Sub
End Class
