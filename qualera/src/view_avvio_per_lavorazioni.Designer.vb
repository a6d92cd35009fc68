<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_avvio_per_lavorazioni
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_avvio_per_lavorazioni))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmbnomeclatore = New System.Windows.Forms.TextBox()
        Me.btncercanom = New System.Windows.Forms.Button()
        Me.btnaggnomeclatore = New System.Windows.Forms.Button()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.cmbartcarico = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btncercaartcarico = New System.Windows.Forms.Button()
        Me.btnlistaartcarico = New System.Windows.Forms.Button()
        Me.txtlottocar = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GeneraLottoESalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaNuovoLottoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreaLottoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ultimolottoinserito = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.CercaLottoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.annullalotto = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbmagazzino = New System.Windows.Forms.TextBox()
        Me.txtdtop = New System.Windows.Forms.MaskedTextBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.txtimbcar = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtannatacarico = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.btnannacaricocar = New System.Windows.Forms.Button()
        Me.btnannullanncar = New System.Windows.Forms.Button()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.btnaggmag = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtqtacl = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txttotale = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.denominazione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipologia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.annata = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.scad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtuop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.giac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.um = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.errore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkarticolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lottoetic = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkanagrafica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkfondo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkimballo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qtalav = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.perd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ndoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtdoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button1.Image = My.Resources.Resources.cerca
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 50)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "Lotti"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmbnomeclatore
        '
        Me.cmbnomeclatore.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbnomeclatore.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbnomeclatore.Location = New System.Drawing.Point(172, 24)
        Me.cmbnomeclatore.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.cmbnomeclatore.Multiline = True
        Me.cmbnomeclatore.Name = "cmbnomeclatore"
        Me.cmbnomeclatore.ReadOnly = True
        Me.cmbnomeclatore.Size = New System.Drawing.Size(116, 57)
        Me.cmbnomeclatore.TabIndex = 92
        '
        'btncercanom
        '
        Me.btncercanom.Image = My.Resources.Resources._16bin
        Me.btncercanom.Location = New System.Drawing.Point(3, 2)
        Me.btncercanom.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercanom.Name = "btncercanom"
        Me.btncercanom.Size = New System.Drawing.Size(28, 25)
        Me.btncercanom.TabIndex = 94
        Me.btncercanom.TabStop = False
        Me.btncercanom.UseVisualStyleBackColor = True
        '
        'btnaggnomeclatore
        '
        Me.btnaggnomeclatore.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaggnomeclatore.Location = New System.Drawing.Point(34, 2)
        Me.btnaggnomeclatore.Margin = New System.Windows.Forms.Padding(2)
        Me.btnaggnomeclatore.Name = "btnaggnomeclatore"
        Me.btnaggnomeclatore.Size = New System.Drawing.Size(28, 25)
        Me.btnaggnomeclatore.TabIndex = 93
        Me.btnaggnomeclatore.TabStop = False
        Me.btnaggnomeclatore.UseVisualStyleBackColor = True
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.Location = New System.Drawing.Point(172, 5)
        Me.LinkLabel3.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(104, 13)
        Me.LinkLabel3.TabIndex = 166
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Nomeclatore (F1)"
        '
        'cmbartcarico
        '
        Me.cmbartcarico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbartcarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbartcarico.Location = New System.Drawing.Point(364, 24)
        Me.cmbartcarico.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.cmbartcarico.Multiline = True
        Me.cmbartcarico.Name = "cmbartcarico"
        Me.cmbartcarico.ReadOnly = True
        Me.cmbartcarico.Size = New System.Drawing.Size(114, 57)
        Me.cmbartcarico.TabIndex = 167
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(364, 5)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(72, 13)
        Me.Label21.TabIndex = 168
        Me.Label21.Text = "Prodotto finito"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btncercaartcarico
        '
        Me.btncercaartcarico.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btncercaartcarico.Location = New System.Drawing.Point(31, 2)
        Me.btncercaartcarico.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercaartcarico.Name = "btncercaartcarico"
        Me.btncercaartcarico.Size = New System.Drawing.Size(28, 25)
        Me.btncercaartcarico.TabIndex = 170
        Me.btncercaartcarico.TabStop = False
        Me.btncercaartcarico.UseVisualStyleBackColor = True
        '
        'btnlistaartcarico
        '
        Me.btnlistaartcarico.Image = My.Resources.Resources._16bin
        Me.btnlistaartcarico.Location = New System.Drawing.Point(3, 2)
        Me.btnlistaartcarico.Margin = New System.Windows.Forms.Padding(2)
        Me.btnlistaartcarico.Name = "btnlistaartcarico"
        Me.btnlistaartcarico.Size = New System.Drawing.Size(28, 25)
        Me.btnlistaartcarico.TabIndex = 169
        Me.btnlistaartcarico.TabStop = False
        Me.btnlistaartcarico.UseVisualStyleBackColor = True
        '
        'txtlottocar
        '
        Me.txtlottocar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtlottocar.ContextMenuStrip = Me.ContextMenuStrip2
        Me.txtlottocar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtlottocar.Location = New System.Drawing.Point(874, 20)
        Me.txtlottocar.Margin = New System.Windows.Forms.Padding(2)
        Me.txtlottocar.Name = "txtlottocar"
        Me.txtlottocar.ReadOnly = True
        Me.txtlottocar.Size = New System.Drawing.Size(116, 20)
        Me.txtlottocar.TabIndex = 171
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneraLottoESalToolStripMenuItem, Me.SalvaNuovoLottoToolStripMenuItem, Me.CreaLottoToolStripMenuItem, Me.ultimolottoinserito, Me.ToolStripSeparator8, Me.CercaLottoToolStripMenuItem, Me.annullalotto})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(216, 142)
        Me.ContextMenuStrip2.Text = "va"
        '
        'GeneraLottoESalToolStripMenuItem
        '
        Me.GeneraLottoESalToolStripMenuItem.Name = "GeneraLottoESalToolStripMenuItem"
        Me.GeneraLottoESalToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.GeneraLottoESalToolStripMenuItem.Text = "Genera lotto e salva"
        '
        'SalvaNuovoLottoToolStripMenuItem
        '
        Me.SalvaNuovoLottoToolStripMenuItem.Name = "SalvaNuovoLottoToolStripMenuItem"
        Me.SalvaNuovoLottoToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.SalvaNuovoLottoToolStripMenuItem.Text = "Assegna nuovo lotto"
        '
        'CreaLottoToolStripMenuItem
        '
        Me.CreaLottoToolStripMenuItem.Name = "CreaLottoToolStripMenuItem"
        Me.CreaLottoToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.CreaLottoToolStripMenuItem.Text = "Crea lotto"
        '
        'ultimolottoinserito
        '
        Me.ultimolottoinserito.Name = "ultimolottoinserito"
        Me.ultimolottoinserito.Size = New System.Drawing.Size(215, 22)
        Me.ultimolottoinserito.Text = "Carica ultimo lotto inserito"
        Me.ultimolottoinserito.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(212, 6)
        '
        'CercaLottoToolStripMenuItem
        '
        Me.CercaLottoToolStripMenuItem.Name = "CercaLottoToolStripMenuItem"
        Me.CercaLottoToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.CercaLottoToolStripMenuItem.Text = "Cerca lotto"
        '
        'annullalotto
        '
        Me.annullalotto.Name = "annullalotto"
        Me.annullalotto.Size = New System.Drawing.Size(215, 22)
        Me.annullalotto.Text = "Annulla lotto"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(874, 5)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 172
        Me.Label1.Text = "Lotto"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 13
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.25487!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.33841!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.99474!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.7609!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.65107!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbmagazzino, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdtop, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LinkLabel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtimbcar, 9, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label23, 9, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtannatacarico, 7, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label14, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LinkLabel3, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbartcarico, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label21, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbnomeclatore, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel16, 8, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtlottocar, 12, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 12, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel19, 10, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnaggmag, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 11, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtqtacl, 11, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(992, 83)
        Me.TableLayoutPanel1.TabIndex = 173
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(63, 5)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 200
        Me.Label5.Text = "Magazzino"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbmagazzino
        '
        Me.cmbmagazzino.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbmagazzino.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbmagazzino.Location = New System.Drawing.Point(63, 24)
        Me.cmbmagazzino.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.cmbmagazzino.Name = "cmbmagazzino"
        Me.cmbmagazzino.ReadOnly = True
        Me.cmbmagazzino.Size = New System.Drawing.Size(73, 20)
        Me.cmbmagazzino.TabIndex = 176
        '
        'txtdtop
        '
        Me.txtdtop.BackColor = System.Drawing.Color.White
        Me.txtdtop.Location = New System.Drawing.Point(2, 24)
        Me.txtdtop.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtdtop.Mask = "00/00/0000"
        Me.txtdtop.Name = "txtdtop"
        Me.txtdtop.ReadOnly = True
        Me.txtdtop.Size = New System.Drawing.Size(57, 20)
        Me.txtdtop.TabIndex = 175
        Me.txtdtop.ValidatingType = GetType(Date)
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(2, 5)
        Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(50, 13)
        Me.LinkLabel2.TabIndex = 176
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Data Op."
        '
        'txtimbcar
        '
        Me.txtimbcar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtimbcar.Location = New System.Drawing.Point(663, 24)
        Me.txtimbcar.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtimbcar.Multiline = True
        Me.txtimbcar.Name = "txtimbcar"
        Me.txtimbcar.ReadOnly = True
        Me.txtimbcar.Size = New System.Drawing.Size(100, 56)
        Me.txtimbcar.TabIndex = 199
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(663, 5)
        Me.Label23.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(40, 13)
        Me.Label23.TabIndex = 198
        Me.Label23.Text = "Imballo"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnaggnomeclatore)
        Me.Panel2.Controls.Add(Me.btncercanom)
        Me.Panel2.Location = New System.Drawing.Point(293, 21)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(66, 27)
        Me.Panel2.TabIndex = 174
        '
        'txtannatacarico
        '
        Me.txtannatacarico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtannatacarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtannatacarico.Location = New System.Drawing.Point(550, 24)
        Me.txtannatacarico.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtannatacarico.Name = "txtannatacarico"
        Me.txtannatacarico.ReadOnly = True
        Me.txtannatacarico.Size = New System.Drawing.Size(41, 20)
        Me.txtannatacarico.TabIndex = 175
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(550, 5)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 13)
        Me.Label14.TabIndex = 176
        Me.Label14.Text = "Annata"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btncercaartcarico)
        Me.Panel3.Controls.Add(Me.btnlistaartcarico)
        Me.Panel3.Location = New System.Drawing.Point(483, 21)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(62, 27)
        Me.Panel3.TabIndex = 174
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.btnannacaricocar)
        Me.Panel16.Controls.Add(Me.btnannullanncar)
        Me.Panel16.Location = New System.Drawing.Point(596, 21)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(61, 27)
        Me.Panel16.TabIndex = 179
        '
        'btnannacaricocar
        '
        Me.btnannacaricocar.Image = My.Resources.Resources.if_39_Calendar_106206
        Me.btnannacaricocar.Location = New System.Drawing.Point(2, 0)
        Me.btnannacaricocar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnannacaricocar.Name = "btnannacaricocar"
        Me.btnannacaricocar.Size = New System.Drawing.Size(28, 25)
        Me.btnannacaricocar.TabIndex = 144
        Me.btnannacaricocar.TabStop = False
        Me.btnannacaricocar.UseVisualStyleBackColor = True
        '
        'btnannullanncar
        '
        Me.btnannullanncar.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btnannullanncar.Location = New System.Drawing.Point(31, 0)
        Me.btnannullanncar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnannullanncar.Name = "btnannullanncar"
        Me.btnannullanncar.Size = New System.Drawing.Size(28, 25)
        Me.btnannullanncar.TabIndex = 145
        Me.btnannullanncar.TabStop = False
        Me.btnannullanncar.UseVisualStyleBackColor = True
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.Button10)
        Me.Panel19.Controls.Add(Me.Button11)
        Me.Panel19.Location = New System.Drawing.Point(769, 21)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(65, 27)
        Me.Panel19.TabIndex = 197
        '
        'Button10
        '
        Me.Button10.Image = My.Resources.Resources._16bin
        Me.Button10.Location = New System.Drawing.Point(2, 0)
        Me.Button10.Margin = New System.Windows.Forms.Padding(2)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(28, 25)
        Me.Button10.TabIndex = 157
        Me.Button10.TabStop = False
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button11.Location = New System.Drawing.Point(32, 0)
        Me.Button11.Margin = New System.Windows.Forms.Padding(2)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(28, 25)
        Me.Button11.TabIndex = 181
        Me.Button11.TabStop = False
        Me.Button11.UseVisualStyleBackColor = True
        '
        'btnaggmag
        '
        Me.btnaggmag.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaggmag.Location = New System.Drawing.Point(140, 20)
        Me.btnaggmag.Margin = New System.Windows.Forms.Padding(2)
        Me.btnaggmag.Name = "btnaggmag"
        Me.btnaggmag.Size = New System.Drawing.Size(28, 22)
        Me.btnaggmag.TabIndex = 201
        Me.btnaggmag.TabStop = False
        Me.btnaggmag.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(840, 5)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 202
        Me.Label2.Text = "Colli"
        '
        'txtqtacl
        '
        Me.txtqtacl.Location = New System.Drawing.Point(840, 21)
        Me.txtqtacl.Name = "txtqtacl"
        Me.txtqtacl.Size = New System.Drawing.Size(29, 20)
        Me.txtqtacl.TabIndex = 203
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button2.Image = My.Resources.Resources.salva
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(807, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(102, 48)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "Conferma"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txttotale)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 480)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(909, 48)
        Me.Panel1.TabIndex = 175
        '
        'txttotale
        '
        Me.txttotale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotale.Location = New System.Drawing.Point(0, 0)
        Me.txttotale.Name = "txttotale"
        Me.txttotale.Size = New System.Drawing.Size(807, 48)
        Me.txttotale.TabIndex = 175
        Me.txttotale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Button3)
        Me.Panel4.Controls.Add(Me.Button1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(909, 83)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(83, 445)
        Me.Panel4.TabIndex = 176
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button3.Image = My.Resources.Resources.elimina
        Me.Button3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.Location = New System.Drawing.Point(0, 50)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(83, 50)
        Me.Button3.TabIndex = 24
        Me.Button3.Text = "Canc."
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = True
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.data, Me.codice, Me.denominazione, Me.tipologia, Me.annata, Me.scad, Me.dtuop, Me.giac, Me.um, Me.errore, Me.fkarticolo, Me.lottoetic, Me.fkanagrafica, Me.fkfondo, Me.fkimballo, Me.qtalav, Me.perd, Me.ndoc, Me.dtdoc})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.LightGray
        Me.dtgrid.Location = New System.Drawing.Point(0, 83)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgrid.Size = New System.Drawing.Size(909, 397)
        Me.dtgrid.TabIndex = 22
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.Visible = False
        '
        'data
        '
        DataGridViewCellStyle3.Format = "d"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.data.DefaultCellStyle = DataGridViewCellStyle3
        Me.data.FillWeight = 50.0!
        Me.data.HeaderText = "Data"
        Me.data.Name = "data"
        '
        'codice
        '
        Me.codice.FillWeight = 80.0!
        Me.codice.HeaderText = "Lotto"
        Me.codice.Name = "codice"
        '
        'denominazione
        '
        Me.denominazione.HeaderText = "Articolo"
        Me.denominazione.Name = "denominazione"
        '
        'tipologia
        '
        Me.tipologia.FillWeight = 60.0!
        Me.tipologia.HeaderText = "Tipologia"
        Me.tipologia.Name = "tipologia"
        '
        'annata
        '
        Me.annata.FillWeight = 30.0!
        Me.annata.HeaderText = "Annata"
        Me.annata.Name = "annata"
        '
        'scad
        '
        DataGridViewCellStyle4.Format = "d"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.scad.DefaultCellStyle = DataGridViewCellStyle4
        Me.scad.FillWeight = 50.0!
        Me.scad.HeaderText = "Scadenza"
        Me.scad.Name = "scad"
        '
        'dtuop
        '
        DataGridViewCellStyle5.Format = "d"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.dtuop.DefaultCellStyle = DataGridViewCellStyle5
        Me.dtuop.FillWeight = 40.0!
        Me.dtuop.HeaderText = "U. op"
        Me.dtuop.Name = "dtuop"
        Me.dtuop.Visible = False
        '
        'giac
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.Format = "N0"
        Me.giac.DefaultCellStyle = DataGridViewCellStyle6
        Me.giac.FillWeight = 30.0!
        Me.giac.HeaderText = "Scarico"
        Me.giac.Name = "giac"
        '
        'um
        '
        Me.um.FillWeight = 30.0!
        Me.um.HeaderText = "Um"
        Me.um.Name = "um"
        Me.um.Visible = False
        '
        'errore
        '
        Me.errore.FillWeight = 70.0!
        Me.errore.HeaderText = "Errore"
        Me.errore.Name = "errore"
        Me.errore.Visible = False
        '
        'fkarticolo
        '
        Me.fkarticolo.HeaderText = "fkarticolo"
        Me.fkarticolo.Name = "fkarticolo"
        Me.fkarticolo.Visible = False
        '
        'lottoetic
        '
        Me.lottoetic.HeaderText = "lottoetiche"
        Me.lottoetic.Name = "lottoetic"
        Me.lottoetic.Visible = False
        '
        'fkanagrafica
        '
        Me.fkanagrafica.HeaderText = "fkanagrafica"
        Me.fkanagrafica.Name = "fkanagrafica"
        Me.fkanagrafica.Visible = False
        '
        'fkfondo
        '
        Me.fkfondo.HeaderText = "fkfondo"
        Me.fkfondo.Name = "fkfondo"
        Me.fkfondo.Visible = False
        '
        'fkimballo
        '
        Me.fkimballo.HeaderText = "fkimballo"
        Me.fkimballo.Name = "fkimballo"
        Me.fkimballo.Visible = False
        '
        'qtalav
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.qtalav.DefaultCellStyle = DataGridViewCellStyle7
        Me.qtalav.FillWeight = 30.0!
        Me.qtalav.HeaderText = "Carico"
        Me.qtalav.Name = "qtalav"
        '
        'perd
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.PeachPuff
        Me.perd.DefaultCellStyle = DataGridViewCellStyle8
        Me.perd.FillWeight = 30.0!
        Me.perd.HeaderText = "Scarto"
        Me.perd.Name = "perd"
        Me.perd.ReadOnly = True
        '
        'ndoc
        '
        Me.ndoc.HeaderText = "ndoc"
        Me.ndoc.Name = "ndoc"
        Me.ndoc.Visible = False
        '
        'dtdoc
        '
        DataGridViewCellStyle9.Format = "d"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.dtdoc.DefaultCellStyle = DataGridViewCellStyle9
        Me.dtdoc.HeaderText = "dtdoc"
        Me.dtdoc.Name = "dtdoc"
        Me.dtdoc.Visible = False
        '
        'view_avvio_per_lavorazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 528)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_avvio_per_lavorazioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lavorazione lotti"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmbnomeclatore As System.Windows.Forms.TextBox
    Friend WithEvents btncercanom As System.Windows.Forms.Button
    Friend WithEvents btnaggnomeclatore As System.Windows.Forms.Button
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbartcarico As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btncercaartcarico As System.Windows.Forms.Button
    Friend WithEvents btnlistaartcarico As System.Windows.Forms.Button
    Friend WithEvents txtlottocar As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GeneraLottoESalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvaNuovoLottoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ultimolottoinserito As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CercaLottoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents annullalotto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtannatacarico As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents btnannacaricocar As System.Windows.Forms.Button
    Friend WithEvents btnannullanncar As System.Windows.Forms.Button
    Friend WithEvents txtimbcar As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents txtdtop As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmbmagazzino As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnaggmag As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txttotale As System.Windows.Forms.Label
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents denominazione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipologia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents annata As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents scad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dtuop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents giac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents um As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents errore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkarticolo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lottoetic As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkanagrafica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkfondo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkimballo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qtalav As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents perd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ndoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dtdoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreaLottoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtqtacl As System.Windows.Forms.TextBox
End Class
