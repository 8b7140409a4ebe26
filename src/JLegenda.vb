''' <summary>
''' Shows a message in a label as a popup that closes when the label is clicked or, if a lifetime is
''' given, when a timer created in SetMessage fires. CloseMe stops and frees that timer before
''' closing.
''' </summary>
Public Class JLegenda

    Private timer As Gizmox.WebGUI.Forms.Timer

    Public Sub SetMessage(message As String, lifeTime As JLegenda.Time)
        SetMessage(message)
        If lifeTime <> Time.None Then
            timer = New Gizmox.WebGUI.Forms.Timer()
            AddHandler timer.Tick, AddressOf CloseMe
            timer.Interval = CInt(lifeTime)
            timer.Enabled = True
            timer.Start()
        End If
    End Sub

    Private Sub SetMessage(message As String)
        lblLegenda.Text = message
    End Sub

    Private Sub lblLegenda_Click(sender As Object, e As EventArgs) Handles lblLegenda.Click
        CloseMe(Nothing, Nothing)
    End Sub

    Private Sub CloseMe(sender As Object, e As EventArgs)
        If timer IsNot Nothing Then
            RemoveHandler timer.Tick, AddressOf CloseMe
            timer.Enabled = False
            timer.Stop()
            timer.Dispose()
            timer = Nothing
        End If
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Values are milliseconds passed straight to the timer Interval. None (0) creates no timer, so
    ''' the popup stays open until clicked.
    ''' </summary>
    Public Enum Time As Integer
        None = 0
        [Short] = 2000
        [Long] = 5000
    End Enum

End Class
