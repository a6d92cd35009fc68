Partial Class view_carico_olive
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_carico_olive))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtarticolo = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnaggmag = New System.Windows.Forms.Button
        Me.txtora = New System.Windows.Forms.MaskedTextBox
        Me.cmbmagazzino = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtnum = New System.Windows.Forms.TextBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbilitaPerModificaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.txtdtop = New System.Windows.Forms.MaskedTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtbilancia = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtscontrino = New System.Windows.Forms.TextBox
        Me.txtnanno = New System.Windows.Forms.TextBox
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbilitaCampoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btncercaart = New System.Windows.Forms.Button
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.txtannata = New System.Windows.Forms.TextBox
        Me.Panel16 = New System.Windows.Forms.Panel
        Me.btnannacaricocar = New System.Windows.Forms.Button
        Me.btnannullanncar = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Button4 = New System.Windows.Forms.Button
        Me.btnimballo = New System.Windows.Forms.Button
        Me.btnannullaimballo = New System.Windows.Forms.Button
        Me.txtimballo = New System.Windows.Forms.TextBox
        Me.txtidmag = New System.Windows.Forms.TextBox
        Me.txtidart = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtsoggetto = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.txtinfoden = New System.Windows.Forms.TextBox
        Me.btncercatipodoc = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtdatadoc = New System.Windows.Forms.MaskedTextBox
        Me.txttipodoc = New System.Windows.Forms.TextBox
        Me.txtnumdoc = New System.Windows.Forms.TextBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.txtdataraccolta = New System.Windows.Forms.MaskedTextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtoraraccolta = New System.Windows.Forms.MaskedTextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtqta = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtprezzo = New System.Windows.Forms.TextBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.chkfatt = New System.Windows.Forms.CheckBox
        Me.chkric = New System.Windows.Forms.CheckBox
        Me.chkautoft = New System.Windows.Forms.CheckBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.Label4 = New System.Windows.Forms.Label
        Me.txttrasp = New System.Windows.Forms.TextBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtnote = New System.Windows.Forms.TextBox
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnnuovo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnsalva = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnelimina = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btncerca = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.dtgrid = New qualera.custom_grid
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fkanagrafica = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.part = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.saldo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.qtascardop = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.fkarticolo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.blocco = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.inser = New System.Windows.Forms.DataGridViewButtonColumn
        Me.annulla = New System.Windows.Forms.DataGridViewButtonColumn
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.dtgrid2 = New qualera.custom_grid
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tipodoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.data = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lettera = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.totdocumento = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.numero = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bilanci = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nbil = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.art = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.sogg = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.qta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.prezzo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ivato = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.tipdoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ndoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dtdoc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.denominazione = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtdata = New System.Windows.Forms.DateTimePicker
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.lbltipoingesso = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.dtgrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 15
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 56.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 83.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 56.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.7845!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.27552!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 66.93998!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 8, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtarticolo, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnaggmag, 14, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtora, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbmagazzino, 13, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label19, 12, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtnum, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdtop, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 8, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtbilancia, 9, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 10, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtscontrino, 11, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtnanno, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label20, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btncercaart, 7, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LinkLabel3, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtannata, 9, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel16, 10, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label17, 12, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel6, 14, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtimballo, 13, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1022, 73)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(484, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(41, 22)
        Me.Label2.TabIndex = 193
        Me.Label2.Text = "Annata"
        '
        'txtarticolo
        '
        Me.txtarticolo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtarticolo, 6)
        Me.txtarticolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtarticolo.Location = New System.Drawing.Point(72, 38)
        Me.txtarticolo.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtarticolo.Name = "txtarticolo"
        Me.txtarticolo.ReadOnly = True
        Me.txtarticolo.Size = New System.Drawing.Size(350, 20)
        Me.txtarticolo.TabIndex = 187
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label11.Size = New System.Drawing.Size(63, 22)
        Me.Label11.TabIndex = 187
        Me.Label11.Text = "Articolo (F1)"
        '
        'btnaggmag
        '
        Me.btnaggmag.Image = My.Resources.Resources._16bin
        Me.btnaggmag.Location = New System.Drawing.Point(891, 2)
        Me.btnaggmag.Margin = New System.Windows.Forms.Padding(2)
        Me.btnaggmag.Name = "btnaggmag"
        Me.btnaggmag.Size = New System.Drawing.Size(37, 28)
        Me.btnaggmag.TabIndex = 163
        Me.btnaggmag.TabStop = False
        Me.btnaggmag.UseVisualStyleBackColor = True
        '
        'txtora
        '
        Me.txtora.Location = New System.Drawing.Point(428, 6)
        Me.txtora.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtora.Mask = "00:00"
        Me.txtora.Name = "txtora"
        Me.txtora.Size = New System.Drawing.Size(44, 20)
        Me.txtora.TabIndex = 5
        Me.txtora.ValidatingType = GetType(Date)
        '
        'cmbmagazzino
        '
        Me.cmbmagazzino.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbmagazzino.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbmagazzino.Location = New System.Drawing.Point(742, 6)
        Me.cmbmagazzino.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.cmbmagazzino.Name = "cmbmagazzino"
        Me.cmbmagazzino.ReadOnly = True
        Me.cmbmagazzino.Size = New System.Drawing.Size(145, 20)
        Me.cmbmagazzino.TabIndex = 162
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(377, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label3.Size = New System.Drawing.Size(45, 18)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Ora (F1)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(651, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label19.Size = New System.Drawing.Size(58, 18)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Magazzino"
        '
        'txtnum
        '
        Me.txtnum.ContextMenuStrip = Me.ContextMenuStrip1
        Me.txtnum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnum.Location = New System.Drawing.Point(187, 6)
        Me.txtnum.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtnum.Name = "txtnum"
        Me.txtnum.ReadOnly = True
        Me.txtnum.Size = New System.Drawing.Size(42, 20)
        Me.txtnum.TabIndex = 1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbilitaPerModificaToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(179, 26)
        Me.ContextMenuStrip1.Text = "Varia"
        '
        'AbilitaPerModificaToolStripMenuItem
        '
        Me.AbilitaPerModificaToolStripMenuItem.Name = "AbilitaPerModificaToolStripMenuItem"
        Me.AbilitaPerModificaToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.AbilitaPerModificaToolStripMenuItem.Text = "Abilita per modifica"
        '
        'txtdtop
        '
        Me.txtdtop.Location = New System.Drawing.Point(294, 6)
        Me.txtdtop.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtdtop.Mask = "00/00/0000"
        Me.txtdtop.Name = "txtdtop"
        Me.txtdtop.Size = New System.Drawing.Size(76, 20)
        Me.txtdtop.TabIndex = 3
        Me.txtdtop.ValidatingType = GetType(Date)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(484, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label7.Size = New System.Drawing.Size(44, 18)
        Me.Label7.TabIndex = 178
        Me.Label7.Text = "Bilancia"
        '
        'txtbilancia
        '
        Me.txtbilancia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtbilancia.Location = New System.Drawing.Point(534, 6)
        Me.txtbilancia.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtbilancia.Name = "txtbilancia"
        Me.txtbilancia.Size = New System.Drawing.Size(27, 20)
        Me.txtbilancia.TabIndex = 185
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(567, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label8.Size = New System.Drawing.Size(38, 18)
        Me.Label8.TabIndex = 181
        Me.Label8.Text = "Scont."
        '
        'txtscontrino
        '
        Me.txtscontrino.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtscontrino.Location = New System.Drawing.Point(611, 6)
        Me.txtscontrino.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtscontrino.Name = "txtscontrino"
        Me.txtscontrino.Size = New System.Drawing.Size(34, 20)
        Me.txtscontrino.TabIndex = 186
        '
        'txtnanno
        '
        Me.txtnanno.ContextMenuStrip = Me.ContextMenuStrip2
        Me.txtnanno.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnanno.Location = New System.Drawing.Point(72, 6)
        Me.txtnanno.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtnanno.Name = "txtnanno"
        Me.txtnanno.ReadOnly = True
        Me.txtnanno.Size = New System.Drawing.Size(50, 20)
        Me.txtnanno.TabIndex = 189
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbilitaCampoToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(179, 26)
        '
        'AbilitaCampoToolStripMenuItem
        '
        Me.AbilitaCampoToolStripMenuItem.Name = "AbilitaCampoToolStripMenuItem"
        Me.AbilitaCampoToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.AbilitaCampoToolStripMenuItem.Text = "Abilita per modifica"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label20.Size = New System.Drawing.Size(47, 18)
        Me.Label20.TabIndex = 188
        Me.Label20.Text = "N° Anno"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(128, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(53, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Numero   "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btncercaart
        '
        Me.btncercaart.Image = My.Resources.Resources._16bin
        Me.btncercaart.Location = New System.Drawing.Point(428, 34)
        Me.btncercaart.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btncercaart.Name = "btncercaart"
        Me.btncercaart.Size = New System.Drawing.Size(42, 28)
        Me.btncercaart.TabIndex = 187
        Me.btncercaart.UseVisualStyleBackColor = True
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(235, 0)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.LinkLabel3.Size = New System.Drawing.Size(53, 18)
        Me.LinkLabel3.TabIndex = 192
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Data opz."
        '
        'txtannata
        '
        Me.txtannata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtannata.Location = New System.Drawing.Point(534, 38)
        Me.txtannata.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtannata.Name = "txtannata"
        Me.txtannata.ReadOnly = True
        Me.txtannata.Size = New System.Drawing.Size(27, 20)
        Me.txtannata.TabIndex = 194
        '
        'Panel16
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel16, 2)
        Me.Panel16.Controls.Add(Me.btnannacaricocar)
        Me.Panel16.Controls.Add(Me.btnannullanncar)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel16.Location = New System.Drawing.Point(567, 35)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(78, 35)
        Me.Panel16.TabIndex = 195
        '
        'btnannacaricocar
        '
        Me.btnannacaricocar.Image = My.Resources.Resources.if_39_Calendar_106206
        Me.btnannacaricocar.Location = New System.Drawing.Point(2, 0)
        Me.btnannacaricocar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnannacaricocar.Name = "btnannacaricocar"
        Me.btnannacaricocar.Size = New System.Drawing.Size(42, 28)
        Me.btnannacaricocar.TabIndex = 144
        Me.btnannacaricocar.TabStop = False
        Me.btnannacaricocar.UseVisualStyleBackColor = True
        '
        'btnannullanncar
        '
        Me.btnannullanncar.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btnannullanncar.Location = New System.Drawing.Point(44, 0)
        Me.btnannullanncar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnannullanncar.Name = "btnannullanncar"
        Me.btnannullanncar.Size = New System.Drawing.Size(42, 28)
        Me.btnannullanncar.TabIndex = 145
        Me.btnannullanncar.TabStop = False
        Me.btnannullanncar.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(651, 32)
        Me.Label17.Name = "Label17"
        Me.Label17.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label17.Size = New System.Drawing.Size(86, 22)
        Me.Label17.TabIndex = 196
        Me.Label17.Text = "Imballo/Bins (F1)"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Button4)
        Me.Panel6.Controls.Add(Me.btnimballo)
        Me.Panel6.Controls.Add(Me.btnannullaimballo)
        Me.Panel6.Location = New System.Drawing.Point(892, 35)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(125, 35)
        Me.Panel6.TabIndex = 197
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources.l
        Me.Button4.Location = New System.Drawing.Point(78, 0)
        Me.Button4.Margin = New System.Windows.Forms.Padding(2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(37, 28)
        Me.Button4.TabIndex = 184
        Me.Button4.TabStop = False
        Me.Button4.UseVisualStyleBackColor = True
        '
        'btnimballo
        '
        Me.btnimballo.Image = My.Resources.Resources._16bin
        Me.btnimballo.Location = New System.Drawing.Point(4, 0)
        Me.btnimballo.Margin = New System.Windows.Forms.Padding(2)
        Me.btnimballo.Name = "btnimballo"
        Me.btnimballo.Size = New System.Drawing.Size(37, 28)
        Me.btnimballo.TabIndex = 182
        Me.btnimballo.TabStop = False
        Me.btnimballo.UseVisualStyleBackColor = True
        '
        'btnannullaimballo
        '
        Me.btnannullaimballo.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btnannullaimballo.Location = New System.Drawing.Point(41, 0)
        Me.btnannullaimballo.Margin = New System.Windows.Forms.Padding(2)
        Me.btnannullaimballo.Name = "btnannullaimballo"
        Me.btnannullaimballo.Size = New System.Drawing.Size(37, 28)
        Me.btnannullaimballo.TabIndex = 183
        Me.btnannullaimballo.TabStop = False
        Me.btnannullaimballo.UseVisualStyleBackColor = True
        '
        'txtimballo
        '
        Me.txtimballo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtimballo.Location = New System.Drawing.Point(743, 38)
        Me.txtimballo.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtimballo.Name = "txtimballo"
        Me.txtimballo.ReadOnly = True
        Me.txtimballo.Size = New System.Drawing.Size(143, 20)
        Me.txtimballo.TabIndex = 198
        '
        'txtidmag
        '
        Me.txtidmag.Location = New System.Drawing.Point(2, 8)
        Me.txtidmag.Name = "txtidmag"
        Me.txtidmag.Size = New System.Drawing.Size(20, 20)
        Me.txtidmag.TabIndex = 191
        Me.txtidmag.Visible = False
        '
        'txtidart
        '
        Me.txtidart.Location = New System.Drawing.Point(32, 7)
        Me.txtidart.Name = "txtidart"
        Me.txtidart.Size = New System.Drawing.Size(27, 20)
        Me.txtidart.TabIndex = 190
        Me.txtidart.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label9.Size = New System.Drawing.Size(71, 18)
        Me.Label9.TabIndex = 187
        Me.Label9.Text = "Soggetto (F1)"
        '
        'txtsoggetto
        '
        Me.txtsoggetto.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtsoggetto, 3)
        Me.txtsoggetto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtsoggetto.Location = New System.Drawing.Point(86, 6)
        Me.txtsoggetto.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtsoggetto.Name = "txtsoggetto"
        Me.txtsoggetto.ReadOnly = True
        Me.txtsoggetto.Size = New System.Drawing.Size(148, 20)
        Me.txtsoggetto.TabIndex = 188
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources._16bin
        Me.Button1.Location = New System.Drawing.Point(240, 2)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(42, 28)
        Me.Button1.TabIndex = 185
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtinfoden
        '
        Me.txtinfoden.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtinfoden, 4)
        Me.txtinfoden.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtinfoden.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtinfoden.ForeColor = System.Drawing.Color.Black
        Me.txtinfoden.Location = New System.Drawing.Point(86, 35)
        Me.txtinfoden.Multiline = True
        Me.txtinfoden.Name = "txtinfoden"
        Me.txtinfoden.ReadOnly = True
        Me.TableLayoutPanel2.SetRowSpan(Me.txtinfoden, 3)
        Me.txtinfoden.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtinfoden.Size = New System.Drawing.Size(196, 90)
        Me.txtinfoden.TabIndex = 0
        '
        'btncercatipodoc
        '
        Me.btncercatipodoc.Image = My.Resources.Resources.if_ic_undo_48px_352187
        Me.btncercatipodoc.Location = New System.Drawing.Point(576, 34)
        Me.btncercatipodoc.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btncercatipodoc.Name = "btncercatipodoc"
        Me.btncercatipodoc.Size = New System.Drawing.Size(42, 28)
        Me.btncercatipodoc.TabIndex = 173
        Me.btncercatipodoc.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(632, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label5.Size = New System.Drawing.Size(44, 22)
        Me.Label5.TabIndex = 174
        Me.Label5.Text = "Numero"
        '
        'txtdatadoc
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtdatadoc, 2)
        Me.txtdatadoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdatadoc.Location = New System.Drawing.Point(783, 38)
        Me.txtdatadoc.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtdatadoc.Mask = "00/00/0000"
        Me.txtdatadoc.Name = "txtdatadoc"
        Me.txtdatadoc.Size = New System.Drawing.Size(236, 20)
        Me.txtdatadoc.TabIndex = 177
        Me.txtdatadoc.ValidatingType = GetType(Date)
        '
        'txttipodoc
        '
        Me.txttipodoc.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel2.SetColumnSpan(Me.txttipodoc, 3)
        Me.txttipodoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttipodoc.Location = New System.Drawing.Point(411, 38)
        Me.txttipodoc.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txttipodoc.Name = "txttipodoc"
        Me.txttipodoc.ReadOnly = True
        Me.txttipodoc.Size = New System.Drawing.Size(159, 20)
        Me.txttipodoc.TabIndex = 183
        '
        'txtnumdoc
        '
        Me.txtnumdoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnumdoc.Location = New System.Drawing.Point(682, 38)
        Me.txtnumdoc.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtnumdoc.Name = "txtnumdoc"
        Me.txtnumdoc.Size = New System.Drawing.Size(36, 20)
        Me.txtnumdoc.TabIndex = 184
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 15
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 83.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.42954!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.42954!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.91043!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.18827!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 73.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.56266!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.479558!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 12, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox2, 13, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox3, 13, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label15, 12, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox4, 13, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label16, 12, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtsoggetto, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Button1, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtinfoden, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txttipodoc, 6, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtqta, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtprezzo, 8, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox1, 9, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtdatadoc, 13, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtnumdoc, 11, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 10, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btncercatipodoc, 9, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 5, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LinkLabel1, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.LinkLabel2, 5, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 6, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txttrasp, 6, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Button2, 9, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Button3, 3, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 4, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtnote, 5, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.LinkLabel5, 12, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 76)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1022, 173)
        Me.TableLayoutPanel2.TabIndex = 186
        '
        'Label14
        '
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Location = New System.Drawing.Point(724, 64)
        Me.Label14.Name = "Label14"
        Me.Label14.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label14.Size = New System.Drawing.Size(53, 32)
        Me.Label14.TabIndex = 190
        Me.Label14.Text = "Netto"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label14.Visible = False
        '
        'TextBox2
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.TextBox2, 2)
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2.Location = New System.Drawing.Point(783, 70)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(236, 20)
        Me.TextBox2.TabIndex = 191
        Me.TextBox2.Visible = False
        '
        'TextBox3
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.TextBox3, 2)
        Me.TextBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox3.Location = New System.Drawing.Point(783, 102)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(236, 20)
        Me.TextBox3.TabIndex = 192
        Me.TextBox3.Visible = False
        '
        'Label15
        '
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Location = New System.Drawing.Point(724, 96)
        Me.Label15.Name = "Label15"
        Me.Label15.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label15.Size = New System.Drawing.Size(53, 32)
        Me.Label15.TabIndex = 193
        Me.Label15.Text = "Iva"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label15.Visible = False
        '
        'TextBox4
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.TextBox4, 2)
        Me.TextBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox4.Location = New System.Drawing.Point(3, 166)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(135, 20)
        Me.TextBox4.TabIndex = 194
        Me.TextBox4.Visible = False
        '
        'Label16
        '
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label16.Location = New System.Drawing.Point(783, 128)
        Me.Label16.Name = "Label16"
        Me.Label16.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label16.Size = New System.Drawing.Size(13, 22)
        Me.Label16.TabIndex = 195
        Me.Label16.Text = "Tot."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label16.Visible = False
        '
        'Panel3
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.Panel3, 3)
        Me.Panel3.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 131)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(193, 26)
        Me.Panel3.TabIndex = 196
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 61.8705!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 38.1295!))
        Me.TableLayoutPanel3.Controls.Add(Me.LinkLabel4, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtdataraccolta, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label18, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtoraraccolta, 3, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(193, 32)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(3, 0)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Padding = New System.Windows.Forms.Padding(0, 8, 0, 0)
        Me.LinkLabel4.Size = New System.Drawing.Size(71, 21)
        Me.LinkLabel4.TabIndex = 193
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Data raccolta"
        '
        'txtdataraccolta
        '
        Me.txtdataraccolta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdataraccolta.Location = New System.Drawing.Point(80, 6)
        Me.txtdataraccolta.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtdataraccolta.Mask = "00/00/0000"
        Me.txtdataraccolta.Name = "txtdataraccolta"
        Me.txtdataraccolta.Size = New System.Drawing.Size(45, 20)
        Me.txtdataraccolta.TabIndex = 2
        Me.txtdataraccolta.ValidatingType = GetType(Date)
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(131, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label18.Size = New System.Drawing.Size(27, 22)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Ora "
        '
        'txtoraraccolta
        '
        Me.txtoraraccolta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtoraraccolta.Location = New System.Drawing.Point(164, 6)
        Me.txtoraraccolta.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtoraraccolta.Mask = "00:00"
        Me.txtoraraccolta.Name = "txtoraraccolta"
        Me.txtoraraccolta.Size = New System.Drawing.Size(26, 20)
        Me.txtoraraccolta.TabIndex = 4
        Me.txtoraraccolta.ValidatingType = GetType(Date)
        '
        'Label13
        '
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Location = New System.Drawing.Point(288, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label13.Size = New System.Drawing.Size(117, 32)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Qtà"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtqta
        '
        Me.txtqta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtqta.Location = New System.Drawing.Point(411, 6)
        Me.txtqta.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtqta.Name = "txtqta"
        Me.txtqta.Size = New System.Drawing.Size(35, 20)
        Me.txtqta.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(452, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label10.Size = New System.Drawing.Size(45, 32)
        Me.Label10.TabIndex = 187
        Me.Label10.Text = "Prezzo"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtprezzo
        '
        Me.txtprezzo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprezzo.Location = New System.Drawing.Point(503, 6)
        Me.txtprezzo.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtprezzo.Name = "txtprezzo"
        Me.txtprezzo.Size = New System.Drawing.Size(67, 20)
        Me.txtprezzo.TabIndex = 188
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(576, 7)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(50, 17)
        Me.CheckBox1.TabIndex = 189
        Me.CheckBox1.Text = "Ivato"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.Panel2, 7)
        Me.Panel2.Controls.Add(Me.chkfatt)
        Me.Panel2.Controls.Add(Me.chkric)
        Me.Panel2.Controls.Add(Me.chkautoft)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(288, 67)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(430, 26)
        Me.Panel2.TabIndex = 197
        '
        'chkfatt
        '
        Me.chkfatt.AutoSize = True
        Me.chkfatt.Location = New System.Drawing.Point(247, 3)
        Me.chkfatt.Name = "chkfatt"
        Me.chkfatt.Size = New System.Drawing.Size(59, 17)
        Me.chkfatt.TabIndex = 2
        Me.chkfatt.Text = "Fattura"
        Me.chkfatt.UseVisualStyleBackColor = True
        '
        'chkric
        '
        Me.chkric.AutoSize = True
        Me.chkric.Location = New System.Drawing.Point(96, 3)
        Me.chkric.Name = "chkric"
        Me.chkric.Size = New System.Drawing.Size(136, 17)
        Me.chkric.TabIndex = 1
        Me.chkric.Text = "Ricevuta di pagamento"
        Me.chkric.UseVisualStyleBackColor = True
        '
        'chkautoft
        '
        Me.chkautoft.AutoSize = True
        Me.chkautoft.Location = New System.Drawing.Point(3, 3)
        Me.chkautoft.Name = "chkautoft"
        Me.chkautoft.Size = New System.Drawing.Size(78, 17)
        Me.chkautoft.TabIndex = 0
        Me.chkautoft.Text = "Autofattura"
        Me.chkautoft.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.LinkLabel1.Location = New System.Drawing.Point(288, 32)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.LinkLabel1.Size = New System.Drawing.Size(117, 32)
        Me.LinkLabel1.TabIndex = 198
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Doc (F1)-ddt(F2)-Ft (F3)"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.LinkLabel2.Location = New System.Drawing.Point(314, 96)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.LinkLabel2.Size = New System.Drawing.Size(91, 32)
        Me.LinkLabel2.TabIndex = 200
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Trasportatore (F1)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(724, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 13)
        Me.Label4.TabIndex = 199
        '
        'txttrasp
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txttrasp, 3)
        Me.txttrasp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttrasp.Location = New System.Drawing.Point(411, 102)
        Me.txttrasp.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txttrasp.Name = "txttrasp"
        Me.txttrasp.ReadOnly = True
        Me.txttrasp.Size = New System.Drawing.Size(159, 20)
        Me.txttrasp.TabIndex = 201
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.if_ic_undo_48px_352187
        Me.Button2.Location = New System.Drawing.Point(576, 99)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(42, 26)
        Me.Button2.TabIndex = 202
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.Button3.Location = New System.Drawing.Point(202, 134)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(32, 23)
        Me.Button3.TabIndex = 203
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(240, 128)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label12.Size = New System.Drawing.Size(30, 22)
        Me.Label12.TabIndex = 204
        Me.Label12.Text = "Note"
        '
        'txtnote
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtnote, 7)
        Me.txtnote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnote.Location = New System.Drawing.Point(288, 131)
        Me.txtnote.Multiline = True
        Me.txtnote.Name = "txtnote"
        Me.TableLayoutPanel2.SetRowSpan(Me.txtnote, 2)
        Me.txtnote.Size = New System.Drawing.Size(430, 46)
        Me.txtnote.TabIndex = 205
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(724, 32)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.LinkLabel5.Size = New System.Drawing.Size(51, 22)
        Me.LinkLabel5.TabIndex = 206
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Data doc"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.ToolStripSeparator1, Me.btnsalva, Me.ToolStripSeparator3, Me.btnelimina, Me.ToolStripSeparator2, Me.btncerca, Me.ToolStripSeparator4, Me.ToolStripButton1, Me.ToolStripSeparator5, Me.ToolStripButton2, Me.ToolStripSeparator6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1036, 70)
        Me.ToolStrip1.TabIndex = 187
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnnuovo
        '
        Me.btnnuovo.Image = My.Resources.Resources.nuovo
        Me.btnnuovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnnuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnuovo.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btnnuovo.Name = "btnnuovo"
        Me.btnnuovo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnnuovo.Size = New System.Drawing.Size(62, 67)
        Me.btnnuovo.Text = "Nuovo"
        Me.btnnuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 70)
        '
        'btnsalva
        '
        Me.btnsalva.Image = My.Resources.Resources.salva
        Me.btnsalva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnsalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnsalva.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btnsalva.Name = "btnsalva"
        Me.btnsalva.Size = New System.Drawing.Size(52, 67)
        Me.btnsalva.Text = "Salva"
        Me.btnsalva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 70)
        '
        'btnelimina
        '
        Me.btnelimina.Image = My.Resources.Resources.elimina
        Me.btnelimina.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnelimina.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnelimina.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btnelimina.Name = "btnelimina"
        Me.btnelimina.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnelimina.Size = New System.Drawing.Size(62, 67)
        Me.btnelimina.Text = "Elimina"
        Me.btnelimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 70)
        '
        'btncerca
        '
        Me.btncerca.Image = My.Resources.Resources.cerca
        Me.btncerca.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btncerca.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btncerca.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btncerca.Name = "btncerca"
        Me.btncerca.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btncerca.Size = New System.Drawing.Size(62, 67)
        Me.btncerca.Text = "Cerca"
        Me.btncerca.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 70)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.cop
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton1.Text = "Duplica"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 70)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.calend
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(68, 67)
        Me.ToolStripButton2.Text = "Ultima Op."
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 70)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 106)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1036, 440)
        Me.TabControl1.TabIndex = 188
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dtgrid)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1028, 414)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Generale"
        Me.TabPage1.UseVisualStyleBackColor = True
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
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.fkanagrafica, Me.codice, Me.part, Me.dop, Me.saldo, Me.qtascardop, Me.fkarticolo, Me.blocco, Me.inser, Me.annulla})
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle40.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle40.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle40
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.LightGray
        Me.dtgrid.Location = New System.Drawing.Point(3, 249)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgrid.Size = New System.Drawing.Size(1022, 162)
        Me.dtgrid.TabIndex = 32
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.Visible = False
        '
        'fkanagrafica
        '
        Me.fkanagrafica.HeaderText = "fkanagrafica"
        Me.fkanagrafica.Name = "fkanagrafica"
        Me.fkanagrafica.Visible = False
        '
        'codice
        '
        Me.codice.FillWeight = 120.0!
        Me.codice.HeaderText = "Denominazione"
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'part
        '
        Me.part.FillWeight = 80.0!
        Me.part.HeaderText = "Particella"
        Me.part.Name = "part"
        Me.part.ReadOnly = True
        '
        'dop
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dop.DefaultCellStyle = DataGridViewCellStyle23
        Me.dop.FillWeight = 40.0!
        Me.dop.HeaderText = "Capacità"
        Me.dop.Name = "dop"
        Me.dop.ReadOnly = True
        '
        'saldo
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.saldo.DefaultCellStyle = DataGridViewCellStyle24
        Me.saldo.FillWeight = 40.0!
        Me.saldo.HeaderText = "Disponibilità"
        Me.saldo.Name = "saldo"
        Me.saldo.ReadOnly = True
        '
        'qtascardop
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.qtascardop.DefaultCellStyle = DataGridViewCellStyle25
        Me.qtascardop.FillWeight = 40.0!
        Me.qtascardop.HeaderText = "Qtà"
        Me.qtascardop.Name = "qtascardop"
        '
        'fkarticolo
        '
        Me.fkarticolo.HeaderText = "fkarticolo"
        Me.fkarticolo.Name = "fkarticolo"
        Me.fkarticolo.Visible = False
        '
        'blocco
        '
        Me.blocco.HeaderText = "blocco"
        Me.blocco.Name = "blocco"
        Me.blocco.Visible = False
        '
        'inser
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.Padding = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.inser.DefaultCellStyle = DataGridViewCellStyle26
        Me.inser.FillWeight = 30.0!
        Me.inser.HeaderText = ""
        Me.inser.Name = "inser"
        Me.inser.ReadOnly = True
        Me.inser.Text = "SALVA"
        Me.inser.UseColumnTextForButtonValue = True
        '
        'annulla
        '
        Me.annulla.FillWeight = 40.0!
        Me.annulla.HeaderText = ""
        Me.annulla.Name = "annulla"
        Me.annulla.Text = "ANNULLA"
        Me.annulla.UseColumnTextForButtonValue = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dtgrid2)
        Me.Panel1.Controls.Add(Me.txtdata)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Location = New System.Drawing.Point(602, 37)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(317, 88)
        Me.Panel1.TabIndex = 21
        Me.Panel1.Visible = False
        '
        'dtgrid2
        '
        Me.dtgrid2.AllowUserToAddRows = False
        Me.dtgrid2.AllowUserToDeleteRows = False
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle22
        Me.dtgrid2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid2.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.tipodoc, Me.data, Me.lettera, Me.totdocumento, Me.numero, Me.bilanci, Me.nbil, Me.art, Me.sogg, Me.qta, Me.prezzo, Me.ivato, Me.tipdoc, Me.Ndoc, Me.dtdoc, Me.denominazione})
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle41.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid2.DefaultCellStyle = DataGridViewCellStyle41
        Me.dtgrid2.GridColor = System.Drawing.Color.Gainsboro
        Me.dtgrid2.Location = New System.Drawing.Point(43, 46)
        Me.dtgrid2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid2.Name = "dtgrid2"
        Me.dtgrid2.ReadOnly = True
        Me.dtgrid2.RowHeadersVisible = False
        Me.dtgrid2.RowTemplate.Height = 24
        Me.dtgrid2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid2.Size = New System.Drawing.Size(223, 185)
        Me.dtgrid2.TabIndex = 22
        Me.dtgrid2.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "id"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'tipodoc
        '
        Me.tipodoc.FillWeight = 60.0!
        Me.tipodoc.HeaderText = "anno"
        Me.tipodoc.Name = "tipodoc"
        Me.tipodoc.ReadOnly = True
        Me.tipodoc.Visible = False
        '
        'data
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.NullValue = Nothing
        Me.data.DefaultCellStyle = DataGridViewCellStyle27
        Me.data.FillWeight = 25.0!
        Me.data.HeaderText = "N°.Anno"
        Me.data.Name = "data"
        Me.data.ReadOnly = True
        '
        'lettera
        '
        DataGridViewCellStyle28.Format = "g"
        DataGridViewCellStyle28.NullValue = Nothing
        Me.lettera.DefaultCellStyle = DataGridViewCellStyle28
        Me.lettera.FillWeight = 45.0!
        Me.lettera.HeaderText = "Data Opz."
        Me.lettera.Name = "lettera"
        Me.lettera.ReadOnly = True
        '
        'totdocumento
        '
        Me.totdocumento.FillWeight = 60.0!
        Me.totdocumento.HeaderText = "Causale"
        Me.totdocumento.Name = "totdocumento"
        Me.totdocumento.ReadOnly = True
        '
        'numero
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.numero.DefaultCellStyle = DataGridViewCellStyle3
        Me.numero.FillWeight = 25.0!
        Me.numero.HeaderText = "N°.Caus."
        Me.numero.Name = "numero"
        Me.numero.ReadOnly = True
        '
        'bilanci
        '
        Me.bilanci.FillWeight = 15.0!
        Me.bilanci.HeaderText = "Bil."
        Me.bilanci.Name = "bilanci"
        Me.bilanci.ReadOnly = True
        '
        'nbil
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.nbil.DefaultCellStyle = DataGridViewCellStyle5
        Me.nbil.FillWeight = 20.0!
        Me.nbil.HeaderText = "N.°Bil"
        Me.nbil.Name = "nbil"
        Me.nbil.ReadOnly = True
        '
        'art
        '
        Me.art.FillWeight = 60.0!
        Me.art.HeaderText = "Articolo"
        Me.art.Name = "art"
        Me.art.ReadOnly = True
        '
        'sogg
        '
        Me.sogg.FillWeight = 60.0!
        Me.sogg.HeaderText = "Soggetto"
        Me.sogg.Name = "sogg"
        Me.sogg.ReadOnly = True
        '
        'qta
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.qta.DefaultCellStyle = DataGridViewCellStyle7
        Me.qta.FillWeight = 30.0!
        Me.qta.HeaderText = "Qtà"
        Me.qta.Name = "qta"
        Me.qta.ReadOnly = True
        '
        'prezzo
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.prezzo.DefaultCellStyle = DataGridViewCellStyle9
        Me.prezzo.FillWeight = 30.0!
        Me.prezzo.HeaderText = "Prezzo"
        Me.prezzo.Name = "prezzo"
        Me.prezzo.ReadOnly = True
        '
        'ivato
        '
        Me.ivato.FillWeight = 25.0!
        Me.ivato.HeaderText = "Ivato"
        Me.ivato.Name = "ivato"
        Me.ivato.ReadOnly = True
        Me.ivato.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ivato.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'tipdoc
        '
        Me.tipdoc.HeaderText = "Tipo.Doc"
        Me.tipdoc.Name = "tipdoc"
        Me.tipdoc.ReadOnly = True
        Me.tipdoc.Visible = False
        '
        'Ndoc
        '
        Me.Ndoc.FillWeight = 30.0!
        Me.Ndoc.HeaderText = "N.°Doc"
        Me.Ndoc.Name = "Ndoc"
        Me.Ndoc.ReadOnly = True
        '
        'dtdoc
        '
        DataGridViewCellStyle11.Format = "d"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.dtdoc.DefaultCellStyle = DataGridViewCellStyle11
        Me.dtdoc.FillWeight = 35.0!
        Me.dtdoc.HeaderText = "Data Doc"
        Me.dtdoc.Name = "dtdoc"
        Me.dtdoc.ReadOnly = True
        '
        'denominazione
        '
        Me.denominazione.FillWeight = 60.0!
        Me.denominazione.HeaderText = "Magazzino"
        Me.denominazione.Name = "denominazione"
        Me.denominazione.ReadOnly = True
        Me.denominazione.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.denominazione.Visible = False
        '
        'txtdata
        '
        Me.txtdata.Location = New System.Drawing.Point(5, 12)
        Me.txtdata.Name = "txtdata"
        Me.txtdata.Size = New System.Drawing.Size(173, 20)
        Me.txtdata.TabIndex = 0
        Me.txtdata.Value = New Date(2019, 8, 16, 0, 0, 0, 0)
        Me.txtdata.Visible = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.txtidmag)
        Me.Panel5.Controls.Add(Me.txtidart)
        Me.Panel5.Location = New System.Drawing.Point(184, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(111, 32)
        Me.Panel5.TabIndex = 196
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lbltipoingesso)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 70)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1036, 36)
        Me.Panel4.TabIndex = 189
        '
        'lbltipoingesso
        '
        Me.lbltipoingesso.BackColor = System.Drawing.Color.Black
        Me.lbltipoingesso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltipoingesso.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltipoingesso.ForeColor = System.Drawing.Color.White
        Me.lbltipoingesso.Location = New System.Drawing.Point(0, 0)
        Me.lbltipoingesso.Name = "lbltipoingesso"
        Me.lbltipoingesso.Size = New System.Drawing.Size(1036, 36)
        Me.lbltipoingesso.TabIndex = 0
        Me.lbltipoingesso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'view_carico_olive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1036, 546)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "view_carico_olive"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione olive"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dtgrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
