' Works like the first message page but uses the second text: on first load only, the editor and a
' session entry receive the session data's second message.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Public Class Mensagem2
    Inherits Gizmox.WebGUI.Forms.Hosts.AspPageBase
    Private ReadOnly Property SessaoDados() As IDadosDestaques
        Get
            Return DirectCast(Session(globaisx.SESSION_KEYDestaques), IDadosDestaques)
        End Get
    End Property

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' A missing session object leaves both the editor and the session entry untouched, and
        ' postbacks are skipped so user edits survive.
        If SessaoDados IsNot Nothing AndAlso Not IsPostBack Then
            HttpContext.Current.Session("Mensagem2") = SessaoDados.Mensagem2
            RadEditor1.Content = SessaoDados.Mensagem2
        End If
    End Sub
End Class
