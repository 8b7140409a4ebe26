<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JLogin
    Inherits GalmelioMais.Core.Web.FormBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Web Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'JLogin
        '
        Me.Name = "JLogin"
        Me.Size = New System.Drawing.Size(690, 400)
        Me.Text = "Login"
        Me.ResumeLayout(False)

    End Sub
End Class
