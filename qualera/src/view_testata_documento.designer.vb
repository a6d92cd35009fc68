<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_testata_documento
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_testata_documento))
        Me.txtcodfisc = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtpiva = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtprov = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtcitta = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtcap = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtindirizzo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtdenominazione = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtcodice = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbindagg = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtprovdest = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtcittadest = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtcapdest = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtinddest = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtdendest = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnsalva = New System.Windows.Forms.ToolStripButton()
        Me.btncerca = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btntipodoc = New System.Windows.Forms.ToolStripButton()
        Me.cmbtipodoc = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmbreg = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtnom = New System.Windows.Forms.TextBox()
        Me.btnagganag = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbagente = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnlista_listino = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.txtord = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtpspd = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtcodfisc
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtcodfisc, 3)
        Me.txtcodfisc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcodfisc.Location = New System.Drawing.Point(131, 114)
        Me.txtcodfisc.Name = "txtcodfisc"
        Me.txtcodfisc.ReadOnly = True
        Me.txtcodfisc.Size = New System.Drawing.Size(422, 21)
        Me.txtcodfisc.TabIndex = 45
        '
        'Label15
        '
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label15.Location = New System.Drawing.Point(29, 111)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(96, 24)
        Me.Label15.TabIndex = 47
        Me.Label15.Text = "Cod.Fiscale"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtpiva
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtpiva, 3)
        Me.txtpiva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpiva.Location = New System.Drawing.Point(131, 87)
        Me.txtpiva.Name = "txtpiva"
        Me.txtpiva.ReadOnly = True
        Me.txtpiva.Size = New System.Drawing.Size(422, 21)
        Me.txtpiva.TabIndex = 44
        '
        'Label14
        '
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label14.Location = New System.Drawing.Point(29, 84)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(96, 27)
        Me.Label14.TabIndex = 46
        Me.Label14.Text = "Partita Iva"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtprov
        '
        Me.txtprov.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprov.Location = New System.Drawing.Point(599, 59)
        Me.txtprov.Name = "txtprov"
        Me.txtprov.ReadOnly = True
        Me.txtprov.Size = New System.Drawing.Size(60, 21)
        Me.txtprov.TabIndex = 40
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label6.Location = New System.Drawing.Point(559, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 28)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "Prov."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcitta
        '
        Me.txtcitta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcitta.Location = New System.Drawing.Point(236, 59)
        Me.txtcitta.Name = "txtcitta"
        Me.txtcitta.ReadOnly = True
        Me.txtcitta.Size = New System.Drawing.Size(317, 21)
        Me.txtcitta.TabIndex = 39
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label5.Location = New System.Drawing.Point(199, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 28)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "Città"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcap
        '
        Me.txtcap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcap.Location = New System.Drawing.Point(131, 59)
        Me.txtcap.Name = "txtcap"
        Me.txtcap.ReadOnly = True
        Me.txtcap.Size = New System.Drawing.Size(62, 21)
        Me.txtcap.TabIndex = 37
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label4.Location = New System.Drawing.Point(29, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 28)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "Cap"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtindirizzo
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtindirizzo, 5)
        Me.txtindirizzo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtindirizzo.Location = New System.Drawing.Point(131, 31)
        Me.txtindirizzo.Name = "txtindirizzo"
        Me.txtindirizzo.ReadOnly = True
        Me.txtindirizzo.Size = New System.Drawing.Size(528, 21)
        Me.txtindirizzo.TabIndex = 35
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label3.Location = New System.Drawing.Point(29, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 28)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Indirizzo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdenominazione
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtdenominazione, 5)
        Me.txtdenominazione.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdenominazione.Location = New System.Drawing.Point(131, 3)
        Me.txtdenominazione.Name = "txtdenominazione"
        Me.txtdenominazione.ReadOnly = True
        Me.txtdenominazione.Size = New System.Drawing.Size(528, 21)
        Me.txtdenominazione.TabIndex = 34
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label2.Location = New System.Drawing.Point(29, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 28)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Denominazione"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcodice
        '
        Me.txtcodice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcodice.Location = New System.Drawing.Point(3, 157)
        Me.txtcodice.Margin = New System.Windows.Forms.Padding(3, 8, 3, 3)
        Me.txtcodice.Name = "txtcodice"
        Me.txtcodice.Size = New System.Drawing.Size(125, 21)
        Me.txtcodice.TabIndex = 32
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 134)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 15)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Codice anagrafica"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbindagg
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.cmbindagg, 3)
        Me.cmbindagg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbindagg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbindagg.FormattingEnabled = True
        Me.cmbindagg.Location = New System.Drawing.Point(132, 3)
        Me.cmbindagg.Name = "cmbindagg"
        Me.cmbindagg.Size = New System.Drawing.Size(292, 23)
        Me.cmbindagg.TabIndex = 53
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label10.Location = New System.Drawing.Point(30, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 28)
        Me.Label10.TabIndex = 52
        Me.Label10.Text = "Tipo"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtprovdest
        '
        Me.txtprovdest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprovdest.Location = New System.Drawing.Point(470, 84)
        Me.txtprovdest.Name = "txtprovdest"
        Me.txtprovdest.ReadOnly = True
        Me.txtprovdest.Size = New System.Drawing.Size(189, 21)
        Me.txtprovdest.TabIndex = 60
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label11.Location = New System.Drawing.Point(430, 81)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 28)
        Me.Label11.TabIndex = 63
        Me.Label11.Text = "Prov."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcittadest
        '
        Me.txtcittadest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcittadest.Location = New System.Drawing.Point(215, 84)
        Me.txtcittadest.Name = "txtcittadest"
        Me.txtcittadest.ReadOnly = True
        Me.txtcittadest.Size = New System.Drawing.Size(209, 21)
        Me.txtcittadest.TabIndex = 59
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label12.Location = New System.Drawing.Point(178, 81)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 28)
        Me.Label12.TabIndex = 62
        Me.Label12.Text = "Città"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcapdest
        '
        Me.txtcapdest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcapdest.Location = New System.Drawing.Point(132, 84)
        Me.txtcapdest.Name = "txtcapdest"
        Me.txtcapdest.ReadOnly = True
        Me.txtcapdest.Size = New System.Drawing.Size(40, 21)
        Me.txtcapdest.TabIndex = 57
        '
        'Label13
        '
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label13.Location = New System.Drawing.Point(30, 81)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 28)
        Me.Label13.TabIndex = 61
        Me.Label13.Text = "Cap"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtinddest
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtinddest, 5)
        Me.txtinddest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtinddest.Location = New System.Drawing.Point(132, 57)
        Me.txtinddest.Name = "txtinddest"
        Me.txtinddest.ReadOnly = True
        Me.txtinddest.Size = New System.Drawing.Size(527, 21)
        Me.txtinddest.TabIndex = 55
        '
        'Label16
        '
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label16.Location = New System.Drawing.Point(30, 54)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 27)
        Me.Label16.TabIndex = 58
        Me.Label16.Text = "Indirizzo"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdendest
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.txtdendest, 5)
        Me.txtdendest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdendest.Location = New System.Drawing.Point(132, 31)
        Me.txtdendest.Name = "txtdendest"
        Me.txtdendest.ReadOnly = True
        Me.txtdendest.Size = New System.Drawing.Size(527, 21)
        Me.txtdendest.TabIndex = 54
        '
        'Label17
        '
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label17.Location = New System.Drawing.Point(30, 28)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(96, 26)
        Me.Label17.TabIndex = 56
        Me.Label17.Text = "Denominazione"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnsalva, Me.btncerca, Me.ToolStripSeparator1, Me.btntipodoc})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(682, 70)
        Me.ToolStrip1.TabIndex = 66
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'btncerca
        '
        Me.btncerca.Image = My.Resources.Resources.cerca
        Me.btncerca.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btncerca.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btncerca.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btncerca.Name = "btncerca"
        Me.btncerca.Size = New System.Drawing.Size(52, 67)
        Me.btncerca.Text = "Cerca"
        Me.btncerca.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 70)
        '
        'btntipodoc
        '
        Me.btntipodoc.Image = My.Resources.Resources.dc
        Me.btntipodoc.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btntipodoc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btntipodoc.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btntipodoc.Name = "btntipodoc"
        Me.btntipodoc.Size = New System.Drawing.Size(61, 67)
        Me.btntipodoc.Text = "Tipo doc."
        Me.btntipodoc.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmbtipodoc
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmbtipodoc, 2)
        Me.cmbtipodoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbtipodoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipodoc.FormattingEnabled = True
        Me.cmbtipodoc.Location = New System.Drawing.Point(3, 27)
        Me.cmbtipodoc.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.cmbtipodoc.Name = "cmbtipodoc"
        Me.cmbtipodoc.Size = New System.Drawing.Size(560, 23)
        Me.cmbtipodoc.TabIndex = 68
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 6)
        Me.Label18.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(96, 15)
        Me.Label18.TabIndex = 67
        Me.Label18.Text = "Tipo documento"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbreg
        '
        Me.cmbreg.FormattingEnabled = True
        Me.cmbreg.Location = New System.Drawing.Point(429, 0)
        Me.cmbreg.Name = "cmbreg"
        Me.cmbreg.Size = New System.Drawing.Size(264, 23)
        Me.cmbreg.TabIndex = 72
        Me.cmbreg.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 65)
        Me.Label20.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(83, 15)
        Me.Label20.TabIndex = 71
        Me.Label20.Text = "Causale Mag."
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 70)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(682, 672)
        Me.TabControl1.TabIndex = 74
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage2.Controls.Add(Me.cmbreg)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(674, 644)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Generale"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.14488!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 76.85512!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Label18, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button3, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbtipodoc, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label20, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtnom, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtcodice, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.btnagganag, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbagente, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label22, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 1, 5)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 10
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 9.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 158.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 13.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(668, 638)
        Me.TableLayoutPanel1.TabIndex = 75
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.Button3.Location = New System.Drawing.Point(569, 201)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(42, 29)
        Me.Button3.TabIndex = 81
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txtnom
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtnom, 2)
        Me.txtnom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnom.Location = New System.Drawing.Point(3, 86)
        Me.txtnom.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtnom.Multiline = True
        Me.txtnom.Name = "txtnom"
        Me.txtnom.ReadOnly = True
        Me.txtnom.Size = New System.Drawing.Size(560, 39)
        Me.txtnom.TabIndex = 74
        '
        'btnagganag
        '
        Me.btnagganag.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnagganag.Location = New System.Drawing.Point(569, 24)
        Me.btnagganag.Name = "btnagganag"
        Me.btnagganag.Size = New System.Drawing.Size(42, 32)
        Me.btnagganag.TabIndex = 70
        Me.btnagganag.UseVisualStyleBackColor = True
        Me.btnagganag.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Location = New System.Drawing.Point(569, 83)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(95, 37)
        Me.Panel1.TabIndex = 85
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources._16bin
        Me.Button1.Location = New System.Drawing.Point(3, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(42, 35)
        Me.Button1.TabIndex = 73
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.if_ic_undo_48px_352187
        Me.Button2.Location = New System.Drawing.Point(51, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(42, 35)
        Me.Button2.TabIndex = 75
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanel2, 3)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 128.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.95902!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.69672!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.34426!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtdenominazione, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtcitta, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtprov, 5, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtcap, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtpiva, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label15, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtcodfisc, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtindirizzo, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 0, 3)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 236)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 6
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 11.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(662, 152)
        Me.TableLayoutPanel2.TabIndex = 86
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 6
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanel3, 3)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.73504!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.26495!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 194.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbindagg, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtprovdest, 5, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label17, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 4, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.txtdendest, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtcittadest, 3, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label16, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.txtinddest, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.txtcapdest, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label13, 0, 3)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 394)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 5
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(662, 241)
        Me.TableLayoutPanel3.TabIndex = 87
        '
        'cmbagente
        '
        Me.cmbagente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbagente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbagente.FormattingEnabled = True
        Me.cmbagente.Location = New System.Drawing.Point(134, 204)
        Me.cmbagente.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.cmbagente.Name = "cmbagente"
        Me.cmbagente.Size = New System.Drawing.Size(429, 23)
        Me.cmbagente.TabIndex = 80
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label22.Location = New System.Drawing.Point(83, 204)
        Me.Label22.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(45, 29)
        Me.Label22.TabIndex = 79
        Me.Label22.Text = "Agente"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.Controls.Add(Me.btnlista_listino, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label23, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Button4, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtord, 2, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(134, 152)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(429, 34)
        Me.TableLayoutPanel4.TabIndex = 88
        '
        'btnlista_listino
        '
        Me.btnlista_listino.Image = My.Resources.Resources._16bin
        Me.btnlista_listino.Location = New System.Drawing.Point(3, 3)
        Me.btnlista_listino.Name = "btnlista_listino"
        Me.btnlista_listino.Size = New System.Drawing.Size(42, 28)
        Me.btnlista_listino.TabIndex = 65
        Me.btnlista_listino.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(51, 6)
        Me.Label23.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(96, 15)
        Me.Label23.TabIndex = 83
        Me.Label23.Text = "Rif.Ordine Ce.di."
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources._16bin
        Me.Button4.Location = New System.Drawing.Point(384, 3)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(42, 27)
        Me.Button4.TabIndex = 84
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtord
        '
        Me.txtord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtord.Location = New System.Drawing.Point(153, 6)
        Me.txtord.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtord.Name = "txtord"
        Me.txtord.ReadOnly = True
        Me.txtord.Size = New System.Drawing.Size(225, 21)
        Me.txtord.TabIndex = 82
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(761, 209)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(71, 15)
        Me.Label21.TabIndex = 77
        Me.Label21.Text = "Pedane Kg."
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label21.Visible = False
        '
        'txtpspd
        '
        Me.txtpspd.Location = New System.Drawing.Point(838, 206)
        Me.txtpspd.Name = "txtpspd"
        Me.txtpspd.Size = New System.Drawing.Size(54, 21)
        Me.txtpspd.TabIndex = 76
        Me.txtpspd.Visible = False
        '
        'view_testata_documento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(682, 742)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtpspd)
        Me.Controls.Add(Me.Label21)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_testata_documento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Documento"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtcodfisc As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtpiva As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtprov As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtcitta As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtcap As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtindirizzo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtdenominazione As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcodice As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbindagg As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtprovdest As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtcittadest As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtcapdest As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtinddest As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtdendest As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnlista_listino As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnsalva As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbtipodoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btncerca As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btntipodoc As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnagganag As System.Windows.Forms.Button
    Friend WithEvents cmbreg As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtnom As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtpspd As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbagente As System.Windows.Forms.ComboBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtord As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
End Class
