Partial Class view_lista_lotti
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla all'interno dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_lista_lotti))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkannoincorso = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.chkpercolli = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.chkperimballigenerali = New System.Windows.Forms.CheckBox()
        Me.chkconfz = New System.Windows.Forms.CheckBox()
        Me.txtdtop = New System.Windows.Forms.DateTimePicker()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbregistro = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.txtannata = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbprodotti = New System.Windows.Forms.TextBox()
        Me.chknoimb = New System.Windows.Forms.CheckBox()
        Me.chksoloimb = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.txtimballo = New System.Windows.Forms.TextBox()
        Me.chkattivagc = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btncercaprodotto = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnlistaanag = New System.Windows.Forms.Button()
        Me.txtcercaanagrafica = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chkincv = New System.Windows.Forms.CheckBox()
        Me.chkct = New System.Windows.Forms.CheckBox()
        Me.chklavorazione = New System.Windows.Forms.CheckBox()
        Me.cmbcultivar = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkbio = New System.Windows.Forms.CheckBox()
        Me.chkef = New System.Windows.Forms.CheckBox()
        Me.chkprimasprem = New System.Windows.Forms.CheckBox()
        Me.dtgriorspsian = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnorspec = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmborsian = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbcatsian = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbinizia = New System.Windows.Forms.RadioButton()
        Me.rbfiniscono = New System.Windows.Forms.RadioButton()
        Me.rbcontengono = New System.Windows.Forms.RadioButton()
        Me.txtcerca = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tlstrovati = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tlsntrovati = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.ListaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EtichetteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lbltot = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaInFormatoXmlDatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComeCopiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComeNuoviToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisualizzazioneColonnaIndiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.sel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.fkfdpend = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.dtgriorspsian, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkannoincorso)
        Me.Panel1.Controls.Add(Me.CheckBox3)
        Me.Panel1.Controls.Add(Me.chkpercolli)
        Me.Panel1.Controls.Add(Me.CheckBox2)
        Me.Panel1.Controls.Add(Me.chkperimballigenerali)
        Me.Panel1.Controls.Add(Me.chkconfz)
        Me.Panel1.Controls.Add(Me.txtdtop)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.cmbregistro)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.txtannata)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cmbprodotti)
        Me.Panel1.Controls.Add(Me.chknoimb)
        Me.Panel1.Controls.Add(Me.chksoloimb)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.txtimballo)
        Me.Panel1.Controls.Add(Me.chkattivagc)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.btncercaprodotto)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btnlistaanag)
        Me.Panel1.Controls.Add(Me.txtcercaanagrafica)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.chkincv)
        Me.Panel1.Controls.Add(Me.chkct)
        Me.Panel1.Controls.Add(Me.chklavorazione)
        Me.Panel1.Controls.Add(Me.cmbcultivar)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.chkbio)
        Me.Panel1.Controls.Add(Me.chkef)
        Me.Panel1.Controls.Add(Me.chkprimasprem)
        Me.Panel1.Controls.Add(Me.dtgriorspsian)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.btnorspec)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.cmborsian)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.cmbcatsian)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.LinkLabel2)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.txtcerca)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(916, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(360, 742)
        Me.Panel1.TabIndex = 20
        '
        'chkannoincorso
        '
        Me.chkannoincorso.AutoSize = True
        Me.chkannoincorso.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkannoincorso.ForeColor = System.Drawing.Color.Red
        Me.chkannoincorso.Location = New System.Drawing.Point(88, 43)
        Me.chkannoincorso.Name = "chkannoincorso"
        Me.chkannoincorso.Size = New System.Drawing.Size(80, 16)
        Me.chkannoincorso.TabIndex = 208
        Me.chkannoincorso.Text = "Anno in corso"
        Me.chkannoincorso.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.ForeColor = System.Drawing.Color.Maroon
        Me.CheckBox3.Location = New System.Drawing.Point(230, 593)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(115, 19)
        Me.CheckBox3.TabIndex = 207
        Me.CheckBox3.Text = "Magazzino Rec."
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'chkpercolli
        '
        Me.chkpercolli.AutoSize = True
        Me.chkpercolli.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpercolli.ForeColor = System.Drawing.Color.Blue
        Me.chkpercolli.Location = New System.Drawing.Point(228, 28)
        Me.chkpercolli.Name = "chkpercolli"
        Me.chkpercolli.Size = New System.Drawing.Size(84, 16)
        Me.chkpercolli.TabIndex = 206
        Me.chkpercolli.Text = "Carica per colli"
        Me.chkpercolli.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Location = New System.Drawing.Point(134, 61)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(42, 16)
        Me.CheckBox2.TabIndex = 205
        Me.CheckBox2.Text = "Tutti"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'chkperimballigenerali
        '
        Me.chkperimballigenerali.AutoSize = True
        Me.chkperimballigenerali.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkperimballigenerali.ForeColor = System.Drawing.Color.Black
        Me.chkperimballigenerali.Location = New System.Drawing.Point(209, 12)
        Me.chkperimballigenerali.Name = "chkperimballigenerali"
        Me.chkperimballigenerali.Size = New System.Drawing.Size(127, 16)
        Me.chkperimballigenerali.TabIndex = 204
        Me.chkperimballigenerali.Text = "Giacenza per Imballaggio"
        Me.chkperimballigenerali.UseVisualStyleBackColor = True
        '
        'chkconfz
        '
        Me.chkconfz.AutoSize = True
        Me.chkconfz.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkconfz.ForeColor = System.Drawing.Color.Black
        Me.chkconfz.Location = New System.Drawing.Point(13, 12)
        Me.chkconfz.Name = "chkconfz"
        Me.chkconfz.Size = New System.Drawing.Size(127, 28)
        Me.chkconfz.TabIndex = 203
        Me.chkconfz.Text = "Giacenza per Imballaggio" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Registro confezioni"
        Me.chkconfz.UseVisualStyleBackColor = True
        '
        'txtdtop
        '
        Me.txtdtop.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdtop.Location = New System.Drawing.Point(16, 635)
        Me.txtdtop.Margin = New System.Windows.Forms.Padding(2)
        Me.txtdtop.Name = "txtdtop"
        Me.txtdtop.Size = New System.Drawing.Size(92, 21)
        Me.txtdtop.TabIndex = 202
        Me.txtdtop.Value = New Date(2019, 8, 17, 0, 0, 0, 0)
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.PaleGreen
        Me.Panel5.Location = New System.Drawing.Point(16, 661)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(14, 19)
        Me.Panel5.TabIndex = 201
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(36, 665)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 15)
        Me.Label6.TabIndex = 200
        Me.Label6.Text = "Lotti frutti pend."
        '
        'cmbregistro
        '
        Me.cmbregistro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbregistro.FormattingEnabled = True
        Me.cmbregistro.Location = New System.Drawing.Point(16, 126)
        Me.cmbregistro.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbregistro.Name = "cmbregistro"
        Me.cmbregistro.Size = New System.Drawing.Size(184, 23)
        Me.cmbregistro.TabIndex = 199
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 109)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 15)
        Me.Label7.TabIndex = 198
        Me.Label7.Text = "Registro"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button5
        '
        Me.Button5.Image = Global.qualera.My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button5.Location = New System.Drawing.Point(308, 402)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(28, 25)
        Me.Button5.TabIndex = 197
        Me.Button5.TabStop = False
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Image = Global.qualera.My.Resources.Resources._16bin
        Me.Button7.Location = New System.Drawing.Point(279, 402)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(28, 25)
        Me.Button7.TabIndex = 196
        Me.Button7.TabStop = False
        Me.Button7.UseVisualStyleBackColor = True
        '
        'txtannata
        '
        Me.txtannata.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtannata.Location = New System.Drawing.Point(194, 403)
        Me.txtannata.Name = "txtannata"
        Me.txtannata.ReadOnly = True
        Me.txtannata.Size = New System.Drawing.Size(78, 21)
        Me.txtannata.TabIndex = 195
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(195, 387)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 15)
        Me.Label5.TabIndex = 194
        Me.Label5.Text = "Annata"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbprodotti
        '
        Me.cmbprodotti.Location = New System.Drawing.Point(16, 171)
        Me.cmbprodotti.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbprodotti.Name = "cmbprodotti"
        Me.cmbprodotti.ReadOnly = True
        Me.cmbprodotti.Size = New System.Drawing.Size(251, 21)
        Me.cmbprodotti.TabIndex = 193
        '
        'chknoimb
        '
        Me.chknoimb.AutoSize = True
        Me.chknoimb.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chknoimb.ForeColor = System.Drawing.Color.Maroon
        Me.chknoimb.Location = New System.Drawing.Point(256, 124)
        Me.chknoimb.Name = "chknoimb"
        Me.chknoimb.Size = New System.Drawing.Size(77, 16)
        Me.chknoimb.TabIndex = 192
        Me.chknoimb.Text = "Non imballati"
        Me.chknoimb.UseVisualStyleBackColor = True
        Me.chknoimb.Visible = False
        '
        'chksoloimb
        '
        Me.chksoloimb.AutoSize = True
        Me.chksoloimb.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksoloimb.ForeColor = System.Drawing.Color.Green
        Me.chksoloimb.Location = New System.Drawing.Point(256, 140)
        Me.chksoloimb.Name = "chksoloimb"
        Me.chksoloimb.Size = New System.Drawing.Size(59, 16)
        Me.chksoloimb.TabIndex = 191
        Me.chksoloimb.Text = "Imballati"
        Me.chksoloimb.UseVisualStyleBackColor = True
        Me.chksoloimb.Visible = False
        '
        'Button3
        '
        Me.Button3.Image = Global.qualera.My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button3.Location = New System.Drawing.Point(284, 446)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(28, 25)
        Me.Button3.TabIndex = 190
        Me.Button3.TabStop = False
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(16, 430)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 15)
        Me.Label3.TabIndex = 189
        Me.Label3.Text = "Imballo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button4
        '
        Me.Button4.Image = Global.qualera.My.Resources.Resources._16bin
        Me.Button4.Location = New System.Drawing.Point(254, 446)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(28, 25)
        Me.Button4.TabIndex = 188
        Me.Button4.TabStop = False
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtimballo
        '
        Me.txtimballo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtimballo.Location = New System.Drawing.Point(16, 448)
        Me.txtimballo.Name = "txtimballo"
        Me.txtimballo.ReadOnly = True
        Me.txtimballo.Size = New System.Drawing.Size(231, 21)
        Me.txtimballo.TabIndex = 187
        '
        'chkattivagc
        '
        Me.chkattivagc.AutoSize = True
        Me.chkattivagc.Location = New System.Drawing.Point(116, 637)
        Me.chkattivagc.Name = "chkattivagc"
        Me.chkattivagc.Size = New System.Drawing.Size(54, 19)
        Me.chkattivagc.TabIndex = 186
        Me.chkattivagc.Text = "Attiva"
        Me.chkattivagc.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = Global.qualera.My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button2.Location = New System.Drawing.Point(306, 169)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(28, 25)
        Me.Button2.TabIndex = 185
        Me.Button2.TabStop = False
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 153)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 15)
        Me.Label4.TabIndex = 184
        Me.Label4.Text = "Prodotto"
        '
        'btncercaprodotto
        '
        Me.btncercaprodotto.Image = Global.qualera.My.Resources.Resources._16bin
        Me.btncercaprodotto.Location = New System.Drawing.Point(277, 169)
        Me.btncercaprodotto.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercaprodotto.Name = "btncercaprodotto"
        Me.btncercaprodotto.Size = New System.Drawing.Size(28, 25)
        Me.btncercaprodotto.TabIndex = 183
        Me.btncercaprodotto.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Image = Global.qualera.My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button6.Location = New System.Drawing.Point(279, 489)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(28, 25)
        Me.Button6.TabIndex = 181
        Me.Button6.TabStop = False
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(16, 473)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 15)
        Me.Label1.TabIndex = 168
        Me.Label1.Text = "Soggetto"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnlistaanag
        '
        Me.btnlistaanag.Image = Global.qualera.My.Resources.Resources._16bin
        Me.btnlistaanag.Location = New System.Drawing.Point(251, 489)
        Me.btnlistaanag.Name = "btnlistaanag"
        Me.btnlistaanag.Size = New System.Drawing.Size(28, 25)
        Me.btnlistaanag.TabIndex = 167
        Me.btnlistaanag.TabStop = False
        Me.btnlistaanag.UseVisualStyleBackColor = True
        '
        'txtcercaanagrafica
        '
        Me.txtcercaanagrafica.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtcercaanagrafica.Location = New System.Drawing.Point(16, 491)
        Me.txtcercaanagrafica.Name = "txtcercaanagrafica"
        Me.txtcercaanagrafica.ReadOnly = True
        Me.txtcercaanagrafica.Size = New System.Drawing.Size(229, 21)
        Me.txtcercaanagrafica.TabIndex = 166
        '
        'Button1
        '
        Me.Button1.Image = Global.qualera.My.Resources.Resources.cerca
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(230, 617)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 56)
        Me.Button1.TabIndex = 165
        Me.Button1.Text = "Filtra"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chkincv
        '
        Me.chkincv.AutoSize = True
        Me.chkincv.Enabled = False
        Me.chkincv.Location = New System.Drawing.Point(27, 589)
        Me.chkincv.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkincv.Name = "chkincv"
        Me.chkincv.Size = New System.Drawing.Size(105, 19)
        Me.chkincv.TabIndex = 164
        Me.chkincv.Text = "In conversione"
        Me.chkincv.UseVisualStyleBackColor = True
        '
        'chkct
        '
        Me.chkct.AutoSize = True
        Me.chkct.Enabled = False
        Me.chkct.Location = New System.Drawing.Point(187, 566)
        Me.chkct.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkct.Name = "chkct"
        Me.chkct.Size = New System.Drawing.Size(84, 19)
        Me.chkct.TabIndex = 163
        Me.chkct.Text = "Conto terzi"
        Me.chkct.UseVisualStyleBackColor = True
        '
        'chklavorazione
        '
        Me.chklavorazione.AutoSize = True
        Me.chklavorazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chklavorazione.Location = New System.Drawing.Point(16, 518)
        Me.chklavorazione.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chklavorazione.Name = "chklavorazione"
        Me.chklavorazione.Size = New System.Drawing.Size(116, 21)
        Me.chklavorazione.TabIndex = 162
        Me.chklavorazione.Text = "Lavorazione"
        Me.chklavorazione.UseVisualStyleBackColor = True
        '
        'cmbcultivar
        '
        Me.cmbcultivar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcultivar.FormattingEnabled = True
        Me.cmbcultivar.Location = New System.Drawing.Point(16, 403)
        Me.cmbcultivar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbcultivar.Name = "cmbcultivar"
        Me.cmbcultivar.Size = New System.Drawing.Size(166, 23)
        Me.cmbcultivar.TabIndex = 161
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(16, 387)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(58, 15)
        Me.Label17.TabIndex = 160
        Me.Label17.Text = "Tipologia"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkbio
        '
        Me.chkbio.AutoSize = True
        Me.chkbio.Enabled = False
        Me.chkbio.Location = New System.Drawing.Point(27, 566)
        Me.chkbio.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkbio.Name = "chkbio"
        Me.chkbio.Size = New System.Drawing.Size(77, 19)
        Me.chkbio.TabIndex = 159
        Me.chkbio.Text = "Biologico"
        Me.chkbio.UseVisualStyleBackColor = True
        '
        'chkef
        '
        Me.chkef.AutoSize = True
        Me.chkef.Enabled = False
        Me.chkef.Location = New System.Drawing.Point(187, 543)
        Me.chkef.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkef.Name = "chkef"
        Me.chkef.Size = New System.Drawing.Size(115, 19)
        Me.chkef.TabIndex = 158
        Me.chkef.Text = "Estratto a freddo"
        Me.chkef.UseVisualStyleBackColor = True
        '
        'chkprimasprem
        '
        Me.chkprimasprem.AutoSize = True
        Me.chkprimasprem.Enabled = False
        Me.chkprimasprem.Location = New System.Drawing.Point(27, 543)
        Me.chkprimasprem.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkprimasprem.Name = "chkprimasprem"
        Me.chkprimasprem.Size = New System.Drawing.Size(121, 19)
        Me.chkprimasprem.TabIndex = 157
        Me.chkprimasprem.Text = "Prima spremitura"
        Me.chkprimasprem.UseVisualStyleBackColor = True
        '
        'dtgriorspsian
        '
        Me.dtgriorspsian.AllowUserToAddRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgriorspsian.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgriorspsian.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgriorspsian.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgriorspsian.BackgroundColor = System.Drawing.Color.White
        Me.dtgriorspsian.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgriorspsian.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgriorspsian.DefaultCellStyle = DataGridViewCellStyle4
        Me.dtgriorspsian.GridColor = System.Drawing.Color.White
        Me.dtgriorspsian.Location = New System.Drawing.Point(16, 303)
        Me.dtgriorspsian.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgriorspsian.Name = "dtgriorspsian"
        Me.dtgriorspsian.ReadOnly = True
        Me.dtgriorspsian.RowHeadersVisible = False
        Me.dtgriorspsian.RowTemplate.Height = 24
        Me.dtgriorspsian.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgriorspsian.Size = New System.Drawing.Size(273, 79)
        Me.dtgriorspsian.TabIndex = 154
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "id"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Denominazione"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(16, 286)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(79, 15)
        Me.Label16.TabIndex = 155
        Me.Label16.Text = "Origine spec."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnorspec
        '
        Me.btnorspec.Image = Global.qualera.My.Resources.Resources._16bin
        Me.btnorspec.Location = New System.Drawing.Point(297, 302)
        Me.btnorspec.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnorspec.Name = "btnorspec"
        Me.btnorspec.Size = New System.Drawing.Size(42, 35)
        Me.btnorspec.TabIndex = 156
        Me.btnorspec.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(16, 239)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 15)
        Me.Label15.TabIndex = 152
        Me.Label15.Text = "Origine"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmborsian
        '
        Me.cmborsian.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmborsian.DropDownWidth = 750
        Me.cmborsian.FormattingEnabled = True
        Me.cmborsian.Location = New System.Drawing.Point(16, 261)
        Me.cmborsian.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmborsian.Name = "cmborsian"
        Me.cmborsian.Size = New System.Drawing.Size(273, 23)
        Me.cmborsian.TabIndex = 153
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(16, 195)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 15)
        Me.Label14.TabIndex = 150
        Me.Label14.Text = "Categoria"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbcatsian
        '
        Me.cmbcatsian.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcatsian.DropDownWidth = 500
        Me.cmbcatsian.FormattingEnabled = True
        Me.cmbcatsian.Location = New System.Drawing.Point(16, 212)
        Me.cmbcatsian.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbcatsian.Name = "cmbcatsian"
        Me.cmbcatsian.Size = New System.Drawing.Size(273, 23)
        Me.cmbcatsian.TabIndex = 151
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.Red
        Me.CheckBox1.Location = New System.Drawing.Point(13, 43)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(69, 16)
        Me.CheckBox1.TabIndex = 135
        Me.CheckBox1.Text = "Lotti a zero"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(16, 617)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(72, 15)
        Me.LinkLabel2.TabIndex = 133
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Giacenza al"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rbinizia)
        Me.Panel2.Controls.Add(Me.rbfiniscono)
        Me.Panel2.Controls.Add(Me.rbcontengono)
        Me.Panel2.Location = New System.Drawing.Point(182, 62)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(154, 59)
        Me.Panel2.TabIndex = 8
        '
        'rbinizia
        '
        Me.rbinizia.AutoSize = True
        Me.rbinizia.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbinizia.Location = New System.Drawing.Point(3, 3)
        Me.rbinizia.Name = "rbinizia"
        Me.rbinizia.Size = New System.Drawing.Size(118, 17)
        Me.rbinizia.TabIndex = 5
        Me.rbinizia.Text = "Voci che iniziano ...."
        Me.rbinizia.UseVisualStyleBackColor = True
        '
        'rbfiniscono
        '
        Me.rbfiniscono.AutoSize = True
        Me.rbfiniscono.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbfiniscono.Location = New System.Drawing.Point(3, 39)
        Me.rbfiniscono.Name = "rbfiniscono"
        Me.rbfiniscono.Size = New System.Drawing.Size(127, 17)
        Me.rbfiniscono.TabIndex = 7
        Me.rbfiniscono.Text = "Voci che finiscono ,,,,,"
        Me.rbfiniscono.UseVisualStyleBackColor = True
        '
        'rbcontengono
        '
        Me.rbcontengono.AutoSize = True
        Me.rbcontengono.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcontengono.Location = New System.Drawing.Point(3, 21)
        Me.rbcontengono.Name = "rbcontengono"
        Me.rbcontengono.Size = New System.Drawing.Size(139, 17)
        Me.rbcontengono.TabIndex = 6
        Me.rbcontengono.Text = "Voci che contengono ...."
        Me.rbcontengono.UseVisualStyleBackColor = True
        '
        'txtcerca
        '
        Me.txtcerca.Location = New System.Drawing.Point(14, 80)
        Me.txtcerca.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtcerca.Name = "txtcerca"
        Me.txtcerca.Size = New System.Drawing.Size(162, 21)
        Me.txtcerca.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(11, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Lotto N.°"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlstrovati
        '
        Me.tlstrovati.Name = "tlstrovati"
        Me.tlstrovati.Size = New System.Drawing.Size(73, 25)
        Me.tlstrovati.Text = "Voci Trovate"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlstrovati, Me.tlsntrovati})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 610)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(1188, 28)
        Me.ToolStrip2.TabIndex = 22
        Me.ToolStrip2.Text = "ToolStrip1"
        Me.ToolStrip2.Visible = False
        '
        'tlsntrovati
        '
        Me.tlsntrovati.Name = "tlsntrovati"
        Me.tlsntrovati.Size = New System.Drawing.Size(13, 25)
        Me.tlsntrovati.Text = "0"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripSeparator1, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripSeparator2, Me.ToolStripButton5, Me.ToolStripButton6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(916, 55)
        Me.ToolStrip1.TabIndex = 26
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListaToolStripMenuItem, Me.EtichetteToolStripMenuItem})
        Me.ToolStripButton1.Image = Global.qualera.My.Resources.Resources.print
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(111, 52)
        Me.ToolStripButton1.Text = "Stampa"
        '
        'ListaToolStripMenuItem
        '
        Me.ListaToolStripMenuItem.Name = "ListaToolStripMenuItem"
        Me.ListaToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.ListaToolStripMenuItem.Text = "Lista"
        '
        'EtichetteToolStripMenuItem
        '
        Me.EtichetteToolStripMenuItem.Name = "EtichetteToolStripMenuItem"
        Me.EtichetteToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.EtichetteToolStripMenuItem.Text = "Etichette"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = Global.qualera.My.Resources.Resources.elimina
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(98, 52)
        Me.ToolStripButton2.Text = "Elimina"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = Global.qualera.My.Resources.Resources.excel1
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(85, 52)
        Me.ToolStripButton3.Text = "Excel"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = Global.qualera.My.Resources.Resources.riporto
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(147, 52)
        Me.ToolStripButton4.Text = "Riporto giacenze"
        Me.ToolStripButton4.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = Global.qualera.My.Resources.Resources.elimina
        Me.ToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(98, 52)
        Me.ToolStripButton5.Text = "Elimina"
        Me.ToolStripButton5.Visible = False
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = Global.qualera.My.Resources.Resources.danea
        Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(156, 52)
        Me.ToolStripButton6.Text = "Invia a lavorazione"
        Me.ToolStripButton6.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lbltot)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 707)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(916, 35)
        Me.Panel3.TabIndex = 27
        '
        'lbltot
        '
        Me.lbltot.BackColor = System.Drawing.SystemColors.Control
        Me.lbltot.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbltot.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltot.Location = New System.Drawing.Point(289, 0)
        Me.lbltot.Name = "lbltot"
        Me.lbltot.Size = New System.Drawing.Size(627, 35)
        Me.lbltot.TabIndex = 1
        Me.lbltot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ImportaInFormatoXmlDatiToolStripMenuItem, Me.VisualizzazioneColonnaIndiceToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(234, 70)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(233, 22)
        Me.ToolStripMenuItem1.Text = "Esporta in formato xml dati"
        '
        'ImportaInFormatoXmlDatiToolStripMenuItem
        '
        Me.ImportaInFormatoXmlDatiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComeCopiaToolStripMenuItem, Me.ComeNuoviToolStripMenuItem})
        Me.ImportaInFormatoXmlDatiToolStripMenuItem.Name = "ImportaInFormatoXmlDatiToolStripMenuItem"
        Me.ImportaInFormatoXmlDatiToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.ImportaInFormatoXmlDatiToolStripMenuItem.Text = "Importa in formato xml dati"
        '
        'ComeCopiaToolStripMenuItem
        '
        Me.ComeCopiaToolStripMenuItem.Name = "ComeCopiaToolStripMenuItem"
        Me.ComeCopiaToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.ComeCopiaToolStripMenuItem.Text = "Come copia"
        '
        'ComeNuoviToolStripMenuItem
        '
        Me.ComeNuoviToolStripMenuItem.Name = "ComeNuoviToolStripMenuItem"
        Me.ComeNuoviToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.ComeNuoviToolStripMenuItem.Text = "Come nuovi"
        '
        'VisualizzazioneColonnaIndiceToolStripMenuItem
        '
        Me.VisualizzazioneColonnaIndiceToolStripMenuItem.Name = "VisualizzazioneColonnaIndiceToolStripMenuItem"
        Me.VisualizzazioneColonnaIndiceToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.VisualizzazioneColonnaIndiceToolStripMenuItem.Text = "Visualizzazione colonna indice"
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.data, Me.codice, Me.denominazione, Me.tipologia, Me.annata, Me.scad, Me.dtuop, Me.giac, Me.um, Me.errore, Me.fkarticolo, Me.lottoetic, Me.fkanagrafica, Me.fkfondo, Me.fkimballo, Me.sel, Me.fkfdpend})
        Me.dtgrid.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle9
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.LightGray
        Me.dtgrid.Location = New System.Drawing.Point(0, 55)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(916, 652)
        Me.dtgrid.TabIndex = 21
        '
        'id
        '
        Me.id.FillWeight = 20.0!
        Me.id.HeaderText = "Id"
        Me.id.Name = "id"
        Me.id.Visible = False
        '
        'data
        '
        DataGridViewCellStyle6.Format = "d"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.data.DefaultCellStyle = DataGridViewCellStyle6
        Me.data.FillWeight = 50.0!
        Me.data.HeaderText = "Data"
        Me.data.Name = "data"
        Me.data.ReadOnly = True
        '
        'codice
        '
        Me.codice.FillWeight = 80.0!
        Me.codice.HeaderText = "Lotto"
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'denominazione
        '
        Me.denominazione.HeaderText = "Articolo"
        Me.denominazione.Name = "denominazione"
        Me.denominazione.ReadOnly = True
        '
        'tipologia
        '
        Me.tipologia.FillWeight = 60.0!
        Me.tipologia.HeaderText = "Tipologia"
        Me.tipologia.Name = "tipologia"
        Me.tipologia.ReadOnly = True
        '
        'annata
        '
        Me.annata.FillWeight = 30.0!
        Me.annata.HeaderText = "Annata"
        Me.annata.Name = "annata"
        Me.annata.ReadOnly = True
        '
        'scad
        '
        DataGridViewCellStyle7.Format = "d"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.scad.DefaultCellStyle = DataGridViewCellStyle7
        Me.scad.FillWeight = 50.0!
        Me.scad.HeaderText = "Scadenza"
        Me.scad.Name = "scad"
        Me.scad.ReadOnly = True
        '
        'dtuop
        '
        DataGridViewCellStyle8.Format = "d"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.dtuop.DefaultCellStyle = DataGridViewCellStyle8
        Me.dtuop.FillWeight = 40.0!
        Me.dtuop.HeaderText = "U. op"
        Me.dtuop.Name = "dtuop"
        Me.dtuop.ReadOnly = True
        '
        'giac
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N0"
        Me.giac.DefaultCellStyle = DataGridViewCellStyle10
        Me.giac.FillWeight = 30.0!
        Me.giac.HeaderText = "Giacenza"
        Me.giac.Name = "giac"
        Me.giac.ReadOnly = True
        '
        'um
        '
        Me.um.FillWeight = 30.0!
        Me.um.HeaderText = "Um"
        Me.um.Name = "um"
        Me.um.ReadOnly = True
        '
        'errore
        '
        Me.errore.FillWeight = 70.0!
        Me.errore.HeaderText = "Errore"
        Me.errore.Name = "errore"
        Me.errore.ReadOnly = True
        Me.errore.Visible = False
        '
        'fkarticolo
        '
        Me.fkarticolo.HeaderText = "fkarticolo"
        Me.fkarticolo.Name = "fkarticolo"
        Me.fkarticolo.ReadOnly = True
        Me.fkarticolo.Visible = False
        '
        'lottoetic
        '
        Me.lottoetic.HeaderText = "lottoetiche"
        Me.lottoetic.Name = "lottoetic"
        Me.lottoetic.ReadOnly = True
        Me.lottoetic.Visible = False
        '
        'fkanagrafica
        '
        Me.fkanagrafica.HeaderText = "fkanagrafica"
        Me.fkanagrafica.Name = "fkanagrafica"
        Me.fkanagrafica.ReadOnly = True
        Me.fkanagrafica.Visible = False
        '
        'fkfondo
        '
        Me.fkfondo.HeaderText = "fkfondo"
        Me.fkfondo.Name = "fkfondo"
        Me.fkfondo.ReadOnly = True
        Me.fkfondo.Visible = False
        '
        'fkimballo
        '
        Me.fkimballo.FillWeight = 20.0!
        Me.fkimballo.HeaderText = "fkimballo"
        Me.fkimballo.Name = "fkimballo"
        Me.fkimballo.ReadOnly = True
        Me.fkimballo.Visible = False
        '
        'sel
        '
        Me.sel.FillWeight = 20.0!
        Me.sel.HeaderText = ""
        Me.sel.Name = "sel"
        Me.sel.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.sel.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.sel.Visible = False
        '
        'fkfdpend
        '
        Me.fkfdpend.HeaderText = "fkfdpend"
        Me.fkfdpend.Name = "fkfdpend"
        Me.fkfdpend.Visible = False
        '
        'view_lista_lotti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1276, 742)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "view_lista_lotti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lista lotti confezionato"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dtgriorspsian, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
