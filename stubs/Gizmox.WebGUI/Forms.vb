' Stand-in for Visual WebGUI (Gizmox.WebGUI): forms, dialogs and timers, and the session's
' application state (open forms, start forms, opened links) with its plain-text view.
Imports System.Collections.Specialized
Imports System.ComponentModel
Imports System.Configuration
Imports System.Text
Imports System.Web
Imports Gizmox.WebGUI.Common.Interfaces
Imports Gizmox.WebGUI.Common.Resources

Namespace Gizmox.WebGUI.Forms
    Public Class Form
        Inherits Control

        Public Event Load As EventHandler
        Public Event FormClosing As EventHandler(Of FormClosingEventArgs)
        Public Event FormClosed As EventHandler(Of FormClosedEventArgs)
        Public Property FormBorderStyle As FormBorderStyle
        Public Property StartPosition As FormStartPosition
        Public Property MaximizeBox As Boolean = True
        Public Property MinimizeBox As Boolean = True
        Private openIn As ApplicationSession

        Protected Friend Overridable Sub OnLoad(e As EventArgs)
            RaiseEvent Load(Me, e)
        End Sub

        ''' <summary>Opens the form; the code after the call runs at once, and the form stays open
        ''' until Close.</summary>
        Public Sub ShowDialog()
            openIn = Application.Show(Me)
            OnLoad(EventArgs.Empty)
        End Sub

        Public Sub ShowPopup()
            ShowDialog()
        End Sub

        Public Sub Close()
            Dim e As New FormClosingEventArgs()
            RaiseEvent FormClosing(Me, e)
            If e.Cancel Then Return
            If openIn IsNot Nothing Then openIn.Open.Remove(Me)
            openIn = Nothing
            RaiseEvent FormClosed(Me, New FormClosedEventArgs())
        End Sub

        Protected Friend Overrides Sub FireEvent(objEvent As IEvent)
            If objEvent.Type = "Close" Then Close() Else MyBase.FireEvent(objEvent)
        End Sub
    End Class

    Public Class OpenFileDialog
        Inherits Component

        Public Event FileOk As CancelEventHandler
        Public Property Multiselect As Boolean
        ''' <summary>
        ''' Filter and Multiselect are stored but never applied: a FileOk event always carries
        ''' exactly one file, whatever its type.
        ''' </summary>
        Public Property Filter As String
        Public Property FileName As String = ""
        Public ReadOnly Property Files As New List(Of Object)
        Private openIn As ApplicationSession

        Public Sub ShowDialog()
            openIn = Application.Show(Me)
        End Sub

        ''' <summary>FileOk carries the uploaded file: FileName is its server path, PostedFileName
        ''' the client's name for it.</summary>
        Protected Friend Overrides Sub FireEvent(objEvent As IEvent)
            If objEvent.Type <> "FileOk" Then Return
            FileName = objEvent("FileName")
            Files.Clear()
            Files.Add(New HttpPostedFileHandle(objEvent("PostedFileName")))
            If openIn IsNot Nothing Then openIn.Open.Remove(Me)
            openIn = Nothing
            ' The dialog is already closed before FileOk is raised, so setting Cancel in a handler
            ' has no effect. In the library, Cancel keeps the dialog open.
            RaiseEvent FileOk(Me, New CancelEventArgs())
        End Sub
    End Class

    ''' <summary>Ticks on its own once Interval has passed, under the application's lock.</summary>
    Public Class Timer
        Inherits Component

        Public Event Tick As EventHandler
        ''' <summary>
        ''' A change to Interval while the timer runs is not passed to the running clock, which
        ''' keeps its old period until Stop and Start. The library's timer switches to the new
        ''' interval at once.
        ''' </summary>
        Public Property Interval As Integer = 100
        Private clock As Threading.Timer

        Public Property Enabled As Boolean
            Get
                Return clock IsNot Nothing
            End Get
            Set(value As Boolean)
                If value Then Start() Else [Stop]()
            End Set
        End Property

        Public Sub Start()
            If clock Is Nothing Then clock = New Threading.Timer(AddressOf Elapsed, Nothing, Interval, Interval)
        End Sub

        Public Sub [Stop]()
            If clock IsNot Nothing Then clock.Dispose()
            clock = Nothing
        End Sub

        Private Sub Elapsed(state As Object)
            SyncLock Application.Gate
                If clock IsNot Nothing Then RaiseEvent Tick(Me, EventArgs.Empty)
            End SyncLock
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            [Stop]()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Friend Class ApplicationSession
        Public ReadOnly Open As New List(Of Component)
        Public ReadOnly Pages As New Dictionary(Of String, Form)
        Public ReadOnly Links As New List(Of String)
    End Class

    ''' <summary>The session's forms: the start form of each page, created once per session from
    ''' the WebGUI.Applications section of the configuration, and the open dialogs.</summary>
    Public NotInheritable Class Application
        Friend Shared ReadOnly Gate As New Object
        Private Shared ReadOnly NoSession As New ApplicationSession

        Friend Shared ReadOnly Property Session As ApplicationSession
            Get
                Dim s = HttpContext.Current?.Session
                If s Is Nothing Then Return NoSession
                Dim state = TryCast(s("Gizmox.WebGUI.Application"), ApplicationSession)
                If state Is Nothing Then
                    state = New ApplicationSession()
                    s("Gizmox.WebGUI.Application") = state
                End If
                Return state
            End Get
        End Property

        Friend Shared Function Show(c As Component) As ApplicationSession
            Dim s = Session
            If Not s.Open.Contains(c) Then s.Open.Add(c)
            Return s
        End Function

        Public Shared ReadOnly Property OpenForms As IList(Of Form)
            Get
                Dim s = Session
                Return s.Pages.Values.Concat(s.Open.OfType(Of Form)()).ToList()
            End Get
        End Property

        ''' <summary>The page's start form, created and loaded on the session's first call;
        ''' Nothing for a page the configuration does not name.</summary>
        Public Shared Function GetPage(name As String) As Form
            Dim s = Session
            Dim page As Form = Nothing
            If Not s.Pages.TryGetValue(name, page) Then
                Dim apps = CType(ConfigurationManager.GetSection("WebGUI.Applications"), NameValueCollection)
                If apps Is Nothing OrElse apps(name) Is Nothing Then Return Nothing
                page = CType(Activator.CreateInstance(Type.GetType(apps(name), True)), Form)
                s.Pages(name) = page
                page.OnLoad(EventArgs.Empty)
            End If
            Return page
        End Function

        ''' <summary>Open dialogs first, newest first, then the page.</summary>
        Public Shared Function Find(page As Form, name As String) As Component
            Dim open = Session.Open
            For i = open.Count - 1 To 0 Step -1
                If open(i).Name = name OrElse open(i).GetType().Name = name Then Return open(i)
                Dim found = FindIn(TryCast(open(i), Control), name)
                If found IsNot Nothing Then Return found
            Next
            Return FindIn(page, name)
        End Function

        Private Shared Function FindIn(parent As Control, name As String) As Control
            If parent Is Nothing Then Return Nothing
            If parent.Name = name Then Return parent
            For Each c In parent.Controls
                Dim found = FindIn(c, name)
                If found IsNot Nothing Then Return found
            Next
            Return Nothing
        End Function

        ''' <summary>Fires a client event with its fields given as name, value pairs. An event aimed
        ''' at a disabled control is ignored, as a browser never sends one.</summary>
        Public Shared Sub Fire(target As Component, eventType As String, ParamArray fields As String())
            Dim c = TryCast(target, Control)
            If c IsNot Nothing AndAlso Not c.Enabled Then Return
            Dim e As New ClientEvent(eventType)
            For i = 0 To fields.Length - 2 Step 2
                e.Fields(fields(i)) = fields(i + 1)
            Next
            target.FireEvent(e)
        End Sub

        ''' <summary>The text view: the page's form, each open dialog, then the links opened since
        ''' the last view.</summary>
        Public Shared Function Render(page As Form) As String
            Dim sb As New StringBuilder()
            Write(sb, page, "", "[form] ")
            For Each c In Session.Open.ToList()
                Write(sb, c, "", "[dialog] ")
            Next
            For Each url In Session.Links
                sb.AppendLine("[link] " & url)
            Next
            Session.Links.Clear()
            Return sb.ToString()
        End Function

        Private Shared Sub Write(sb As StringBuilder, c As Component, indent As String, prefix As String)
            sb.Append(indent & prefix & c.Name & " (" & c.GetType().Name & ")")
            Dim ctrl = TryCast(c, Control)
            If ctrl IsNot Nothing Then
                If ctrl.Text <> "" Then sb.Append(" """ & Flat(ctrl.Text) & """")
                If Not ctrl.Enabled Then sb.Append(" disabled")
                If ctrl.CustomTemplate <> "" Then sb.Append(" template=""" & ctrl.CustomTemplate & """")
            End If
            c.Describe(sb, indent)
            sb.AppendLine()
            If ctrl IsNot Nothing Then
                For Each child In ctrl.Controls
                    Write(sb, child, indent & "  ", "")
                Next
            End If
        End Sub

        Friend Shared Function Flat(s As String) As String
            Return If(s, "").Replace(vbCrLf, "\n").Replace(vbCr, "\n").Replace(vbLf, "\n")
        End Function

        Private Class ClientEvent
            Implements IEvent
            Public ReadOnly Fields As New NameValueCollection()
            Public ReadOnly Property Type As String Implements IEvent.Type

            Public Sub New(type As String)
                Me.Type = type
            End Sub

            Default Public ReadOnly Property Item(name As String) As String Implements IEvent.Item
                Get
                    Return Fields(name)
                End Get
            End Property
        End Class
    End Class
End Namespace
