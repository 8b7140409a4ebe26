<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JDestaques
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
        Me.MenuDestaques1 = New CyvaTec.MenuDestaques()
        Me.SuspendLayout()
        '
        'MenuDestaques1
        '
        Me.MenuDestaques1.Dock = Gizmox.WebGUI.Forms.DockStyle.Fill
        Me.MenuDestaques1.Location = New System.Drawing.Point(0, 0)
        Me.MenuDestaques1.Name = "MenuDestaques1"
        Me.MenuDestaques1.Size = New System.Drawing.Size(992, 562)
        Me.MenuDestaques1.TabIndex = 0
        '
        'JDestaques
        '
        Me.Controls.Add(Me.MenuDestaques1)
        Me.Name = "JDestaques"
        Me.Size = New System.Drawing.Size(992, 562)
        Me.Text = "Destaques"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuDestaques1 As CyvaTec.MenuDestaques
End Class
