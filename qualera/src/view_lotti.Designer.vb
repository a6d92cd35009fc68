<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_lotti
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_lotti))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnuovo = New System.Windows.Forms.ToolStripButton()
        Me.btnsalva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnelimina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btncerca = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmblistamagazzini = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbrec = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtdatadoc = New System.Windows.Forms.MaskedTextBox()
        Me.txtndoc = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtfondo = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnannacaricocar = New System.Windows.Forms.Button()
        Me.btnannullanncar = New System.Windows.Forms.Button()
        Me.txtsoggetto = New System.Windows.Forms.TextBox()
        Me.txtannatascarico = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnconverti = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btncercaanag = New System.Windows.Forms.Button()
        Me.btnagganag = New System.Windows.Forms.Button()
        Me.btnaggprod = New System.Windows.Forms.Button()
        Me.btnaddum = New System.Windows.Forms.Button()
        Me.btncercaprod = New System.Windows.Forms.Button()
        Me.cnbum = New System.Windows.Forms.ComboBox()
        Me.cmbprodotti = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtdtscad = New System.Windows.Forms.MaskedTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.btngeneralotto = New System.Windows.Forms.Button()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtcodice = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtimballo = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chksucampo = New System.Windows.Forms.CheckBox()
        Me.btnannullannata = New System.Windows.Forms.Button()
        Me.btnannatt = New System.Windows.Forms.Button()
        Me.btnincann = New System.Windows.Forms.Button()
        Me.btndecann = New System.Windows.Forms.Button()
        Me.cmbfornitore = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.btnsalva, Me.ToolStripSeparator1, Me.btnelimina, Me.ToolStripSeparator2, Me.btncerca, Me.ToolStripButton1, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(572, 70)
        Me.ToolStrip1.TabIndex = 4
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
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(6, 70)
        Me.ToolStripButton1.Visible = False
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.pallet
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(88, 67)
        Me.ToolStripButton2.Text = "Imballi primari"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton2.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 104)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(548, 473)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmblistamagazzini)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.cmbrec)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.txtdatadoc)
        Me.TabPage1.Controls.Add(Me.txtndoc)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txtfondo)
        Me.TabPage1.Controls.Add(Me.Button5)
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.btnannacaricocar)
        Me.TabPage1.Controls.Add(Me.btnannullanncar)
        Me.TabPage1.Controls.Add(Me.txtsoggetto)
        Me.TabPage1.Controls.Add(Me.txtannatascarico)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.btnconverti)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.btncercaanag)
        Me.TabPage1.Controls.Add(Me.btnagganag)
        Me.TabPage1.Controls.Add(Me.btnaggprod)
        Me.TabPage1.Controls.Add(Me.btnaddum)
        Me.TabPage1.Controls.Add(Me.btncercaprod)
        Me.TabPage1.Controls.Add(Me.cnbum)
        Me.TabPage1.Controls.Add(Me.cmbprodotti)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txtdtscad)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.LinkLabel2)
        Me.TabPage1.Controls.Add(Me.btngeneralotto)
        Me.TabPage1.Controls.Add(Me.DateTimePicker1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtcodice)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(540, 445)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Generale"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cmblistamagazzini
        '
        Me.cmblistamagazzini.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblistamagazzini.FormattingEnabled = True
        Me.cmblistamagazzini.Location = New System.Drawing.Point(118, 154)
        Me.cmblistamagazzini.Margin = New System.Windows.Forms.Padding(2)
        Me.cmblistamagazzini.Name = "cmblistamagazzini"
        Me.cmblistamagazzini.Size = New System.Drawing.Size(221, 23)
        Me.cmblistamagazzini.TabIndex = 195
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(45, 157)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 15)
        Me.Label10.TabIndex = 194
        Me.Label10.Text = "Magazzino"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(347, 157)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 15)
        Me.Label13.TabIndex = 196
        Me.Label13.Text = "Recipienti"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbrec
        '
        Me.cmbrec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbrec.FormattingEnabled = True
        Me.cmbrec.Location = New System.Drawing.Point(413, 157)
        Me.cmbrec.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbrec.Name = "cmbrec"
        Me.cmbrec.Size = New System.Drawing.Size(80, 23)
        Me.cmbrec.TabIndex = 197
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(14, 356)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 27)
        Me.Label9.TabIndex = 193
        Me.Label9.Text = "Data doc."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdatadoc
        '
        Me.txtdatadoc.Location = New System.Drawing.Point(119, 359)
        Me.txtdatadoc.Mask = "00/00/0000"
        Me.txtdatadoc.Name = "txtdatadoc"
        Me.txtdatadoc.Size = New System.Drawing.Size(103, 21)
        Me.txtdatadoc.TabIndex = 8
        Me.txtdatadoc.ValidatingType = GetType(Date)
        '
        'txtndoc
        '
        Me.txtndoc.Location = New System.Drawing.Point(119, 332)
        Me.txtndoc.Name = "txtndoc"
        Me.txtndoc.Size = New System.Drawing.Size(177, 21)
        Me.txtndoc.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(14, 326)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 27)
        Me.Label8.TabIndex = 190
        Me.Label8.Text = "N.Doc."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtfondo
        '
        Me.txtfondo.Location = New System.Drawing.Point(119, 96)
        Me.txtfondo.Multiline = True
        Me.txtfondo.Name = "txtfondo"
        Me.txtfondo.ReadOnly = True
        Me.txtfondo.Size = New System.Drawing.Size(272, 46)
        Me.txtfondo.TabIndex = 3
        '
        'Button5
        '
        Me.Button5.Image = My.Resources.Resources._16bin
        Me.Button5.Location = New System.Drawing.Point(403, 96)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(42, 35)
        Me.Button5.TabIndex = 189
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Image = My.Resources.Resources.if_ic_undo_48px_352187
        Me.Button6.Location = New System.Drawing.Point(451, 96)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(42, 35)
        Me.Button6.TabIndex = 188
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 92)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 27)
        Me.Label7.TabIndex = 187
        Me.Label7.Text = "Fondo"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnannacaricocar
        '
        Me.btnannacaricocar.Image = My.Resources.Resources.if_39_Calendar_106206
        Me.btnannacaricocar.Location = New System.Drawing.Point(238, 254)
        Me.btnannacaricocar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnannacaricocar.Name = "btnannacaricocar"
        Me.btnannacaricocar.Size = New System.Drawing.Size(42, 35)
        Me.btnannacaricocar.TabIndex = 181
        Me.btnannacaricocar.TabStop = False
        Me.btnannacaricocar.UseVisualStyleBackColor = True
        '
        'btnannullanncar
        '
        Me.btnannullanncar.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btnannullanncar.Location = New System.Drawing.Point(284, 254)
        Me.btnannullanncar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnannullanncar.Name = "btnannullanncar"
        Me.btnannullanncar.Size = New System.Drawing.Size(42, 35)
        Me.btnannullanncar.TabIndex = 182
        Me.btnannullanncar.TabStop = False
        Me.btnannullanncar.UseVisualStyleBackColor = True
        '
        'txtsoggetto
        '
        Me.txtsoggetto.Location = New System.Drawing.Point(119, 58)
        Me.txtsoggetto.Name = "txtsoggetto"
        Me.txtsoggetto.ReadOnly = True
        Me.txtsoggetto.Size = New System.Drawing.Size(272, 21)
        Me.txtsoggetto.TabIndex = 2
        '
        'txtannatascarico
        '
        Me.txtannatascarico.Enabled = False
        Me.txtannatascarico.Location = New System.Drawing.Point(117, 264)
        Me.txtannatascarico.Name = "txtannatascarico"
        Me.txtannatascarico.ReadOnly = True
        Me.txtannatascarico.Size = New System.Drawing.Size(116, 21)
        Me.txtannatascarico.TabIndex = 6
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.if_back_1265851
        Me.Button2.Location = New System.Drawing.Point(329, 384)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(42, 35)
        Me.Button2.TabIndex = 179
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.check1
        Me.Button1.Location = New System.Drawing.Point(249, 292)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(42, 35)
        Me.Button1.TabIndex = 176
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnconverti
        '
        Me.btnconverti.Image = My.Resources.Resources.gc
        Me.btnconverti.Location = New System.Drawing.Point(438, 10)
        Me.btnconverti.Name = "btnconverti"
        Me.btnconverti.Size = New System.Drawing.Size(42, 35)
        Me.btnconverti.TabIndex = 175
        Me.btnconverti.TabStop = False
        Me.btnconverti.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(65, 264)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 15)
        Me.Label4.TabIndex = 123
        Me.Label4.Text = "Annata"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(17, 189)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 27)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "Prodotto"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btncercaanag
        '
        Me.btncercaanag.Image = My.Resources.Resources._16bin
        Me.btncercaanag.Location = New System.Drawing.Point(403, 50)
        Me.btncercaanag.Name = "btncercaanag"
        Me.btncercaanag.Size = New System.Drawing.Size(42, 35)
        Me.btncercaanag.TabIndex = 42
        Me.btncercaanag.UseVisualStyleBackColor = True
        '
        'btnagganag
        '
        Me.btnagganag.Image = My.Resources.Resources.if_ic_undo_48px_352187
        Me.btnagganag.Location = New System.Drawing.Point(451, 50)
        Me.btnagganag.Name = "btnagganag"
        Me.btnagganag.Size = New System.Drawing.Size(42, 35)
        Me.btnagganag.TabIndex = 41
        Me.btnagganag.UseVisualStyleBackColor = True
        '
        'btnaggprod
        '
        Me.btnaggprod.Image = My.Resources.Resources.if_ic_undo_48px_352187
        Me.btnaggprod.Location = New System.Drawing.Point(452, 195)
        Me.btnaggprod.Name = "btnaggprod"
        Me.btnaggprod.Size = New System.Drawing.Size(42, 35)
        Me.btnaggprod.TabIndex = 45
        Me.btnaggprod.UseVisualStyleBackColor = True
        '
        'btnaddum
        '
        Me.btnaddum.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaddum.Location = New System.Drawing.Point(201, 292)
        Me.btnaddum.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnaddum.Name = "btnaddum"
        Me.btnaddum.Size = New System.Drawing.Size(42, 35)
        Me.btnaddum.TabIndex = 131
        Me.btnaddum.UseVisualStyleBackColor = True
        '
        'btncercaprod
        '
        Me.btncercaprod.Image = My.Resources.Resources._16bin
        Me.btncercaprod.Location = New System.Drawing.Point(403, 195)
        Me.btncercaprod.Name = "btncercaprod"
        Me.btncercaprod.Size = New System.Drawing.Size(42, 35)
        Me.btncercaprod.TabIndex = 46
        Me.btncercaprod.UseVisualStyleBackColor = True
        '
        'cnbum
        '
        Me.cnbum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cnbum.FormattingEnabled = True
        Me.cnbum.Location = New System.Drawing.Point(119, 296)
        Me.cnbum.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cnbum.Name = "cnbum"
        Me.cnbum.Size = New System.Drawing.Size(75, 23)
        Me.cnbum.TabIndex = 8
        '
        'cmbprodotti
        '
        Me.cmbprodotti.Location = New System.Drawing.Point(119, 195)
        Me.cmbprodotti.Multiline = True
        Me.cmbprodotti.Name = "cmbprodotti"
        Me.cmbprodotti.ReadOnly = True
        Me.cmbprodotti.Size = New System.Drawing.Size(272, 53)
        Me.cmbprodotti.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(83, 299)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 15)
        Me.Label5.TabIndex = 129
        Me.Label5.Text = "Um."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdtscad
        '
        Me.txtdtscad.Location = New System.Drawing.Point(329, 18)
        Me.txtdtscad.Mask = "00/00/0000"
        Me.txtdtscad.Name = "txtdtscad"
        Me.txtdtscad.Size = New System.Drawing.Size(103, 21)
        Me.txtdtscad.TabIndex = 1
        Me.txtdtscad.ValidatingType = GetType(Date)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(16, 54)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(97, 27)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Fornitore"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(259, 19)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(67, 15)
        Me.LinkLabel2.TabIndex = 65
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Data Scad."
        '
        'btngeneralotto
        '
        Me.btngeneralotto.Image = My.Resources.Resources.if_back_1265851
        Me.btngeneralotto.Location = New System.Drawing.Point(296, 383)
        Me.btngeneralotto.Name = "btngeneralotto"
        Me.btngeneralotto.Size = New System.Drawing.Size(42, 35)
        Me.btngeneralotto.TabIndex = 51
        Me.btngeneralotto.UseVisualStyleBackColor = True
        Me.btngeneralotto.Visible = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(123, 19)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(128, 21)
        Me.DateTimePicker1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(13, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 27)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "Data"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcodice
        '
        Me.txtcodice.Location = New System.Drawing.Point(119, 390)
        Me.txtcodice.Name = "txtcodice"
        Me.txtcodice.Size = New System.Drawing.Size(171, 21)
        Me.txtcodice.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 384)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 27)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Codice"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtimballo
        '
        Me.txtimballo.Location = New System.Drawing.Point(97, 641)
        Me.txtimballo.Name = "txtimballo"
        Me.txtimballo.ReadOnly = True
        Me.txtimballo.Size = New System.Drawing.Size(272, 21)
        Me.txtimballo.TabIndex = 5
        Me.txtimballo.Visible = False
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources._16bin
        Me.Button3.Location = New System.Drawing.Point(381, 633)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(42, 35)
        Me.Button3.TabIndex = 185
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources.if_ic_undo_48px_352187
        Me.Button4.Location = New System.Drawing.Point(429, 633)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(42, 35)
        Me.Button4.TabIndex = 184
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(-6, 637)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 27)
        Me.Label6.TabIndex = 183
        Me.Label6.Text = "Imballo"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Visible = False
        '
        'chksucampo
        '
        Me.chksucampo.AutoSize = True
        Me.chksucampo.Location = New System.Drawing.Point(19, 677)
        Me.chksucampo.Name = "chksucampo"
        Me.chksucampo.Size = New System.Drawing.Size(82, 19)
        Me.chksucampo.TabIndex = 178
        Me.chksucampo.Text = "Sù campo"
        Me.chksucampo.UseVisualStyleBackColor = True
        Me.chksucampo.Visible = False
        '
        'btnannullannata
        '
        Me.btnannullannata.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btnannullannata.Location = New System.Drawing.Point(468, 650)
        Me.btnannullannata.Name = "btnannullannata"
        Me.btnannullannata.Size = New System.Drawing.Size(42, 35)
        Me.btnannullannata.TabIndex = 127
        Me.btnannullannata.UseVisualStyleBackColor = True
        Me.btnannullannata.Visible = False
        '
        'btnannatt
        '
        Me.btnannatt.Image = My.Resources.Resources.if_39_Calendar_106206
        Me.btnannatt.Location = New System.Drawing.Point(419, 650)
        Me.btnannatt.Name = "btnannatt"
        Me.btnannatt.Size = New System.Drawing.Size(42, 35)
        Me.btnannatt.TabIndex = 126
        Me.btnannatt.UseVisualStyleBackColor = True
        Me.btnannatt.Visible = False
        '
        'btnincann
        '
        Me.btnincann.Image = My.Resources.Resources.if_forward_126569
        Me.btnincann.Location = New System.Drawing.Point(371, 650)
        Me.btnincann.Name = "btnincann"
        Me.btnincann.Size = New System.Drawing.Size(42, 35)
        Me.btnincann.TabIndex = 125
        Me.btnincann.UseVisualStyleBackColor = True
        Me.btnincann.Visible = False
        '
        'btndecann
        '
        Me.btndecann.Image = My.Resources.Resources.if_back_1265851
        Me.btndecann.Location = New System.Drawing.Point(323, 648)
        Me.btndecann.Name = "btndecann"
        Me.btndecann.Size = New System.Drawing.Size(42, 35)
        Me.btndecann.TabIndex = 124
        Me.btndecann.UseVisualStyleBackColor = True
        Me.btndecann.Visible = False
        '
        'cmbfornitore
        '
        Me.cmbfornitore.FormattingEnabled = True
        Me.cmbfornitore.Location = New System.Drawing.Point(134, 382)
        Me.cmbfornitore.Name = "cmbfornitore"
        Me.cmbfornitore.Size = New System.Drawing.Size(273, 23)
        Me.cmbfornitore.TabIndex = 23
        Me.cmbfornitore.Visible = False
        '
        'view_lotti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(572, 592)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.chksucampo)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnannullannata)
        Me.Controls.Add(Me.btnannatt)
        Me.Controls.Add(Me.btnincann)
        Me.Controls.Add(Me.btndecann)
        Me.Controls.Add(Me.cmbfornitore)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.txtimballo)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "view_lotti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lotti"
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
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btncercaprod As System.Windows.Forms.Button
    Friend WithEvents btnaggprod As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btncercaanag As System.Windows.Forms.Button
    Friend WithEvents btnagganag As System.Windows.Forms.Button
    Friend WithEvents cmbfornitore As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtcodice As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbprodotti As System.Windows.Forms.TextBox
    Friend WithEvents btngeneralotto As System.Windows.Forms.Button
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtannatascarico As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnannullannata As System.Windows.Forms.Button
    Friend WithEvents btnannatt As System.Windows.Forms.Button
    Friend WithEvents btnincann As System.Windows.Forms.Button
    Friend WithEvents btndecann As System.Windows.Forms.Button
    Friend WithEvents txtdtscad As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnaddum As System.Windows.Forms.Button
    Friend WithEvents cnbum As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnconverti As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chksucampo As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtsoggetto As System.Windows.Forms.TextBox
    Friend WithEvents btnannacaricocar As System.Windows.Forms.Button
    Friend WithEvents btnannullanncar As System.Windows.Forms.Button
    Friend WithEvents txtimballo As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtfondo As System.Windows.Forms.TextBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtdatadoc As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtndoc As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmblistamagazzini As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbrec As System.Windows.Forms.ComboBox
End Class
