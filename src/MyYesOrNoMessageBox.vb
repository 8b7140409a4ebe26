''' <summary>
''' Yes/no confirmation form: callers set an upper-cased caption and the message through write-only
''' properties, subscribe to BotaoSimClicked or BotaoNaoClicked, then show it. Each button raises
''' its event, detaches every subscriber, then closes and disposes the form. Closing by any other
''' route also detaches subscribers without raising either event, so handlers run only on an
''' explicit choice.
''' </summary>
Public Class MyYesOrNoMessageBox
    Inherits InovarMais.Core.Web.FormBase
    <System.ComponentModel.Browsable(False)>
    Public WriteOnly Property _TituloMensagem() As String
        Set(ByVal vNewValue As String)
            Me.Text = vNewValue.ToUpper()
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    Public WriteOnly Property _ConteudoMensagem() As String
        Set(ByVal vNewValue As String)
            Me.txtMsg.Text = vNewValue
        End Set
    End Property

    Public Event BotaoNaoClicked()
    Public Event BotaoSimClicked()
    Private Sub BtNao_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtNao.Click
        ' Raised before the handlers are removed; swapping these two lines would mean nobody is
        ' notified.
        RaiseEvent BotaoNaoClicked()
        DisposeHandlers()
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub BtSim_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtSim.Click
        RaiseEvent BotaoSimClicked()
        DisposeHandlers()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub MyYesOrNoMessageBox_FormClosing(ByVal sender As Object, ByVal e As Gizmox.WebGUI.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        DisposeHandlers()
        Dispose()
    End Sub

    ''' <summary>
    ''' Walks each event's invocation list and removes every delegate; the backing fields are
    ''' Nothing when nobody subscribed, so they are checked first.
    ''' </summary>
    Private Sub DisposeHandlers()

        If BotaoNaoClickedEvent IsNot Nothing Then
            For Each d As System.Delegate In BotaoNaoClickedEvent.GetInvocationList
                RemoveHandler BotaoNaoClicked, CType(d, BotaoNaoClickedEventHandler)
            Next
        End If

        If BotaoSimClickedEvent IsNot Nothing Then
            For Each d As System.Delegate In BotaoSimClickedEvent.GetInvocationList
                RemoveHandler BotaoSimClicked, CType(d, BotaoSimClickedEventHandler)
            Next
        End If
    End Sub

End Class
