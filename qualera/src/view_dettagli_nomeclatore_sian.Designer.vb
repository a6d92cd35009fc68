<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_dettagli_nomeclatore_sian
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
    'Non modificarla all'interno dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_dettagli_nomeclatore_sian))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnuovo = New System.Windows.Forms.ToolStripButton()
        Me.btnsalva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnelimina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btncerca = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txttipodoc = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkvendita = New System.Windows.Forms.CheckBox()
        Me.chkacquisto = New System.Windows.Forms.CheckBox()
        Me.txtldoc = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtndoc = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtidop = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtnote = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.opzsuprod = New System.Windows.Forms.RadioButton()
        Me.opzsulotti = New System.Windows.Forms.RadioButton()
        Me.opzsurec = New System.Windows.Forms.RadioButton()
        Me.chkconfezio = New System.Windows.Forms.RadioButton()
        Me.cmbprodotti = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btncercaprodotto = New System.Windows.Forms.Button()
        Me.chkcompdoc = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkgenera = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtcodice = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkcar = New System.Windows.Forms.CheckBox()
        Me.chkscar = New System.Windows.Forms.CheckBox()
        Me.txtds = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtcodsian = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chksian_carico = New System.Windows.Forms.CheckBox()
        Me.chksian_scarico = New System.Windows.Forms.CheckBox()
        Me.cmbregscar = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbregcar = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnaggregscar = New System.Windows.Forms.Button()
        Me.btnaggregcar = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.btnsalva, Me.ToolStripSeparator1, Me.btnelimina, Me.ToolStripSeparator2, Me.btncerca, Me.ToolStripSeparator3, Me.ToolStripButton1, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(704, 70)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnnuovo
        '
        Me.btnnuovo.Image = My.Resources.Resources.nuovo
        Me.btnnuovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnnuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnuovo.Name = "btnnuovo"
        Me.btnnuovo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnnuovo.Size = New System.Drawing.Size(62, 67)
        Me.btnnuovo.Text = "Nuovo"
        Me.btnnuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnsalva
        '
        Me.btnsalva.Image = My.Resources.Resources.salva
        Me.btnsalva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnsalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnsalva.Name = "btnsalva"
        Me.btnsalva.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnsalva.Size = New System.Drawing.Size(62, 67)
        Me.btnsalva.Text = "Salva"
        Me.btnsalva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 70)
        '
        'btnelimina
        '
        Me.btnelimina.Image = My.Resources.Resources.elimina
        Me.btnelimina.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnelimina.ImageTransparentColor = System.Drawing.Color.Magenta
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
        Me.btncerca.Name = "btncerca"
        Me.btncerca.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btncerca.Size = New System.Drawing.Size(62, 67)
        Me.btncerca.Text = "Cerca"
        Me.btncerca.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 70)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.setting
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(121, 67)
        Me.ToolStripButton1.Text = "Azzera contatore Op."
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.setting
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(126, 67)
        Me.ToolStripButton2.Text = "Azzera contatore Doc."
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(26, 101)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(666, 629)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.txttipodoc)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.chkvendita)
        Me.TabPage1.Controls.Add(Me.chkacquisto)
        Me.TabPage1.Controls.Add(Me.txtldoc)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.txtndoc)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txtidop)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.txtnote)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.opzsuprod)
        Me.TabPage1.Controls.Add(Me.opzsulotti)
        Me.TabPage1.Controls.Add(Me.opzsurec)
        Me.TabPage1.Controls.Add(Me.chkconfezio)
        Me.TabPage1.Controls.Add(Me.cmbprodotti)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.btncercaprodotto)
        Me.TabPage1.Controls.Add(Me.chkcompdoc)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.chkgenera)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.txtcodice)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.chkcar)
        Me.TabPage1.Controls.Add(Me.chkscar)
        Me.TabPage1.Controls.Add(Me.txtds)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtcodsian)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(658, 601)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Generale"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button1.Location = New System.Drawing.Point(479, 534)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(42, 35)
        Me.Button1.TabIndex = 171
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources._16bin
        Me.Button3.Location = New System.Drawing.Point(431, 534)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(42, 35)
        Me.Button3.TabIndex = 170
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txttipodoc
        '
        Me.txttipodoc.Location = New System.Drawing.Point(144, 541)
        Me.txttipodoc.Name = "txttipodoc"
        Me.txttipodoc.ReadOnly = True
        Me.txttipodoc.Size = New System.Drawing.Size(275, 21)
        Me.txttipodoc.TabIndex = 169
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(15, 539)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(123, 27)
        Me.Label10.TabIndex = 168
        Me.Label10.Text = "Tipo documento"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkvendita
        '
        Me.chkvendita.AutoSize = True
        Me.chkvendita.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkvendita.Location = New System.Drawing.Point(543, 13)
        Me.chkvendita.Name = "chkvendita"
        Me.chkvendita.Size = New System.Drawing.Size(67, 19)
        Me.chkvendita.TabIndex = 167
        Me.chkvendita.Text = "Vendita"
        Me.chkvendita.UseVisualStyleBackColor = True
        '
        'chkacquisto
        '
        Me.chkacquisto.AutoSize = True
        Me.chkacquisto.ForeColor = System.Drawing.Color.Maroon
        Me.chkacquisto.Location = New System.Drawing.Point(465, 11)
        Me.chkacquisto.Name = "chkacquisto"
        Me.chkacquisto.Size = New System.Drawing.Size(72, 19)
        Me.chkacquisto.TabIndex = 166
        Me.chkacquisto.Text = "Acquisto"
        Me.chkacquisto.UseVisualStyleBackColor = True
        '
        'txtldoc
        '
        Me.txtldoc.Location = New System.Drawing.Point(564, 36)
        Me.txtldoc.Name = "txtldoc"
        Me.txtldoc.Size = New System.Drawing.Size(50, 21)
        Me.txtldoc.TabIndex = 164
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(510, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 15)
        Me.Label9.TabIndex = 165
        Me.Label9.Text = "L.Doc"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtndoc
        '
        Me.txtndoc.Location = New System.Drawing.Point(443, 36)
        Me.txtndoc.Name = "txtndoc"
        Me.txtndoc.Size = New System.Drawing.Size(50, 21)
        Me.txtndoc.TabIndex = 162
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(389, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 15)
        Me.Label8.TabIndex = 163
        Me.Label8.Text = "N.°Doc"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtidop
        '
        Me.txtidop.Location = New System.Drawing.Point(323, 36)
        Me.txtidop.Name = "txtidop"
        Me.txtidop.Size = New System.Drawing.Size(50, 21)
        Me.txtidop.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(269, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 15)
        Me.Label7.TabIndex = 161
        Me.Label7.Text = "Id. Opz."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtnote
        '
        Me.txtnote.Location = New System.Drawing.Point(144, 470)
        Me.txtnote.Multiline = True
        Me.txtnote.Name = "txtnote"
        Me.txtnote.Size = New System.Drawing.Size(450, 61)
        Me.txtnote.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(15, 468)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(123, 27)
        Me.Label6.TabIndex = 159
        Me.Label6.Text = "Note"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'opzsuprod
        '
        Me.opzsuprod.AutoSize = True
        Me.opzsuprod.Location = New System.Drawing.Point(148, 223)
        Me.opzsuprod.Name = "opzsuprod"
        Me.opzsuprod.Size = New System.Drawing.Size(114, 19)
        Me.opzsuprod.TabIndex = 157
        Me.opzsuprod.TabStop = True
        Me.opzsuprod.Text = "Opz. sù prodotto"
        Me.opzsuprod.UseVisualStyleBackColor = True
        '
        'opzsulotti
        '
        Me.opzsulotti.AutoSize = True
        Me.opzsulotti.Location = New System.Drawing.Point(147, 192)
        Me.opzsulotti.Name = "opzsulotti"
        Me.opzsulotti.Size = New System.Drawing.Size(143, 19)
        Me.opzsulotti.TabIndex = 156
        Me.opzsulotti.TabStop = True
        Me.opzsulotti.Text = "Opz. sù lotti di confez."
        Me.opzsulotti.UseVisualStyleBackColor = True
        '
        'opzsurec
        '
        Me.opzsurec.AutoSize = True
        Me.opzsurec.Location = New System.Drawing.Point(148, 162)
        Me.opzsurec.Name = "opzsurec"
        Me.opzsurec.Size = New System.Drawing.Size(123, 19)
        Me.opzsurec.TabIndex = 155
        Me.opzsurec.TabStop = True
        Me.opzsurec.Text = "Opz. sù recipiente"
        Me.opzsurec.UseVisualStyleBackColor = True
        '
        'chkconfezio
        '
        Me.chkconfezio.AutoSize = True
        Me.chkconfezio.Location = New System.Drawing.Point(148, 132)
        Me.chkconfezio.Name = "chkconfezio"
        Me.chkconfezio.Size = New System.Drawing.Size(122, 19)
        Me.chkconfezio.TabIndex = 154
        Me.chkconfezio.TabStop = True
        Me.chkconfezio.Text = "Confezionamento"
        Me.chkconfezio.UseVisualStyleBackColor = True
        '
        'cmbprodotti
        '
        Me.cmbprodotti.Location = New System.Drawing.Point(144, 357)
        Me.cmbprodotti.Multiline = True
        Me.cmbprodotti.Name = "cmbprodotti"
        Me.cmbprodotti.ReadOnly = True
        Me.cmbprodotti.Size = New System.Drawing.Size(275, 59)
        Me.cmbprodotti.TabIndex = 3
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button2.Location = New System.Drawing.Point(479, 351)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(42, 35)
        Me.Button2.TabIndex = 152
        Me.Button2.TabStop = False
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(36, 357)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 15)
        Me.Label5.TabIndex = 67
        Me.Label5.Text = "Prodotto fine opz."
        '
        'btncercaprodotto
        '
        Me.btncercaprodotto.Image = My.Resources.Resources._16bin
        Me.btncercaprodotto.Location = New System.Drawing.Point(431, 351)
        Me.btncercaprodotto.Name = "btncercaprodotto"
        Me.btncercaprodotto.Size = New System.Drawing.Size(42, 35)
        Me.btncercaprodotto.TabIndex = 66
        Me.btncercaprodotto.UseVisualStyleBackColor = True
        '
        'chkcompdoc
        '
        Me.chkcompdoc.AutoSize = True
        Me.chkcompdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcompdoc.Location = New System.Drawing.Point(147, 13)
        Me.chkcompdoc.Name = "chkcompdoc"
        Me.chkcompdoc.Size = New System.Drawing.Size(254, 17)
        Me.chkcompdoc.TabIndex = 64
        Me.chkcompdoc.Text = "Obbligo N.°Documento/Data documento"
        Me.chkcompdoc.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(20, 248)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(548, 11)
        Me.GroupBox3.TabIndex = 62
        Me.GroupBox3.TabStop = False
        '
        'chkgenera
        '
        Me.chkgenera.AutoSize = True
        Me.chkgenera.Location = New System.Drawing.Point(297, 325)
        Me.chkgenera.Name = "chkgenera"
        Me.chkgenera.Size = New System.Drawing.Size(93, 19)
        Me.chkgenera.TabIndex = 61
        Me.chkgenera.Text = "Genera lotto"
        Me.chkgenera.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(20, 420)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(548, 12)
        Me.GroupBox2.TabIndex = 60
        Me.GroupBox2.TabStop = False
        '
        'txtcodice
        '
        Me.txtcodice.Location = New System.Drawing.Point(148, 36)
        Me.txtcodice.Name = "txtcodice"
        Me.txtcodice.Size = New System.Drawing.Size(106, 21)
        Me.txtcodice.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(18, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 27)
        Me.Label4.TabIndex = 58
        Me.Label4.Text = "Codice nomcl."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(20, 299)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(548, 11)
        Me.GroupBox1.TabIndex = 56
        Me.GroupBox1.TabStop = False
        '
        'chkcar
        '
        Me.chkcar.AutoSize = True
        Me.chkcar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcar.Location = New System.Drawing.Point(148, 325)
        Me.chkcar.Name = "chkcar"
        Me.chkcar.Size = New System.Drawing.Size(62, 17)
        Me.chkcar.TabIndex = 54
        Me.chkcar.Text = "Carico"
        Me.chkcar.UseVisualStyleBackColor = True
        '
        'chkscar
        '
        Me.chkscar.AutoSize = True
        Me.chkscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkscar.Location = New System.Drawing.Point(148, 276)
        Me.chkscar.Name = "chkscar"
        Me.chkscar.Size = New System.Drawing.Size(69, 17)
        Me.chkscar.TabIndex = 53
        Me.chkscar.Text = "Scarico"
        Me.chkscar.UseVisualStyleBackColor = True
        '
        'txtds
        '
        Me.txtds.Location = New System.Drawing.Point(147, 63)
        Me.txtds.Multiline = True
        Me.txtds.Name = "txtds"
        Me.txtds.Size = New System.Drawing.Size(467, 61)
        Me.txtds.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(18, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 27)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "Descrizione"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcodsian
        '
        Me.txtcodsian.Location = New System.Drawing.Point(145, 438)
        Me.txtcodsian.Name = "txtcodsian"
        Me.txtcodsian.Size = New System.Drawing.Size(106, 21)
        Me.txtcodsian.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 436)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 27)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Codice sian"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chksian_carico
        '
        Me.chksian_carico.AutoSize = True
        Me.chksian_carico.Location = New System.Drawing.Point(748, 245)
        Me.chksian_carico.Name = "chksian_carico"
        Me.chksian_carico.Size = New System.Drawing.Size(116, 19)
        Me.chksian_carico.TabIndex = 57
        Me.chksian_carico.Text = "Operazione sian"
        Me.chksian_carico.UseVisualStyleBackColor = True
        Me.chksian_carico.Visible = False
        '
        'chksian_scarico
        '
        Me.chksian_scarico.AutoSize = True
        Me.chksian_scarico.Location = New System.Drawing.Point(749, 180)
        Me.chksian_scarico.Name = "chksian_scarico"
        Me.chksian_scarico.Size = New System.Drawing.Size(116, 19)
        Me.chksian_scarico.TabIndex = 55
        Me.chksian_scarico.Text = "Operazione sian"
        Me.chksian_scarico.UseVisualStyleBackColor = True
        Me.chksian_scarico.Visible = False
        '
        'cmbregscar
        '
        Me.cmbregscar.FormattingEnabled = True
        Me.cmbregscar.Location = New System.Drawing.Point(749, 146)
        Me.cmbregscar.Name = "cmbregscar"
        Me.cmbregscar.Size = New System.Drawing.Size(273, 23)
        Me.cmbregscar.TabIndex = 44
        Me.cmbregscar.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(620, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 27)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "Registro"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Visible = False
        '
        'cmbregcar
        '
        Me.cmbregcar.FormattingEnabled = True
        Me.cmbregcar.Location = New System.Drawing.Point(749, 212)
        Me.cmbregcar.Name = "cmbregcar"
        Me.cmbregcar.Size = New System.Drawing.Size(273, 23)
        Me.cmbregcar.TabIndex = 23
        Me.cmbregcar.Visible = False
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(746, 214)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(123, 27)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Registro"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Visible = False
        '
        'btnaggregscar
        '
        Me.btnaggregscar.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaggregscar.Location = New System.Drawing.Point(1029, 141)
        Me.btnaggregscar.Name = "btnaggregscar"
        Me.btnaggregscar.Size = New System.Drawing.Size(42, 35)
        Me.btnaggregscar.TabIndex = 45
        Me.btnaggregscar.UseVisualStyleBackColor = True
        Me.btnaggregscar.Visible = False
        '
        'btnaggregcar
        '
        Me.btnaggregcar.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaggregcar.Location = New System.Drawing.Point(1034, 206)
        Me.btnaggregcar.Name = "btnaggregcar"
        Me.btnaggregcar.Size = New System.Drawing.Size(42, 35)
        Me.btnaggregcar.TabIndex = 41
        Me.btnaggregcar.UseVisualStyleBackColor = True
        Me.btnaggregcar.Visible = False
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label11.Location = New System.Drawing.Point(145, 565)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(228, 27)
        Me.Label11.TabIndex = 172
        Me.Label11.Text = "*Parametro utile per gestire uscita merce del frantoio senza utilizzare i documen" & _
    "ti"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'view_dettagli_nomeclatore_sian
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 742)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmbregscar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnaggregscar)
        Me.Controls.Add(Me.chksian_scarico)
        Me.Controls.Add(Me.cmbregcar)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.chksian_carico)
        Me.Controls.Add(Me.btnaggregcar)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_dettagli_nomeclatore_sian"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nomeclatore"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnnuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnsalva As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnelimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btncerca As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents chkcar As System.Windows.Forms.CheckBox
    Friend WithEvents chkscar As System.Windows.Forms.CheckBox
    Friend WithEvents txtds As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnaggregscar As System.Windows.Forms.Button
    Friend WithEvents cmbregscar As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnaggregcar As System.Windows.Forms.Button
    Friend WithEvents cmbregcar As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtcodsian As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chksian_scarico As System.Windows.Forms.CheckBox
    Friend WithEvents chksian_carico As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtcodice As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkgenera As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkcompdoc As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btncercaprodotto As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cmbprodotti As System.Windows.Forms.TextBox
    Friend WithEvents opzsuprod As System.Windows.Forms.RadioButton
    Friend WithEvents opzsulotti As System.Windows.Forms.RadioButton
    Friend WithEvents opzsurec As System.Windows.Forms.RadioButton
    Friend WithEvents chkconfezio As System.Windows.Forms.RadioButton
    Friend WithEvents txtnote As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtidop As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtldoc As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtndoc As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkvendita As System.Windows.Forms.CheckBox
    Friend WithEvents chkacquisto As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txttipodoc As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
