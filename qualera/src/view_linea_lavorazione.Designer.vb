<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_linea_lavorazione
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_linea_lavorazione))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnuovo = New System.Windows.Forms.ToolStripButton()
        Me.btnsalva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnelimina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkolive = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Olive = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnolive = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.fkart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Olio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cercaolio = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.resaolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fksansa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sansa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnsans = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.resasans = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkacqua = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.acqua = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnacq = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.resaaqc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qtamass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pred = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.avvia = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.btnsalva, Me.ToolStripSeparator1, Me.btnelimina, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 360)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(940, 55)
        Me.ToolStrip1.TabIndex = 34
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
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.codice, Me.fkolive, Me.Olive, Me.btnolive, Me.fkart, Me.Olio, Me.cercaolio, Me.resaolio, Me.fksansa, Me.sansa, Me.btnsans, Me.resasans, Me.fkacqua, Me.acqua, Me.btnacq, Me.resaaqc, Me.qtamass, Me.pred, Me.avvia})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.LightGray
        Me.dtgrid.Location = New System.Drawing.Point(0, 0)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgrid.Size = New System.Drawing.Size(940, 360)
        Me.dtgrid.TabIndex = 35
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.Visible = False
        '
        'codice
        '
        Me.codice.HeaderText = "Denominazione"
        Me.codice.Name = "codice"
        '
        'fkolive
        '
        Me.fkolive.HeaderText = "fkolive"
        Me.fkolive.Name = "fkolive"
        Me.fkolive.Visible = False
        '
        'Olive
        '
        Me.Olive.HeaderText = "Olive"
        Me.Olive.Name = "Olive"
        Me.Olive.ReadOnly = True
        '
        'btnolive
        '
        Me.btnolive.FillWeight = 10.0!
        Me.btnolive.HeaderText = ""
        Me.btnolive.Name = "btnolive"
        Me.btnolive.Text = "...."
        '
        'fkart
        '
        Me.fkart.HeaderText = "Fkart"
        Me.fkart.Name = "fkart"
        Me.fkart.Visible = False
        '
        'Olio
        '
        Me.Olio.HeaderText = "Olio"
        Me.Olio.Name = "Olio"
        Me.Olio.ReadOnly = True
        '
        'cercaolio
        '
        Me.cercaolio.FillWeight = 10.0!
        Me.cercaolio.HeaderText = ""
        Me.cercaolio.Name = "cercaolio"
        Me.cercaolio.Text = "...."
        '
        'resaolio
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.resaolio.DefaultCellStyle = DataGridViewCellStyle3
        Me.resaolio.FillWeight = 50.0!
        Me.resaolio.HeaderText = "Resa Olio"
        Me.resaolio.Name = "resaolio"
        '
        'fksansa
        '
        Me.fksansa.HeaderText = "fksansa"
        Me.fksansa.Name = "fksansa"
        Me.fksansa.Visible = False
        '
        'sansa
        '
        Me.sansa.FillWeight = 50.0!
        Me.sansa.HeaderText = "Sansa"
        Me.sansa.Name = "sansa"
        Me.sansa.ReadOnly = True
        '
        'btnsans
        '
        Me.btnsans.FillWeight = 10.0!
        Me.btnsans.HeaderText = ""
        Me.btnsans.Name = "btnsans"
        Me.btnsans.Text = "...."
        '
        'resasans
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.resasans.DefaultCellStyle = DataGridViewCellStyle4
        Me.resasans.FillWeight = 30.0!
        Me.resasans.HeaderText = "Resa Sansa"
        Me.resasans.Name = "resasans"
        '
        'fkacqua
        '
        Me.fkacqua.HeaderText = "fkacqua"
        Me.fkacqua.Name = "fkacqua"
        Me.fkacqua.Visible = False
        '
        'acqua
        '
        Me.acqua.FillWeight = 50.0!
        Me.acqua.HeaderText = "Acqua"
        Me.acqua.Name = "acqua"
        Me.acqua.ReadOnly = True
        '
        'btnacq
        '
        Me.btnacq.FillWeight = 10.0!
        Me.btnacq.HeaderText = ""
        Me.btnacq.Name = "btnacq"
        Me.btnacq.Text = "...."
        '
        'resaaqc
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.resaaqc.DefaultCellStyle = DataGridViewCellStyle5
        Me.resaaqc.FillWeight = 30.0!
        Me.resaaqc.HeaderText = "Resa Acqua"
        Me.resaaqc.Name = "resaaqc"
        '
        'qtamass
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.qtamass.DefaultCellStyle = DataGridViewCellStyle6
        Me.qtamass.FillWeight = 50.0!
        Me.qtamass.HeaderText = "Qtà Max"
        Me.qtamass.Name = "qtamass"
        '
        'pred
        '
        Me.pred.FillWeight = 30.0!
        Me.pred.HeaderText = "Pred."
        Me.pred.Name = "pred"
        '
        'avvia
        '
        Me.avvia.FillWeight = 30.0!
        Me.avvia.HeaderText = ""
        Me.avvia.Name = "avvia"
        Me.avvia.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.avvia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.avvia.Text = "Avvia"
        Me.avvia.UseColumnTextForLinkValue = True
        Me.avvia.Visible = False
        '
        'view_linea_lavorazione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(940, 415)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_linea_lavorazione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Linea di lavorazione"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnnuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnsalva As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnelimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkolive As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Olive As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnolive As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents fkart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Olio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cercaolio As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents resaolio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fksansa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sansa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnsans As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents resasans As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkacqua As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents acqua As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnacq As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents resaaqc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qtamass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pred As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents avvia As System.Windows.Forms.DataGridViewLinkColumn
End Class
