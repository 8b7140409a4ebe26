' Ligação e remoção dos handlers dos controlos vigiados (só TextBox).
Imports Gizmox.WebGUI.Forms

Partial Public Class WarningOnDirty

    Private Sub SearchHandlersToSetIfDirty(ctrl As Control)
        Dim txt = TryCast(ctrl, TextBox)
        If txt Is Nothing Then Exit Sub
        RemoveHandler txt.TextChanged, AddressOf PaintWarningControl
        AddHandler txt.TextChanged, AddressOf PaintWarningControl
    End Sub

    Private Sub Disable()
        If gWatchedCtrls Is Nothing Then Exit Sub
        For Each ctrl As Control In gWatchedCtrls
            Disable(ctrl)
        Next
    End Sub

    ''' <summary>
    ''' A watched container loses the handlers of the controls at any depth inside it.
    ''' </summary>
    Private Sub Disable(ctrl As Control)
        RemoveHandler ctrl.TextChanged, AddressOf PaintWarningControl
        For Each c As Control In ctrl.Controls
            Disable(c)
        Next
    End Sub

End Class
