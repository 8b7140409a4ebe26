' Stand-in for Visual WebGUI (Gizmox.WebGUI): the data grid with its columns, rows and cell styles.
Imports System.ComponentModel
Imports System.Text
Imports Gizmox.WebGUI.Common.Interfaces
Imports Gizmox.WebGUI.Common.Resources

Namespace Gizmox.WebGUI.Forms
    Public Class DataGridView
        Inherits Control
        Implements ISupportInitialize

        Public Event CellClick As DataGridViewCellEventHandler

        Public Sub New()
            Rows = New DataGridViewRowCollection(Me)
        End Sub

        Public ReadOnly Property Columns As New DataGridViewColumnCollection
        Public ReadOnly Property Rows As DataGridViewRowCollection
        Public ReadOnly Property RowTemplate As New DataGridViewRow
        Public Property CurrentRow As DataGridViewRow
        Public Property AllowUserToAddRows As Boolean = True
        Public Property RowHeadersVisible As Boolean = True
        Public Property BackgroundColor As Color
        Public Property ColumnHeadersDefaultCellStyle As DataGridViewCellStyle
        Public Property ColumnHeadersHeightSizeMode As DataGridViewColumnHeadersHeightSizeMode

        Public ReadOnly Property RowCount As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public Sub EndEdit()
        End Sub

        Public Sub ClearSelection()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>A click on a cell makes its row the current one, then raises CellClick.</summary>
        Protected Friend Overrides Sub FireEvent(objEvent As IEvent)
            If objEvent.Type = "CellClick" Then
                Dim row = CInt(objEvent("RowIndex"))
                Dim column = CInt(objEvent("ColumnIndex"))
                If row >= 0 AndAlso row < Rows.Count Then CurrentRow = Rows(row)
                RaiseEvent CellClick(Me, New DataGridViewCellEventArgs(column, row))
            Else
                MyBase.FireEvent(objEvent)
            End If
        End Sub

        Friend Overrides Sub Describe(sb As StringBuilder, indent As String)
            For i = 0 To Rows.Count - 1
                sb.AppendLine()
                sb.Append(indent & "  row " & i & ": " &
                          String.Join(" | ", Rows(i).Values.Select(Function(v) Application.Flat(Convert.ToString(v)))))
            Next
        End Sub
    End Class

    Public Class DataGridViewColumnCollection
        Inherits List(Of DataGridViewColumn)

        Public Overloads Sub AddRange(columns As DataGridViewColumn())
            MyBase.AddRange(columns)
        End Sub
    End Class

    Public Class DataGridViewRowCollection
        Inherits System.Collections.ObjectModel.Collection(Of DataGridViewRow)

        Private ReadOnly grid As DataGridView

        Friend Sub New(grid As DataGridView)
            Me.grid = grid
        End Sub

        Public Overloads Function Add(ParamArray values As Object()) As Integer
            MyBase.Add(New DataGridViewRow With {.Values = values})
            Return Count - 1
        End Function

        Protected Overrides Sub RemoveItem(index As Integer)
            If grid.CurrentRow Is Me(index) Then grid.CurrentRow = Nothing
            MyBase.RemoveItem(index)
        End Sub

        Protected Overrides Sub ClearItems()
            grid.CurrentRow = Nothing
            MyBase.ClearItems()
        End Sub
    End Class

    Public Class DataGridViewRow
        Public Property Tag As Object
        Public ReadOnly Property DefaultCellStyle As New DataGridViewCellStyle
        Friend Property Values As Object() = {}
    End Class

    Public Class DataGridViewCellStyle
        Public Property Alignment As DataGridViewContentAlignment
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property SelectionBackColor As Color
        Public Property SelectionForeColor As Color
        Public Property Font As Font
        Public Property FormatProvider As IFormatProvider
        Public Property WrapMode As DataGridViewTriState
    End Class

    Public Class DataGridViewColumn
        Public Property Name As String = ""
        Public Property HeaderText As String
        Public Property ToolTipText As String
        Public Property [ReadOnly] As Boolean
        Public Property Width As Integer
        Public Property Resizable As DataGridViewTriState
    End Class

    Public Class DataGridViewTextBoxColumn
        Inherits DataGridViewColumn
    End Class

    Public Class DataGridViewCheckBoxColumn
        Inherits DataGridViewColumn
    End Class

    Public Class DataGridViewImageColumn
        Inherits DataGridViewColumn
        Public Property Image As ResourceHandle
    End Class
End Namespace
