<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_barcode_taglie_colori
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mai nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_barcode_taglie_colori))
        Me.dtgri1 = New qualera.custom_grid()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlssalva = New System.Windows.Forms.ToolStripButton()
        Me.tlselimina = New System.Windows.Forms.ToolStripButton()
        CType(Me.dtgri1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dtgri1
        '
        Me.dtgri1.AllowUserToAddRows = False
        Me.dtgri1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgri1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgri1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgri1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgri1.BackgroundColor = System.Drawing.Color.White
        Me.dtgri1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgri1.DefaultCellStyle = DataGridViewCellStyle2
        Me.dtgri1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgri1.GridColor = System.Drawing.Color.LightGray
        Me.dtgri1.Location = New System.Drawing.Point(0, 54)
        Me.dtgri1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgri1.Name = "dtgri1"
        Me.dtgri1.RowHeadersVisible = False
        Me.dtgri1.RowTemplate.Height = 24
        Me.dtgri1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgri1.Size = New System.Drawing.Size(574, 283)
        Me.dtgri1.TabIndex = 30
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlssalva, Me.tlselimina})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(574, 54)
        Me.ToolStrip1.TabIndex = 32
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlssalva
        '
        Me.tlssalva.Image = My.Resources.Resources.if_save_16088231
        Me.tlssalva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlssalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlssalva.Name = "tlssalva"
        Me.tlssalva.Size = New System.Drawing.Size(38, 51)
        Me.tlssalva.Text = "Salva"
        Me.tlssalva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlselimina
        '
        Me.tlselimina.Image = My.Resources.Resources.if_delete_outline_216169
        Me.tlselimina.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlselimina.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlselimina.Name = "tlselimina"
        Me.tlselimina.Size = New System.Drawing.Size(50, 51)
        Me.tlselimina.Text = "Elimina"
        Me.tlselimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'view_barcode_taglie_colori
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(574, 337)
        Me.Controls.Add(Me.dtgri1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_barcode_taglie_colori"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Barcode taglie colori"
        CType(Me.dtgri1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtgri1 As qualera.custom_grid
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlssalva As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlselimina As System.Windows.Forms.ToolStripButton
End Class
