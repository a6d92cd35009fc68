Partial Class view_vendita_al_banco
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_vendita_al_banco))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtlettera = New System.Windows.Forms.ComboBox()
        Me.txtvenditan = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmblistino = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmblistamagazzini = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn7 = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.btnvirg = New System.Windows.Forms.Button()
        Me.btnr4 = New System.Windows.Forms.Button()
        Me.btnr3 = New System.Windows.Forms.Button()
        Me.btnr2 = New System.Windows.Forms.Button()
        Me.btnr1 = New System.Windows.Forms.Button()
        Me.btneuro = New System.Windows.Forms.Button()
        Me.btnqta = New System.Windows.Forms.Button()
        Me.btnperc = New System.Windows.Forms.Button()
        Me.btnelim = New System.Windows.Forms.Button()
        Me.btncl = New System.Windows.Forms.Button()
        Me.btnreso = New System.Windows.Forms.Button()
        Me.btnper = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.chkvarianti = New System.Windows.Forms.CheckBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtbarcode = New System.Windows.Forms.TextBox()
        Me.lbltotcomplessivo = New System.Windows.Forms.Label()
        Me.txttotale = New System.Windows.Forms.Label()
        Me.txttotale_iva = New System.Windows.Forms.TextBox()
        Me.txttotimponibile = New System.Windows.Forms.TextBox()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prezzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prezzone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.importo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.importonetto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkiva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codiva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dsivata = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.barcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.taglia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.um = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.n = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VariantiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lbldesc = New System.Windows.Forms.Label()
        Me.lblper = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btndecrementacategoria = New System.Windows.Forms.Button()
        Me.btnavanzacategoria = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnavanzaart = New System.Windows.Forms.Button()
        Me.btndecrementaart = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel7)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(459, 127)
        Me.Panel1.TabIndex = 0
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.BackColor = System.Drawing.Color.Cornsilk
        Me.TableLayoutPanel7.ColumnCount = 4
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 226.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.Panel6, 0, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.cmblistino, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label1, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.cmblistamagazzini, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label5, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel7, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Button4, 2, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Button6, 3, 1)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 5
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(459, 127)
        Me.TableLayoutPanel7.TabIndex = 62
        '
        'Panel6
        '
        Me.TableLayoutPanel7.SetColumnSpan(Me.Panel6, 2)
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Controls.Add(Me.txtlettera)
        Me.Panel6.Controls.Add(Me.txtvenditan)
        Me.Panel6.Controls.Add(Me.Label3)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(3, 86)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(382, 38)
        Me.Panel6.TabIndex = 63
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Vendita N.°"
        '
        'txtlettera
        '
        Me.txtlettera.FormattingEnabled = True
        Me.txtlettera.Location = New System.Drawing.Point(183, 6)
        Me.txtlettera.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtlettera.Name = "txtlettera"
        Me.txtlettera.Size = New System.Drawing.Size(60, 21)
        Me.txtlettera.TabIndex = 58
        Me.txtlettera.Visible = False
        '
        'txtvenditan
        '
        Me.txtvenditan.Location = New System.Drawing.Point(70, 6)
        Me.txtvenditan.Name = "txtvenditan"
        Me.txtvenditan.ReadOnly = True
        Me.txtvenditan.Size = New System.Drawing.Size(61, 20)
        Me.txtvenditan.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(137, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Lettera"
        Me.Label3.Visible = False
        '
        'cmblistino
        '
        Me.cmblistino.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmblistino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblistino.FormattingEnabled = True
        Me.cmblistino.Location = New System.Drawing.Point(3, 59)
        Me.cmblistino.Name = "cmblistino"
        Me.cmblistino.Size = New System.Drawing.Size(156, 21)
        Me.cmblistino.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 60
        Me.Label4.Text = "Magazzino"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Listino"
        '
        'cmblistamagazzini
        '
        Me.cmblistamagazzini.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmblistamagazzini.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblistamagazzini.FormattingEnabled = True
        Me.cmblistamagazzini.Location = New System.Drawing.Point(3, 19)
        Me.cmblistamagazzini.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.cmblistamagazzini.Name = "cmblistamagazzini"
        Me.cmblistamagazzini.Size = New System.Drawing.Size(156, 21)
        Me.cmblistamagazzini.TabIndex = 61
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(165, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 64
        Me.Label5.Text = "Soggetto"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Label6)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(165, 16)
        Me.Panel7.Name = "Panel7"
        Me.TableLayoutPanel7.SetRowSpan(Me.Panel7, 3)
        Me.Panel7.Size = New System.Drawing.Size(220, 64)
        Me.Panel7.TabIndex = 65
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(220, 64)
        Me.Label6.TabIndex = 0
        '
        'Button4
        '
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(391, 16)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(30, 24)
        Me.Button4.TabIndex = 66
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(427, 16)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(29, 24)
        Me.Button6.TabIndex = 67
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button3.Image = Global.qualera.My.Resources.Resources.chiudi
        Me.Button3.Location = New System.Drawing.Point(241, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(106, 53)
        Me.Button3.TabIndex = 62
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel6)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel4)
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.dtgrid)
        Me.Panel2.Controls.Add(Me.Panel4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(459, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(350, 601)
        Me.Panel2.TabIndex = 1
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 5
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.btn7, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.btn8, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Button5, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.btn4, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.btn5, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.btn6, 2, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.btn1, 0, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.btn2, 1, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.btn3, 2, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.btn0, 0, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.btnvirg, 2, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.btnr4, 3, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.btnr3, 3, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.btnr2, 3, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.btnr1, 3, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.btneuro, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnqta, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnperc, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnelim, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btncl, 4, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.btnreso, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.btnper, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Button8, 2, 1)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 317)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 6
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.35433!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.99213!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(350, 225)
        Me.TableLayoutPanel6.TabIndex = 28
        '
        'btn7
        '
        Me.btn7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.Location = New System.Drawing.Point(3, 77)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(64, 31)
        Me.btn7.TabIndex = 0
        Me.btn7.Text = "7"
        Me.btn7.UseVisualStyleBackColor = True
        '
        'btn8
        '
        Me.btn8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.Location = New System.Drawing.Point(73, 77)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(64, 31)
        Me.btn8.TabIndex = 1
        Me.btn8.Text = "8"
        Me.btn8.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(143, 77)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(64, 31)
        Me.Button5.TabIndex = 2
        Me.Button5.Text = "9"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'btn4
        '
        Me.btn4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.Location = New System.Drawing.Point(3, 114)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(64, 31)
        Me.btn4.TabIndex = 3
        Me.btn4.Text = "4"
        Me.btn4.UseVisualStyleBackColor = True
        '
        'btn5
        '
        Me.btn5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.Location = New System.Drawing.Point(73, 114)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(64, 31)
        Me.btn5.TabIndex = 4
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = True
        '
        'btn6
        '
        Me.btn6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.Location = New System.Drawing.Point(143, 114)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(64, 31)
        Me.btn6.TabIndex = 5
        Me.btn6.Text = "6"
        Me.btn6.UseVisualStyleBackColor = True
        '
        'btn1
        '
        Me.btn1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Location = New System.Drawing.Point(3, 151)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(64, 31)
        Me.btn1.TabIndex = 6
        Me.btn1.Text = "1"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'btn2
        '
        Me.btn2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Location = New System.Drawing.Point(73, 151)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(64, 31)
        Me.btn2.TabIndex = 7
        Me.btn2.Text = "2"
        Me.btn2.UseVisualStyleBackColor = True
        '
        'btn3
        '
        Me.btn3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Location = New System.Drawing.Point(143, 151)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(64, 31)
        Me.btn3.TabIndex = 8
        Me.btn3.Text = "3"
        Me.btn3.UseVisualStyleBackColor = True
        '
        'btn0
        '
        Me.TableLayoutPanel6.SetColumnSpan(Me.btn0, 2)
        Me.btn0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.Location = New System.Drawing.Point(3, 188)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(134, 34)
        Me.btn0.TabIndex = 9
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = True
        '
        'btnvirg
        '
        Me.btnvirg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnvirg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnvirg.Location = New System.Drawing.Point(143, 188)
        Me.btnvirg.Name = "btnvirg"
        Me.btnvirg.Size = New System.Drawing.Size(64, 34)
        Me.btnvirg.TabIndex = 10
        Me.btnvirg.Text = ","
        Me.btnvirg.UseVisualStyleBackColor = True
        '
        'btnr4
        '
        Me.btnr4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnr4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnr4.Location = New System.Drawing.Point(213, 188)
        Me.btnr4.Name = "btnr4"
        Me.btnr4.Size = New System.Drawing.Size(64, 34)
        Me.btnr4.TabIndex = 11
        Me.btnr4.Text = "R4"
        Me.btnr4.UseVisualStyleBackColor = True
        '
        'btnr3
        '
        Me.btnr3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnr3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnr3.Location = New System.Drawing.Point(213, 151)
        Me.btnr3.Name = "btnr3"
        Me.btnr3.Size = New System.Drawing.Size(64, 31)
        Me.btnr3.TabIndex = 12
        Me.btnr3.Text = "R3"
        Me.btnr3.UseVisualStyleBackColor = True
        '
        'btnr2
        '
        Me.btnr2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnr2.Location = New System.Drawing.Point(213, 114)
        Me.btnr2.Name = "btnr2"
        Me.btnr2.Size = New System.Drawing.Size(64, 31)
        Me.btnr2.TabIndex = 13
        Me.btnr2.Text = "R2"
        Me.btnr2.UseVisualStyleBackColor = True
        '
        'btnr1
        '
        Me.btnr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnr1.Location = New System.Drawing.Point(213, 77)
        Me.btnr1.Name = "btnr1"
        Me.btnr1.Size = New System.Drawing.Size(64, 31)
        Me.btnr1.TabIndex = 14
        Me.btnr1.Text = "R1"
        Me.btnr1.UseVisualStyleBackColor = True
        '
        'btneuro
        '
        Me.btneuro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btneuro.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btneuro.Location = New System.Drawing.Point(3, 3)
        Me.btneuro.Name = "btneuro"
        Me.btneuro.Size = New System.Drawing.Size(64, 34)
        Me.btneuro.TabIndex = 15
        Me.btneuro.Text = "€"
        Me.btneuro.UseVisualStyleBackColor = True
        '
        'btnqta
        '
        Me.btnqta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnqta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnqta.Location = New System.Drawing.Point(73, 3)
        Me.btnqta.Name = "btnqta"
        Me.btnqta.Size = New System.Drawing.Size(64, 34)
        Me.btnqta.TabIndex = 16
        Me.btnqta.Text = "Qtà"
        Me.btnqta.UseVisualStyleBackColor = True
        '
        'btnperc
        '
        Me.btnperc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnperc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnperc.Location = New System.Drawing.Point(143, 3)
        Me.btnperc.Name = "btnperc"
        Me.btnperc.Size = New System.Drawing.Size(64, 34)
        Me.btnperc.TabIndex = 17
        Me.btnperc.Text = "%"
        Me.btnperc.UseVisualStyleBackColor = True
        '
        'btnelim
        '
        Me.btnelim.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnelim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnelim.Location = New System.Drawing.Point(213, 3)
        Me.btnelim.Name = "btnelim"
        Me.btnelim.Size = New System.Drawing.Size(64, 34)
        Me.btnelim.TabIndex = 18
        Me.btnelim.Text = "Elim."
        Me.btnelim.UseVisualStyleBackColor = True
        '
        'btncl
        '
        Me.btncl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btncl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncl.Location = New System.Drawing.Point(283, 3)
        Me.btncl.Name = "btncl"
        Me.btncl.Size = New System.Drawing.Size(64, 34)
        Me.btncl.TabIndex = 19
        Me.btncl.Text = "CL"
        Me.btncl.UseVisualStyleBackColor = True
        '
        'btnreso
        '
        Me.btnreso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnreso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnreso.Location = New System.Drawing.Point(3, 43)
        Me.btnreso.Name = "btnreso"
        Me.btnreso.Size = New System.Drawing.Size(64, 28)
        Me.btnreso.TabIndex = 20
        Me.btnreso.Text = "Reso"
        Me.btnreso.UseVisualStyleBackColor = True
        '
        'btnper
        '
        Me.btnper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnper.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnper.Location = New System.Drawing.Point(73, 43)
        Me.btnper.Name = "btnper"
        Me.btnper.Size = New System.Drawing.Size(64, 28)
        Me.btnper.TabIndex = 21
        Me.btnper.Text = "X"
        Me.btnper.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(143, 43)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(64, 28)
        Me.Button8.TabIndex = 22
        Me.Button8.Text = "Stampa"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 6
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 73.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 112.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Button3, 5, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Button1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Button2, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Button7, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.chkvarianti, 4, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 542)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(350, 59)
        Me.TableLayoutPanel4.TabIndex = 27
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(3, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(49, 53)
        Me.Button1.TabIndex = 22
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.Image = Global.qualera.My.Resources.Resources.undo
        Me.Button2.Location = New System.Drawing.Point(58, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(49, 53)
        Me.Button2.TabIndex = 23
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.Location = New System.Drawing.Point(113, 3)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(49, 53)
        Me.Button7.TabIndex = 63
        Me.Button7.UseVisualStyleBackColor = True
        '
        'chkvarianti
        '
        Me.chkvarianti.AutoSize = True
        Me.chkvarianti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkvarianti.Location = New System.Drawing.Point(168, 3)
        Me.chkvarianti.Name = "chkvarianti"
        Me.chkvarianti.Size = New System.Drawing.Size(67, 53)
        Me.chkvarianti.TabIndex = 22
        Me.chkvarianti.Text = "Varianti"
        Me.chkvarianti.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkvarianti.UseVisualStyleBackColor = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.txtbarcode)
        Me.Panel5.Controls.Add(Me.lbltotcomplessivo)
        Me.Panel5.Controls.Add(Me.txttotale)
        Me.Panel5.Controls.Add(Me.txttotale_iva)
        Me.Panel5.Controls.Add(Me.txttotimponibile)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 291)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(350, 26)
        Me.Panel5.TabIndex = 24
        '
        'txtbarcode
        '
        Me.txtbarcode.BackColor = System.Drawing.Color.Cornsilk
        Me.txtbarcode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtbarcode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtbarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbarcode.Location = New System.Drawing.Point(0, 0)
        Me.txtbarcode.Name = "txtbarcode"
        Me.txtbarcode.Size = New System.Drawing.Size(192, 22)
        Me.txtbarcode.TabIndex = 0
        Me.txtbarcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbltotcomplessivo
        '
        Me.lbltotcomplessivo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltotcomplessivo.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbltotcomplessivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotcomplessivo.Location = New System.Drawing.Point(192, 0)
        Me.lbltotcomplessivo.Name = "lbltotcomplessivo"
        Me.lbltotcomplessivo.Size = New System.Drawing.Size(158, 26)
        Me.lbltotcomplessivo.TabIndex = 29
        Me.lbltotcomplessivo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttotale
        '
        Me.txttotale.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txttotale.Location = New System.Drawing.Point(24, 2)
        Me.txttotale.Name = "txttotale"
        Me.txttotale.Size = New System.Drawing.Size(29, 20)
        Me.txttotale.TabIndex = 28
        Me.txttotale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txttotale.Visible = False
        '
        'txttotale_iva
        '
        Me.txttotale_iva.Location = New System.Drawing.Point(59, 3)
        Me.txttotale_iva.Name = "txttotale_iva"
        Me.txttotale_iva.ReadOnly = True
        Me.txttotale_iva.Size = New System.Drawing.Size(29, 20)
        Me.txttotale_iva.TabIndex = 26
        Me.txttotale_iva.Visible = False
        '
        'txttotimponibile
        '
        Me.txttotimponibile.Location = New System.Drawing.Point(3, 0)
        Me.txttotimponibile.Name = "txttotimponibile"
        Me.txttotimponibile.ReadOnly = True
        Me.txttotimponibile.Size = New System.Drawing.Size(39, 20)
        Me.txttotimponibile.TabIndex = 25
        Me.txttotimponibile.Visible = False
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.fkart, Me.codice, Me.qta, Me.prezzo, Me.prezzone, Me.sc, Me.importo, Me.importonetto, Me.fkiva, Me.iva, Me.codiva, Me.dsivata, Me.barcode, Me.colore, Me.taglia, Me.um, Me.n})
        Me.dtgrid.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle6
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Top
        Me.dtgrid.GridColor = System.Drawing.Color.LightGray
        Me.dtgrid.Location = New System.Drawing.Point(0, 79)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(350, 212)
        Me.dtgrid.TabIndex = 21
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'fkart
        '
        Me.fkart.HeaderText = "fkart"
        Me.fkart.Name = "fkart"
        Me.fkart.ReadOnly = True
        Me.fkart.Visible = False
        '
        'codice
        '
        Me.codice.FillWeight = 120.0!
        Me.codice.HeaderText = "Descrizione"
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'qta
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.qta.DefaultCellStyle = DataGridViewCellStyle2
        Me.qta.FillWeight = 20.0!
        Me.qta.HeaderText = "Qtà"
        Me.qta.Name = "qta"
        Me.qta.ReadOnly = True
        '
        'prezzo
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.prezzo.DefaultCellStyle = DataGridViewCellStyle3
        Me.prezzo.FillWeight = 35.0!
        Me.prezzo.HeaderText = "Prezzo"
        Me.prezzo.Name = "prezzo"
        Me.prezzo.ReadOnly = True
        '
        'prezzone
        '
        Me.prezzone.FillWeight = 30.0!
        Me.prezzone.HeaderText = "prezzone"
        Me.prezzone.Name = "prezzone"
        Me.prezzone.ReadOnly = True
        Me.prezzone.Visible = False
        '
        'sc
        '
        Me.sc.FillWeight = 20.0!
        Me.sc.HeaderText = "%Sc"
        Me.sc.Name = "sc"
        Me.sc.ReadOnly = True
        '
        'importo
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.importo.DefaultCellStyle = DataGridViewCellStyle4
        Me.importo.FillWeight = 40.0!
        Me.importo.HeaderText = "Totale"
        Me.importo.Name = "importo"
        Me.importo.ReadOnly = True
        '
        'importonetto
        '
        Me.importonetto.FillWeight = 30.0!
        Me.importonetto.HeaderText = "importonetto"
        Me.importonetto.Name = "importonetto"
        Me.importonetto.ReadOnly = True
        Me.importonetto.Visible = False
        '
        'fkiva
        '
        Me.fkiva.HeaderText = "fkiva"
        Me.fkiva.Name = "fkiva"
        Me.fkiva.ReadOnly = True
        Me.fkiva.Visible = False
        '
        'iva
        '
        Me.iva.HeaderText = "iva"
        Me.iva.Name = "iva"
        Me.iva.ReadOnly = True
        Me.iva.Visible = False
        '
        'codiva
        '
        Me.codiva.HeaderText = "codiva"
        Me.codiva.Name = "codiva"
        Me.codiva.ReadOnly = True
        Me.codiva.Visible = False
        '
        'dsivata
        '
        Me.dsivata.HeaderText = "dsivata"
        Me.dsivata.Name = "dsivata"
        Me.dsivata.ReadOnly = True
        Me.dsivata.Visible = False
        '
        'barcode
        '
        Me.barcode.HeaderText = "barcode"
        Me.barcode.Name = "barcode"
        Me.barcode.ReadOnly = True
        Me.barcode.Visible = False
        '
        'colore
        '
        Me.colore.HeaderText = "colore"
        Me.colore.Name = "colore"
        Me.colore.ReadOnly = True
        Me.colore.Visible = False
        '
        'taglia
        '
        Me.taglia.HeaderText = "taglia"
        Me.taglia.Name = "taglia"
        Me.taglia.ReadOnly = True
        Me.taglia.Visible = False
        '
        'um
        '
        Me.um.HeaderText = "um"
        Me.um.Name = "um"
        Me.um.ReadOnly = True
        Me.um.Visible = False
        '
        'n
        '
        Me.n.FillWeight = 15.0!
        Me.n.HeaderText = ""
        Me.n.Name = "n"
        Me.n.ReadOnly = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VariantiToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(115, 26)
        '
        'VariantiToolStripMenuItem
        '
        Me.VariantiToolStripMenuItem.Name = "VariantiToolStripMenuItem"
        Me.VariantiToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.VariantiToolStripMenuItem.Text = "Varianti"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Black
        Me.Panel4.Controls.Add(Me.lbldesc)
        Me.Panel4.Controls.Add(Me.lblper)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(350, 79)
        Me.Panel4.TabIndex = 0
        '
        'lbldesc
        '
        Me.lbldesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldesc.ForeColor = System.Drawing.Color.Chartreuse
        Me.lbldesc.Location = New System.Drawing.Point(0, 29)
        Me.lbldesc.Name = "lbldesc"
        Me.lbldesc.Size = New System.Drawing.Size(350, 50)
        Me.lbldesc.TabIndex = 0
        Me.lbldesc.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblper
        '
        Me.lblper.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblper.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblper.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblper.Location = New System.Drawing.Point(0, 0)
        Me.lblper.Name = "lblper"
        Me.lblper.Size = New System.Drawing.Size(350, 29)
        Me.lblper.TabIndex = 1
        Me.lblper.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(128, 128)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(118, 413)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btndecrementacategoria, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnavanzacategoria, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 413)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(121, 61)
        Me.TableLayoutPanel2.TabIndex = 6
        '
        'btndecrementacategoria
        '
        Me.btndecrementacategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btndecrementacategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndecrementacategoria.Location = New System.Drawing.Point(2, 2)
        Me.btndecrementacategoria.Margin = New System.Windows.Forms.Padding(2)
        Me.btndecrementacategoria.Name = "btndecrementacategoria"
        Me.btndecrementacategoria.Size = New System.Drawing.Size(56, 57)
        Me.btndecrementacategoria.TabIndex = 3
        Me.btndecrementacategoria.Text = "<<<"
        Me.btndecrementacategoria.UseVisualStyleBackColor = True
        '
        'btnavanzacategoria
        '
        Me.btnavanzacategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnavanzacategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnavanzacategoria.Location = New System.Drawing.Point(62, 2)
        Me.btnavanzacategoria.Margin = New System.Windows.Forms.Padding(2)
        Me.btnavanzacategoria.Name = "btnavanzacategoria"
        Me.btnavanzacategoria.Size = New System.Drawing.Size(57, 57)
        Me.btnavanzacategoria.TabIndex = 2
        Me.btnavanzacategoria.Text = ">>>"
        Me.btnavanzacategoria.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel3.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 127)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(121, 474)
        Me.Panel3.TabIndex = 7
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(121, 127)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 8
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(338, 413)
        Me.TableLayoutPanel3.TabIndex = 8
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.btnavanzaart, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btndecrementaart, 0, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(121, 540)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(338, 61)
        Me.TableLayoutPanel5.TabIndex = 9
        '
        'btnavanzaart
        '
        Me.btnavanzaart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnavanzaart.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnavanzaart.Location = New System.Drawing.Point(254, 2)
        Me.btnavanzaart.Margin = New System.Windows.Forms.Padding(2)
        Me.btnavanzaart.Name = "btnavanzaart"
        Me.btnavanzaart.Size = New System.Drawing.Size(82, 57)
        Me.btnavanzaart.TabIndex = 6
        Me.btnavanzaart.Text = ">>>"
        Me.btnavanzaart.UseVisualStyleBackColor = True
        '
        'btndecrementaart
        '
        Me.btndecrementaart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btndecrementaart.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndecrementaart.Location = New System.Drawing.Point(2, 2)
        Me.btndecrementaart.Margin = New System.Windows.Forms.Padding(2)
        Me.btndecrementaart.Name = "btndecrementaart"
        Me.btndecrementaart.Size = New System.Drawing.Size(80, 57)
        Me.btndecrementaart.TabIndex = 7
        Me.btndecrementaart.Text = "<<<"
        Me.btndecrementaart.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'view_vendita_al_banco
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(809, 601)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel5)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_vendita_al_banco"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Vendita ala banco"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
