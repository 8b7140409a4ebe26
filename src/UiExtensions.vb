' Extension helpers for WebGUI grids, list views and containers: clearing rows, finding the last
' data row, recursively disposing child controls, deciding when a grid cell click should be
' ignored, and inclusive range checks for several numeric and date types. SkipCellClick relies on
' the Integer IsBetween overload.
Imports System.Runtime.CompilerServices
Imports Gizmox.WebGUI
Imports Gizmox.WebGUI.Common.Resources
Imports Gizmox.WebGUI.Forms
Public Module UiExtensions
    <Extension()>
    Public Sub Clear(ByVal grid As Forms.DataGridView)
        grid.EndEdit()
        grid.ClearSelection()
        grid.Rows.Clear()
        grid.Update()
    End Sub
    <Extension()>
    Public Sub ClearRows(ByRef lv As Forms.ListView)
        lv.Items.Clear()
        lv.Update()
    End Sub
    <Extension()>
    Public Function LastRow(ByVal grid As Forms.DataGridView) As Forms.DataGridViewRow
        Dim i As Integer

        i = grid.Rows.Count - 1
        ' The new-row placeholder sits last when AllowUserToAddRows is set, so it is skipped: with
        ' 3 rows including it, index 1 is returned. A grid with only the placeholder gives index
        ' -1 and the indexer throws.
        If grid.AllowUserToAddRows Then i -= 1
        Return grid.Rows(i)
    End Function
    <Extension()>
    Public Sub DisposeChildren(ByVal control As Forms.Control)
        Try
            For Each d_ctrl As Forms.Control In control.Controls
                ' Children are disposed depth-first before their parent, and a failure on one
                ' control is swallowed so the loop continues.
                If d_ctrl.HasChildren Then DisposeChildren(d_ctrl)
                Try
                    d_ctrl.UnregisterClientAction()
                    d_ctrl.Dispose()
                Catch
                End Try
            Next
            control.Controls.Clear()
            control.Update()
        Catch
        End Try
    End Sub
    <Extension()>
    Public Function SkipCellClick(ByVal dg As Forms.DataGridView, ByVal e As DataGridViewCellEventArgs) As Boolean
        ' For an empty grid the range is 0 to -1, so every index counts as out of range; header
        ' clicks with RowIndex -1 are skipped too.
        Dim outOfRange = Not e.RowIndex.IsBetween(0, dg.Rows.Count - 1)
        Dim noCurrentRow = dg.CurrentRow Is Nothing
        Dim noRows = dg.Rows.Count = 0

        Return outOfRange OrElse noCurrentRow OrElse noRows
    End Function

    <Extension()>
    Public Function IsBetween(ByVal value As Integer, ByVal min As Integer, ByVal max As Integer) As Boolean
        ' Both bounds are inclusive: 5.IsBetween(1, 5) is True.
        Return value >= min AndAlso value <= max
    End Function
    <Extension()>
    Public Function IsBetween(ByVal value As Double, ByVal min As Double, ByVal max As Double) As Boolean
        Return value >= min AndAlso value <= max
    End Function

    <Extension()>
    Public Function IsBetween(ByVal value As Long, ByVal min As Long, ByVal max As Long) As Boolean
        Return value >= min AndAlso value <= max
    End Function
    <Extension()>
    Public Function IsBetween(ByVal value As Date, ByVal min As Date, ByVal max As Date) As Boolean
        Return value >= min AndAlso value <= max
    End Function

End Module
