<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_lista_fondi_pendenti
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
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_lista_fondi_pendenti))
        Me.lbltot = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtcodice = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkpag = New System.Windows.Forms.CheckBox()
        Me.chkattpag = New System.Windows.Forms.CheckBox()
        Me.chkft = New System.Windows.Forms.CheckBox()
        Me.chkattft = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btncercaprodotto = New System.Windows.Forms.Button()
        Me.txtprod = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnannullannata = New System.Windows.Forms.Button()
        Me.btncerca_lotticonf = New System.Windows.Forms.Button()
        Me.txtlotto = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btncercasoggetto = New System.Windows.Forms.Button()
        Me.btnfiltra = New System.Windows.Forms.Button()
        Me.txtsog = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtal = New System.Windows.Forms.DateTimePicker()
        Me.txtdal = New System.Windows.Forms.DateTimePicker()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtgrid2 = New qualera.custom_grid()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rata = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.commento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Let1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.casse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prezzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pagato = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Evaso = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.fklotto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.imballo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.annata = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtft = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.denominazione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.art = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ev = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.pg = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.valr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pzmd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totqta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lotto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.qtasti = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qtadatag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.note = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AnnoDiEsercizioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RimuoviMovimentiDalalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dtgrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbltot
        '
        Me.lbltot.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbltot.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltot.Location = New System.Drawing.Point(642, -27)
        Me.lbltot.Name = "lbltot"
        Me.lbltot.Size = New System.Drawing.Size(116, 28)
        Me.lbltot.TabIndex = 0
        Me.lbltot.Text = "0"
        Me.lbltot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.txtcodice)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.chkpag)
        Me.Panel1.Controls.Add(Me.chkattpag)
        Me.Panel1.Controls.Add(Me.chkft)
        Me.Panel1.Controls.Add(Me.chkattft)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.btncercaprodotto)
        Me.Panel1.Controls.Add(Me.txtprod)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.btnannullannata)
        Me.Panel1.Controls.Add(Me.btncerca_lotticonf)
        Me.Panel1.Controls.Add(Me.txtlotto)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.btncercasoggetto)
        Me.Panel1.Controls.Add(Me.btnfiltra)
        Me.Panel1.Controls.Add(Me.txtsog)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtal)
        Me.Panel1.Controls.Add(Me.txtdal)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(974, 55)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(287, 602)
        Me.Panel1.TabIndex = 24
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources._call
        Me.Button3.Location = New System.Drawing.Point(218, 36)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(42, 35)
        Me.Button3.TabIndex = 196
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txtcodice
        '
        Me.txtcodice.Location = New System.Drawing.Point(13, 275)
        Me.txtcodice.Name = "txtcodice"
        Me.txtcodice.Size = New System.Drawing.Size(107, 21)
        Me.txtcodice.TabIndex = 168
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 257)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 15)
        Me.Label6.TabIndex = 167
        Me.Label6.Text = "Codice"
        '
        'chkpag
        '
        Me.chkpag.AutoSize = True
        Me.chkpag.Enabled = False
        Me.chkpag.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpag.Location = New System.Drawing.Point(166, 337)
        Me.chkpag.Name = "chkpag"
        Me.chkpag.Size = New System.Drawing.Size(60, 17)
        Me.chkpag.TabIndex = 166
        Me.chkpag.Text = "Pagato"
        Me.chkpag.UseVisualStyleBackColor = True
        '
        'chkattpag
        '
        Me.chkattpag.AutoSize = True
        Me.chkattpag.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkattpag.Location = New System.Drawing.Point(150, 307)
        Me.chkattpag.Name = "chkattpag"
        Me.chkattpag.Size = New System.Drawing.Size(102, 17)
        Me.chkattpag.TabIndex = 165
        Me.chkattpag.Text = "Attiva pagato"
        Me.chkattpag.UseVisualStyleBackColor = True
        '
        'chkft
        '
        Me.chkft.AutoSize = True
        Me.chkft.Enabled = False
        Me.chkft.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkft.Location = New System.Drawing.Point(34, 337)
        Me.chkft.Name = "chkft"
        Me.chkft.Size = New System.Drawing.Size(56, 17)
        Me.chkft.TabIndex = 164
        Me.chkft.Text = "Evaso"
        Me.chkft.UseVisualStyleBackColor = True
        '
        'chkattft
        '
        Me.chkattft.AutoSize = True
        Me.chkattft.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkattft.Location = New System.Drawing.Point(15, 307)
        Me.chkattft.Name = "chkattft"
        Me.chkattft.Size = New System.Drawing.Size(97, 17)
        Me.chkattft.TabIndex = 163
        Me.chkattft.Text = "Attiva evaso"
        Me.chkattft.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button2.Location = New System.Drawing.Point(237, 189)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(42, 35)
        Me.Button2.TabIndex = 160
        Me.Button2.TabStop = False
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btncercaprodotto
        '
        Me.btncercaprodotto.Image = My.Resources.Resources._16bin
        Me.btncercaprodotto.Location = New System.Drawing.Point(193, 189)
        Me.btncercaprodotto.Name = "btncercaprodotto"
        Me.btncercaprodotto.Size = New System.Drawing.Size(42, 35)
        Me.btncercaprodotto.TabIndex = 159
        Me.btncercaprodotto.UseVisualStyleBackColor = True
        '
        'txtprod
        '
        Me.txtprod.Location = New System.Drawing.Point(10, 189)
        Me.txtprod.Multiline = True
        Me.txtprod.Name = "txtprod"
        Me.txtprod.ReadOnly = True
        Me.txtprod.Size = New System.Drawing.Size(175, 65)
        Me.txtprod.TabIndex = 158
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 166)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 15)
        Me.Label5.TabIndex = 157
        Me.Label5.Text = "Articolo"
        '
        'btnannullannata
        '
        Me.btnannullannata.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btnannullannata.Location = New System.Drawing.Point(237, 128)
        Me.btnannullannata.Name = "btnannullannata"
        Me.btnannullannata.Size = New System.Drawing.Size(42, 35)
        Me.btnannullannata.TabIndex = 156
        Me.btnannullannata.TabStop = False
        Me.btnannullannata.UseVisualStyleBackColor = True
        '
        'btncerca_lotticonf
        '
        Me.btncerca_lotticonf.Image = My.Resources.Resources._16bin
        Me.btncerca_lotticonf.Location = New System.Drawing.Point(193, 128)
        Me.btncerca_lotticonf.Name = "btncerca_lotticonf"
        Me.btncerca_lotticonf.Size = New System.Drawing.Size(42, 35)
        Me.btncerca_lotticonf.TabIndex = 155
        Me.btncerca_lotticonf.UseVisualStyleBackColor = True
        '
        'txtlotto
        '
        Me.txtlotto.Location = New System.Drawing.Point(11, 138)
        Me.txtlotto.Name = "txtlotto"
        Me.txtlotto.ReadOnly = True
        Me.txtlotto.Size = New System.Drawing.Size(175, 21)
        Me.txtlotto.TabIndex = 154
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 15)
        Me.Label4.TabIndex = 153
        Me.Label4.Text = "Lotto"
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button1.Location = New System.Drawing.Point(237, 83)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(42, 35)
        Me.Button1.TabIndex = 152
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btncercasoggetto
        '
        Me.btncercasoggetto.Image = My.Resources.Resources._16bin
        Me.btncercasoggetto.Location = New System.Drawing.Point(193, 83)
        Me.btncercasoggetto.Name = "btncercasoggetto"
        Me.btncercasoggetto.Size = New System.Drawing.Size(42, 35)
        Me.btncercasoggetto.TabIndex = 151
        Me.btncercasoggetto.UseVisualStyleBackColor = True
        '
        'btnfiltra
        '
        Me.btnfiltra.Image = My.Resources.Resources.cerca
        Me.btnfiltra.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnfiltra.Location = New System.Drawing.Point(156, 370)
        Me.btnfiltra.Name = "btnfiltra"
        Me.btnfiltra.Size = New System.Drawing.Size(123, 57)
        Me.btnfiltra.TabIndex = 134
        Me.btnfiltra.Text = "Filtra"
        Me.btnfiltra.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnfiltra.UseVisualStyleBackColor = True
        '
        'txtsog
        '
        Me.txtsog.Location = New System.Drawing.Point(8, 87)
        Me.txtsog.Name = "txtsog"
        Me.txtsog.ReadOnly = True
        Me.txtsog.Size = New System.Drawing.Size(175, 21)
        Me.txtsog.TabIndex = 25
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 15)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Soggetto"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(110, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 15)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "al"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 15)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Dal"
        '
        'txtal
        '
        Me.txtal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtal.Location = New System.Drawing.Point(114, 41)
        Me.txtal.Name = "txtal"
        Me.txtal.Size = New System.Drawing.Size(98, 21)
        Me.txtal.TabIndex = 5
        '
        'txtdal
        '
        Me.txtdal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdal.Location = New System.Drawing.Point(6, 41)
        Me.txtdal.Name = "txtdal"
        Me.txtdal.Size = New System.Drawing.Size(93, 21)
        Me.txtdal.TabIndex = 4
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton5, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripSeparator2, Me.ToolStripButton4, Me.ToolStripSeparator3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1261, 55)
        Me.ToolStrip1.TabIndex = 26
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.chect
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(84, 52)
        Me.ToolStripButton1.Text = "Invia"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.elimina
        Me.ToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(98, 52)
        Me.ToolStripButton5.Text = "Elimina"
        Me.ToolStripButton5.Visible = False
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.pag
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(96, 52)
        Me.ToolStripButton2.Text = "Pagato"
        Me.ToolStripButton2.Visible = False
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.docmov
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(153, 52)
        Me.ToolStripButton3.Text = "Carica movimenti"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.print
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(99, 52)
        Me.ToolStripButton4.Text = "Stampa"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 55)
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Controls.Add(Me.dtgrid2)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.lbltot)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 482)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(974, 175)
        Me.Panel3.TabIndex = 222
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Location = New System.Drawing.Point(624, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(350, 88)
        Me.Panel4.TabIndex = 224
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(344, 67)
        Me.Label8.TabIndex = 0
        '
        'dtgrid2
        '
        Me.dtgrid2.AllowUserToAddRows = False
        Me.dtgrid2.AllowUserToDeleteRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dtgrid2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid2.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.rata, Me.commento, Me.Let1, Me.casse, Me.qta, Me.prezzo, Me.Pagato, Me.Evaso, Me.fklotto, Me.lt, Me.imballo, Me.annata})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid2.DefaultCellStyle = DataGridViewCellStyle2
        Me.dtgrid2.Dock = System.Windows.Forms.DockStyle.Left
        Me.dtgrid2.Location = New System.Drawing.Point(0, 0)
        Me.dtgrid2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid2.Name = "dtgrid2"
        Me.dtgrid2.ReadOnly = True
        Me.dtgrid2.RowHeadersVisible = False
        Me.dtgrid2.RowTemplate.Height = 24
        Me.dtgrid2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgrid2.Size = New System.Drawing.Size(624, 175)
        Me.dtgrid2.TabIndex = 221
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "id"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'rata
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "d"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.rata.DefaultCellStyle = DataGridViewCellStyle3
        Me.rata.FillWeight = 40.0!
        Me.rata.HeaderText = "Data"
        Me.rata.Name = "rata"
        Me.rata.ReadOnly = True
        '
        'commento
        '
        Me.commento.FillWeight = 30.0!
        Me.commento.HeaderText = "N.°"
        Me.commento.Name = "commento"
        Me.commento.ReadOnly = True
        '
        'Let1
        '
        Me.Let1.FillWeight = 30.0!
        Me.Let1.HeaderText = "Lett."
        Me.Let1.Name = "Let1"
        Me.Let1.ReadOnly = True
        '
        'casse
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.casse.DefaultCellStyle = DataGridViewCellStyle4
        Me.casse.FillWeight = 30.0!
        Me.casse.HeaderText = "Casse"
        Me.casse.Name = "casse"
        Me.casse.ReadOnly = True
        '
        'qta
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.qta.DefaultCellStyle = DataGridViewCellStyle5
        Me.qta.FillWeight = 50.0!
        Me.qta.HeaderText = "Qtà"
        Me.qta.Name = "qta"
        Me.qta.ReadOnly = True
        '
        'prezzo
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.prezzo.DefaultCellStyle = DataGridViewCellStyle6
        Me.prezzo.FillWeight = 50.0!
        Me.prezzo.HeaderText = "Prezzo"
        Me.prezzo.Name = "prezzo"
        Me.prezzo.ReadOnly = True
        Me.prezzo.Visible = False
        '
        'Pagato
        '
        Me.Pagato.FillWeight = 55.0!
        Me.Pagato.HeaderText = "Pagato"
        Me.Pagato.Name = "Pagato"
        Me.Pagato.ReadOnly = True
        Me.Pagato.Visible = False
        '
        'Evaso
        '
        Me.Evaso.FillWeight = 55.0!
        Me.Evaso.HeaderText = "Evaso"
        Me.Evaso.Name = "Evaso"
        Me.Evaso.ReadOnly = True
        Me.Evaso.Visible = False
        '
        'fklotto
        '
        Me.fklotto.HeaderText = "fklotto"
        Me.fklotto.Name = "fklotto"
        Me.fklotto.ReadOnly = True
        Me.fklotto.Visible = False
        '
        'lt
        '
        Me.lt.HeaderText = "Lotto"
        Me.lt.Name = "lt"
        Me.lt.ReadOnly = True
        '
        'imballo
        '
        Me.imballo.FillWeight = 70.0!
        Me.imballo.HeaderText = "Imballo"
        Me.imballo.Name = "imballo"
        Me.imballo.ReadOnly = True
        '
        'annata
        '
        Me.annata.FillWeight = 30.0!
        Me.annata.HeaderText = "Annata"
        Me.annata.Name = "annata"
        Me.annata.ReadOnly = True
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(533, -27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 15)
        Me.Label7.TabIndex = 223
        Me.Label7.Text = "Totale valore"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 657)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1261, 43)
        Me.Panel2.TabIndex = 225
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.TextBox1.Location = New System.Drawing.Point(0, 0)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(624, 21)
        Me.TextBox1.TabIndex = 0
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.data, Me.cd, Me.dtft, Me.numero, Me.denominazione, Me.fd, Me.art, Me.anno, Me.ev, Me.pg, Me.valr, Me.pzmd, Me.totqta, Me.lotto, Me.fkart, Me.sel, Me.qtasti, Me.qtadatag, Me.note})
        Me.dtgrid.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle1
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.Gainsboro
        Me.dtgrid.Location = New System.Drawing.Point(0, 55)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(974, 427)
        Me.dtgrid.TabIndex = 25
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.Visible = False
        '
        'data
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.Format = "d"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.data.DefaultCellStyle = DataGridViewCellStyle13
        Me.data.FillWeight = 60.0!
        Me.data.HeaderText = "Data Op."
        Me.data.Name = "data"
        Me.data.ReadOnly = True
        '
        'cd
        '
        Me.cd.FillWeight = 50.0!
        Me.cd.HeaderText = "Cod."
        Me.cd.Name = "cd"
        '
        'dtft
        '
        DataGridViewCellStyle14.Format = "d"
        Me.dtft.DefaultCellStyle = DataGridViewCellStyle14
        Me.dtft.FillWeight = 60.0!
        Me.dtft.HeaderText = "Data doc."
        Me.dtft.Name = "dtft"
        Me.dtft.ReadOnly = True
        '
        'numero
        '
        Me.numero.FillWeight = 40.0!
        Me.numero.HeaderText = "N°"
        Me.numero.Name = "numero"
        Me.numero.ReadOnly = True
        '
        'denominazione
        '
        Me.denominazione.FillWeight = 120.0!
        Me.denominazione.HeaderText = "Denominazione"
        Me.denominazione.Name = "denominazione"
        Me.denominazione.ReadOnly = True
        '
        'fd
        '
        Me.fd.FillWeight = 80.0!
        Me.fd.HeaderText = "Fondo"
        Me.fd.Name = "fd"
        Me.fd.ReadOnly = True
        Me.fd.Visible = False
        '
        'art
        '
        Me.art.FillWeight = 110.0!
        Me.art.HeaderText = "Articolo"
        Me.art.Name = "art"
        Me.art.ReadOnly = True
        '
        'anno
        '
        Me.anno.FillWeight = 30.0!
        Me.anno.HeaderText = "Anno"
        Me.anno.Name = "anno"
        Me.anno.ReadOnly = True
        Me.anno.Visible = False
        '
        'ev
        '
        Me.ev.FillWeight = 20.0!
        Me.ev.HeaderText = "Ev."
        Me.ev.Name = "ev"
        Me.ev.ReadOnly = True
        '
        'pg
        '
        Me.pg.FillWeight = 20.0!
        Me.pg.HeaderText = "Pg."
        Me.pg.Name = "pg"
        Me.pg.ReadOnly = True
        '
        'valr
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        Me.valr.DefaultCellStyle = DataGridViewCellStyle15
        Me.valr.FillWeight = 50.0!
        Me.valr.HeaderText = "Valore"
        Me.valr.Name = "valr"
        Me.valr.ReadOnly = True
        '
        'pzmd
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N2"
        Me.pzmd.DefaultCellStyle = DataGridViewCellStyle16
        Me.pzmd.FillWeight = 50.0!
        Me.pzmd.HeaderText = "Pz.M."
        Me.pzmd.Name = "pzmd"
        Me.pzmd.ReadOnly = True
        '
        'totqta
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.totqta.DefaultCellStyle = DataGridViewCellStyle17
        Me.totqta.FillWeight = 50.0!
        Me.totqta.HeaderText = "Tot.Qtà"
        Me.totqta.Name = "totqta"
        Me.totqta.ReadOnly = True
        '
        'lotto
        '
        Me.lotto.HeaderText = "Lotto"
        Me.lotto.Name = "lotto"
        Me.lotto.Visible = False
        '
        'fkart
        '
        Me.fkart.HeaderText = "fkart"
        Me.fkart.Name = "fkart"
        Me.fkart.Visible = False
        '
        'sel
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.Wheat
        DataGridViewCellStyle18.NullValue = False
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.Wheat
        Me.sel.DefaultCellStyle = DataGridViewCellStyle18
        Me.sel.FillWeight = 20.0!
        Me.sel.HeaderText = "Sel."
        Me.sel.Name = "sel"
        Me.sel.Visible = False
        '
        'qtasti
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.qtasti.DefaultCellStyle = DataGridViewCellStyle7
        Me.qtasti.FillWeight = 50.0!
        Me.qtasti.HeaderText = "Qtà Stim."
        Me.qtasti.Name = "qtasti"
        '
        'qtadatag
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.qtadatag.DefaultCellStyle = DataGridViewCellStyle8
        Me.qtadatag.FillWeight = 50.0!
        Me.qtadatag.HeaderText = "Saldo"
        Me.qtadatag.Name = "qtadatag"
        '
        'note
        '
        Me.note.HeaderText = "Note"
        Me.note.Name = "note"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnnoDiEsercizioToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(165, 26)
        '
        'AnnoDiEsercizioToolStripMenuItem
        '
        Me.AnnoDiEsercizioToolStripMenuItem.Name = "AnnoDiEsercizioToolStripMenuItem"
        Me.AnnoDiEsercizioToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.AnnoDiEsercizioToolStripMenuItem.Text = "Anno di esercizio"
        '
        'RimuoviMovimentiDalalToolStripMenuItem
        '
        Me.RimuoviMovimentiDalalToolStripMenuItem.Name = "RimuoviMovimentiDalalToolStripMenuItem"
        Me.RimuoviMovimentiDalalToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.RimuoviMovimentiDalalToolStripMenuItem.Text = "Rimuovi movimenti Dal/al"
        '
        'view_lista_fondi_pendenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1261, 700)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_lista_fondi_pendenti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lista frutti pendenti"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.dtgrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents lbltot As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnfiltra As System.Windows.Forms.Button
    Friend WithEvents txtsog As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtal As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtdal As System.Windows.Forms.DateTimePicker
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents txtlotto As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btncercasoggetto As System.Windows.Forms.Button
    Friend WithEvents btnannullannata As System.Windows.Forms.Button
    Friend WithEvents btncerca_lotticonf As System.Windows.Forms.Button
    Friend WithEvents txtprod As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btncercaprodotto As System.Windows.Forms.Button
    Friend WithEvents chkpag As System.Windows.Forms.CheckBox
    Friend WithEvents chkattpag As System.Windows.Forms.CheckBox
    Friend WithEvents chkft As System.Windows.Forms.CheckBox
    Friend WithEvents chkattft As System.Windows.Forms.CheckBox
    Friend WithEvents dtgrid2 As qualera.custom_grid
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtcodice As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rata As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents commento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Let1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents casse As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents prezzo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pagato As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Evaso As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents fklotto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents imballo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents annata As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AnnoDiEsercizioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dtft As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents denominazione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents art As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ev As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents pg As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents valr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pzmd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totqta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lotto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents qtasti As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qtadatag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents note As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RimuoviMovimentiDalalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
