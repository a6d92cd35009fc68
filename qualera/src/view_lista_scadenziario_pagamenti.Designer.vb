<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_lista_scadenziario_pagamenti
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_lista_scadenziario_pagamenti))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmbmodpag = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btnannullarisorsa = New System.Windows.Forms.Button()
        Me.txtrisorsa = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnrisorsa = New System.Windows.Forms.Button()
        Me.chkincasso = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbtipopag = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtnmass = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtcausale = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtlettera = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtndc = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbtipodoc = New System.Windows.Forms.ComboBox()
        Me.chkuscite = New System.Windows.Forms.CheckBox()
        Me.chkentrate = New System.Windows.Forms.CheckBox()
        Me.cmbbanca = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmbsoggetti = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btncercasoggetto = New System.Windows.Forms.Button()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtal = New System.Windows.Forms.DateTimePicker()
        Me.txtdal = New System.Windows.Forms.DateTimePicker()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.TuttiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoloQuelliFleggatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txttotdasalusc = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txttotdasaldent = New System.Windows.Forms.TextBox()
        Me.txttotsalusc = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txttotsaldent = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txttots = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txttotp = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txttotu = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txttote = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.dtgridpag = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.scadenza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.inc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.banca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.soggettp = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.documento = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.commento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipopag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rata = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uscite = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.acc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.saldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.salda = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.anno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fktestdoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.entratereali = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.uscitereali = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fksog = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Risorsa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dtgridpag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmbmodpag)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.btnannullarisorsa)
        Me.Panel1.Controls.Add(Me.txtrisorsa)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.btnrisorsa)
        Me.Panel1.Controls.Add(Me.chkincasso)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.cmbtipopag)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.txtnmass)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.txtcausale)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txtlettera)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.txtndc)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.cmbtipodoc)
        Me.Panel1.Controls.Add(Me.chkuscite)
        Me.Panel1.Controls.Add(Me.chkentrate)
        Me.Panel1.Controls.Add(Me.cmbbanca)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.cmbsoggetti)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.btncercasoggetto)
        Me.Panel1.Controls.Add(Me.LinkLabel4)
        Me.Panel1.Controls.Add(Me.LinkLabel3)
        Me.Panel1.Controls.Add(Me.LinkLabel2)
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtal)
        Me.Panel1.Controls.Add(Me.txtdal)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(949, 55)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(322, 566)
        Me.Panel1.TabIndex = 0
        '
        'cmbmodpag
        '
        Me.cmbmodpag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmodpag.FormattingEnabled = True
        Me.cmbmodpag.Items.AddRange(New Object() {"", "Contanti", "Assegno", "Assegno circolare", "Contanti presso Tesoreria", "Bonifico", "Vaglia cambiario", "Bollettino bancario", "Carta di pagamento", "RID", "RID utenze", "RID veloce", "Riba", "MAV", "Quietanza erario", "Giroconto su conti di contabilità speciale", "Domiciliazione bancaria", "Domiciliazione postale", "Bollettino di c/c postale", "SEPA Direct Debit", "SEPA Direct Debit CORE", "SEPA Direct Debit B2B", "Trattenuta su somme già riscosse", "PagoPA"})
        Me.cmbmodpag.Location = New System.Drawing.Point(7, 288)
        Me.cmbmodpag.Name = "cmbmodpag"
        Me.cmbmodpag.Size = New System.Drawing.Size(293, 23)
        Me.cmbmodpag.TabIndex = 234
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(7, 270)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(55, 15)
        Me.Label21.TabIndex = 233
        Me.Label21.Text = "Modalità"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnannullarisorsa
        '
        Me.btnannullarisorsa.Image = Global.qualera.My.Resources.Resources.if_ic_undo_48px_352187
        Me.btnannullarisorsa.Location = New System.Drawing.Point(253, 104)
        Me.btnannullarisorsa.Name = "btnannullarisorsa"
        Me.btnannullarisorsa.Size = New System.Drawing.Size(42, 35)
        Me.btnannullarisorsa.TabIndex = 232
        Me.btnannullarisorsa.UseVisualStyleBackColor = True
        '
        'txtrisorsa
        '
        Me.txtrisorsa.Location = New System.Drawing.Point(7, 111)
        Me.txtrisorsa.Name = "txtrisorsa"
        Me.txtrisorsa.ReadOnly = True
        Me.txtrisorsa.Size = New System.Drawing.Size(191, 21)
        Me.txtrisorsa.TabIndex = 231
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(4, 90)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(49, 15)
        Me.Label20.TabIndex = 230
        Me.Label20.Text = "Risorsa"
        '
        'btnrisorsa
        '
        Me.btnrisorsa.Image = Global.qualera.My.Resources.Resources._16bin
        Me.btnrisorsa.Location = New System.Drawing.Point(206, 104)
        Me.btnrisorsa.Name = "btnrisorsa"
        Me.btnrisorsa.Size = New System.Drawing.Size(42, 35)
        Me.btnrisorsa.TabIndex = 229
        Me.btnrisorsa.UseVisualStyleBackColor = True
        '
        'chkincasso
        '
        Me.chkincasso.AutoSize = True
        Me.chkincasso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkincasso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkincasso.Location = New System.Drawing.Point(7, 390)
        Me.chkincasso.Name = "chkincasso"
        Me.chkincasso.Size = New System.Drawing.Size(226, 17)
        Me.chkincasso.TabIndex = 228
        Me.chkincasso.Text = "Cerca per data incasso/Pagamento"
        Me.chkincasso.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox1.Location = New System.Drawing.Point(10, 487)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(124, 17)
        Me.CheckBox1.TabIndex = 227
        Me.CheckBox1.Text = "Continua Ricerca"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(4, 219)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(97, 15)
        Me.Label15.TabIndex = 201
        Me.Label15.Text = "Tipo pagamento"
        '
        'cmbtipopag
        '
        Me.cmbtipopag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipopag.FormattingEnabled = True
        Me.cmbtipopag.Location = New System.Drawing.Point(7, 241)
        Me.cmbtipopag.Name = "cmbtipopag"
        Me.cmbtipopag.Size = New System.Drawing.Size(161, 23)
        Me.cmbtipopag.TabIndex = 200
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(171, 223)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(74, 15)
        Me.Label14.TabIndex = 199
        Me.Label14.Text = "N.° Assegno"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtnmass
        '
        Me.txtnmass.Location = New System.Drawing.Point(174, 241)
        Me.txtnmass.Name = "txtnmass"
        Me.txtnmass.Size = New System.Drawing.Size(136, 21)
        Me.txtnmass.TabIndex = 198
        '
        'Button3
        '
        Me.Button3.Image = Global.qualera.My.Resources.Resources.if_ic_undo_48px_352187
        Me.Button3.Location = New System.Drawing.Point(253, 186)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(42, 35)
        Me.Button3.TabIndex = 197
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txtcausale
        '
        Me.txtcausale.Location = New System.Drawing.Point(7, 193)
        Me.txtcausale.Name = "txtcausale"
        Me.txtcausale.ReadOnly = True
        Me.txtcausale.Size = New System.Drawing.Size(191, 21)
        Me.txtcausale.TabIndex = 196
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 172)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 15)
        Me.Label10.TabIndex = 195
        Me.Label10.Text = "Causale"
        '
        'Button4
        '
        Me.Button4.Image = Global.qualera.My.Resources.Resources._16bin
        Me.Button4.Location = New System.Drawing.Point(206, 186)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(42, 35)
        Me.Button4.TabIndex = 194
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = Global.qualera.My.Resources.Resources._call
        Me.Button2.Location = New System.Drawing.Point(257, 11)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(42, 35)
        Me.Button2.TabIndex = 193
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(264, 318)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 15)
        Me.Label11.TabIndex = 192
        Me.Label11.Text = "Let."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtlettera
        '
        Me.txtlettera.Location = New System.Drawing.Point(267, 338)
        Me.txtlettera.Name = "txtlettera"
        Me.txtlettera.Size = New System.Drawing.Size(38, 21)
        Me.txtlettera.TabIndex = 191
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(201, 318)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 15)
        Me.Label12.TabIndex = 190
        Me.Label12.Text = "N.°"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtndc
        '
        Me.txtndc.Location = New System.Drawing.Point(203, 338)
        Me.txtndc.Name = "txtndc"
        Me.txtndc.Size = New System.Drawing.Size(57, 21)
        Me.txtndc.TabIndex = 189
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(5, 318)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 15)
        Me.Label13.TabIndex = 188
        Me.Label13.Text = "Tipo documento"
        '
        'cmbtipodoc
        '
        Me.cmbtipodoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipodoc.FormattingEnabled = True
        Me.cmbtipodoc.Location = New System.Drawing.Point(7, 336)
        Me.cmbtipodoc.Name = "cmbtipodoc"
        Me.cmbtipodoc.Size = New System.Drawing.Size(187, 23)
        Me.cmbtipodoc.TabIndex = 187
        '
        'chkuscite
        '
        Me.chkuscite.AutoSize = True
        Me.chkuscite.Location = New System.Drawing.Point(129, 365)
        Me.chkuscite.Name = "chkuscite"
        Me.chkuscite.Size = New System.Drawing.Size(88, 19)
        Me.chkuscite.TabIndex = 53
        Me.chkuscite.Text = "Solo Uscite"
        Me.chkuscite.UseVisualStyleBackColor = True
        '
        'chkentrate
        '
        Me.chkentrate.AutoSize = True
        Me.chkentrate.Location = New System.Drawing.Point(7, 365)
        Me.chkentrate.Name = "chkentrate"
        Me.chkentrate.Size = New System.Drawing.Size(92, 19)
        Me.chkentrate.TabIndex = 52
        Me.chkentrate.Text = "Solo entrate"
        Me.chkentrate.UseVisualStyleBackColor = True
        '
        'cmbbanca
        '
        Me.cmbbanca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbanca.FormattingEnabled = True
        Me.cmbbanca.Location = New System.Drawing.Point(6, 64)
        Me.cmbbanca.Name = "cmbbanca"
        Me.cmbbanca.Size = New System.Drawing.Size(278, 23)
        Me.cmbbanca.TabIndex = 51
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 15)
        Me.Label4.TabIndex = 50
        Me.Label4.Text = "Banca"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Image = Global.qualera.My.Resources.Resources.if_ic_undo_48px_352187
        Me.Button1.Location = New System.Drawing.Point(253, 145)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(42, 35)
        Me.Button1.TabIndex = 22
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmbsoggetti
        '
        Me.cmbsoggetti.Location = New System.Drawing.Point(7, 152)
        Me.cmbsoggetti.Name = "cmbsoggetti"
        Me.cmbsoggetti.ReadOnly = True
        Me.cmbsoggetti.Size = New System.Drawing.Size(191, 21)
        Me.cmbsoggetti.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 131)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 15)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Soggetti"
        '
        'btncercasoggetto
        '
        Me.btncercasoggetto.Image = Global.qualera.My.Resources.Resources._16bin
        Me.btncercasoggetto.Location = New System.Drawing.Point(206, 145)
        Me.btncercasoggetto.Name = "btncercasoggetto"
        Me.btncercasoggetto.Size = New System.Drawing.Size(42, 35)
        Me.btncercasoggetto.TabIndex = 19
        Me.btncercasoggetto.UseVisualStyleBackColor = True
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.Location = New System.Drawing.Point(129, 614)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(60, 17)
        Me.LinkLabel4.TabIndex = 15
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Scadute"
        Me.LinkLabel4.Visible = False
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.Location = New System.Drawing.Point(7, 457)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(77, 17)
        Me.LinkLabel3.TabIndex = 14
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Da saldare"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.Location = New System.Drawing.Point(6, 433)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(51, 17)
        Me.LinkLabel2.TabIndex = 13
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Saldati"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(7, 410)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(36, 17)
        Me.LinkLabel1.TabIndex = 12
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Tutti"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(134, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 15)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "al"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 15)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Dal"
        '
        'txtal
        '
        Me.txtal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtal.Location = New System.Drawing.Point(137, 18)
        Me.txtal.Name = "txtal"
        Me.txtal.Size = New System.Drawing.Size(115, 21)
        Me.txtal.TabIndex = 9
        '
        'txtdal
        '
        Me.txtdal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdal.Location = New System.Drawing.Point(6, 18)
        Me.txtdal.Name = "txtdal"
        Me.txtdal.Size = New System.Drawing.Size(123, 21)
        Me.txtdal.TabIndex = 8
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1271, 55)
        Me.ToolStrip1.TabIndex = 45
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TuttiToolStripMenuItem, Me.SoloQuelliFleggatiToolStripMenuItem})
        Me.ToolStripButton1.Image = Global.qualera.My.Resources.Resources.print
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(111, 52)
        Me.ToolStripButton1.Text = "Stampa"
        '
        'TuttiToolStripMenuItem
        '
        Me.TuttiToolStripMenuItem.Name = "TuttiToolStripMenuItem"
        Me.TuttiToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.TuttiToolStripMenuItem.Text = "Tutti"
        '
        'SoloQuelliFleggatiToolStripMenuItem
        '
        Me.SoloQuelliFleggatiToolStripMenuItem.Name = "SoloQuelliFleggatiToolStripMenuItem"
        Me.SoloQuelliFleggatiToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SoloQuelliFleggatiToolStripMenuItem.Text = "Solo spuntati"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = Global.qualera.My.Resources.Resources.calend
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(125, 52)
        Me.ToolStripButton2.Text = "Data Incasso"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = Global.qualera.My.Resources.Resources.contatti
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(91, 52)
        Me.ToolStripButton4.Text = "Banca"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txttotdasalusc)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.txttotdasaldent)
        Me.Panel2.Controls.Add(Me.txttotsalusc)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.txttotsaldent)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txttots)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.txttotp)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.txttotu)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txttote)
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 621)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1271, 99)
        Me.Panel2.TabIndex = 46
        '
        'txttotdasalusc
        '
        Me.txttotdasalusc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotdasalusc.ForeColor = System.Drawing.Color.Red
        Me.txttotdasalusc.Location = New System.Drawing.Point(286, 63)
        Me.txttotdasalusc.Name = "txttotdasalusc"
        Me.txttotdasalusc.ReadOnly = True
        Me.txttotdasalusc.Size = New System.Drawing.Size(160, 20)
        Me.txttotdasalusc.TabIndex = 18
        Me.txttotdasalusc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Location = New System.Drawing.Point(231, 63)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(52, 15)
        Me.Label18.TabIndex = 17
        Me.Label18.Text = "Da sald."
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(3, 65)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(52, 15)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "Da sald."
        '
        'txttotdasaldent
        '
        Me.txttotdasaldent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotdasaldent.ForeColor = System.Drawing.Color.Green
        Me.txttotdasaldent.Location = New System.Drawing.Point(60, 63)
        Me.txttotdasaldent.Name = "txttotdasaldent"
        Me.txttotdasaldent.ReadOnly = True
        Me.txttotdasaldent.Size = New System.Drawing.Size(160, 20)
        Me.txttotdasaldent.TabIndex = 15
        Me.txttotdasaldent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txttotsalusc
        '
        Me.txttotsalusc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotsalusc.ForeColor = System.Drawing.Color.Red
        Me.txttotsalusc.Location = New System.Drawing.Point(286, 37)
        Me.txttotsalusc.Name = "txttotsalusc"
        Me.txttotsalusc.ReadOnly = True
        Me.txttotsalusc.Size = New System.Drawing.Size(160, 20)
        Me.txttotsalusc.TabIndex = 14
        Me.txttotsalusc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(234, 37)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 15)
        Me.Label17.TabIndex = 13
        Me.Label17.Text = "Saldate"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 39)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(49, 15)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Saldate"
        '
        'txttotsaldent
        '
        Me.txttotsaldent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotsaldent.ForeColor = System.Drawing.Color.Green
        Me.txttotsaldent.Location = New System.Drawing.Point(60, 37)
        Me.txttotsaldent.Name = "txttotsaldent"
        Me.txttotsaldent.ReadOnly = True
        Me.txttotsaldent.Size = New System.Drawing.Size(160, 20)
        Me.txttotsaldent.TabIndex = 11
        Me.txttotsaldent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(448, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 15)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Tot. Parz."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(700, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 15)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Totale"
        '
        'txttots
        '
        Me.txttots.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttots.Location = New System.Drawing.Point(747, 9)
        Me.txttots.Name = "txttots"
        Me.txttots.ReadOnly = True
        Me.txttots.Size = New System.Drawing.Size(132, 20)
        Me.txttots.TabIndex = 8
        Me.txttots.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(888, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 15)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Tot. Pag."
        Me.Label7.Visible = False
        '
        'txttotp
        '
        Me.txttotp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotp.Location = New System.Drawing.Point(949, 9)
        Me.txttotp.Name = "txttotp"
        Me.txttotp.ReadOnly = True
        Me.txttotp.Size = New System.Drawing.Size(145, 20)
        Me.txttotp.TabIndex = 6
        Me.txttotp.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(229, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 15)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Tot. Usc."
        '
        'txttotu
        '
        Me.txttotu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttotu.ForeColor = System.Drawing.Color.Red
        Me.txttotu.Location = New System.Drawing.Point(286, 8)
        Me.txttotu.Name = "txttotu"
        Me.txttotu.ReadOnly = True
        Me.txttotu.Size = New System.Drawing.Size(160, 20)
        Me.txttotu.TabIndex = 4
        Me.txttotu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 15)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Tot. Ent."
        '
        'txttote
        '
        Me.txttote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttote.ForeColor = System.Drawing.Color.Green
        Me.txttote.Location = New System.Drawing.Point(60, 7)
        Me.txttote.Name = "txttote"
        Me.txttote.ReadOnly = True
        Me.txttote.Size = New System.Drawing.Size(160, 20)
        Me.txttote.TabIndex = 2
        Me.txttote.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(512, 8)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(165, 20)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Timer1
        '
        Me.Timer1.Interval = 150
        '
        'dtgridpag
        '
        Me.dtgridpag.AllowUserToAddRows = False
        Me.dtgridpag.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgridpag.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgridpag.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgridpag.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgridpag.BackgroundColor = System.Drawing.Color.White
        Me.dtgridpag.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgridpag.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {CType(Me.id, System.Windows.Forms.DataGridViewColumn), CType(Me.scadenza, System.Windows.Forms.DataGridViewColumn), CType(Me.inc, System.Windows.Forms.DataGridViewColumn), CType(Me.banca, System.Windows.Forms.DataGridViewColumn), CType(Me.soggettp, System.Windows.Forms.DataGridViewColumn), CType(Me.documento, System.Windows.Forms.DataGridViewColumn), CType(Me.commento, System.Windows.Forms.DataGridViewColumn), CType(Me.tipopag, System.Windows.Forms.DataGridViewColumn), CType(Me.rata, System.Windows.Forms.DataGridViewColumn), CType(Me.uscite, System.Windows.Forms.DataGridViewColumn), CType(Me.acc, System.Windows.Forms.DataGridViewColumn), CType(Me.saldo, System.Windows.Forms.DataGridViewColumn), CType(Me.salda, System.Windows.Forms.DataGridViewColumn), CType(Me.anno, System.Windows.Forms.DataGridViewColumn), CType(Me.fktestdoc, System.Windows.Forms.DataGridViewColumn), CType(Me.entratereali, System.Windows.Forms.DataGridViewColumn), CType(Me.uscitereali, System.Windows.Forms.DataGridViewColumn), CType(Me.fksog, System.Windows.Forms.DataGridViewColumn), CType(Me.Risorsa, System.Windows.Forms.DataGridViewColumn)})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgridpag.DefaultCellStyle = DataGridViewCellStyle8
        Me.dtgridpag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgridpag.Location = New System.Drawing.Point(0, 55)
        Me.dtgridpag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgridpag.Name = "dtgridpag"
        Me.dtgridpag.RowHeadersVisible = False
        Me.dtgridpag.RowTemplate.Height = 24
        Me.dtgridpag.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgridpag.Size = New System.Drawing.Size(949, 566)
        Me.dtgridpag.TabIndex = 44
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.Visible = False
        '
        'scadenza
        '
        DataGridViewCellStyle9.Format = "d"
        Me.scadenza.DefaultCellStyle = DataGridViewCellStyle9
        Me.scadenza.FillWeight = 60.0!
        Me.scadenza.HeaderText = "Scadenza"
        Me.scadenza.Name = "scadenza"
        Me.scadenza.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'inc
        '
        DataGridViewCellStyle4.Format = "d"
        Me.inc.DefaultCellStyle = DataGridViewCellStyle4
        Me.inc.FillWeight = 60.0!
        Me.inc.HeaderText = "Saldata"
        Me.inc.Name = "inc"
        Me.inc.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'banca
        '
        Me.banca.FillWeight = 140.0!
        Me.banca.HeaderText = "Banca"
        Me.banca.Name = "banca"
        Me.banca.ReadOnly = True
        '
        'soggettp
        '
        Me.soggettp.FillWeight = 140.0!
        Me.soggettp.HeaderText = "Soggetto"
        Me.soggettp.Name = "soggettp"
        Me.soggettp.ReadOnly = True
        Me.soggettp.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.soggettp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'documento
        '
        Me.documento.FillWeight = 200.0!
        Me.documento.HeaderText = "Descrizione"
        Me.documento.Name = "documento"
        Me.documento.ReadOnly = True
        Me.documento.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.documento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'commento
        '
        Me.commento.HeaderText = "Note"
        Me.commento.Name = "commento"
        Me.commento.ReadOnly = True
        '
        'tipopag
        '
        Me.tipopag.HeaderText = "Pagamento"
        Me.tipopag.Name = "tipopag"
        Me.tipopag.ReadOnly = True
        Me.tipopag.Visible = False
        '
        'rata
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.rata.DefaultCellStyle = DataGridViewCellStyle5
        Me.rata.FillWeight = 50.0!
        Me.rata.HeaderText = "Entrate"
        Me.rata.Name = "rata"
        Me.rata.ReadOnly = True
        '
        'uscite
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Red
        DataGridViewCellStyle6.Format = "N2"
        Me.uscite.DefaultCellStyle = DataGridViewCellStyle6
        Me.uscite.FillWeight = 50.0!
        Me.uscite.HeaderText = "Uscite"
        Me.uscite.Name = "uscite"
        Me.uscite.ReadOnly = True
        '
        'acc
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        Me.acc.DefaultCellStyle = DataGridViewCellStyle7
        Me.acc.FillWeight = 50.0!
        Me.acc.HeaderText = "Pagato"
        Me.acc.Name = "acc"
        Me.acc.Visible = False
        '
        'saldo
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        Me.saldo.DefaultCellStyle = DataGridViewCellStyle2
        Me.saldo.FillWeight = 50.0!
        Me.saldo.HeaderText = "Saldo"
        Me.saldo.Name = "saldo"
        Me.saldo.ReadOnly = True
        Me.saldo.Visible = False
        '
        'salda
        '
        Me.salda.FillWeight = 40.0!
        Me.salda.HeaderText = "Pag."
        Me.salda.Name = "salda"
        Me.salda.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.salda.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'anno
        '
        Me.anno.HeaderText = "anno"
        Me.anno.Name = "anno"
        Me.anno.ReadOnly = True
        Me.anno.Visible = False
        '
        'fktestdoc
        '
        Me.fktestdoc.HeaderText = "fktestdoc"
        Me.fktestdoc.Name = "fktestdoc"
        Me.fktestdoc.Visible = False
        '
        'entratereali
        '
        Me.entratereali.HeaderText = "entratereali"
        Me.entratereali.Name = "entratereali"
        Me.entratereali.Visible = False
        '
        'uscitereali
        '
        Me.uscitereali.HeaderText = "uscitereali"
        Me.uscitereali.Name = "uscitereali"
        Me.uscitereali.Visible = False
        '
        'fksog
        '
        Me.fksog.HeaderText = "fksog"
        Me.fksog.Name = "fksog"
        Me.fksog.Visible = False
        '
        'Risorsa
        '
        Me.Risorsa.FillWeight = 60.0!
        Me.Risorsa.HeaderText = "Risorsa"
        Me.Risorsa.Name = "Risorsa"
        '
        'view_lista_scadenziario_pagamenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1271, 720)
        Me.Controls.Add(Me.dtgridpag)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_lista_scadenziario_pagamenti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scadenza pagamenti documenti"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dtgridpag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dtgridpag As qualera.custom_grid
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtal As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtdal As System.Windows.Forms.DateTimePicker
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btncercasoggetto As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmbsoggetti As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmbbanca As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents chkuscite As System.Windows.Forms.CheckBox
    Friend WithEvents chkentrate As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txttots As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txttotp As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txttotu As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txttote As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents TuttiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoloQuelliFleggatiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtlettera As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtndc As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbtipodoc As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txtcausale As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtnmass As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbtipopag As System.Windows.Forms.ComboBox
    Friend WithEvents txttotsalusc As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txttotsaldent As System.Windows.Forms.TextBox
    Friend WithEvents txttotdasalusc As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txttotdasaldent As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkincasso As System.Windows.Forms.CheckBox
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents scadenza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents inc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents banca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents soggettp As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents documento As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents commento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipopag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rata As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uscite As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents acc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents saldo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents salda As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents anno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fktestdoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents entratereali As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents uscitereali As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fksog As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Risorsa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnannullarisorsa As System.Windows.Forms.Button
    Friend WithEvents txtrisorsa As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btnrisorsa As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cmbmodpag As System.Windows.Forms.ComboBox
End Class
