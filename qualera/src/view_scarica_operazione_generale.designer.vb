<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_scarica_operazione_generale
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_scarica_operazione_generale))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtnote = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TXTORA = New System.Windows.Forms.MaskedTextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtnum = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtsaldo = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtrecscarico = New System.Windows.Forms.TextBox()
        Me.txtqta = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtdatadocumento = New System.Windows.Forms.MaskedTextBox()
        Me.txtannata = New System.Windows.Forms.TextBox()
        Me.txtcercaanagrafica = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtdtop = New System.Windows.Forms.MaskedTextBox()
        Me.txttipologia = New System.Windows.Forms.TextBox()
        Me.cmbnomeclatore = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txttipodoc = New System.Windows.Forms.TextBox()
        Me.txtoliorec = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbmagazzino = New System.Windows.Forms.TextBox()
        Me.txtoliogen = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtmagdest = New System.Windows.Forms.TextBox()
        Me.txtqtadascaricare = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.art = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipologia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.annata = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.capacita = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.disp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtuop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.giac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.um = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(985, 193)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Panel2.Controls.Add(Me.txtnote)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.TXTORA)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.txtnum)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.txtdatadocumento)
        Me.Panel2.Controls.Add(Me.txtannata)
        Me.Panel2.Controls.Add(Me.txtcercaanagrafica)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.txtdtop)
        Me.Panel2.Controls.Add(Me.txttipologia)
        Me.Panel2.Controls.Add(Me.cmbnomeclatore)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txttipodoc)
        Me.Panel2.Controls.Add(Me.txtoliorec)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.cmbmagazzino)
        Me.Panel2.Controls.Add(Me.txtoliogen)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.txtmagdest)
        Me.Panel2.Controls.Add(Me.txtqtadascaricare)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(977, 185)
        Me.Panel2.TabIndex = 237
        '
        'txtnote
        '
        Me.txtnote.Location = New System.Drawing.Point(273, 136)
        Me.txtnote.Multiline = True
        Me.txtnote.Name = "txtnote"
        Me.txtnote.Size = New System.Drawing.Size(689, 46)
        Me.txtnote.TabIndex = 240
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(271, 120)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(30, 13)
        Me.Label17.TabIndex = 239
        Me.Label17.Text = "Note"
        '
        'TXTORA
        '
        Me.TXTORA.Location = New System.Drawing.Point(348, 22)
        Me.TXTORA.Mask = "00:00"
        Me.TXTORA.Name = "TXTORA"
        Me.TXTORA.Size = New System.Drawing.Size(45, 20)
        Me.TXTORA.TabIndex = 238
        Me.TXTORA.Text = "0000"
        Me.TXTORA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TXTORA.ValidatingType = GetType(Date)
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(349, 7)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(42, 13)
        Me.Label16.TabIndex = 237
        Me.Label16.Text = "Ora(F1)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 6)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 218
        Me.Label1.Text = "Codice Operazione"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(268, 6)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 13)
        Me.Label15.TabIndex = 236
        Me.Label15.Text = "Data Op."
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtnum
        '
        Me.txtnum.BackColor = System.Drawing.SystemColors.Control
        Me.txtnum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.txtnum.Location = New System.Drawing.Point(464, 22)
        Me.txtnum.Margin = New System.Windows.Forms.Padding(2)
        Me.txtnum.Name = "txtnum"
        Me.txtnum.ReadOnly = True
        Me.txtnum.Size = New System.Drawing.Size(50, 20)
        Me.txtnum.TabIndex = 205
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(395, 6)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(51, 13)
        Me.Label14.TabIndex = 235
        Me.Label14.Text = "Data doc"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(464, 7)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 13)
        Me.Label3.TabIndex = 207
        Me.Label3.Text = "N.°"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(664, 6)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 13)
        Me.Label12.TabIndex = 234
        Me.Label12.Text = "Soggetto"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(516, 6)
        Me.Label30.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(84, 13)
        Me.Label30.TabIndex = 212
        Me.Label30.Text = "Tipo documento"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtsaldo)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.txtrecscarico)
        Me.GroupBox1.Controls.Add(Me.txtqta)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Location = New System.Drawing.Point(540, 83)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(425, 45)
        Me.GroupBox1.TabIndex = 233
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Scarica operazione generale"
        '
        'txtsaldo
        '
        Me.txtsaldo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtsaldo.Location = New System.Drawing.Point(319, 15)
        Me.txtsaldo.Margin = New System.Windows.Forms.Padding(2)
        Me.txtsaldo.Name = "txtsaldo"
        Me.txtsaldo.ReadOnly = True
        Me.txtsaldo.Size = New System.Drawing.Size(93, 20)
        Me.txtsaldo.TabIndex = 101
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(281, 19)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 13)
        Me.Label11.TabIndex = 102
        Me.Label11.Text = "Saldo"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Image = Global.qualera.My.Resources.Resources.check1
        Me.Button1.Location = New System.Drawing.Point(231, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(38, 26)
        Me.Button1.TabIndex = 100
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtrecscarico
        '
        Me.txtrecscarico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtrecscarico.Location = New System.Drawing.Point(69, 18)
        Me.txtrecscarico.Margin = New System.Windows.Forms.Padding(2)
        Me.txtrecscarico.Name = "txtrecscarico"
        Me.txtrecscarico.ReadOnly = True
        Me.txtrecscarico.Size = New System.Drawing.Size(56, 20)
        Me.txtrecscarico.TabIndex = 95
        '
        'txtqta
        '
        Me.txtqta.Location = New System.Drawing.Point(158, 16)
        Me.txtqta.Name = "txtqta"
        Me.txtqta.Size = New System.Drawing.Size(67, 20)
        Me.txtqta.TabIndex = 99
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 19)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 13)
        Me.Label13.TabIndex = 96
        Me.Label13.Text = "Recipiente"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(129, 18)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 13)
        Me.Label10.TabIndex = 98
        Me.Label10.Text = "Qtà"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdatadocumento
        '
        Me.txtdatadocumento.BackColor = System.Drawing.SystemColors.Control
        Me.txtdatadocumento.Location = New System.Drawing.Point(398, 22)
        Me.txtdatadocumento.Margin = New System.Windows.Forms.Padding(2)
        Me.txtdatadocumento.Mask = "00/00/0000"
        Me.txtdatadocumento.Name = "txtdatadocumento"
        Me.txtdatadocumento.ReadOnly = True
        Me.txtdatadocumento.Size = New System.Drawing.Size(63, 20)
        Me.txtdatadocumento.TabIndex = 204
        Me.txtdatadocumento.ValidatingType = GetType(Date)
        '
        'txtannata
        '
        Me.txtannata.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtannata.Location = New System.Drawing.Point(600, 61)
        Me.txtannata.Margin = New System.Windows.Forms.Padding(2)
        Me.txtannata.Name = "txtannata"
        Me.txtannata.ReadOnly = True
        Me.txtannata.Size = New System.Drawing.Size(58, 20)
        Me.txtannata.TabIndex = 232
        '
        'txtcercaanagrafica
        '
        Me.txtcercaanagrafica.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtcercaanagrafica.Location = New System.Drawing.Point(660, 22)
        Me.txtcercaanagrafica.Margin = New System.Windows.Forms.Padding(2)
        Me.txtcercaanagrafica.Name = "txtcercaanagrafica"
        Me.txtcercaanagrafica.ReadOnly = True
        Me.txtcercaanagrafica.Size = New System.Drawing.Size(305, 20)
        Me.txtcercaanagrafica.TabIndex = 206
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(599, 44)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 13)
        Me.Label9.TabIndex = 231
        Me.Label9.Text = "Annata"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdtop
        '
        Me.txtdtop.BackColor = System.Drawing.SystemColors.Control
        Me.txtdtop.Location = New System.Drawing.Point(269, 22)
        Me.txtdtop.Margin = New System.Windows.Forms.Padding(2)
        Me.txtdtop.Mask = "00/00/0000"
        Me.txtdtop.Name = "txtdtop"
        Me.txtdtop.ReadOnly = True
        Me.txtdtop.Size = New System.Drawing.Size(74, 20)
        Me.txtdtop.TabIndex = 214
        Me.txtdtop.ValidatingType = GetType(Date)
        '
        'txttipologia
        '
        Me.txttipologia.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txttipologia.Location = New System.Drawing.Point(481, 61)
        Me.txttipologia.Margin = New System.Windows.Forms.Padding(2)
        Me.txttipologia.Name = "txttipologia"
        Me.txttipologia.ReadOnly = True
        Me.txttipologia.Size = New System.Drawing.Size(115, 20)
        Me.txttipologia.TabIndex = 230
        '
        'cmbnomeclatore
        '
        Me.cmbnomeclatore.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbnomeclatore.Location = New System.Drawing.Point(2, 22)
        Me.cmbnomeclatore.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbnomeclatore.Multiline = True
        Me.cmbnomeclatore.Name = "cmbnomeclatore"
        Me.cmbnomeclatore.ReadOnly = True
        Me.cmbnomeclatore.Size = New System.Drawing.Size(265, 96)
        Me.cmbnomeclatore.TabIndex = 203
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(480, 44)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 229
        Me.Label8.Text = "Tipologia"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttipodoc
        '
        Me.txttipodoc.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txttipodoc.Location = New System.Drawing.Point(516, 22)
        Me.txttipodoc.Margin = New System.Windows.Forms.Padding(2)
        Me.txttipodoc.Name = "txttipodoc"
        Me.txttipodoc.ReadOnly = True
        Me.txttipodoc.Size = New System.Drawing.Size(140, 20)
        Me.txttipodoc.TabIndex = 216
        '
        'txtoliorec
        '
        Me.txtoliorec.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtoliorec.Location = New System.Drawing.Point(660, 61)
        Me.txtoliorec.Margin = New System.Windows.Forms.Padding(2)
        Me.txtoliorec.Name = "txtoliorec"
        Me.txtoliorec.ReadOnly = True
        Me.txtoliorec.Size = New System.Drawing.Size(217, 20)
        Me.txtoliorec.TabIndex = 228
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(271, 83)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 219
        Me.Label5.Text = "Magazzino"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(664, 44)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(145, 13)
        Me.Label7.TabIndex = 227
        Me.Label7.Text = "Olio recipiente da selezionare"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbmagazzino
        '
        Me.cmbmagazzino.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbmagazzino.Location = New System.Drawing.Point(273, 98)
        Me.cmbmagazzino.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbmagazzino.Name = "cmbmagazzino"
        Me.cmbmagazzino.ReadOnly = True
        Me.cmbmagazzino.Size = New System.Drawing.Size(131, 20)
        Me.cmbmagazzino.TabIndex = 220
        '
        'txtoliogen
        '
        Me.txtoliogen.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtoliogen.Location = New System.Drawing.Point(271, 61)
        Me.txtoliogen.Margin = New System.Windows.Forms.Padding(2)
        Me.txtoliogen.Name = "txtoliogen"
        Me.txtoliogen.ReadOnly = True
        Me.txtoliogen.Size = New System.Drawing.Size(206, 20)
        Me.txtoliogen.TabIndex = 226
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(408, 83)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 221
        Me.Label2.Text = "Magazzino dest."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(271, 44)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 225
        Me.Label6.Text = "Olio generale"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmagdest
        '
        Me.txtmagdest.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtmagdest.Location = New System.Drawing.Point(408, 98)
        Me.txtmagdest.Margin = New System.Windows.Forms.Padding(2)
        Me.txtmagdest.Name = "txtmagdest"
        Me.txtmagdest.ReadOnly = True
        Me.txtmagdest.Size = New System.Drawing.Size(127, 20)
        Me.txtmagdest.TabIndex = 222
        '
        'txtqtadascaricare
        '
        Me.txtqtadascaricare.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtqtadascaricare.Location = New System.Drawing.Point(881, 61)
        Me.txtqtadascaricare.Margin = New System.Windows.Forms.Padding(2)
        Me.txtqtadascaricare.Name = "txtqtadascaricare"
        Me.txtqtadascaricare.ReadOnly = True
        Me.txtqtadascaricare.Size = New System.Drawing.Size(84, 20)
        Me.txtqtadascaricare.TabIndex = 224
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(880, 44)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 13)
        Me.Label4.TabIndex = 223
        Me.Label4.Text = "Qtà da scaricare"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.codice, Me.art, Me.tipologia, Me.annata, Me.capacita, Me.disp, Me.dtuop, Me.giac, Me.um})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle1
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.DarkGray
        Me.dtgrid.Location = New System.Drawing.Point(0, 193)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(985, 517)
        Me.dtgrid.TabIndex = 24
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'codice
        '
        Me.codice.FillWeight = 40.0!
        Me.codice.HeaderText = "Rec."
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'art
        '
        Me.art.HeaderText = "Articolo"
        Me.art.Name = "art"
        Me.art.ReadOnly = True
        '
        'tipologia
        '
        Me.tipologia.HeaderText = "Tipologia"
        Me.tipologia.Name = "tipologia"
        Me.tipologia.ReadOnly = True
        '
        'annata
        '
        Me.annata.FillWeight = 40.0!
        Me.annata.HeaderText = "Annata"
        Me.annata.Name = "annata"
        Me.annata.ReadOnly = True
        '
        'capacita
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N0"
        Me.capacita.DefaultCellStyle = DataGridViewCellStyle2
        Me.capacita.FillWeight = 40.0!
        Me.capacita.HeaderText = "Capacità"
        Me.capacita.Name = "capacita"
        Me.capacita.ReadOnly = True
        '
        'disp
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N0"
        Me.disp.DefaultCellStyle = DataGridViewCellStyle3
        Me.disp.FillWeight = 50.0!
        Me.disp.HeaderText = "Disp. "
        Me.disp.Name = "disp"
        Me.disp.ReadOnly = True
        '
        'dtuop
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "d"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.dtuop.DefaultCellStyle = DataGridViewCellStyle4
        Me.dtuop.FillWeight = 40.0!
        Me.dtuop.HeaderText = "U.op"
        Me.dtuop.Name = "dtuop"
        Me.dtuop.ReadOnly = True
        Me.dtuop.Visible = False
        '
        'giac
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.PeachPuff
        DataGridViewCellStyle5.Format = "N0"
        Me.giac.DefaultCellStyle = DataGridViewCellStyle5
        Me.giac.FillWeight = 40.0!
        Me.giac.HeaderText = "Giac. "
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
        'view_scarica_operazione_generale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(985, 710)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_scarica_operazione_generale"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scarica da operazione generale"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txttipodoc As System.Windows.Forms.TextBox
    Friend WithEvents cmbnomeclatore As System.Windows.Forms.TextBox
    Friend WithEvents txtcercaanagrafica As System.Windows.Forms.TextBox
    Friend WithEvents txtdatadocumento As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtnum As System.Windows.Forms.TextBox
    Friend WithEvents txtmagdest As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbmagazzino As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtqtadascaricare As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents txtoliogen As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtoliorec As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtannata As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txttipologia As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtqta As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtrecscarico As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtsaldo As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtdtop As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TXTORA As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents art As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipologia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents annata As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents capacita As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents disp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dtuop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents giac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents um As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtnote As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label

End Class
