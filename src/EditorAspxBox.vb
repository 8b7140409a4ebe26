Imports GalmelioMais.Core.Web


Public Class EditorAspxBox
    Inherits Gizmox.WebGUI.Forms.Hosts.AspPageBox

    Private ReadOnly Property RefMenu As MenuDestaques
        Get
            Return DirectCast(Web.HttpContext.Current.Session("RefMenuDestaques"), MenuDestaques)
        End Get
    End Property

    ''' <summary>
    ''' Handles "message" events from the hosted page. CaixaAtiva selects the section that receives
    ''' the text, and values other than 1 or 2 are ignored. Other events go to the base box.
    ''' </summary>
    Protected Overrides Sub FireEvent(objEvent As Gizmox.WebGUI.Common.Interfaces.IEvent)
        If objEvent.Type = "message" Then
            ' The session must hold a MenuDestaques under "RefMenuDestaques" before any message
            ' arrives.
            Dim uscMenu = RefMenu

            Select Case CInt(objEvent("CaixaAtiva"))
                Case 1
                    Web.HttpContext.Current.Session("Mensagem1") = objEvent("messagetext")
                    ' The unsaved-changes warning is raised only while that section's save button
                    ' is enabled.
                    If uscMenu.btGravar1.Enabled Then uscMenu.dirtyWarningSec1.IsInEditMode = True

                Case 2
                    Web.HttpContext.Current.Session("Mensagem2") = objEvent("messagetext")
                    If uscMenu.btGravar2.Enabled Then uscMenu.dirtyWarningSec2.IsInEditMode = True
            End Select
        Else
            MyBase.FireEvent(objEvent)
        End If


    End Sub


End Class
