' Stand-in for Visual WebGUI (Gizmox.WebGUI): components and controls as plain server objects.
' Client events reach them through FireEvent; Application renders them as a plain-text view.
Imports System.ComponentModel
Imports System.Text
Imports Gizmox.WebGUI.Common.Interfaces
Imports Gizmox.WebGUI.Common.Resources

Namespace Gizmox.WebGUI.Forms
    Public Class Component
        Inherits System.ComponentModel.Component

        Public Property Name As String = ""
        Public Property Tag As Object

        ''' <summary>A client event aimed at this component.</summary>
        Protected Friend Overridable Sub FireEvent(objEvent As IEvent)
        End Sub

        Public Sub UnregisterClientAction()
        End Sub

        ''' <summary>What the text view shows after the name and type.</summary>
        Friend Overridable Sub Describe(sb As StringBuilder, indent As String)
        End Sub
    End Class

    Public Class Control
        Inherits Component

        Private _text As String = ""
        Public Event Click As EventHandler
        Public Event TextChanged As EventHandler

        ''' <summary>
        ''' Adding a control here sets no parent and leaves it in any other collection that holds
        ''' it. In the library, adding a control to a new parent takes it out of its old one.
        ''' </summary>
        Public ReadOnly Property Controls As New ControlCollection
        Public Property Enabled As Boolean = True
        Public Property Location As Point
        Public Property Size As Size
        Public Property MaximumSize As Size
        Public Property Anchor As AnchorStyles
        Public Property Dock As DockStyle
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
        Public Property Cursor As Cursor
        Public Property BorderColor As BorderColor
        Public Property BorderStyle As BorderStyle
        Public Property BorderWidth As BorderWidth
        Public Property Padding As Padding
        Public Property TabIndex As Integer
        Public Property TabStop As Boolean
        Public Property AllowDrag As Boolean
        Public Property CustomTemplate As String = ""
        Public Property BackgroundImage As ResourceHandle

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                If value Is Nothing Then value = ""
                If value = _text Then Return
                _text = value
                RaiseEvent TextChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return Size.Width
            End Get
            Set(value As Integer)
                Size = New Size(value, Size.Height)
            End Set
        End Property

        Public Property Height As Integer
            Get
                Return Size.Height
            End Get
            Set(value As Integer)
                Size = New Size(Size.Width, value)
            End Set
        End Property

        Public ReadOnly Property HasChildren As Boolean
            Get
                Return Controls.Count > 0
            End Get
        End Property

        Public Sub SuspendLayout()
        End Sub

        Public Sub ResumeLayout(performLayout As Boolean)
        End Sub

        Public Sub Update()
        End Sub

        ''' <summary>
        ''' Focus does nothing here, while the library moves the input focus to the control.
        ''' </summary>
        Public Sub Focus()
        End Sub

        Protected Overridable Sub OnClick(e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        Protected Friend Overrides Sub FireEvent(objEvent As IEvent)
            Select Case objEvent.Type
                Case "Click"
                    OnClick(EventArgs.Empty)
                Case "TextChanged"
                    Text = objEvent("Text")
            End Select
        End Sub

        Friend Overrides Sub Describe(sb As StringBuilder, indent As String)
            If BackgroundImage IsNot Nothing Then sb.Append(" background=" & ImageText(BackgroundImage))
        End Sub

        Friend Shared Function ImageText(image As ResourceHandle) As String
            Dim bytes = image.GetBytes()
            Return image.Name & " (" & If(bytes Is Nothing, 0, bytes.Length) & " bytes)"
        End Function

        Public Class ControlCollection
            Inherits System.Collections.ObjectModel.Collection(Of Control)
        End Class
    End Class

    Public Class UserControl
        Inherits Control
    End Class

    Public Class Button
        Inherits Control
    End Class

    Public Class Panel
        Inherits Control
    End Class

    Public Class GroupBox
        Inherits Control
        Public Property FlatStyle As FlatStyle
    End Class

    Public Class Label
        Inherits Control
        Public Property AutoSize As Boolean
        Public Property TextAlign As ContentAlignment
        Public Property ImageAlign As ContentAlignment
    End Class

    Public Class LinkLabel
        Inherits Label
        Public Event LinkClicked As LinkLabelLinkClickedEventHandler
        Public Property LinkColor As Color
        Public Property ClientMode As Boolean
        Public Property Url As String

        Protected Friend Overrides Sub FireEvent(objEvent As IEvent)
            If objEvent.Type = "LinkClicked" Then
                RaiseEvent LinkClicked(Me, New LinkLabelLinkClickedEventArgs())
            Else
                MyBase.FireEvent(objEvent)
            End If
        End Sub
    End Class

    Public Class TextBox
        Inherits Control
        Public Property Multiline As Boolean
        Public Property [ReadOnly] As Boolean
        Public Property ScrollBars As ScrollBars
        Public Property MaxLength As Integer
    End Class

    Public Class PictureBox
        Inherits Control
        Implements ISupportInitialize
        Public Property Image As ResourceHandle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Friend Overrides Sub Describe(sb As StringBuilder, indent As String)
            If Image IsNot Nothing Then sb.Append(" image=" & ImageText(Image))
            MyBase.Describe(sb, indent)
        End Sub
    End Class

    Public Class HtmlBox
        Inherits Control
        Public Property Html As String = ""
        Public Property ContentType As String

        Friend Overrides Sub Describe(sb As StringBuilder, indent As String)
            sb.Append(" html=" & Application.Flat(Html))
        End Sub
    End Class

    Public Class ListView
        Inherits Control
        Public ReadOnly Property Items As New List(Of Object)
    End Class

    Public Class ToolTip
        Inherits Component
        ''' <summary>
        ''' The caption is dropped and nothing is stored for the control. The library shows it when
        ''' the pointer rests on the control.
        ''' </summary>
        Public Sub SetToolTip(control As Control, caption As String)
        End Sub
    End Class

    ''' <summary>Opens a page in the browser; the next answer of the router shows it.</summary>
    Public NotInheritable Class Link
        Public Shared Sub Open(url As String)
            Application.Session.Links.Add(url)
        End Sub
    End Class
End Namespace

Namespace Gizmox.WebGUI.Forms.Hosts
    ''' <summary>Hosts an ASP.NET page of the application inside a form.</summary>
    Public Class AspPageBox
        Inherits Control
        Public Property Path As String

        Friend Overrides Sub Describe(sb As StringBuilder, indent As String)
            sb.Append(" path=" & Path)
        End Sub
    End Class

    Public Class AspPageBase
        Inherits System.Web.UI.Page
    End Class
End Namespace
