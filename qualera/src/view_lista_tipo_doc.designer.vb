<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_lista_tipo_doc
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_lista_tipo_doc))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DuplicaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AzzeraContatoriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkconail = New System.Windows.Forms.CheckBox()
        Me.chkcsagr = New System.Windows.Forms.CheckBox()
        Me.chkmag = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtidcausmag = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtcausalemag = New System.Windows.Forms.TextBox()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipodoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lettera = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.disnum = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.usapziv = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.mg = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.confat = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.vsb = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Neg = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cdoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ft = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.attv = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.passv = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.car = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Scarico = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.EliminaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DuplicaToolStripMenuItem, Me.AzzeraContatoriToolStripMenuItem, Me.EliminaToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(163, 92)
        '
        'DuplicaToolStripMenuItem
        '
        Me.DuplicaToolStripMenuItem.Name = "DuplicaToolStripMenuItem"
        Me.DuplicaToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.DuplicaToolStripMenuItem.Text = "Duplica"
        '
        'AzzeraContatoriToolStripMenuItem
        '
        Me.AzzeraContatoriToolStripMenuItem.Name = "AzzeraContatoriToolStripMenuItem"
        Me.AzzeraContatoriToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.AzzeraContatoriToolStripMenuItem.Text = "Azzera contatori "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 15)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Annotazione documento"
        '
        'TextBox1
        '
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Location = New System.Drawing.Point(3, 18)
        Me.TextBox1.MaxLength = 250
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(408, 56)
        Me.TextBox1.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 15)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "File report"
        '
        'TextBox2
        '
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2.Location = New System.Drawing.Point(3, 95)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(408, 21)
        Me.TextBox2.TabIndex = 23
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 67.77251!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.chkmag, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 6)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(546, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 10
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(414, 511)
        Me.TableLayoutPanel1.TabIndex = 24
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkconail)
        Me.Panel1.Controls.Add(Me.chkcsagr)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 152)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(408, 22)
        Me.Panel1.TabIndex = 27
        '
        'chkconail
        '
        Me.chkconail.AutoSize = True
        Me.chkconail.Location = New System.Drawing.Point(3, 0)
        Me.chkconail.Name = "chkconail"
        Me.chkconail.Size = New System.Drawing.Size(121, 19)
        Me.chkconail.TabIndex = 26
        Me.chkconail.Text = "Contributo CONAI"
        Me.chkconail.UseVisualStyleBackColor = True
        '
        'chkcsagr
        '
        Me.chkcsagr.AutoSize = True
        Me.chkcsagr.Location = New System.Drawing.Point(151, 0)
        Me.chkcsagr.Name = "chkcsagr"
        Me.chkcsagr.Size = New System.Drawing.Size(164, 19)
        Me.chkcsagr.TabIndex = 25
        Me.chkcsagr.Text = "Cessione Agroalimentare"
        Me.chkcsagr.UseVisualStyleBackColor = True
        '
        'chkmag
        '
        Me.chkmag.AutoSize = True
        Me.chkmag.Location = New System.Drawing.Point(6, 122)
        Me.chkmag.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.chkmag.Name = "chkmag"
        Me.chkmag.Size = New System.Drawing.Size(205, 19)
        Me.chkmag.TabIndex = 24
        Me.chkmag.Text = "Aggiorna pedane,qtà,colli,prezzo"
        Me.chkmag.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Controls.Add(Me.txtidcausmag)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txtcausalemag)
        Me.Panel2.Location = New System.Drawing.Point(3, 180)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(360, 49)
        Me.Panel2.TabIndex = 29
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Location = New System.Drawing.Point(262, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(95, 37)
        Me.Panel3.TabIndex = 86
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
        Me.Button2.Location = New System.Drawing.Point(45, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(42, 35)
        Me.Button2.TabIndex = 75
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtidcausmag
        '
        Me.txtidcausmag.Location = New System.Drawing.Point(6, 15)
        Me.txtidcausmag.Name = "txtidcausmag"
        Me.txtidcausmag.ReadOnly = True
        Me.txtidcausmag.Size = New System.Drawing.Size(56, 21)
        Me.txtidcausmag.TabIndex = 30
        Me.txtidcausmag.Text = "0"
        Me.txtidcausmag.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(129, 15)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Causale di magazzino"
        '
        'txtcausalemag
        '
        Me.txtcausalemag.Location = New System.Drawing.Point(3, 15)
        Me.txtcausalemag.Name = "txtcausalemag"
        Me.txtcausalemag.ReadOnly = True
        Me.txtcausalemag.Size = New System.Drawing.Size(256, 21)
        Me.txtcausalemag.TabIndex = 28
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
        Me.dtgrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.tipodoc, Me.numero, Me.lettera, Me.disnum, Me.usapziv, Me.mg, Me.cp, Me.pag, Me.confat, Me.vsb, Me.Neg, Me.cdoc, Me.ft, Me.attv, Me.passv, Me.car, Me.Scarico})
        Me.dtgrid.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle7
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.DarkGray
        Me.dtgrid.Location = New System.Drawing.Point(0, 0)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgrid.Size = New System.Drawing.Size(546, 511)
        Me.dtgrid.TabIndex = 19
        '
        'id
        '
        Me.id.FillWeight = 40.0!
        Me.id.HeaderText = "Id."
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        '
        'tipodoc
        '
        Me.tipodoc.HeaderText = "Tipo doc"
        Me.tipodoc.Name = "tipodoc"
        '
        'numero
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.numero.DefaultCellStyle = DataGridViewCellStyle2
        Me.numero.FillWeight = 20.0!
        Me.numero.HeaderText = "N.°"
        Me.numero.Name = "numero"
        '
        'lettera
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.lettera.DefaultCellStyle = DataGridViewCellStyle3
        Me.lettera.FillWeight = 30.0!
        Me.lettera.HeaderText = "Lett."
        Me.lettera.Name = "lettera"
        '
        'disnum
        '
        Me.disnum.FillWeight = 50.0!
        Me.disnum.HeaderText = "Dis.Num"
        Me.disnum.Name = "disnum"
        '
        'usapziv
        '
        Me.usapziv.FillWeight = 50.0!
        Me.usapziv.HeaderText = "Pz. Iv."
        Me.usapziv.Name = "usapziv"
        '
        'mg
        '
        Me.mg.FillWeight = 50.0!
        Me.mg.HeaderText = "Mag."
        Me.mg.Name = "mg"
        '
        'cp
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cp.DefaultCellStyle = DataGridViewCellStyle6
        Me.cp.FillWeight = 40.0!
        Me.cp.HeaderText = "Copie"
        Me.cp.Name = "cp"
        '
        'pag
        '
        Me.pag.FillWeight = 50.0!
        Me.pag.HeaderText = "Pag."
        Me.pag.Name = "pag"
        '
        'confat
        '
        Me.confat.FillWeight = 50.0!
        Me.confat.HeaderText = "C.Fatt."
        Me.confat.Name = "confat"
        Me.confat.Visible = False
        '
        'vsb
        '
        Me.vsb.FillWeight = 50.0!
        Me.vsb.HeaderText = "Nasc."
        Me.vsb.Name = "vsb"
        '
        'Neg
        '
        Me.Neg.FillWeight = 59.0!
        Me.Neg.HeaderText = "Op.Neg"
        Me.Neg.Name = "Neg"
        '
        'cdoc
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cdoc.DefaultCellStyle = DataGridViewCellStyle4
        Me.cdoc.FillWeight = 40.0!
        Me.cdoc.HeaderText = "N°.Doc"
        Me.cdoc.Name = "cdoc"
        '
        'ft
        '
        Me.ft.FillWeight = 40.0!
        Me.ft.HeaderText = "F.E."
        Me.ft.Name = "ft"
        '
        'attv
        '
        Me.attv.FillWeight = 30.0!
        Me.attv.HeaderText = "Att."
        Me.attv.Name = "attv"
        '
        'passv
        '
        Me.passv.FillWeight = 30.0!
        Me.passv.HeaderText = "Pass."
        Me.passv.Name = "passv"
        '
        'car
        '
        Me.car.FillWeight = 40.0!
        Me.car.HeaderText = "Carico"
        Me.car.Name = "car"
        '
        'Scarico
        '
        Me.Scarico.FillWeight = 40.0!
        Me.Scarico.HeaderText = "Scarico"
        Me.Scarico.Name = "Scarico"
        '
        'EliminaToolStripMenuItem
        '
        Me.EliminaToolStripMenuItem.Name = "EliminaToolStripMenuItem"
        Me.EliminaToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.EliminaToolStripMenuItem.Text = "Elimina "
        '
        'view_lista_tipo_doc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 511)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_lista_tipo_doc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tipo documenti"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DuplicaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkmag As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkconail As System.Windows.Forms.CheckBox
    Friend WithEvents chkcsagr As System.Windows.Forms.CheckBox
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipodoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lettera As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents disnum As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents usapziv As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents mg As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pag As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents confat As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents vsb As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Neg As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cdoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ft As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents attv As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents passv As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents car As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Scarico As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents AzzeraContatoriToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtidcausmag As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtcausalemag As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents EliminaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
