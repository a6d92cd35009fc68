<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_elenco_invi_sian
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_elenco_invi_sian))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripSplitButton()
        Me.CartellaPrincipleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CartellaTemporaneaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LibaeraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chksoloanag = New System.Windows.Forms.CheckBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.btncerca_lotticonf = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtal = New System.Windows.Forms.DateTimePicker()
        Me.txtdal = New System.Windows.Forms.DateTimePicker()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SalvaInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminaDaCartellaTemporaneaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelezionaTuttoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeselezionaTuttoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminaRigheSelezionateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.dtgrid = New qualera.custom_grid()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewLinkColumn1 = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.file = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.stato = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.annota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Al = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipoinvio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripSeparator1, Me.ToolStripButton3, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(753, 70)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.elimina
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton1.Text = "Elimina"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CartellaPrincipleToolStripMenuItem, Me.CartellaTemporaneaToolStripMenuItem})
        Me.ToolStripButton2.Image = My.Resources.Resources.docmov
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(64, 67)
        Me.ToolStripButton2.Text = "Cartella"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CartellaPrincipleToolStripMenuItem
        '
        Me.CartellaPrincipleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApriToolStripMenuItem1})
        Me.CartellaPrincipleToolStripMenuItem.Name = "CartellaPrincipleToolStripMenuItem"
        Me.CartellaPrincipleToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.CartellaPrincipleToolStripMenuItem.Text = "Cartella principle"
        '
        'ApriToolStripMenuItem1
        '
        Me.ApriToolStripMenuItem1.Name = "ApriToolStripMenuItem1"
        Me.ApriToolStripMenuItem1.Size = New System.Drawing.Size(96, 22)
        Me.ApriToolStripMenuItem1.Text = "Apri"
        '
        'CartellaTemporaneaToolStripMenuItem
        '
        Me.CartellaTemporaneaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApriToolStripMenuItem, Me.LibaeraToolStripMenuItem})
        Me.CartellaTemporaneaToolStripMenuItem.Name = "CartellaTemporaneaToolStripMenuItem"
        Me.CartellaTemporaneaToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.CartellaTemporaneaToolStripMenuItem.Text = "Cartella temporanea"
        '
        'ApriToolStripMenuItem
        '
        Me.ApriToolStripMenuItem.Name = "ApriToolStripMenuItem"
        Me.ApriToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.ApriToolStripMenuItem.Text = "Apri"
        '
        'LibaeraToolStripMenuItem
        '
        Me.LibaeraToolStripMenuItem.Name = "LibaeraToolStripMenuItem"
        Me.LibaeraToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.LibaeraToolStripMenuItem.Text = "Libera"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 70)
        Me.ToolStripSeparator1.Visible = False
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.allgt
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton3.Text = "Info"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton3.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 70)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chksoloanag)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Controls.Add(Me.btncerca_lotticonf)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtal)
        Me.Panel1.Controls.Add(Me.txtdal)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 70)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(753, 62)
        Me.Panel1.TabIndex = 31
        '
        'chksoloanag
        '
        Me.chksoloanag.AutoSize = True
        Me.chksoloanag.Location = New System.Drawing.Point(54, 40)
        Me.chksoloanag.Name = "chksoloanag"
        Me.chksoloanag.Size = New System.Drawing.Size(106, 17)
        Me.chksoloanag.TabIndex = 208
        Me.chksoloanag.Text = "Solo anagrafiche"
        Me.chksoloanag.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Image = My.Resources.Resources._call
        Me.Button9.Location = New System.Drawing.Point(281, 14)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(42, 35)
        Me.Button9.TabIndex = 207
        Me.Button9.UseVisualStyleBackColor = True
        '
        'btncerca_lotticonf
        '
        Me.btncerca_lotticonf.Image = My.Resources.Resources._16bin
        Me.btncerca_lotticonf.Location = New System.Drawing.Point(330, 14)
        Me.btncerca_lotticonf.Margin = New System.Windows.Forms.Padding(2)
        Me.btncerca_lotticonf.Name = "btncerca_lotticonf"
        Me.btncerca_lotticonf.Size = New System.Drawing.Size(37, 35)
        Me.btncerca_lotticonf.TabIndex = 103
        Me.btncerca_lotticonf.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(156, 19)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "al"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 19)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Dal"
        '
        'txtal
        '
        Me.txtal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtal.Location = New System.Drawing.Point(175, 19)
        Me.txtal.Margin = New System.Windows.Forms.Padding(2)
        Me.txtal.Name = "txtal"
        Me.txtal.Size = New System.Drawing.Size(101, 20)
        Me.txtal.TabIndex = 5
        '
        'txtdal
        '
        Me.txtdal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdal.Location = New System.Drawing.Point(54, 19)
        Me.txtdal.Margin = New System.Windows.Forms.Padding(2)
        Me.txtdal.Name = "txtdal"
        Me.txtdal.Size = New System.Drawing.Size(98, 20)
        Me.txtdal.TabIndex = 4
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalvaInToolStripMenuItem, Me.EliminaDaCartellaTemporaneaToolStripMenuItem, Me.SelezionaTuttoToolStripMenuItem, Me.DeselezionaTuttoToolStripMenuItem, Me.EliminaRigheSelezionateToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(238, 114)
        '
        'SalvaInToolStripMenuItem
        '
        Me.SalvaInToolStripMenuItem.Name = "SalvaInToolStripMenuItem"
        Me.SalvaInToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.SalvaInToolStripMenuItem.Text = "Scarica file"
        '
        'EliminaDaCartellaTemporaneaToolStripMenuItem
        '
        Me.EliminaDaCartellaTemporaneaToolStripMenuItem.Name = "EliminaDaCartellaTemporaneaToolStripMenuItem"
        Me.EliminaDaCartellaTemporaneaToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.EliminaDaCartellaTemporaneaToolStripMenuItem.Text = "Elimina da cartella temporanea"
        '
        'SelezionaTuttoToolStripMenuItem
        '
        Me.SelezionaTuttoToolStripMenuItem.Name = "SelezionaTuttoToolStripMenuItem"
        Me.SelezionaTuttoToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.SelezionaTuttoToolStripMenuItem.Text = "Seleziona tutto"
        '
        'DeselezionaTuttoToolStripMenuItem
        '
        Me.DeselezionaTuttoToolStripMenuItem.Name = "DeselezionaTuttoToolStripMenuItem"
        Me.DeselezionaTuttoToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.DeselezionaTuttoToolStripMenuItem.Text = "Deseleziona tutto"
        '
        'EliminaRigheSelezionateToolStripMenuItem
        '
        Me.EliminaRigheSelezionateToolStripMenuItem.Name = "EliminaRigheSelezionateToolStripMenuItem"
        Me.EliminaRigheSelezionateToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.EliminaRigheSelezionateToolStripMenuItem.Text = "Elimina righe selezionate"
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
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewLinkColumn1, Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7})
        Me.dtgrid.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.LightGray
        Me.dtgrid.Location = New System.Drawing.Point(0, 132)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(753, 322)
        Me.dtgrid.TabIndex = 30
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.FillWeight = 10.0!
        Me.DataGridViewTextBoxColumn1.HeaderText = "N.°"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle12.Format = "d"
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn2.FillWeight = 20.0!
        Me.DataGridViewTextBoxColumn2.HeaderText = "Data"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewLinkColumn1
        '
        Me.DataGridViewLinkColumn1.FillWeight = 70.0!
        Me.DataGridViewLinkColumn1.HeaderText = "File"
        Me.DataGridViewLinkColumn1.Name = "DataGridViewLinkColumn1"
        Me.DataGridViewLinkColumn1.ReadOnly = True
        Me.DataGridViewLinkColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLinkColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.FillWeight = 20.0!
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Inviato"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Note"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle3.Format = "d"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn4.FillWeight = 20.0!
        Me.DataGridViewTextBoxColumn4.HeaderText = "Dal"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle4.Format = "d"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn5.FillWeight = 20.0!
        Me.DataGridViewTextBoxColumn5.HeaderText = "Al"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn6.FillWeight = 40.0!
        Me.DataGridViewTextBoxColumn6.HeaderText = "Tipo"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "tp"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'id
        '
        Me.id.FillWeight = 10.0!
        Me.id.HeaderText = "N.°"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        '
        'codice
        '
        DataGridViewCellStyle6.Format = "d"
        Me.codice.DefaultCellStyle = DataGridViewCellStyle6
        Me.codice.FillWeight = 20.0!
        Me.codice.HeaderText = "Data"
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'file
        '
        Me.file.FillWeight = 70.0!
        Me.file.HeaderText = "File"
        Me.file.Name = "file"
        Me.file.ReadOnly = True
        Me.file.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.file.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'stato
        '
        Me.stato.FillWeight = 20.0!
        Me.stato.HeaderText = "Inviato"
        Me.stato.Name = "stato"
        '
        'annota
        '
        Me.annota.HeaderText = "Note"
        Me.annota.Name = "annota"
        '
        'dal
        '
        DataGridViewCellStyle9.Format = "d"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.dal.DefaultCellStyle = DataGridViewCellStyle9
        Me.dal.FillWeight = 20.0!
        Me.dal.HeaderText = "Dal"
        Me.dal.Name = "dal"
        Me.dal.ReadOnly = True
        '
        'Al
        '
        DataGridViewCellStyle8.Format = "d"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.Al.DefaultCellStyle = DataGridViewCellStyle8
        Me.Al.FillWeight = 20.0!
        Me.Al.HeaderText = "Al"
        Me.Al.Name = "Al"
        Me.Al.ReadOnly = True
        '
        'tipoinvio
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.tipoinvio.DefaultCellStyle = DataGridViewCellStyle10
        Me.tipoinvio.FillWeight = 40.0!
        Me.tipoinvio.HeaderText = "Tipo"
        Me.tipoinvio.Name = "tipoinvio"
        '
        'tp
        '
        Me.tp.HeaderText = "tp"
        Me.tp.Name = "tp"
        Me.tp.Visible = False
        '
        'view_elenco_invi_sian
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(753, 454)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "view_elenco_invi_sian"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Elenco invio sian"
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
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtal As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtdal As System.Windows.Forms.DateTimePicker
    Friend WithEvents btncerca_lotticonf As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SalvaInToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents file As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents stato As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents annota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Al As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipoinvio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chksoloanag As System.Windows.Forms.CheckBox
    Friend WithEvents EliminaDaCartellaTemporaneaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents CartellaPrincipleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CartellaTemporaneaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApriToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LibaeraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApriToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelezionaTuttoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeselezionaTuttoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewLinkColumn1 As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EliminaRigheSelezionateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
