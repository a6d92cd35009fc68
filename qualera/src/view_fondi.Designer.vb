<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_fondi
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_fondi))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnuovo = New System.Windows.Forms.ToolStripButton()
        Me.btnsalva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnelimina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txttotbio = New System.Windows.Forms.TextBox()
        Me.txttotdop = New System.Windows.Forms.TextBox()
        Me.txttotacqua = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NuovoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.prod = New System.Windows.Forms.ToolStripMenuItem()
        Me.prod1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.prod2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.vffvf = New System.Windows.Forms.ToolStripSeparator()
        Me.annullaprod = New System.Windows.Forms.ToolStripMenuItem()
        Me.annullaprod1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.annullaprod2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkanagrafica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.part = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkacqua1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkacqua = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnacqua = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.acqua = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dispacqua = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkdop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dop1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btndop = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.dop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dispdop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkbio1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bio1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bntbio = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.bio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dispbio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.btnsalva, Me.ToolStripSeparator1, Me.btnelimina, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 459)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1102, 55)
        Me.ToolStrip1.TabIndex = 32
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnnuovo
        '
        Me.btnnuovo.Image = My.Resources.Resources.nuovo
        Me.btnnuovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnnuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnuovo.Name = "btnnuovo"
        Me.btnnuovo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnnuovo.Size = New System.Drawing.Size(105, 52)
        Me.btnnuovo.Text = "Nuovo"
        '
        'btnsalva
        '
        Me.btnsalva.Image = My.Resources.Resources.salva
        Me.btnsalva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnsalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnsalva.Name = "btnsalva"
        Me.btnsalva.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnsalva.Size = New System.Drawing.Size(96, 52)
        Me.btnsalva.Text = "Salva"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'btnelimina
        '
        Me.btnelimina.Image = My.Resources.Resources.elimina
        Me.btnelimina.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnelimina.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnelimina.Name = "btnelimina"
        Me.btnelimina.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnelimina.Size = New System.Drawing.Size(108, 52)
        Me.btnelimina.Text = "Elimina"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txttotbio)
        Me.Panel1.Controls.Add(Me.txttotdop)
        Me.Panel1.Controls.Add(Me.txttotacqua)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 422)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1102, 37)
        Me.Panel1.TabIndex = 33
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(363, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 15)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Tot. Prod 2"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(193, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Tot. Prod 1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 15)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Tot. Prod"
        '
        'txttotbio
        '
        Me.txttotbio.Location = New System.Drawing.Point(444, 6)
        Me.txttotbio.Name = "txttotbio"
        Me.txttotbio.ReadOnly = True
        Me.txttotbio.Size = New System.Drawing.Size(86, 21)
        Me.txttotbio.TabIndex = 2
        Me.txttotbio.Text = "0"
        Me.txttotbio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txttotdop
        '
        Me.txttotdop.Location = New System.Drawing.Point(263, 6)
        Me.txttotdop.Name = "txttotdop"
        Me.txttotdop.ReadOnly = True
        Me.txttotdop.Size = New System.Drawing.Size(94, 21)
        Me.txttotdop.TabIndex = 1
        Me.txttotdop.Text = "0"
        Me.txttotdop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txttotacqua
        '
        Me.txttotacqua.Location = New System.Drawing.Point(76, 5)
        Me.txttotacqua.Name = "txttotacqua"
        Me.txttotacqua.ReadOnly = True
        Me.txttotacqua.Size = New System.Drawing.Size(111, 21)
        Me.txttotacqua.TabIndex = 0
        Me.txttotacqua.Text = "0"
        Me.txttotacqua.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuovoToolStripMenuItem, Me.ToolStripSeparator3, Me.prod, Me.prod1, Me.prod2, Me.vffvf, Me.annullaprod, Me.annullaprod1, Me.annullaprod2})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(175, 170)
        '
        'NuovoToolStripMenuItem
        '
        Me.NuovoToolStripMenuItem.Name = "NuovoToolStripMenuItem"
        Me.NuovoToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.NuovoToolStripMenuItem.Text = "Nuovo"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(171, 6)
        '
        'prod
        '
        Me.prod.Name = "prod"
        Me.prod.Size = New System.Drawing.Size(174, 22)
        Me.prod.Text = "Prodotto"
        '
        'prod1
        '
        Me.prod1.Name = "prod1"
        Me.prod1.Size = New System.Drawing.Size(174, 22)
        Me.prod1.Text = "Prodotto 1"
        '
        'prod2
        '
        Me.prod2.Name = "prod2"
        Me.prod2.Size = New System.Drawing.Size(174, 22)
        Me.prod2.Text = "Prodotto 2"
        '
        'vffvf
        '
        Me.vffvf.Name = "vffvf"
        Me.vffvf.Size = New System.Drawing.Size(171, 6)
        '
        'annullaprod
        '
        Me.annullaprod.Name = "annullaprod"
        Me.annullaprod.Size = New System.Drawing.Size(174, 22)
        Me.annullaprod.Text = "Annulla Prodotto"
        '
        'annullaprod1
        '
        Me.annullaprod1.Name = "annullaprod1"
        Me.annullaprod1.Size = New System.Drawing.Size(174, 22)
        Me.annullaprod1.Text = "Annulla Prodotto 1"
        '
        'annullaprod2
        '
        Me.annullaprod2.Name = "annullaprod2"
        Me.annullaprod2.Size = New System.Drawing.Size(174, 22)
        Me.annullaprod2.Text = "Annulla Prodotto 2"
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
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.fkanagrafica, Me.codice, Me.part, Me.fkacqua1, Me.fkacqua, Me.btnacqua, Me.acqua, Me.dispacqua, Me.fkdop, Me.dop1, Me.btndop, Me.dop, Me.dispdop, Me.fkbio1, Me.bio1, Me.bntbio, Me.bio, Me.dispbio})
        Me.dtgrid.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle11
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.LightGray
        Me.dtgrid.Location = New System.Drawing.Point(0, 0)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgrid.Size = New System.Drawing.Size(1102, 422)
        Me.dtgrid.TabIndex = 31
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.Visible = False
        '
        'fkanagrafica
        '
        Me.fkanagrafica.HeaderText = "fkanagrafica"
        Me.fkanagrafica.Name = "fkanagrafica"
        Me.fkanagrafica.Visible = False
        '
        'codice
        '
        Me.codice.FillWeight = 120.0!
        Me.codice.HeaderText = "Denominazione"
        Me.codice.Name = "codice"
        '
        'part
        '
        Me.part.FillWeight = 60.0!
        Me.part.HeaderText = "Foglio-Particella"
        Me.part.Name = "part"
        '
        'fkacqua1
        '
        Me.fkacqua1.HeaderText = "fkacqua"
        Me.fkacqua1.Name = "fkacqua1"
        Me.fkacqua1.Visible = False
        '
        'fkacqua
        '
        Me.fkacqua.FillWeight = 50.0!
        Me.fkacqua.HeaderText = "Prod"
        Me.fkacqua.Name = "fkacqua"
        Me.fkacqua.ReadOnly = True
        '
        'btnacqua
        '
        Me.btnacqua.FillWeight = 10.0!
        Me.btnacqua.HeaderText = ""
        Me.btnacqua.Name = "btnacqua"
        Me.btnacqua.Text = "..."
        Me.btnacqua.Visible = False
        '
        'acqua
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.NullValue = "0"
        Me.acqua.DefaultCellStyle = DataGridViewCellStyle1
        Me.acqua.FillWeight = 40.0!
        Me.acqua.HeaderText = "Plafon"
        Me.acqua.Name = "acqua"
        '
        'dispacqua
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dispacqua.DefaultCellStyle = DataGridViewCellStyle2
        Me.dispacqua.FillWeight = 40.0!
        Me.dispacqua.HeaderText = "Disp."
        Me.dispacqua.Name = "dispacqua"
        Me.dispacqua.ReadOnly = True
        '
        'fkdop
        '
        Me.fkdop.HeaderText = "fkdop"
        Me.fkdop.Name = "fkdop"
        Me.fkdop.Visible = False
        '
        'dop1
        '
        Me.dop1.FillWeight = 50.0!
        Me.dop1.HeaderText = "Prod.1"
        Me.dop1.Name = "dop1"
        '
        'btndop
        '
        Me.btndop.FillWeight = 10.0!
        Me.btndop.HeaderText = ""
        Me.btndop.Name = "btndop"
        Me.btndop.Text = "..."
        Me.btndop.Visible = False
        '
        'dop
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.NullValue = "0"
        Me.dop.DefaultCellStyle = DataGridViewCellStyle3
        Me.dop.FillWeight = 40.0!
        Me.dop.HeaderText = "Plafon"
        Me.dop.Name = "dop"
        '
        'dispdop
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dispdop.DefaultCellStyle = DataGridViewCellStyle4
        Me.dispdop.FillWeight = 40.0!
        Me.dispdop.HeaderText = "Disp"
        Me.dispdop.Name = "dispdop"
        Me.dispdop.ReadOnly = True
        '
        'fkbio1
        '
        Me.fkbio1.HeaderText = "fkbio"
        Me.fkbio1.Name = "fkbio1"
        Me.fkbio1.Visible = False
        '
        'bio1
        '
        Me.bio1.FillWeight = 50.0!
        Me.bio1.HeaderText = "Prod.2"
        Me.bio1.Name = "bio1"
        '
        'bntbio
        '
        Me.bntbio.FillWeight = 10.0!
        Me.bntbio.HeaderText = ""
        Me.bntbio.Name = "bntbio"
        Me.bntbio.Text = "..."
        Me.bntbio.Visible = False
        '
        'bio
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.NullValue = "0"
        Me.bio.DefaultCellStyle = DataGridViewCellStyle5
        Me.bio.FillWeight = 40.0!
        Me.bio.HeaderText = "Plafon"
        Me.bio.Name = "bio"
        Me.bio.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'dispbio
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dispbio.DefaultCellStyle = DataGridViewCellStyle6
        Me.dispbio.FillWeight = 40.0!
        Me.dispbio.HeaderText = "Disp."
        Me.dispbio.Name = "dispbio"
        Me.dispbio.ReadOnly = True
        '
        'view_fondi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1102, 514)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_fondi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fondi"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnnuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnsalva As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnelimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txttotbio As System.Windows.Forms.TextBox
    Friend WithEvents txttotdop As System.Windows.Forms.TextBox
    Friend WithEvents txttotacqua As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents prod As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents prod1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents prod2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents vffvf As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents annullaprod As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents annullaprod1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents annullaprod2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuovoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkanagrafica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents part As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkacqua1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkacqua As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnacqua As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents acqua As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dispacqua As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkdop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dop1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btndop As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents dop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dispdop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkbio1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bio1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bntbio As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents bio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dispbio As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
