Partial Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_dettagli_testata_documento))
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtinddest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtinddest.Location = New System.Drawing.Point(105, 261)
        Me.txtinddest.Name = "txtinddest"
        Me.txtinddest.Size = New System.Drawing.Size(746, 21)
        Me.txtinddest.TabIndex = 65
        '
        'txtcitta
        '
        Me.txtcitta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcitta.Location = New System.Drawing.Point(262, 63)
        Me.txtcitta.Name = "txtcitta"
        Me.txtcitta.Size = New System.Drawing.Size(414, 21)
        Me.txtcitta.TabIndex = 53
        '
        'Label44
        '
        Me.Label44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label44.Location = New System.Drawing.Point(3, 258)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(96, 30)
        Me.Label44.TabIndex = 68
        Me.Label44.Text = "Indirizzo"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(682, 60)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(34, 15)
        Me.Label37.TabIndex = 57
        Me.Label37.Text = "Prov."
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdendest
        '
        Me.TableLayoutPanel16.SetColumnSpan(Me.txtdendest, 5)
        Me.txtdendest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdendest.Location = New System.Drawing.Point(105, 231)
        Me.txtdendest.Name = "txtdendest"
        Me.txtdendest.Size = New System.Drawing.Size(746, 21)
        Me.txtdendest.TabIndex = 64
        '
        'txtprov
        '
        Me.txtprov.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprov.Location = New System.Drawing.Point(722, 63)
        Me.txtprov.Name = "txtprov"
        Me.txtprov.Size = New System.Drawing.Size(129, 21)
        Me.txtprov.TabIndex = 54
        '
        'Label45
        '
        Me.Label45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label45.Location = New System.Drawing.Point(3, 228)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(96, 30)
        Me.Label45.TabIndex = 66
        Me.Label45.Text = "Denominaz."
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label38.Location = New System.Drawing.Point(3, 90)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(96, 30)
        Me.Label38.TabIndex = 60
        Me.Label38.Text = "Partita Iva"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbindagg
        '
        Me.TableLayoutPanel16.SetColumnSpan(Me.cmbindagg, 4)
        Me.cmbindagg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbindagg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbindagg.FormattingEnabled = True
        Me.cmbindagg.Location = New System.Drawing.Point(105, 199)
        Me.cmbindagg.Name = "cmbindagg"
        Me.cmbindagg.Size = New System.Drawing.Size(611, 23)
        Me.cmbindagg.TabIndex = 77
        '
        'txtpiva
        '
        Me.TableLayoutPanel16.SetColumnSpan(Me.txtpiva, 3)
        Me.txtpiva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpiva.Location = New System.Drawing.Point(105, 93)
        Me.txtpiva.Name = "txtpiva"
        Me.txtpiva.Size = New System.Drawing.Size(571, 21)
        Me.txtpiva.TabIndex = 58
        '
        'Label39
        '
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label39.Location = New System.Drawing.Point(3, 120)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(96, 30)
        Me.Label39.TabIndex = 61
        Me.Label39.Text = "Cod.Fisc."
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcodfisc
        '
        Me.TableLayoutPanel16.SetColumnSpan(Me.txtcodfisc, 3)
        Me.txtcodfisc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcodfisc.Location = New System.Drawing.Point(105, 123)
        Me.txtcodfisc.Name = "txtcodfisc"
        Me.txtcodfisc.Size = New System.Drawing.Size(571, 21)
        Me.txtcodfisc.TabIndex = 59
        '
        'Label26
        '
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(3, 150)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(96, 46)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "Agente"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(722, 153)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(1, 40)
        Me.Button3.TabIndex = 75
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'txtagente
        '
        Me.TableLayoutPanel16.SetColumnSpan(Me.txtagente, 4)
        Me.txtagente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtagente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtagente.FormattingEnabled = True
        Me.txtagente.Location = New System.Drawing.Point(105, 153)
        Me.txtagente.Name = "txtagente"
        Me.txtagente.Size = New System.Drawing.Size(611, 23)
        Me.txtagente.TabIndex = 79
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(857, 6)
        Me.Label65.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(115, 15)
        Me.Label65.TabIndex = 80
        Me.Label65.Text = "Annotazioni/Contatti"
        '
        'txtcontatti
        '
        Me.txtcontatti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcontatti.Location = New System.Drawing.Point(857, 33)
        Me.txtcontatti.MaxLength = 250
        Me.txtcontatti.Multiline = True
        Me.txtcontatti.Name = "txtcontatti"
        Me.TableLayoutPanel16.SetRowSpan(Me.txtcontatti, 2)
        Me.txtcontatti.Size = New System.Drawing.Size(333, 54)
        Me.txtcontatti.TabIndex = 81
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(857, 120)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(208, 15)
        Me.Label68.TabIndex = 82
        Me.Label68.Text = "Fondo di provenienza o destinazione"
        '
        'TableLayoutPanel23
        '
        Me.TableLayoutPanel23.ColumnCount = 3
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel23.Controls.Add(Me.txtdsfondo, 0, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.Button12, 1, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.Button13, 2, 0)
        Me.TableLayoutPanel23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel23.Location = New System.Drawing.Point(857, 153)
        Me.TableLayoutPanel23.Name = "TableLayoutPanel23"
        Me.TableLayoutPanel23.RowCount = 1
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel23.Size = New System.Drawing.Size(333, 40)
        Me.TableLayoutPanel23.TabIndex = 83
        '
        'txtdsfondo
        '
        Me.txtdsfondo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdsfondo.Location = New System.Drawing.Point(3, 7)
        Me.txtdsfondo.Margin = New System.Windows.Forms.Padding(3, 7, 3, 3)
        Me.txtdsfondo.Multiline = True
        Me.txtdsfondo.Name = "txtdsfondo"
        Me.txtdsfondo.ReadOnly = True
        Me.txtdsfondo.Size = New System.Drawing.Size(253, 30)
        Me.txtdsfondo.TabIndex = 0
        '
        'Button12
        '
        Me.Button12.Image = CType(resources.GetObject("Button12.Image"), System.Drawing.Image)
        Me.Button12.Location = New System.Drawing.Point(262, 3)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(31, 28)
        Me.Button12.TabIndex = 1
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Image = CType(resources.GetObject("Button13.Image"), System.Drawing.Image)
        Me.Button13.Location = New System.Drawing.Point(299, 3)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(31, 28)
        Me.Button13.TabIndex = 2
        Me.Button13.UseVisualStyleBackColor = True
        '
        'chkaggio
        '
        Me.chkaggio.AutoSize = True
        Me.chkaggio.Location = New System.Drawing.Point(738, 240)
        Me.chkaggio.Name = "chkaggio"
        Me.chkaggio.Size = New System.Drawing.Size(198, 19)
        Me.chkaggio.TabIndex = 76
        Me.chkaggio.Text = "Aggiorna scheda dati anagrafici"
        Me.chkaggio.UseVisualStyleBackColor = True
        Me.chkaggio.Visible = False
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.datagridarticolimancanti)
        Me.TabPage6.Controls.Add(Me.Panel7)
        Me.TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(1199, 412)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Articoli mancanti"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'datagridarticolimancanti
        '
        Me.datagridarticolimancanti.AllowUserToAddRows = False
        Me.datagridarticolimancanti.AllowUserToDeleteRows = False
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.datagridarticolimancanti.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.datagridarticolimancanti.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.datagridarticolimancanti.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.datagridarticolimancanti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.datagridarticolimancanti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.datagridarticolimancanti.DefaultCellStyle = DataGridViewCellStyle18
        Me.datagridarticolimancanti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.datagridarticolimancanti.Location = New System.Drawing.Point(3, 3)
        Me.datagridarticolimancanti.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.datagridarticolimancanti.Name = "datagridarticolimancanti"
        Me.datagridarticolimancanti.ReadOnly = True
        Me.datagridarticolimancanti.RowHeadersVisible = False
        Me.datagridarticolimancanti.RowTemplate.Height = 24
        Me.datagridarticolimancanti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.datagridarticolimancanti.Size = New System.Drawing.Size(1193, 345)
        Me.datagridarticolimancanti.TabIndex = 44
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.FillWeight = 50.0!
        Me.DataGridViewTextBoxColumn1.HeaderText = "Codice"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle20.NullValue = Nothing
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn2.FillWeight = 200.0!
        Me.DataGridViewTextBoxColumn2.HeaderText = "Descrizione"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Button6)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(3, 348)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1193, 61)
        Me.Panel7.TabIndex = 45
        '
        'Button6
        '
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(1079, 0)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(114, 61)
        Me.Button6.TabIndex = 0
        Me.Button6.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.chkstampariferimenti)
        Me.TabPage7.Controls.Add(Me.dtgridddt)
        Me.TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(1199, 412)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Rif. ddt"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'chkstampariferimenti
        '
        Me.chkstampariferimenti.AutoSize = True
        Me.chkstampariferimenti.Location = New System.Drawing.Point(364, 6)
        Me.chkstampariferimenti.Name = "chkstampariferimenti"
        Me.chkstampariferimenti.Size = New System.Drawing.Size(127, 19)
        Me.chkstampariferimenti.TabIndex = 26
        Me.chkstampariferimenti.Text = "Stampa riferimenti"
        Me.chkstampariferimenti.UseVisualStyleBackColor = True
        '
        'dtgridddt
        '
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgridddt.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle21
        Me.dtgridddt.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgridddt.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgridddt.BackgroundColor = System.Drawing.Color.White
        Me.dtgridddt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgridddt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.gc, Me.Column1})
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgridddt.DefaultCellStyle = DataGridViewCellStyle22
        Me.dtgridddt.Dock = System.Windows.Forms.DockStyle.Left
        Me.dtgridddt.GridColor = System.Drawing.Color.White
        Me.dtgridddt.Location = New System.Drawing.Point(3, 3)
        Me.dtgridddt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgridddt.Name = "dtgridddt"
        Me.dtgridddt.RowHeadersVisible = False
        Me.dtgridddt.RowTemplate.Height = 24
        Me.dtgridddt.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgridddt.Size = New System.Drawing.Size(353, 406)
        Me.dtgridddt.TabIndex = 25
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.FillWeight = 40.0!
        Me.DataGridViewTextBoxColumn3.HeaderText = "Numero"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'gc
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.gc.DefaultCellStyle = DataGridViewCellStyle19
        Me.gc.FillWeight = 30.0!
        Me.gc.HeaderText = "Data"
        Me.gc.Name = "gc"
        '
        'Column1
        '
        Me.Column1.FillWeight = 40.0!
        Me.Column1.HeaderText = "Elimina"
        Me.Column1.Name = "Column1"
        Me.Column1.Text = "Elimina"
        Me.Column1.UseColumnTextForLinkValue = True
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.TableLayoutPanel19)
        Me.TabPage8.Location = New System.Drawing.Point(4, 24)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(1199, 412)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Cassa/Ritenuta/Enasarco"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel19
        '
        Me.TableLayoutPanel19.ColumnCount = 5
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.67477!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.84241!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.87916!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.26466!))
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.31119!))
        Me.TableLayoutPanel19.Controls.Add(Me.cmbtipocassa, 0, 3)
        Me.TableLayoutPanel19.Controls.Add(Me.Label46, 0, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.Label53, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbtiporitenuta, 0, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.Label58, 4, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.txtrifamministrativo, 4, 3)
        Me.TableLayoutPanel19.Controls.Add(Me.Label54, 3, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbcauspagrit, 3, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.cmbaliquotacassa, 3, 3)
        Me.TableLayoutPanel19.Controls.Add(Me.Label55, 3, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.Label59, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Label49, 2, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Label60, 1, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.txtpercaliqcassa, 1, 3)
        Me.TableLayoutPanel19.Controls.Add(Me.Label50, 2, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.txtritena, 2, 3)
        Me.TableLayoutPanel19.Controls.Add(Me.txttotrtacc, 2, 1)
        Me.TableLayoutPanel19.Controls.Add(Me.txtpercimprit, 1, 7)
        Me.TableLayoutPanel19.Controls.Add(Me.Label63, 0, 4)
        Me.TableLayoutPanel19.Controls.Add(Me.Label64, 1, 4)
        Me.TableLayoutPanel19.Controls.Add(Me.txttotaleenasarco, 1, 5)
        Me.TableLayoutPanel19.Controls.Add(Me.txtpercenasarco, 0, 5)
        Me.TableLayoutPanel19.Controls.Add(Me.Panel3, 0, 7)
        Me.TableLayoutPanel19.Controls.Add(Me.TableLayoutPanel21, 1, 1)
        Me.TableLayoutPanel19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel19.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.RowCount = 8
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel19.Size = New System.Drawing.Size(1193, 406)
        Me.TableLayoutPanel19.TabIndex = 0
        '
        'cmbtipocassa
        '
        Me.cmbtipocassa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbtipocassa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipocassa.DropDownWidth = 450
        Me.cmbtipocassa.FormattingEnabled = True
        Me.cmbtipocassa.Items.AddRange(New Object() {"", "TC01 - Cassa nazionale previdenza e assistenza avvocati e procuratori legali ", "TC02 - Cassa previdenza dottori commercialisti", "TC03 - Cassa previdenza e assistenza geometri", "TC04 - Cassa nazionale previdenza e assistenza ingegneri e architetti liberi professionisti", "TC05 - Cassa nazionale del notariato", "TC06 - Cassa nazionale previdenza e assistenza ragionieri e periti commerciali", "TC07 - Ente nazionale assistenza agenti e rappresentanti di commercio (ENASARCO)", "TC08 - Ente nazionale previdenza e assistenza consulenti del lavoro (ENPACL)", "TC09 - Ente nazionale previdenza e assistenza medici (ENPAM)", "TC10 - Ente nazionale previdenza e assistenza farmacisti (ENPAF)", "TC11 - Ente nazionale previdenza e assistenza veterinari (ENPAV)", "TC12 - Ente nazionale previdenza e assistenza impiegati dell'agricoltura (ENPAIA)", "TC13 - Fondo previdenza impiegati imprese di spedizione e agenzie marittime", "TC14 - Istituto nazionale previdenza giornalisti italiani (INPGI)", "TC15 - Opera nazionale assistenza orfani sanitari italiani (ONAOSI)", "TC16 - Cassa autonoma assistenza integrativa giornalisti italiani (CASAGIT)", "TC17 - Ente previdenza periti industriali e periti industriali laureati (EPPI)", "TC18 - Ente previdenza e assistenza pluricategoriale (EPAP)", "TC19 - Ente nazionale previdenza e assistenza biologi (ENPAB)", "TC20 - Ente nazionale previdenza e assistenza professione infermieristica (ENPAPI)", "TC21 - Ente nazionale previdenza e assistenza psicologi (ENPAP)", "TC22 - INPS"})
        Me.cmbtipocassa.Location = New System.Drawing.Point(3, 68)
        Me.cmbtipocassa.Name = "cmbtipocassa"
        Me.cmbtipocassa.Size = New System.Drawing.Size(181, 23)
        Me.cmbtipocassa.TabIndex = 1
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(3, 50)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(79, 15)
        Me.Label46.TabIndex = 1
        Me.Label46.Text = "Tipo di cassa"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(3, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(88, 15)
        Me.Label53.TabIndex = 2
        Me.Label53.Text = "Tipo di ritenuta"
        '
        'cmbtiporitenuta
        '
        Me.cmbtiporitenuta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbtiporitenuta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtiporitenuta.FormattingEnabled = True
        Me.cmbtiporitenuta.Items.AddRange(New Object() {"", "RT01 - Rit. pers. fisiche", "RT02 - Rit. pers. giurid", "RT03 - Contributo INPS", "RT04 - Contributo ENASARCO", "RT05 - Contributo ENPAM", "RT06 - Altro contributo previdenziale"})
        Me.cmbtiporitenuta.Location = New System.Drawing.Point(3, 21)
        Me.cmbtiporitenuta.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.cmbtiporitenuta.Name = "cmbtiporitenuta"
        Me.cmbtiporitenuta.Size = New System.Drawing.Size(181, 23)
        Me.cmbtiporitenuta.TabIndex = 18
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(785, 50)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(104, 15)
        Me.Label58.TabIndex = 22
        Me.Label58.Text = "Rif. Amministativo"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrifamministrativo
        '
        Me.txtrifamministrativo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtrifamministrativo.Location = New System.Drawing.Point(785, 69)
        Me.txtrifamministrativo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.txtrifamministrativo.Name = "txtrifamministrativo"
        Me.txtrifamministrativo.Size = New System.Drawing.Size(405, 21)
        Me.txtrifamministrativo.TabIndex = 23
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(508, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(157, 15)
        Me.Label54.TabIndex = 18
        Me.Label54.Text = "Codice causale pagamento"
        '
        'cmbcauspagrit
        '
        Me.TableLayoutPanel19.SetColumnSpan(Me.cmbcauspagrit, 2)
        Me.cmbcauspagrit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbcauspagrit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcauspagrit.FormattingEnabled = True
        Me.cmbcauspagrit.Items.AddRange(New Object() {"", "A - Prestazioni di lavoro autonomo rientranti nell’esercizio di arte o professione abituale", resources.GetString("cmbcauspagrit.Items"), "C - Utili derivanti da contratti di associazione in partecipazione e da contratti di cointeressenza, quando l’apporto è costituito esclusivamente dalla prestazione di lavoro", "D - Utili spettanti ai soci promotori e ai soci fondatori delle società di capitali.", "E - Levata di protesti cambiari da parte dei segretari comunali.", "G - Indennità corrisposte per la cessazione di attività sportiva professionale.", "H - Indennità corrisposte per la cessazione dei rapporti di agenzia delle persone fisiche e delle società di persone", "I - Indennità corrisposte per la cessazione da funzioni notarili.", resources.GetString("cmbcauspagrit.Items1"), "M - Prestazioni di lavoro autonomo non esercitate abitualmente", "N - Indennità di trasferta, rimborso forfetario di spese, premi e compensi erogati: .. nell’esercizio diretto di attività sportive dilettantistiche", "O - Prestazioni di lavoro autonomo non esercitate abitualmente, per le quali non sussiste l’obbligo di iscrizione alla gestione separata (Circ. INPS n. 104/2001 Nota 1)", resources.GetString("cmbcauspagrit.Items2"), "Q - Provvigioni corrisposte ad agente o rappresentante di commercio monomandatario.", "R - Provvigioni corrisposte ad agente o rappresentante di commercio plurimandatario", "S - Provvigioni corrisposte a commissionario.", "T - Provvigioni corrisposte a mediatore.", "U - Provvigioni corrisposte a procacciatore di affari.", resources.GetString("cmbcauspagrit.Items3"), "W - Corrispettivi erogati nel 2013 per prestazioni relative a contratti d’appalto cui si sono resi applicabili le disposizioni contenute nell’art. 25-ter D.P.R. 600/1973.", "X - Canoni corrisposti nel 2004 da società o enti residenti, ovvero da stabili organizzazioni di società estere di cui all’art. 26-quater, c. 1, lett. a) e b) D.P.R. 600/1973", "Y - Canoni corrisposti dal 1.01.2005 al 26.07.2005 da soggetti di cui al punto precedente.", "Z - Titolo diverso dai precedenti.", "Q - Provvigioni corrisposte ad agente o rappresentante di commercio monomandatario", "R - Provvigioni corrisposte ad agente o rappresentante di commercio plurimandatario", "S - Provvigioni corrisposte a commissionario", "T - Provvigioni corrisposte a mediatore", "U - Provvigioni corrisposte a procacciatore di affari", resources.GetString("cmbcauspagrit.Items4")})
        Me.cmbcauspagrit.Location = New System.Drawing.Point(508, 21)
        Me.cmbcauspagrit.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.cmbcauspagrit.Name = "cmbcauspagrit"
        Me.cmbcauspagrit.Size = New System.Drawing.Size(682, 23)
        Me.cmbcauspagrit.TabIndex = 19
        '
        'cmbaliquotacassa
        '
        Me.cmbaliquotacassa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbaliquotacassa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbaliquotacassa.DropDownWidth = 350
        Me.cmbaliquotacassa.FormattingEnabled = True
        Me.cmbaliquotacassa.Location = New System.Drawing.Point(508, 68)
        Me.cmbaliquotacassa.Name = "cmbaliquotacassa"
        Me.cmbaliquotacassa.Size = New System.Drawing.Size(271, 23)
        Me.cmbaliquotacassa.TabIndex = 21
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(508, 50)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(69, 15)
        Me.Label55.TabIndex = 20
        Me.Label55.Text = "Aliquota iva"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(190, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(138, 15)
        Me.Label59.TabIndex = 24
        Me.Label59.Text = "Aliquota ritenuta su Imp."
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(379, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(85, 15)
        Me.Label49.TabIndex = 15
        Me.Label49.Text = "Totale ritenuta"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(190, 50)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(62, 15)
        Me.Label60.TabIndex = 26
        Me.Label60.Text = "%Aliquota"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtpercaliqcassa
        '
        Me.txtpercaliqcassa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpercaliqcassa.Location = New System.Drawing.Point(190, 69)
        Me.txtpercaliqcassa.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.txtpercaliqcassa.Name = "txtpercaliqcassa"
        Me.txtpercaliqcassa.Size = New System.Drawing.Size(183, 21)
        Me.txtpercaliqcassa.TabIndex = 27
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(379, 50)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(100, 15)
        Me.Label50.TabIndex = 17
        Me.Label50.Text = "Imponibile cassa"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtritena
        '
        Me.txtritena.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtritena.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtritena.Location = New System.Drawing.Point(379, 69)
        Me.txtritena.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.txtritena.Name = "txtritena"
        Me.txtritena.ReadOnly = True
        Me.txtritena.Size = New System.Drawing.Size(123, 21)
        Me.txtritena.TabIndex = 16
        '
        'txttotrtacc
        '
        Me.txttotrtacc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttotrtacc.Location = New System.Drawing.Point(379, 21)
        Me.txttotrtacc.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txttotrtacc.Name = "txttotrtacc"
        Me.txttotrtacc.ReadOnly = True
        Me.txttotrtacc.Size = New System.Drawing.Size(123, 21)
        Me.txttotrtacc.TabIndex = 19
        '
        'txtpercimprit
        '
        Me.txtpercimprit.Location = New System.Drawing.Point(190, 171)
        Me.txtpercimprit.Name = "txtpercimprit"
        Me.txtpercimprit.Size = New System.Drawing.Size(45, 21)
        Me.txtpercimprit.TabIndex = 25
        Me.txtpercimprit.Visible = False
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(3, 99)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(73, 15)
        Me.Label63.TabIndex = 30
        Me.Label63.Text = "% Enasarco"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(190, 99)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(96, 15)
        Me.Label64.TabIndex = 31
        Me.Label64.Text = "Totale Enasarco"
        '
        'txttotaleenasarco
        '
        Me.txttotaleenasarco.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttotaleenasarco.Location = New System.Drawing.Point(190, 117)
        Me.txttotaleenasarco.Name = "txttotaleenasarco"
        Me.txttotaleenasarco.Size = New System.Drawing.Size(183, 21)
        Me.txttotaleenasarco.TabIndex = 32
        '
        'txtpercenasarco
        '
        Me.txtpercenasarco.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpercenasarco.Location = New System.Drawing.Point(3, 117)
        Me.txtpercenasarco.Name = "txtpercenasarco"
        Me.txtpercenasarco.Size = New System.Drawing.Size(181, 21)
        Me.txtpercenasarco.TabIndex = 33
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtivacassa)
        Me.Panel3.Controls.Add(Me.txtfkivacassa)
        Me.Panel3.Controls.Add(Me.txtcodiceivacassa)
        Me.Panel3.Location = New System.Drawing.Point(3, 171)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(139, 35)
        Me.Panel3.TabIndex = 29
        Me.Panel3.Visible = False
        '
        'txtivacassa
        '
        Me.txtivacassa.Location = New System.Drawing.Point(31, 3)
        Me.txtivacassa.Name = "txtivacassa"
        Me.txtivacassa.Size = New System.Drawing.Size(14, 21)
        Me.txtivacassa.TabIndex = 2
        '
        'txtfkivacassa
        '
        Me.txtfkivacassa.Location = New System.Drawing.Point(68, 0)
        Me.txtfkivacassa.Name = "txtfkivacassa"
        Me.txtfkivacassa.Size = New System.Drawing.Size(14, 21)
        Me.txtfkivacassa.TabIndex = 0
        '
        'txtcodiceivacassa
        '
        Me.txtcodiceivacassa.Location = New System.Drawing.Point(3, 3)
        Me.txtcodiceivacassa.Name = "txtcodiceivacassa"
        Me.txtcodiceivacassa.Size = New System.Drawing.Size(14, 21)
        Me.txtcodiceivacassa.TabIndex = 1
        '
        'TableLayoutPanel21
        '
        Me.TableLayoutPanel21.ColumnCount = 4
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel21.Controls.Add(Me.txtpercritsuimp, 3, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.Label62, 2, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.txtritacc, 1, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.Label66, 0, 0)
        Me.TableLayoutPanel21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel21.Location = New System.Drawing.Point(190, 18)
        Me.TableLayoutPanel21.Name = "TableLayoutPanel21"
        Me.TableLayoutPanel21.RowCount = 1
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel21.Size = New System.Drawing.Size(183, 29)
        Me.TableLayoutPanel21.TabIndex = 34
        '
        'txtpercritsuimp
        '
        Me.txtpercritsuimp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpercritsuimp.Location = New System.Drawing.Point(119, 3)
        Me.txtpercritsuimp.Name = "txtpercritsuimp"
        Me.txtpercritsuimp.Size = New System.Drawing.Size(61, 21)
        Me.txtpercritsuimp.TabIndex = 27
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(93, 5)
        Me.Label62.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(20, 15)
        Me.Label62.TabIndex = 26
        Me.Label62.Text = "sù"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtritacc
        '
        Me.txtritacc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtritacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtritacc.Location = New System.Drawing.Point(27, 3)
        Me.txtritacc.Name = "txtritacc"
        Me.txtritacc.Size = New System.Drawing.Size(60, 21)
        Me.txtritacc.TabIndex = 14
        Me.txtritacc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtritacc.Visible = False
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(3, 5)
        Me.Label66.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(18, 15)
        Me.Label66.TabIndex = 28
        Me.Label66.Text = "%"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.txtdataprot)
        Me.TabPage9.Controls.Add(Me.txtnumprot)
        Me.TabPage9.Controls.Add(Me.Label70)
        Me.TabPage9.Controls.Add(Me.Label69)
        Me.TabPage9.Location = New System.Drawing.Point(4, 24)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(1199, 412)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Protocollo"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'txtdataprot
        '
        Me.txtdataprot.Location = New System.Drawing.Point(120, 18)
        Me.txtdataprot.Name = "txtdataprot"
        Me.txtdataprot.Size = New System.Drawing.Size(94, 21)
        Me.txtdataprot.TabIndex = 4
        '
        'txtnumprot
        '
        Me.txtnumprot.Location = New System.Drawing.Point(120, 48)
        Me.txtnumprot.Name = "txtnumprot"
        Me.txtnumprot.Size = New System.Drawing.Size(178, 21)
        Me.txtnumprot.TabIndex = 3
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(24, 48)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(82, 15)
        Me.Label70.TabIndex = 2
        Me.Label70.Text = "N.° Protocollo"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(24, 21)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(90, 15)
        Me.Label69.TabIndex = 0
        Me.Label69.Text = "Data protocollo"
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.txtimpbollo)
        Me.TabPage10.Controls.Add(Me.Label71)
        Me.TabPage10.Location = New System.Drawing.Point(4, 24)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(1199, 412)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "Importo Bollo Virtuale"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'txtimpbollo
        '
        Me.txtimpbollo.Location = New System.Drawing.Point(79, 22)
        Me.txtimpbollo.Name = "txtimpbollo"
        Me.txtimpbollo.Size = New System.Drawing.Size(100, 21)
        Me.txtimpbollo.TabIndex = 1
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(24, 22)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(49, 15)
        Me.Label71.TabIndex = 0
        Me.Label71.Text = "Importo"
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.Label74)
        Me.TabPage11.Controls.Add(Me.cmbesigibilita)
        Me.TabPage11.Controls.Add(Me.Label72)
        Me.TabPage11.Controls.Add(Me.chkcescomm)
        Me.TabPage11.Location = New System.Drawing.Point(4, 24)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(1199, 412)
        Me.TabPage11.TabIndex = 10
        Me.TabPage11.Text = "Impostazioni"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(9, 111)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(78, 15)
        Me.Label74.TabIndex = 3
        Me.Label74.Text = "Esigibilità Iva"
        '
        'cmbesigibilita
        '
        Me.cmbesigibilita.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbesigibilita.FormattingEnabled = True
        Me.cmbesigibilita.Items.AddRange(New Object() {"I  - Immediata", "D - Differita", "S - Scissione"})
        Me.cmbesigibilita.Location = New System.Drawing.Point(12, 129)
        Me.cmbesigibilita.Name = "cmbesigibilita"
        Me.cmbesigibilita.Size = New System.Drawing.Size(112, 23)
        Me.cmbesigibilita.TabIndex = 2
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(24, 40)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(304, 57)
        Me.Label72.TabIndex = 1
        Me.Label72.Text = "Questa impostazione deve essere utilizzata quando viene eseguita una Nota Credito " & _
    "sù fattura emessa per conto di agricoltore esonerato da Iva"
        '
        'chkcescomm
        '
        Me.chkcescomm.AutoSize = True
        Me.chkcescomm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcescomm.ForeColor = System.Drawing.Color.Maroon
        Me.chkcescomm.Location = New System.Drawing.Point(12, 18)
        Me.chkcescomm.Name = "chkcescomm"
        Me.chkcescomm.Size = New System.Drawing.Size(122, 19)
        Me.chkcescomm.TabIndex = 0
        Me.chkcescomm.Text = "Inverti Cedente"
        Me.chkcescomm.UseVisualStyleBackColor = True
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(165, 24)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(45, 15)
        Me.LinkLabel3.TabIndex = 11
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Sconto"
        Me.LinkLabel3.Visible = False
        '
        'chkdi
        '
        Me.chkdi.AutoSize = True
        Me.chkdi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdi.Location = New System.Drawing.Point(559, 3)
        Me.chkdi.Name = "chkdi"
        Me.chkdi.Size = New System.Drawing.Size(194, 20)
        Me.chkdi.TabIndex = 9
        Me.chkdi.Text = "Usa Causale (D.Int ecc.)"
        Me.chkdi.UseVisualStyleBackColor = True
        '
        'txtutileperclist
        '
        Me.txtutileperclist.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtutileperclist.Location = New System.Drawing.Point(340, 3)
        Me.txtutileperclist.Name = "txtutileperclist"
        Me.txtutileperclist.ReadOnly = True
        Me.txtutileperclist.Size = New System.Drawing.Size(58, 21)
        Me.txtutileperclist.TabIndex = 29
        Me.txtutileperclist.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtutileperclist.Visible = False
        '
        'txtutilelist
        '
        Me.txtutilelist.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtutilelist.Location = New System.Drawing.Point(340, 32)
        Me.txtutilelist.Name = "txtutilelist"
        Me.txtutilelist.ReadOnly = True
        Me.txtutilelist.Size = New System.Drawing.Size(58, 21)
        Me.txtutilelist.TabIndex = 28
        Me.txtutilelist.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtutilelist.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "F2 Carica imballi"
        '
        'totacqlistino
        '
        Me.totacqlistino.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.totacqlistino.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totacqlistino.Location = New System.Drawing.Point(21, 41)
        Me.totacqlistino.Name = "totacqlistino"
        Me.totacqlistino.ReadOnly = True
        Me.totacqlistino.Size = New System.Drawing.Size(94, 21)
        Me.totacqlistino.TabIndex = 26
        Me.totacqlistino.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.totacqlistino.Visible = False
        '
        'chkscimp
        '
        Me.chkscimp.AutoSize = True
        Me.chkscimp.Location = New System.Drawing.Point(225, 27)
        Me.chkscimp.Name = "chkscimp"
        Me.chkscimp.Size = New System.Drawing.Size(51, 19)
        Me.chkscimp.TabIndex = 13
        Me.chkscimp.Text = "€uro"
        Me.chkscimp.UseVisualStyleBackColor = True
        Me.chkscimp.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(3, 53)
        Me.Label29.Name = "Label29"
    End Sub


End Class
