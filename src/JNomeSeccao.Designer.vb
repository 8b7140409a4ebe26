<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JNomeSeccao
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
        Me.lblNomeSeccao = New Gizmox.WebGUI.Forms.Label()
        Me.txtNomeSeccao = New Gizmox.WebGUI.Forms.TextBox()
        Me.btConfirmar = New Gizmox.WebGUI.Forms.Button()
        Me.SuspendLayout()
        '
        'lblNomeSeccao
        '
        Me.lblNomeSeccao.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeSeccao.Location = New System.Drawing.Point(12, 18)
        Me.lblNomeSeccao.Name = "lblNomeSeccao"
        Me.lblNomeSeccao.Size = New System.Drawing.Size(95, 20)
        Me.lblNomeSeccao.TabIndex = 0
        Me.lblNomeSeccao.Text = "Nome da secção:"
        Me.lblNomeSeccao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtNomeSeccao
        '
        Me.txtNomeSeccao.AllowDrag = False
        Me.txtNomeSeccao.BorderColor = New Gizmox.WebGUI.Forms.BorderColor(System.Drawing.Color.DarkGray)
        Me.txtNomeSeccao.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNomeSeccao.Location = New System.Drawing.Point(110, 18)
        Me.txtNomeSeccao.MaxLength = 35
        Me.txtNomeSeccao.Name = "txtNomeSeccao"
        Me.txtNomeSeccao.Size = New System.Drawing.Size(250, 20)
        Me.txtNomeSeccao.TabIndex = 1
        '
        'btConfirmar
        '
        Me.btConfirmar.BackColor = System.Drawing.Color.White
        Me.btConfirmar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btConfirmar.Location = New System.Drawing.Point(320, 50)
        Me.btConfirmar.Name = "btConfirmar"
        Me.btConfirmar.Size = New System.Drawing.Size(40, 25)
        Me.btConfirmar.TabIndex = 2
        Me.btConfirmar.Text = "OK"
        '
        'JNomeSeccao
        '
        Me.Controls.Add(Me.btConfirmar)
        Me.Controls.Add(Me.txtNomeSeccao)
        Me.Controls.Add(Me.lblNomeSeccao)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Size = New System.Drawing.Size(380, 120)
        Me.StartPosition = Gizmox.WebGUI.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nome da Secção"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents lblNomeSeccao As Gizmox.WebGUI.Forms.Label
    Private WithEvents txtNomeSeccao As Gizmox.WebGUI.Forms.TextBox
    Private WithEvents btConfirmar As Gizmox.WebGUI.Forms.Button
End Class
