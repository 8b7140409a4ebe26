<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JPreVisualizarDestaque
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.VisualizarDestaqueLogin1 = New CyvaTec.VisualizarDestaqueLogin()
        Me.SuspendLayout()
        '
        'VisualizarDestaqueLogin1
        '
        Me.VisualizarDestaqueLogin1.Dock = Gizmox.WebGUI.Forms.DockStyle.Fill
        Me.VisualizarDestaqueLogin1.Location = New System.Drawing.Point(0, 0)
        Me.VisualizarDestaqueLogin1.Name = "VisualizarDestaqueLogin1"
        Me.VisualizarDestaqueLogin1.Size = New System.Drawing.Size(700, 230)
        Me.VisualizarDestaqueLogin1.TabIndex = 0
        '
        'JPreVisualizarDestaque
        '
        Me.Controls.Add(Me.VisualizarDestaqueLogin1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Size = New System.Drawing.Size(700, 230)
        Me.StartPosition = Gizmox.WebGUI.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pré-visualização"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents VisualizarDestaqueLogin1 As CyvaTec.VisualizarDestaqueLogin
End Class
