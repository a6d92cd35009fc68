<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_registro_imballi_primari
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_registro_imballi_primari))
        Me.dtgrid = New System.Windows.Forms.DataGridView()
        Me.idrigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fksogg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.soggetto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkimb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.imballo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkaroma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aroma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lotto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnuovo = New System.Windows.Forms.ToolStripButton()
        Me.btnsalva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnelimina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnlotti = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnarticoli = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnimballo = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idrigo, Me.fksogg, Me.soggetto, Me.fkimb, Me.imballo, Me.fkaroma, Me.aroma, Me.lotto})
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.Location = New System.Drawing.Point(0, 126)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgrid.Size = New System.Drawing.Size(765, 390)
        Me.dtgrid.TabIndex = 3
        '
        'idrigo
        '
        Me.idrigo.HeaderText = "id"
        Me.idrigo.Name = "idrigo"
        Me.idrigo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.idrigo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.idrigo.Visible = False
        '
        'fksogg
        '
        Me.fksogg.HeaderText = "fksogg"
        Me.fksogg.Name = "fksogg"
        Me.fksogg.Visible = False
        '
        'soggetto
        '
        Me.soggetto.HeaderText = "Fornitore"
        Me.soggetto.Name = "soggetto"
        Me.soggetto.ReadOnly = True
        '
        'fkimb
        '
        Me.fkimb.HeaderText = "fkimb"
        Me.fkimb.Name = "fkimb"
        Me.fkimb.Visible = False
        '
        'imballo
        '
        Me.imballo.HeaderText = "Imballo"
        Me.imballo.Name = "imballo"
        Me.imballo.ReadOnly = True
        '
        'fkaroma
        '
        Me.fkaroma.HeaderText = "fkaroma"
        Me.fkaroma.Name = "fkaroma"
        Me.fkaroma.Visible = False
        '
        'aroma
        '
        Me.aroma.HeaderText = "Aroma"
        Me.aroma.Name = "aroma"
        Me.aroma.ReadOnly = True
        '
        'lotto
        '
        Me.lotto.HeaderText = "Lotto"
        Me.lotto.Name = "lotto"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.btnsalva, Me.ToolStripSeparator1, Me.btnelimina, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(765, 75)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnnuovo
        '
        Me.btnnuovo.Image = Global.qualera.My.Resources.Resources.nuovo
        Me.btnnuovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnnuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnuovo.Name = "btnnuovo"
        Me.btnnuovo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnnuovo.Size = New System.Drawing.Size(67, 72)
        Me.btnnuovo.Text = "Nuovo"
        Me.btnnuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnsalva
        '
        Me.btnsalva.Image = Global.qualera.My.Resources.Resources.salva
        Me.btnsalva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnsalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnsalva.Name = "btnsalva"
        Me.btnsalva.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnsalva.Size = New System.Drawing.Size(62, 72)
        Me.btnsalva.Text = "Salva"
        Me.btnsalva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 75)
        '
        'btnelimina
        '
        Me.btnelimina.Image = Global.qualera.My.Resources.Resources.elimina
        Me.btnelimina.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnelimina.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnelimina.Name = "btnelimina"
        Me.btnelimina.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnelimina.Size = New System.Drawing.Size(72, 72)
        Me.btnelimina.Text = "Elimina"
        Me.btnelimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 75)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnlotti, Me.ToolStripSeparator3, Me.btnarticoli, Me.ToolStripSeparator4, Me.btnimballo})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 516)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(765, 59)
        Me.ToolStrip2.TabIndex = 50
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btnlotti
        '
        Me.btnlotti.Image = Global.qualera.My.Resources.Resources.ct
        Me.btnlotti.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnlotti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnlotti.Name = "btnlotti"
        Me.btnlotti.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnlotti.Size = New System.Drawing.Size(83, 56)
        Me.btnlotti.Text = "Fornitore"
        Me.btnlotti.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 59)
        '
        'btnarticoli
        '
        Me.btnarticoli.Image = Global.qualera.My.Resources.Resources.rcp
        Me.btnarticoli.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnarticoli.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnarticoli.Name = "btnarticoli"
        Me.btnarticoli.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnarticoli.Size = New System.Drawing.Size(74, 56)
        Me.btnarticoli.Text = "Imballo"
        Me.btnarticoli.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 59)
        '
        'btnimballo
        '
        Me.btnimballo.Image = Global.qualera.My.Resources.Resources.lt
        Me.btnimballo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnimballo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnimballo.Name = "btnimballo"
        Me.btnimballo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnimballo.Size = New System.Drawing.Size(68, 56)
        Me.btnimballo.Text = "Aroma"
        Me.btnimballo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 75)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(765, 51)
        Me.Panel1.TabIndex = 51
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Lotto"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(65, 9)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(236, 24)
        Me.TextBox1.TabIndex = 0
        '
        'view_registro_imballi_primari
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(765, 575)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_registro_imballi_primari"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registro imballi primari"
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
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
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnarticoli As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnimballo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnlotti As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents idrigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fksogg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents soggetto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkimb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents imballo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkaroma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aroma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lotto As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
