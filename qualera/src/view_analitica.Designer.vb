<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_analitica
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_analitica))
        Me.dtgrid = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnuovo = New System.Windows.Forms.ToolStripButton()
        Me.btnsalva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnelimina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.art = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Acid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.limacd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.peros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.limper = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.k232 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.k232max = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.k270 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.k270lim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.deltak = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.deltakmax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stigna = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stigmalim = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.alchi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.alchimax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.fkart, Me.codice, Me.art, Me.Acid, Me.limacd, Me.peros, Me.limper, Me.k232, Me.k232max, Me.k270, Me.k270lim, Me.deltak, Me.deltakmax, Me.Stigna, Me.stigmalim, Me.alchi, Me.alchimax})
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
        Me.dtgrid.Location = New System.Drawing.Point(0, 0)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgrid.Size = New System.Drawing.Size(842, 329)
        Me.dtgrid.TabIndex = 27
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.btnsalva, Me.ToolStripSeparator1, Me.btnelimina, Me.ToolStripSeparator2, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 329)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(842, 55)
        Me.ToolStrip1.TabIndex = 28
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
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.Visible = False
        '
        'fkart
        '
        Me.fkart.HeaderText = "fkart"
        Me.fkart.Name = "fkart"
        Me.fkart.Visible = False
        '
        'codice
        '
        Me.codice.FillWeight = 150.0!
        Me.codice.HeaderText = "Articolo"
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'art
        '
        Me.art.FillWeight = 10.0!
        Me.art.HeaderText = ""
        Me.art.Name = "art"
        Me.art.Text = "..."
        Me.art.Visible = False
        '
        'Acid
        '
        Me.Acid.FillWeight = 30.0!
        Me.Acid.HeaderText = "Acid"
        Me.Acid.Name = "Acid"
        '
        'limacd
        '
        Me.limacd.FillWeight = 20.0!
        Me.limacd.HeaderText = "Max°"
        Me.limacd.Name = "limacd"
        '
        'peros
        '
        Me.peros.FillWeight = 30.0!
        Me.peros.HeaderText = "Peross."
        Me.peros.Name = "peros"
        '
        'limper
        '
        Me.limper.FillWeight = 20.0!
        Me.limper.HeaderText = "Max°"
        Me.limper.Name = "limper"
        '
        'k232
        '
        Me.k232.FillWeight = 30.0!
        Me.k232.HeaderText = "K232"
        Me.k232.Name = "k232"
        '
        'k232max
        '
        Me.k232max.FillWeight = 20.0!
        Me.k232max.HeaderText = "Max°"
        Me.k232max.Name = "k232max"
        '
        'k270
        '
        Me.k270.FillWeight = 30.0!
        Me.k270.HeaderText = "K270"
        Me.k270.Name = "k270"
        '
        'k270lim
        '
        Me.k270lim.FillWeight = 20.0!
        Me.k270lim.HeaderText = "Max°"
        Me.k270lim.Name = "k270lim"
        '
        'deltak
        '
        Me.deltak.FillWeight = 30.0!
        Me.deltak.HeaderText = "DeltaK"
        Me.deltak.Name = "deltak"
        '
        'deltakmax
        '
        Me.deltakmax.FillWeight = 20.0!
        Me.deltakmax.HeaderText = "Max"
        Me.deltakmax.Name = "deltakmax"
        '
        'Stigna
        '
        Me.Stigna.FillWeight = 30.0!
        Me.Stigna.HeaderText = "Stigma"
        Me.Stigna.Name = "Stigna"
        '
        'stigmalim
        '
        Me.stigmalim.FillWeight = 20.0!
        Me.stigmalim.HeaderText = "Max°"
        Me.stigmalim.Name = "stigmalim"
        '
        'alchi
        '
        Me.alchi.FillWeight = 30.0!
        Me.alchi.HeaderText = "Alchi"
        Me.alchi.Name = "alchi"
        '
        'alchimax
        '
        Me.alchimax.FillWeight = 20.0!
        Me.alchimax.HeaderText = "Max°"
        Me.alchimax.Name = "alchimax"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.excel1
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(114, 52)
        Me.ToolStripButton1.Text = "Certificato"
        '
        'view_analitica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(842, 384)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_analitica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Analitica"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtgrid As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnnuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnsalva As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnelimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents art As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Acid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents limacd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents peros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents limper As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents k232 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents k232max As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents k270 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents k270lim As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents deltak As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents deltakmax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stigna As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stigmalim As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents alchi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents alchimax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
End Class
