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
            AllowUserToAddRows = True
        End Sub

        Public ReadOnly Property Columns As New DataGridViewColumnCollection
        Public ReadOnly Property Rows As DataGridViewRowCollection
        ''' <summary>
        ''' Rows.Add never copies from this template, so each new row starts with an empty
        ''' DefaultCellStyle. The library builds new rows from RowTemplate.
        ''' </summary>
        Public ReadOnly Property RowTemplate As New DataGridViewRow
        Public Property CurrentRow As DataGridViewRow

        ''' <summary>While True, the rows end with the row for a new entry, which holds no data.</summary>
        Public Property AllowUserToAddRows As Boolean
            Get
                Return Rows.NewRow IsNot Nothing
            End Get
            Set(value As Boolean)
                If value = AllowUserToAddRows Then Return
                If value Then
                    Rows.NewRow = New DataGridViewRow()
                    Rows.Add(Rows.NewRow)
                Else
                    Rows.Remove(Rows.NewRow)
                    Rows.NewRow = Nothing
                End If
            End Set
        End Property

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
        Friend NewRow As DataGridViewRow

        Friend Sub New(grid As DataGridView)
            Me.grid = grid
        End Sub

        Public Overloads Function Add(ParamArray values As Object()) As Integer
            Dim index = If(NewRow Is Nothing, Count, Count - 1)
            Insert(index, New DataGridViewRow With {.Values = values})
            Return index
        End Function

        Protected Overrides Sub RemoveItem(index As Integer)
            If grid.CurrentRow Is Me(index) Then grid.CurrentRow = Nothing
            MyBase.RemoveItem(index)
        End Sub

        Protected Overrides Sub ClearItems()
            grid.CurrentRow = Nothing
            MyBase.ClearItems()
            If NewRow IsNot Nothing Then MyBase.InsertItem(0, NewRow)
        End Sub
    End Class

    Public Class DataGridViewRow
        Public Property Tag As Object
        Public ReadOnly Property DefaultCellStyle As New DataGridViewCellStyle
        ''' <summary>
        ''' A row's values live only in this array, which Rows.Add fills. There is no Cells
        ''' collection as on the library's DataGridViewRow, so no single cell can be read or set.
        ''' </summary>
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
