<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_listino_vendite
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_listino_vendite))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tlsesportalistino = New System.Windows.Forms.ToolStripButton
        Me.tlsaggiornaprezzi = New System.Windows.Forms.ToolStripButton
        Me.dtgrid = New qualera.custom_grid
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.denominazione = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.sel = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsesportalistino, Me.tlsaggiornaprezzi})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(396, 54)
        Me.ToolStrip1.TabIndex = 22
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlsesportalistino
        '
        Me.tlsesportalistino.Image = My.Resources.Resources.esporta32
        Me.tlsesportalistino.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsesportalistino.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsesportalistino.Name = "tlsesportalistino"
        Me.tlsesportalistino.Size = New System.Drawing.Size(81, 51)
        Me.tlsesportalistino.Text = "Esporta listini"
        Me.tlsesportalistino.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlsaggiornaprezzi
        '
        Me.tlsaggiornaprezzi.Image = My.Resources.Resources.lt
        Me.tlsaggiornaprezzi.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsaggiornaprezzi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsaggiornaprezzi.Name = "tlsaggiornaprezzi"
        Me.tlsaggiornaprezzi.Size = New System.Drawing.Size(93, 51)
        Me.tlsaggiornaprezzi.Text = "Aggiorna prezzi"
        Me.tlsaggiornaprezzi.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.codice, Me.denominazione, Me.sel})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.LightGray
        Me.dtgrid.Location = New System.Drawing.Point(0, 54)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgrid.Size = New System.Drawing.Size(396, 296)
        Me.dtgrid.TabIndex = 21
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.Visible = False
        '
        'codice
        '
        Me.codice.FillWeight = 120.0!
        Me.codice.HeaderText = "Denominazione"
        Me.codice.Name = "codice"
        '
        'denominazione
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.denominazione.DefaultCellStyle = DataGridViewCellStyle3
        Me.denominazione.FillWeight = 50.0!
        Me.denominazione.HeaderText = "Ricarico"
        Me.denominazione.Name = "denominazione"
        '
        'sel
        '
        Me.sel.FillWeight = 30.0!
        Me.sel.HeaderText = ""
        Me.sel.Name = "sel"
        '
        'view_listino_vendite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(396, 350)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_listino_vendite"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Listini vendite"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents denominazione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlsesportalistino As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsaggiornaprezzi As System.Windows.Forms.ToolStripButton
End Class
