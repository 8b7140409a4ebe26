' Marks a form as being edited by appending a warning template to a chosen control, and restores
' that control's original template when it is clicked or the caller resets it. Watched controls
' and all their descendants are walked recursively when added. Painting only takes effect once a
' warning control is registered and warnings are enabled. Both painting and resetting notify an
' optional external action, so other UI can follow the edit state.
Imports Gizmox.WebGUI.Forms
Imports GalmelioMais.Core.Web
Imports GalmelioMais.Core.Web.Style

Partial Public Class WarningOnDirty
    Implements IDisposable

    ''' <summary>
    ''' Control restyled while in edit mode; clicking it resets the style.
    ''' </summary>
    Private gCtrl As Control
    Private lblCtrl As LinkLabel
    Private gWStyle As String = "AlertGravar"
    ''' <summary>
    ''' Template captured when the warning control is set, and restored on reset.
    ''' </summary>
    Private gWOriginalStyle As String = ""
    Private gWatchedCtrls As List(Of Gizmox.WebGUI.Forms.Control)
    ''' <summary>
    ''' Must be True for painting to happen; resetting ignores it.
    ''' </summary>
    Private gEnabled As Boolean
    Private gEnableControlWhenPainted As Boolean
    Private _IsInEditMode As Boolean
    Private _dirtyChangedExternalAction As Action


#Region "Nonpublic methods"

    Private Sub PaintWarningControl(sender As Object, e As EventArgs)
        ' The flag is set before the guards, so IsInEditMode reads True even with no warning
        ' control or with warnings disabled.
        _IsInEditMode = True
        If gCtrl Is Nothing Then Exit Sub
        If Not gEnabled Then Exit Sub
        ' Each call appends one more copy, e.g. "Btn" becomes "Btn AlertGravar", then "Btn
        ' AlertGravar AlertGravar".
        gCtrl.CustomTemplate &= " " & gWStyle 'adicionar o template de controlo ao template existente, para o used FuncionalidadesBase dar match
        Styler.ForceApply(gCtrl)
        If _dirtyChangedExternalAction IsNot Nothing Then _dirtyChangedExternalAction()
        ' Enabling is one-way, because reset leaves the control enabled.
        If gEnableControlWhenPainted Then gCtrl.Enabled = True
    End Sub

    Private Sub PaintWarningControlToOriginalColor(sender As Object, e As EventArgs)
        _IsInEditMode = False
        If gCtrl Is Nothing Then Exit Sub
        ' Overwrites the whole template, dropping every appended copy of the warning style.
        gCtrl.CustomTemplate = gWOriginalStyle
        Styler.ForceApply(gCtrl)
        If _dirtyChangedExternalAction IsNot Nothing Then _dirtyChangedExternalAction()
    End Sub

    ''' <summary>
    ''' Passes each control to the single-control overload, then recurses into its children, so
    ''' every descendant is visited.
    ''' </summary>
    Private Sub SearchHandlersToSetIfDirty(ctrl As Form.ControlCollection)
        For Each c As Control In ctrl
            SearchHandlersToSetIfDirty(c)
            If c.HasChildren Then SearchHandlersToSetIfDirty(c.Controls)
        Next
    End Sub

    Private Sub Enable()
        For Each ctrl As Control In gWatchedCtrls
            ' Leaf controls are handled directly and containers only through their children,
            ' matching AddControlsToHandlerWhenDirty.
            If ctrl.Controls.Count = 0 Then
                SearchHandlersToSetIfDirty(ctrl)
            Else
                SearchHandlersToSetIfDirty(ctrl.Controls)
            End If
        Next
    End Sub

    Private Sub CleanWarningControl()
        If gCtrl Is Nothing Then Exit Sub
        ' Detaching the Click handler stops the released control from resetting this object's
        ' state.
        RemoveHandler gCtrl.Click, AddressOf PaintWarningControlToOriginalColor
        gCtrl = Nothing
    End Sub

#End Region

#Region "Public methods"

    Public Sub SetWarningControl(ctrl As Control) 'permite assinalar o controlo a alterar visualmente quando entra em modo edição
        gCtrl = ctrl
        ' The template present at registration is what every later reset restores.
        gWOriginalStyle = ctrl.CustomTemplate
        AddHandler ctrl.Click, AddressOf PaintWarningControlToOriginalColor
    End Sub

    Public Sub SetWarningCostumeTemplate(style As String) 'permite sobrepor o template de controlo
        gWStyle = style
    End Sub

    Public Sub SetControlsToHandlerWhenDirty(ParamArray ctrl() As Control) 'os controlos que disparam o dirty
        ' Starts a fresh list, so controls from earlier calls are no longer tracked.
        gWatchedCtrls = New List(Of Control)
        AddControlsToHandlerWhenDirty(ctrl)
    End Sub

    ''' <summary>
    ''' A control with no children is handled itself; a container only has its children walked.
    ''' Either way the control joins the watched list.
    ''' </summary>
    Public Sub AddControlsToHandlerWhenDirty(ParamArray ctrl() As Control)
        ' Created on demand, so adding works without a prior SetControlsToHandlerWhenDirty call.
        If gWatchedCtrls Is Nothing Then gWatchedCtrls = New List(Of Control)
        For Each c As Control In ctrl
            gWatchedCtrls.Add(c)
            If c.Controls.Count = 0 Then
                SearchHandlersToSetIfDirty(c)
            Else
                SearchHandlersToSetIfDirty(c.Controls)
            End If
        Next
    End Sub

    Public Sub ClearControlsToHandlerWhenDirty()
        If gWatchedCtrls IsNot Nothing Then
            ' Disable runs first, while the watched list still holds the controls.
            Disable()
            For Each ctrl In gWatchedCtrls
                ctrl.DisposeChildren()
            Next
            ' An empty list rather than Nothing, so later adds and Enable keep working.
            gWatchedCtrls = New List(Of Control)
        End If
    End Sub

    Public Sub SetWarningsToEnableTo(enabledValue As Boolean) 'Liga ou descliga os handlers
        ' Affects painting only; resets, and the external action they trigger, still run when this
        ' is False.
        gEnabled = enabledValue
    End Sub

    Public Sub SetOriginalWarningControlTemplate() 'Repõe para o template original
        PaintWarningControlToOriginalColor(Nothing, Nothing)
    End Sub

    Public Property IsInEditMode As Boolean
        Get
            Return _IsInEditMode
        End Get
        Set(value As Boolean)
            ' Setting True with warnings disabled still flags edit mode but leaves the style
            ' unchanged.
            If value Then
                Me.PaintWarningControl(Nothing, Nothing)
            Else
                Me.PaintWarningControlToOriginalColor(Nothing, Nothing)
            End If
        End Set
    End Property

    Public Sub SetExternalActionToDirtyChanged(action As Action) 'quando o dirty é activado, ele dispara também esta action se tiver preenchida
        ' Runs after both paint and reset, but only when a warning control is registered; painting
        ' also needs warnings enabled.
        _dirtyChangedExternalAction = action
    End Sub

    Public Sub EnableButtonWhenPainted(enableIt As Boolean)
        gEnableControlWhenPainted = enableIt
    End Sub

#End Region

#Region "IDisposable Support"

    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Cleanup runs once, and later calls only set the flag again.
        If Not Me.disposedValue Then
            If disposing Then
                Disable()
                CleanWarningControl()
                gWatchedCtrls = Nothing
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
