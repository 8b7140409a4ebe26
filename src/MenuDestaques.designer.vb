<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenuDestaques
    Inherits InovarMais.Core.Web.UserControlBase

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Label7 As Gizmox.WebGUI.Forms.Label
        Dim Label8 As Gizmox.WebGUI.Forms.Label
        Dim Label2 As Gizmox.WebGUI.Forms.Label
        Dim Label3 As Gizmox.WebGUI.Forms.Label
        Dim DataGridViewCellStyle19 As Gizmox.WebGUI.Forms.DataGridViewCellStyle = New Gizmox.WebGUI.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As Gizmox.WebGUI.Forms.DataGridViewCellStyle = New Gizmox.WebGUI.Forms.DataGridViewCellStyle()
        Me.grbImagem = New Gizmox.WebGUI.Forms.GroupBox()
        Me.logo = New Gizmox.WebGUI.Forms.PictureBox()
        Me.btAdicionaImg = New Gizmox.WebGUI.Forms.Button()
        Me.btApagaImg = New Gizmox.WebGUI.Forms.Button()
        Me.GroupBoxDestaque1 = New Gizmox.WebGUI.Forms.GroupBox()
        Me.btPrevisualizar1 = New Gizmox.WebGUI.Forms.Button()
        Me.btGravar1 = New Gizmox.WebGUI.Forms.Button()
        Me.Panel1 = New Gizmox.WebGUI.Forms.Panel()
        Me.LblLinkNomeSeccao1 = New Gizmox.WebGUI.Forms.LinkLabel()
        Me.btNovoDestaque1 = New Gizmox.WebGUI.Forms.LinkLabel()
        Me.DGVSeccao1 = New Gizmox.WebGUI.Forms.DataGridView()
        Me.ChkAtivo1 = New Gizmox.WebGUI.Forms.DataGridViewCheckBoxColumn()
        Me.Destaque1 = New Gizmox.WebGUI.Forms.DataGridViewTextBoxColumn()
        Me.DGBtAtivar1 = New Gizmox.WebGUI.Forms.DataGridViewImageColumn()
        Me.DGBtPreVisualizar1 = New Gizmox.WebGUI.Forms.DataGridViewImageColumn()
        Me.DGBtApagar1 = New Gizmox.WebGUI.Forms.DataGridViewImageColumn()
        Me.Scrool1 = New Gizmox.WebGUI.Forms.DataGridViewTextBoxColumn()
        Me.TxtTituloSec1 = New Gizmox.WebGUI.Forms.TextBox()
        Me.GroupBoxDestaque2 = New Gizmox.WebGUI.Forms.GroupBox()
        Me.btGravar2 = New Gizmox.WebGUI.Forms.Button()
        Me.btPrevisualizar2 = New Gizmox.WebGUI.Forms.Button()
        Me.Panel2 = New Gizmox.WebGUI.Forms.Panel()
        Me.btNovoDestaque2 = New Gizmox.WebGUI.Forms.LinkLabel()
        Me.LblLinkNomeSeccao2 = New Gizmox.WebGUI.Forms.LinkLabel()
        Me.DGVSeccao2 = New Gizmox.WebGUI.Forms.DataGridView()
        Me.ChkAtivo2 = New Gizmox.WebGUI.Forms.DataGridViewCheckBoxColumn()
        Me.Destaque2 = New Gizmox.WebGUI.Forms.DataGridViewTextBoxColumn()
        Me.DGBtAtivar2 = New Gizmox.WebGUI.Forms.DataGridViewImageColumn()
        Me.DGBtPrevisualizar2 = New Gizmox.WebGUI.Forms.DataGridViewImageColumn()
        Me.DGBtApagar2 = New Gizmox.WebGUI.Forms.DataGridViewImageColumn()
        Me.Scrool2 = New Gizmox.WebGUI.Forms.DataGridViewTextBoxColumn()
        Me.TxtTituloSec2 = New Gizmox.WebGUI.Forms.TextBox()
        Me.ToolTip1 = New Gizmox.WebGUI.Forms.ToolTip()
        Me.OpenFileDialog1 = New Gizmox.WebGUI.Forms.OpenFileDialog()
        Me.LblLogotipo = New Gizmox.WebGUI.Forms.Label()
        Me.LblMedidaLogo = New Gizmox.WebGUI.Forms.Label()
        Me.Label11 = New Gizmox.WebGUI.Forms.Label()
        Me.LinkLabelManual = New Gizmox.WebGUI.Forms.LinkLabel()
        Me.APB_contentorMensagem2 = New CyvaTec.EditorAspxBox()
        Me.APB_contentorMensagem1 = New CyvaTec.EditorAspxBox()
        Label7 = New Gizmox.WebGUI.Forms.Label()
        Label8 = New Gizmox.WebGUI.Forms.Label()
        Label2 = New Gizmox.WebGUI.Forms.Label()
        Label3 = New Gizmox.WebGUI.Forms.Label()
        Me.grbImagem.SuspendLayout()
        Me.GroupBoxDestaque1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.DGVSeccao1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxDestaque2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DGVSeccao2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label7
        '
        Label7.Anchor = CType((Gizmox.WebGUI.Forms.AnchorStyles.Bottom Or Gizmox.WebGUI.Forms.AnchorStyles.Left), Gizmox.WebGUI.Forms.AnchorStyles)
        Label7.Location = New System.Drawing.Point(1, 238)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(63, 17)
        Label7.TabIndex = 8
        Label7.Text = "Mensagem:"
        Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Label8.Anchor = CType((Gizmox.WebGUI.Forms.AnchorStyles.Bottom Or Gizmox.WebGUI.Forms.AnchorStyles.Left), Gizmox.WebGUI.Forms.AnchorStyles)
        Label8.Location = New System.Drawing.Point(28, 212)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(37, 15)
        Label8.TabIndex = 7
        Label8.Text = "Título:"
        Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Label2.Anchor = CType((Gizmox.WebGUI.Forms.AnchorStyles.Bottom Or Gizmox.WebGUI.Forms.AnchorStyles.Left), Gizmox.WebGUI.Forms.AnchorStyles)
        Label2.Location = New System.Drawing.Point(27, 212)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(37, 15)
        Label2.TabIndex = 7
        Label2.Text = "Título:"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Label3.Anchor = CType((Gizmox.WebGUI.Forms.AnchorStyles.Bottom Or Gizmox.WebGUI.Forms.AnchorStyles.Left), Gizmox.WebGUI.Forms.AnchorStyles)
        Label3.Location = New System.Drawing.Point(2, 239)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(62, 17)
        Label3.TabIndex = 8
        Label3.Text = "Mensagem:"
        Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grbImagem
        '
        Me.grbImagem.Controls.Add(Me.logo)
        Me.grbImagem.FlatStyle = Gizmox.WebGUI.Forms.FlatStyle.Flat
        Me.grbImagem.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbImagem.ForeColor = System.Drawing.Color.Black
        Me.grbImagem.Location = New System.Drawing.Point(9, 2)
        Me.grbImagem.Name = "grbImagem"
        Me.grbImagem.Size = New System.Drawing.Size(230, 120)
        Me.grbImagem.TabIndex = 0
        Me.grbImagem.TabStop = False
        Me.grbImagem.Text = "Imagem da Página de Entrada"
        '
        'logo
        '
        Me.logo.BackColor = System.Drawing.Color.Transparent
        Me.logo.BorderColor = New Gizmox.WebGUI.Forms.BorderColor(System.Drawing.Color.LightSteelBlue)
        Me.logo.BorderStyle = Gizmox.WebGUI.Forms.BorderStyle.FixedSingle
        Me.logo.Cursor = Gizmox.WebGUI.Forms.Cursors.Hand
        Me.logo.Dock = Gizmox.WebGUI.Forms.DockStyle.Top
        Me.logo.Location = New System.Drawing.Point(3, 16)
        Me.logo.Name = "logo"
        Me.logo.Size = New System.Drawing.Size(224, 101)
        Me.logo.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.logo, "Duplo Clique para Inserir/Alterar Logotipo")
        '
        'btAdicionaImg
        '
        Me.btAdicionaImg.Location = New System.Drawing.Point(244, 9)
        Me.btAdicionaImg.Name = "btAdicionaImg"
        Me.btAdicionaImg.Size = New System.Drawing.Size(25, 25)
        Me.btAdicionaImg.TabIndex = 1
        Me.btAdicionaImg.Text = "F"
        Me.ToolTip1.SetToolTip(Me.btAdicionaImg, "Adicionar imagem")
        '
        'btApagaImg
        '
        Me.btApagaImg.Location = New System.Drawing.Point(244, 96)
        Me.btApagaImg.Name = "btApagaImg"
        Me.btApagaImg.Size = New System.Drawing.Size(25, 25)
        Me.btApagaImg.TabIndex = 2
        Me.btApagaImg.Text = "X"
        Me.ToolTip1.SetToolTip(Me.btApagaImg, "Apagar imagem")
        '
        'GroupBoxDestaque1
        '
        Me.GroupBoxDestaque1.Anchor = CType(((Gizmox.WebGUI.Forms.AnchorStyles.Top Or Gizmox.WebGUI.Forms.AnchorStyles.Bottom) _
                        Or Gizmox.WebGUI.Forms.AnchorStyles.Left), Gizmox.WebGUI.Forms.AnchorStyles)
        Me.GroupBoxDestaque1.Controls.Add(Me.btPrevisualizar1)
        Me.GroupBoxDestaque1.Controls.Add(Me.btGravar1)
        Me.GroupBoxDestaque1.Controls.Add(Me.Panel1)
        Me.GroupBoxDestaque1.Controls.Add(Me.APB_contentorMensagem1)
        Me.GroupBoxDestaque1.Controls.Add(Me.DGVSeccao1)
        Me.GroupBoxDestaque1.Controls.Add(Me.TxtTituloSec1)
        Me.GroupBoxDestaque1.Controls.Add(Label3)
        Me.GroupBoxDestaque1.Controls.Add(Label2)
        Me.GroupBoxDestaque1.FlatStyle = Gizmox.WebGUI.Forms.FlatStyle.Flat
        Me.GroupBoxDestaque1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxDestaque1.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxDestaque1.Location = New System.Drawing.Point(9, 125)
        Me.GroupBoxDestaque1.Name = "GroupBoxDestaque1"
        Me.GroupBoxDestaque1.Size = New System.Drawing.Size(480, 432)
        Me.GroupBoxDestaque1.TabIndex = 3
        Me.GroupBoxDestaque1.TabStop = False
        '
        'btPrevisualizar1
        '
        Me.btPrevisualizar1.Anchor = CType((Gizmox.WebGUI.Forms.AnchorStyles.Bottom Or Gizmox.WebGUI.Forms.AnchorStyles.Left), Gizmox.WebGUI.Forms.AnchorStyles)
        Me.btPrevisualizar1.Location = New System.Drawing.Point(455, 341)
        Me.btPrevisualizar1.Name = "btPrevisualizar1"
        Me.btPrevisualizar1.Size = New System.Drawing.Size(25, 25)
        Me.btPrevisualizar1.TabIndex = 3
        Me.btPrevisualizar1.Text = "P"
        Me.ToolTip1.SetToolTip(Me.btPrevisualizar1, "Pré-visualizar")
        '
        'btGravar1
        '
        Me.btGravar1.Anchor = CType((Gizmox.WebGUI.Forms.AnchorStyles.Bottom Or Gizmox.WebGUI.Forms.AnchorStyles.Left), Gizmox.WebGUI.Forms.AnchorStyles)
        Me.btGravar1.Location = New System.Drawing.Point(455, 374)
        Me.btGravar1.Name = "btGravar1"
        Me.btGravar1.Size = New System.Drawing.Size(25, 25)
        Me.btGravar1.TabIndex = 4
        Me.btGravar1.Text = "G"
        Me.ToolTip1.SetToolTip(Me.btGravar1, "Gravar")
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((Gizmox.WebGUI.Forms.AnchorStyles.Bottom Or Gizmox.WebGUI.Forms.AnchorStyles.Left), Gizmox.WebGUI.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.LblLinkNomeSeccao1)
        Me.Panel1.Controls.Add(Me.btNovoDestaque1)
        Me.Panel1.Location = New System.Drawing.Point(223, 187)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(257, 19)
        Me.Panel1.TabIndex = 14
        '
        'LblLinkNomeSeccao1
        '
        Me.LblLinkNomeSeccao1.Anchor = CType((Gizmox.WebGUI.Forms.AnchorStyles.Bottom Or Gizmox.WebGUI.Forms.AnchorStyles.Left), Gizmox.WebGUI.Forms.AnchorStyles)
        Me.LblLinkNomeSeccao1.AutoSize = True
        Me.LblLinkNomeSeccao1.ClientMode = False
        Me.LblLinkNomeSeccao1.LinkColor = System.Drawing.Color.Blue
        Me.LblLinkNomeSeccao1.Location = New System.Drawing.Point(37, 3)
        Me.LblLinkNomeSeccao1.Name = "LblLinkNomeSeccao1"
        Me.LblLinkNomeSeccao1.Size = New System.Drawing.Size(122, 13)
        Me.LblLinkNomeSeccao1.TabIndex = 13
        Me.LblLinkNomeSeccao1.TabStop = True
        Me.LblLinkNomeSeccao1.Text = "Definir Nome da Secção"
        '
        'btNovoDestaque1
        '
        Me.btNovoDestaque1.Anchor = CType((Gizmox.WebGUI.Forms.AnchorStyles.Bottom Or Gizmox.WebGUI.Forms.AnchorStyles.Left), Gizmox.WebGUI.Forms.AnchorStyles)
        Me.btNovoDestaque1.AutoSize = True
        Me.btNovoDestaque1.ClientMode = False
        Me.btNovoDestaque1.LinkColor = System.Drawing.Color.Blue
        Me.btNovoDestaque1.Location = New System.Drawing.Point(173, 3)
        Me.btNovoDestaque1.Name = "btNovoDestaque1"
        Me.btNovoDestaque1.Size = New System.Drawing.Size(84, 13)
        Me.btNovoDestaque1.TabIndex = 12
        Me.btNovoDestaque1.TabStop = True
        Me.btNovoDestaque1.Text = "Criar Destaque"
        '
        'DGVSeccao1
        '
        Me.DGVSeccao1.AllowDrag = False
        Me.DGVSeccao1.AllowUserToAddRows = False
        Me.DGVSeccao1.Anchor = CType(((Gizmox.WebGUI.Forms.AnchorStyles.Top Or Gizmox.WebGUI.Forms.AnchorStyles.Bottom) _
                        Or Gizmox.WebGUI.Forms.AnchorStyles.Left), Gizmox.WebGUI.Forms.AnchorStyles)
        Me.DGVSeccao1.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle19.Alignment = Gizmox.WebGUI.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle19.FormatProvider = New System.Globalization.CultureInfo("pt-PT")
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = Gizmox.WebGUI.Forms.DataGridViewTriState.[True]
        Me.DGVSeccao1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.DGVSeccao1.ColumnHeadersHeightSizeMode = Gizmox.WebGUI.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVSeccao1.Columns.AddRange(New Gizmox.WebGUI.Forms.DataGridViewColumn() {Me.ChkAtivo1, Me.Destaque1, Me.DGBtAtivar1, Me.DGBtPreVisualizar1, Me.DGBtApagar1, Me.Scrool1})
        Me.DGVSeccao1.CustomTemplate = "BlackTextHeader BorderPopUp TemporarioNovoStyle"
        Me.DGVSeccao1.Location = New System.Drawing.Point(5, 16)
        Me.DGVSeccao1.Name = "DGVSeccao1"
        Me.DGVSeccao1.RowHeadersVisible = False
        Me.DGVSeccao1.RowTemplate.DefaultCellStyle.FormatProvider = New System.Globalization.CultureInfo("pt-PT")
        Me.DGVSeccao1.Size = New System.Drawing.Size(470, 171)
        Me.DGVSeccao1.TabIndex = 10
        '
        'ChkAtivo1
        '
        Me.ChkAtivo1.HeaderText = "A"
        Me.ChkAtivo1.Name = "ChkAtivo1"
        Me.ChkAtivo1.ReadOnly = True
        Me.ChkAtivo1.ToolTipText = "Selecionar para ativar"
        Me.ChkAtivo1.Width = 25
        '
        'Destaque1
        '
        Me.Destaque1.HeaderText = "Lista de destaques"
        Me.Destaque1.Name = "Destaque1"
        Me.Destaque1.ReadOnly = True
        Me.Destaque1.ToolTipText = "Lista de destaques"
        Me.Destaque1.Width = 349
        '
        'DGBtAtivar1
        '
        Me.DGBtAtivar1.HeaderText = " "
        Me.DGBtAtivar1.Name = "DGBtAtivar1"
        Me.DGBtAtivar1.ToolTipText = "Aplicar mensagem"
        Me.DGBtAtivar1.Width = 25
        '
        'DGBtPreVisualizar1
        '
        Me.DGBtPreVisualizar1.HeaderText = " "
        Me.DGBtPreVisualizar1.Name = "DGBtPreVisualizar1"
        Me.DGBtPreVisualizar1.ToolTipText = "Pré-visualizar mensagem"
        Me.DGBtPreVisualizar1.Width = 25
        '
        'DGBtApagar1
        '
        Me.DGBtApagar1.HeaderText = " "
        Me.DGBtApagar1.Name = "DGBtApagar1"
        Me.DGBtApagar1.ToolTipText = "Apagar mensagem"
        Me.DGBtApagar1.Width = 25
        '
        'Scrool1
        '
        Me.Scrool1.HeaderText = " "
        Me.Scrool1.Name = "Scrool1"
        Me.Scrool1.ReadOnly = True
        Me.Scrool1.Resizable = Gizmox.WebGUI.Forms.DataGridViewTriState.[False]
        Me.Scrool1.Width = 18
        '
        'TxtTituloSec1
        '
        Me.TxtTituloSec1.AllowDrag = False
        Me.TxtTituloSec1.Anchor = CType((Gizmox.WebGUI.Forms.AnchorStyles.Bottom Or Gizmox.WebGUI.Forms.AnchorStyles.Left), Gizmox.WebGUI.Forms.AnchorStyles)
        Me.TxtTituloSec1.BorderColor = New Gizmox.WebGUI.Forms.BorderColor(System.Drawing.Color.DarkGray)
        Me.TxtTituloSec1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTituloSec1.Location = New System.Drawing.Point(67, 212)
        Me.TxtTituloSec1.MaxLength = 35
        Me.TxtTituloSec1.Name = "TxtTituloSec1"
        Me.TxtTituloSec1.Size = New System.Drawing.Size(369, 20)
        Me.TxtTituloSec1.TabIndex = 7
        '
        'GroupBoxDestaque2
        '
        Me.GroupBoxDestaque2.Anchor = CType(((Gizmox.WebGUI.Forms.AnchorStyles.Top Or Gizmox.WebGUI.Forms.AnchorStyles.Bottom) _
                        Or Gizmox.WebGUI.Forms.AnchorStyles.Left), Gizmox.WebGUI.Forms.AnchorStyles)
        Me.GroupBoxDestaque2.Controls.Add(Me.btGravar2)
        Me.GroupBoxDestaque2.Controls.Add(Me.btPrevisualizar2)
        Me.GroupBoxDestaque2.Controls.Add(Me.Panel2)
        Me.GroupBoxDestaque2.Controls.Add(Me.APB_contentorMensagem2)
        Me.GroupBoxDestaque2.Controls.Add(Me.DGVSeccao2)
        Me.GroupBoxDestaque2.Controls.Add(Label8)
        Me.GroupBoxDestaque2.Controls.Add(Label7)
        Me.GroupBoxDestaque2.Controls.Add(Me.TxtTituloSec2)
        Me.GroupBoxDestaque2.FlatStyle = Gizmox.WebGUI.Forms.FlatStyle.Flat
        Me.GroupBoxDestaque2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxDestaque2.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxDestaque2.Location = New System.Drawing.Point(500, 125)
        Me.GroupBoxDestaque2.Name = "GroupBoxDestaque2"
        Me.GroupBoxDestaque2.Size = New System.Drawing.Size(480, 432)
        Me.GroupBoxDestaque2.TabIndex = 4
        Me.GroupBoxDestaque2.TabStop = False
        '
        'btGravar2
        '
        Me.btGravar2.Anchor = CType((Gizmox.WebGUI.Forms.AnchorStyles.Bottom Or Gizmox.WebGUI.Forms.AnchorStyles.Left), Gizmox.WebGUI.Forms.AnchorStyles)
        Me.btGravar2.Location = New System.Drawing.Point(455, 374)
        Me.btGravar2.Name = "btGravar2"
        Me.btGravar2.Size = New System.Drawing.Size(25, 25)
        Me.btGravar2.TabIndex = 4
        Me.btGravar2.Text = "G"
        Me.ToolTip1.SetToolTip(Me.btGravar2, "Gravar")
        '
        'btPrevisualizar2
        '
        Me.btPrevisualizar2.Anchor = CType((Gizmox.WebGUI.Forms.AnchorStyles.Bottom Or Gizmox.WebGUI.Forms.AnchorStyles.Left), Gizmox.WebGUI.Forms.AnchorStyles)
        Me.btPrevisualizar2.Location = New System.Drawing.Point(455, 341)
        Me.btPrevisualizar2.Name = "btPrevisualizar2"
        Me.btPrevisualizar2.Size = New System.Drawing.Size(25, 25)
        Me.btPrevisualizar2.TabIndex = 3
        Me.btPrevisualizar2.Text = "P"
        Me.ToolTip1.SetToolTip(Me.btPrevisualizar2, "Pré-visualizar")
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((Gizmox.WebGUI.Forms.AnchorStyles.Bottom Or Gizmox.WebGUI.Forms.AnchorStyles.Left), Gizmox.WebGUI.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.btNovoDestaque2)
        Me.Panel2.Controls.Add(Me.LblLinkNomeSeccao2)
        Me.Panel2.Location = New System.Drawing.Point(223, 187)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(257, 19)
        Me.Panel2.TabIndex = 14
        '
        'btNovoDestaque2
        '
        Me.btNovoDestaque2.Anchor = CType((Gizmox.WebGUI.Forms.AnchorStyles.Bottom Or Gizmox.WebGUI.Forms.AnchorStyles.Left), Gizmox.WebGUI.Forms.AnchorStyles)
        Me.btNovoDestaque2.AutoSize = True
        Me.btNovoDestaque2.ClientMode = False
        Me.btNovoDestaque2.LinkColor = System.Drawing.Color.Blue
        Me.btNovoDestaque2.Location = New System.Drawing.Point(175, 3)
        Me.btNovoDestaque2.Name = "btNovoDestaque2"
        Me.btNovoDestaque2.Size = New System.Drawing.Size(84, 13)
        Me.btNovoDestaque2.TabIndex = 12
        Me.btNovoDestaque2.TabStop = True
        Me.btNovoDestaque2.Text = "Criar Destaque"
        '
        'LblLinkNomeSeccao2
        '
        Me.LblLinkNomeSeccao2.Anchor = CType((Gizmox.WebGUI.Forms.AnchorStyles.Bottom Or Gizmox.WebGUI.Forms.AnchorStyles.Left), Gizmox.WebGUI.Forms.AnchorStyles)
        Me.LblLinkNomeSeccao2.AutoSize = True
        Me.LblLinkNomeSeccao2.ClientMode = False
        Me.LblLinkNomeSeccao2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLinkNomeSeccao2.LinkColor = System.Drawing.Color.Blue
        Me.LblLinkNomeSeccao2.Location = New System.Drawing.Point(38, 3)
        Me.LblLinkNomeSeccao2.Name = "LblLinkNomeSeccao2"
        Me.LblLinkNomeSeccao2.Size = New System.Drawing.Size(122, 13)
        Me.LblLinkNomeSeccao2.TabIndex = 13
        Me.LblLinkNomeSeccao2.TabStop = True
        Me.LblLinkNomeSeccao2.Text = "Definir Nome da Secção"
        '
        'DGVSeccao2
        '
        Me.DGVSeccao2.AllowDrag = False
        Me.DGVSeccao2.AllowUserToAddRows = False
        Me.DGVSeccao2.Anchor = CType(((Gizmox.WebGUI.Forms.AnchorStyles.Top Or Gizmox.WebGUI.Forms.AnchorStyles.Bottom) _
                        Or Gizmox.WebGUI.Forms.AnchorStyles.Left), Gizmox.WebGUI.Forms.AnchorStyles)
        Me.DGVSeccao2.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle20.Alignment = Gizmox.WebGUI.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle20.FormatProvider = New System.Globalization.CultureInfo("pt-PT")
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = Gizmox.WebGUI.Forms.DataGridViewTriState.[True]
        Me.DGVSeccao2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.DGVSeccao2.ColumnHeadersHeightSizeMode = Gizmox.WebGUI.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVSeccao2.Columns.AddRange(New Gizmox.WebGUI.Forms.DataGridViewColumn() {Me.ChkAtivo2, Me.Destaque2, Me.DGBtAtivar2, Me.DGBtPrevisualizar2, Me.DGBtApagar2, Me.Scrool2})
        Me.DGVSeccao2.CustomTemplate = "BlackTextHeader BorderPopUp TemporarioNovoStyle"
        Me.DGVSeccao2.Location = New System.Drawing.Point(5, 16)
        Me.DGVSeccao2.Name = "DGVSeccao2"
        Me.DGVSeccao2.RowHeadersVisible = False
        Me.DGVSeccao2.RowTemplate.DefaultCellStyle.FormatProvider = New System.Globalization.CultureInfo("pt-PT")
        Me.DGVSeccao2.Size = New System.Drawing.Size(470, 171)
        Me.DGVSeccao2.TabIndex = 10
        '
        'ChkAtivo2
        '
        Me.ChkAtivo2.HeaderText = "A"
        Me.ChkAtivo2.Name = "ChkAtivo2"
        Me.ChkAtivo2.ReadOnly = True
        Me.ChkAtivo2.ToolTipText = "Seleccionar para ativar"
        Me.ChkAtivo2.Width = 25
        '
        'Destaque2
        '
        Me.Destaque2.HeaderText = "Lista de destaques"
        Me.Destaque2.Name = "Destaque2"
        Me.Destaque2.ReadOnly = True
        Me.Destaque2.ToolTipText = "Lista de destaques"
        Me.Destaque2.Width = 349
        '
        'DGBtAtivar2
        '
        Me.DGBtAtivar2.HeaderText = " "
        Me.DGBtAtivar2.Name = "DGBtAtivar2"
        Me.DGBtAtivar2.ToolTipText = "Aplicar Mensagem"
        Me.DGBtAtivar2.Width = 25
        '
        'DGBtPrevisualizar2
        '
        Me.DGBtPrevisualizar2.HeaderText = " "
        Me.DGBtPrevisualizar2.Name = "DGBtPrevisualizar2"
        Me.DGBtPrevisualizar2.ToolTipText = "Pré-visualizar mensagem"
        Me.DGBtPrevisualizar2.Width = 25
        '
        'DGBtApagar2
        '
        Me.DGBtApagar2.HeaderText = " "
        Me.DGBtApagar2.Name = "DGBtApagar2"
        Me.DGBtApagar2.ToolTipText = "Apagar mensagem"
        Me.DGBtApagar2.Width = 25
        '
        'Scrool2
        '
        Me.Scrool2.HeaderText = " "
        Me.Scrool2.Name = "Scrool2"
        Me.Scrool2.ReadOnly = True
        Me.Scrool2.Width = 18
        '
        'TxtTituloSec2
        '
        Me.TxtTituloSec2.AllowDrag = False
        Me.TxtTituloSec2.Anchor = CType((Gizmox.WebGUI.Forms.AnchorStyles.Bottom Or Gizmox.WebGUI.Forms.AnchorStyles.Left), Gizmox.WebGUI.Forms.AnchorStyles)
        Me.TxtTituloSec2.BorderColor = New Gizmox.WebGUI.Forms.BorderColor(System.Drawing.Color.DarkGray)
        Me.TxtTituloSec2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTituloSec2.Location = New System.Drawing.Point(68, 212)
        Me.TxtTituloSec2.MaxLength = 35
        Me.TxtTituloSec2.Name = "TxtTituloSec2"
        Me.TxtTituloSec2.Size = New System.Drawing.Size(369, 20)
        Me.TxtTituloSec2.TabIndex = 7
        '
        'OpenFileDialog1
        '
        '
        'LblLogotipo
        '
        Me.LblLogotipo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLogotipo.ForeColor = System.Drawing.Color.DarkGray
        Me.LblLogotipo.Location = New System.Drawing.Point(287, 49)
        Me.LblLogotipo.Name = "LblLogotipo"
        Me.LblLogotipo.Size = New System.Drawing.Size(461, 13)
        Me.LblLogotipo.TabIndex = 5
        Me.LblLogotipo.Text = "(Caso não veja a imagem que carregou, pressione a tecla F5 para refrescar o brows" & _
            "er)"
        '
        'LblMedidaLogo
        '
        Me.LblMedidaLogo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMedidaLogo.ForeColor = System.Drawing.Color.DarkGray
        Me.LblMedidaLogo.Location = New System.Drawing.Point(287, 9)
        Me.LblMedidaLogo.Name = "LblMedidaLogo"
        Me.LblMedidaLogo.Size = New System.Drawing.Size(178, 13)
        Me.LblMedidaLogo.TabIndex = 6
        Me.LblMedidaLogo.Text = "Altura: 100px"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DarkGray
        Me.Label11.Location = New System.Drawing.Point(287, 29)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Largura: 220px"
        '
        'LinkLabelManual
        '
        Me.LinkLabelManual.AutoSize = True
        Me.LinkLabelManual.ClientMode = False
        Me.LinkLabelManual.LinkColor = System.Drawing.Color.Blue
        Me.LinkLabelManual.Location = New System.Drawing.Point(934, 9)
        Me.LinkLabelManual.Name = "LinkLabelManual"
        Me.LinkLabelManual.Size = New System.Drawing.Size(56, 13)
        Me.LinkLabelManual.TabIndex = 8
        Me.LinkLabelManual.TabStop = True
        Me.LinkLabelManual.Text = "Manual"
        '
        'APB_contentorMensagem2
        '
        Me.APB_contentorMensagem2.Anchor = Gizmox.WebGUI.Forms.AnchorStyles.Bottom
        Me.APB_contentorMensagem2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.APB_contentorMensagem2.ForeColor = System.Drawing.Color.White
        Me.APB_contentorMensagem2.Location = New System.Drawing.Point(67, 237)
        Me.APB_contentorMensagem2.Name = "APB_contentorMensagem2"
        Me.APB_contentorMensagem2.Path = "WebComponent/Mensagem2.aspx"
        Me.APB_contentorMensagem2.Size = New System.Drawing.Size(389, 184)
        Me.APB_contentorMensagem2.TabIndex = 11
        '
        'APB_contentorMensagem1
        '
        Me.APB_contentorMensagem1.Anchor = Gizmox.WebGUI.Forms.AnchorStyles.Bottom
        Me.APB_contentorMensagem1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.APB_contentorMensagem1.ForeColor = System.Drawing.Color.White
        Me.APB_contentorMensagem1.Location = New System.Drawing.Point(63, 237)
        Me.APB_contentorMensagem1.Name = "APB_contentorMensagem1"
        Me.APB_contentorMensagem1.Path = "WebComponent/Mensagem1.aspx"
        Me.APB_contentorMensagem1.Size = New System.Drawing.Size(392, 186)
        Me.APB_contentorMensagem1.TabIndex = 11
        '
        'MenuDestaques
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.LinkLabelManual)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.LblMedidaLogo)
        Me.Controls.Add(Me.LblLogotipo)
        Me.Controls.Add(Me.GroupBoxDestaque2)
        Me.Controls.Add(Me.GroupBoxDestaque1)
        Me.Controls.Add(Me.btApagaImg)
        Me.Controls.Add(Me.btAdicionaImg)
        Me.Controls.Add(Me.grbImagem)
        Me.Size = New System.Drawing.Size(992, 562)
        Me.grbImagem.ResumeLayout(False)
        Me.GroupBoxDestaque1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.DGVSeccao1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxDestaque2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.DGVSeccao2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbImagem As Gizmox.WebGUI.Forms.GroupBox
    Friend WithEvents btAdicionaImg As Gizmox.WebGUI.Forms.Button
    Friend WithEvents btApagaImg As Gizmox.WebGUI.Forms.Button
    Friend WithEvents GroupBoxDestaque1 As Gizmox.WebGUI.Forms.GroupBox
    Friend WithEvents GroupBoxDestaque2 As Gizmox.WebGUI.Forms.GroupBox
    Friend WithEvents ToolTip1 As Gizmox.WebGUI.Forms.ToolTip
    Friend WithEvents btGravar2 As Gizmox.WebGUI.Forms.Button
    Friend WithEvents btPrevisualizar2 As Gizmox.WebGUI.Forms.Button
    Friend WithEvents TxtTituloSec2 As Gizmox.WebGUI.Forms.TextBox
    Friend WithEvents TxtTituloSec1 As Gizmox.WebGUI.Forms.TextBox
    Friend WithEvents btPrevisualizar1 As Gizmox.WebGUI.Forms.Button
    Friend WithEvents DGVSeccao1 As Gizmox.WebGUI.Forms.DataGridView
    Friend WithEvents ChkAtivo1 As Gizmox.WebGUI.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Destaque1 As Gizmox.WebGUI.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGVSeccao2 As Gizmox.WebGUI.Forms.DataGridView
    Friend WithEvents DGBtApagar1 As Gizmox.WebGUI.Forms.DataGridViewImageColumn
    Friend WithEvents ChkAtivo2 As Gizmox.WebGUI.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Destaque2 As Gizmox.WebGUI.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGBtApagar2 As Gizmox.WebGUI.Forms.DataGridViewImageColumn
    Friend WithEvents OpenFileDialog1 As Gizmox.WebGUI.Forms.OpenFileDialog
    Private WithEvents logo As Gizmox.WebGUI.Forms.PictureBox
    Friend WithEvents LblLogotipo As Gizmox.WebGUI.Forms.Label
    Friend WithEvents LblMedidaLogo As Gizmox.WebGUI.Forms.Label
    Friend WithEvents Scrool1 As Gizmox.WebGUI.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Scrool2 As Gizmox.WebGUI.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label11 As Gizmox.WebGUI.Forms.Label
    Friend WithEvents DGBtAtivar1 As Gizmox.WebGUI.Forms.DataGridViewImageColumn
    Friend WithEvents DGBtPreVisualizar1 As Gizmox.WebGUI.Forms.DataGridViewImageColumn
    Friend WithEvents DGBtAtivar2 As Gizmox.WebGUI.Forms.DataGridViewImageColumn
    Friend WithEvents DGBtPrevisualizar2 As Gizmox.WebGUI.Forms.DataGridViewImageColumn
    Friend WithEvents LblLinkNomeSeccao1 As Gizmox.WebGUI.Forms.LinkLabel
    Friend WithEvents btNovoDestaque1 As Gizmox.WebGUI.Forms.LinkLabel
    Friend WithEvents btNovoDestaque2 As Gizmox.WebGUI.Forms.LinkLabel
    Friend WithEvents LblLinkNomeSeccao2 As Gizmox.WebGUI.Forms.LinkLabel
    Friend WithEvents Panel1 As Gizmox.WebGUI.Forms.Panel
    Friend WithEvents Panel2 As Gizmox.WebGUI.Forms.Panel
    Friend WithEvents APB_contentorMensagem1 As CyvaTec.EditorAspxBox
    Friend WithEvents APB_contentorMensagem2 As CyvaTec.EditorAspxBox
    Public WithEvents btGravar1 As Gizmox.WebGUI.Forms.Button
    Friend WithEvents LinkLabelManual As Gizmox.WebGUI.Forms.LinkLabel
End Class
