' Ligação e remoção dos handlers dos controlos vigiados (só TextBox).
Imports Gizmox.WebGUI.Forms

Partial Public Class WarningOnDirty

    Private Sub SearchHandlersToSetIfDirty(ctrl As Control)
        Dim txt = TryCast(ctrl, TextBox)
        If txt Is Nothing Then Exit Sub
        RemoveHandler txt.TextChanged, AddressOf PaintWarningControl
        AddHandler txt.TextChanged, AddressOf PaintWarningControl
        If Not gWatchedCtrls.Contains(txt) Then gWatchedCtrls.Add(txt)
    End Sub

    Private Sub Disable()
        If gWatchedCtrls Is Nothing Then Exit Sub
        For Each ctrl As Control In gWatchedCtrls
            RemoveHandler ctrl.TextChanged, AddressOf PaintWarningControl
        Next
    End Sub

End Class
