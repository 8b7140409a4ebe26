' Stand-in for Visual WebGUI (Gizmox.WebGUI): the enums, value types and event arguments that the
' module's designer files and handlers use. Not the real library: no renderer, only what is called.
Imports System.ComponentModel

Namespace Gizmox.WebGUI.Common.Interfaces
    ''' <summary>A client event: its type and its fields by name.</summary>
    Public Interface IEvent
        ReadOnly Property Type As String
        Default ReadOnly Property Item(name As String) As String
    End Interface
End Namespace

Namespace Gizmox.WebGUI.Forms
    <Flags>
    Public Enum AnchorStyles
        None = 0
        Top = 1
        Bottom = 2
        Left = 4
        Right = 8
    End Enum

    ''' <summary>
    ''' Left is absent from this stub's DockStyle, so Right and Fill take the values 3 and 4. Visual
    ''' WebGUI's DockStyle follows the Windows Forms one, where Left is 3, Right is 4 and Fill is 5.
    ''' </summary>
    Public Enum DockStyle
        None
        Top
        Bottom
        Right
        Fill
    End Enum

    Public Enum FlatStyle
        Flat
    End Enum

    Public Enum BorderStyle
        None
        FixedSingle
    End Enum

    Public Enum FormBorderStyle
        None
        FixedToolWindow
    End Enum

    Public Enum FormStartPosition
        CenterScreen
    End Enum

    Public Enum ScrollBars
        None
        Vertical
    End Enum

    Public Enum DataGridViewContentAlignment
        MiddleLeft
    End Enum

    Public Enum DataGridViewTriState
        NotSet
        [True]
        [False]
    End Enum

    Public Enum DataGridViewColumnHeadersHeightSizeMode
        AutoSize
    End Enum

    Public Class Cursor
    End Class

    Public NotInheritable Class Cursors
        Public Shared ReadOnly Property Hand As New Cursor()
        Public Shared ReadOnly Property Arrow As New Cursor()
        Public Shared ReadOnly Property [Default] As New Cursor()
        Public Shared ReadOnly Property WaitCursor As New Cursor()
    End Class

    Public Structure BorderColor
        Public ReadOnly Property Color As Color
        Public Sub New(color As Color)
            Me.Color = color
        End Sub
    End Structure

    Public Structure BorderWidth
        Public ReadOnly Property Width As Integer
        Public Sub New(width As Integer)
            Me.Width = width
        End Sub
    End Structure

    Public Structure Padding
        Public ReadOnly Property Left As Integer
        Public ReadOnly Property Top As Integer
        Public ReadOnly Property Right As Integer
        Public ReadOnly Property Bottom As Integer
        Public Sub New(left As Integer, top As Integer, right As Integer, bottom As Integer)
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub
    End Structure

    Public Class FormClosingEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class FormClosedEventArgs
        Inherits EventArgs
    End Class

    Public Class LinkLabelLinkClickedEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub LinkLabelLinkClickedEventHandler(sender As Object, e As LinkLabelLinkClickedEventArgs)

    Public Class DataGridViewCellEventArgs
        Inherits EventArgs
        Public ReadOnly Property ColumnIndex As Integer
        Public ReadOnly Property RowIndex As Integer
        Public Sub New(columnIndex As Integer, rowIndex As Integer)
            Me.ColumnIndex = columnIndex
            Me.RowIndex = rowIndex
        End Sub
    End Class

    Public Delegate Sub DataGridViewCellEventHandler(sender As Object, e As DataGridViewCellEventArgs)
End Namespace
