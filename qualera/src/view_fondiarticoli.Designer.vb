<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_fondiarticoli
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_fondiarticoli))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tlsindietro = New System.Windows.Forms.ToolStripButton()
        Me.tlsinserisci = New System.Windows.Forms.ToolStripButton()
        Me.tlsmodifica = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtarticolo = New System.Windows.Forms.TextBox()
        Me.txtplafon = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtplafonscarico = New System.Windows.Forms.TextBox()
        Me.lnkarticolo = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.targa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.plafonsca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtsoggetto = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtfondosoggetto = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlsnuovo = New System.Windows.Forms.ToolStripButton()
        Me.tlsdettagli = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlselimina = New System.Windows.Forms.ToolStripButton()
        Me.tlsricarica = New System.Windows.Forms.ToolStripButton()
        Me.tlspulisci = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.82456!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.17544!))
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtarticolo, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtplafon, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtplafonscarico, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lnkarticolo, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(361, 19)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(341, 371)
        Me.TableLayoutPanel1.TabIndex = 26
        '
        'ToolStrip2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.ToolStrip2, 3)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsindietro, Me.tlsinserisci, Me.tlsmodifica})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(341, 54)
        Me.ToolStrip2.TabIndex = 202
        '
        'tlsindietro
        '
        Me.tlsindietro.Image = My.Resources.Resources.indietr32
        Me.tlsindietro.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsindietro.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsindietro.Name = "tlsindietro"
        Me.tlsindietro.Size = New System.Drawing.Size(52, 51)
        Me.tlsindietro.Text = "Indietro"
        Me.tlsindietro.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlsinserisci
        '
        Me.tlsinserisci.Image = My.Resources.Resources.if_save_16088231
        Me.tlsinserisci.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsinserisci.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsinserisci.Name = "tlsinserisci"
        Me.tlsinserisci.Size = New System.Drawing.Size(53, 51)
        Me.tlsinserisci.Text = "Inserisci"
        Me.tlsinserisci.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlsinserisci.Visible = False
        '
        'tlsmodifica
        '
        Me.tlsmodifica.Image = My.Resources.Resources.if_save_16088231
        Me.tlsmodifica.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsmodifica.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsmodifica.Name = "tlsmodifica"
        Me.tlsmodifica.Size = New System.Drawing.Size(60, 51)
        Me.tlsmodifica.Text = "Aggiorna"
        Me.tlsmodifica.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlsmodifica.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label2.Location = New System.Drawing.Point(8, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Plafon carico"
        '
        'txtarticolo
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtarticolo, 2)
        Me.txtarticolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtarticolo.Location = New System.Drawing.Point(83, 57)
        Me.txtarticolo.Name = "txtarticolo"
        Me.txtarticolo.ReadOnly = True
        Me.txtarticolo.Size = New System.Drawing.Size(255, 20)
        Me.txtarticolo.TabIndex = 2
        '
        'txtplafon
        '
        Me.txtplafon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtplafon.Location = New System.Drawing.Point(83, 83)
        Me.txtplafon.Name = "txtplafon"
        Me.txtplafon.Size = New System.Drawing.Size(71, 20)
        Me.txtplafon.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 13)
        Me.Label4.TabIndex = 203
        Me.Label4.Text = "Plafon scarico"
        '
        'txtplafonscarico
        '
        Me.txtplafonscarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtplafonscarico.Location = New System.Drawing.Point(83, 109)
        Me.txtplafonscarico.Name = "txtplafonscarico"
        Me.txtplafonscarico.Size = New System.Drawing.Size(71, 20)
        Me.txtplafonscarico.TabIndex = 204
        '
        'lnkarticolo
        '
        Me.lnkarticolo.AutoSize = True
        Me.lnkarticolo.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnkarticolo.Location = New System.Drawing.Point(35, 54)
        Me.lnkarticolo.Name = "lnkarticolo"
        Me.lnkarticolo.Size = New System.Drawing.Size(42, 26)
        Me.lnkarticolo.TabIndex = 205
        Me.lnkarticolo.TabStop = True
        Me.lnkarticolo.Text = "Articolo"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dtgrid)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(39, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(364, 315)
        Me.Panel1.TabIndex = 25
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.codice, Me.targa, Me.plafonsca})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle12
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.LightGray
        Me.dtgrid.Location = New System.Drawing.Point(0, 116)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(364, 199)
        Me.dtgrid.TabIndex = 19
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'codice
        '
        Me.codice.FillWeight = 70.0!
        Me.codice.HeaderText = "Articolo"
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'targa
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.targa.DefaultCellStyle = DataGridViewCellStyle13
        Me.targa.FillWeight = 40.0!
        Me.targa.HeaderText = "Plafon carico"
        Me.targa.Name = "targa"
        Me.targa.ReadOnly = True
        '
        'plafonsca
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.plafonsca.DefaultCellStyle = DataGridViewCellStyle14
        Me.plafonsca.FillWeight = 40.0!
        Me.plafonsca.HeaderText = "Plafon scarico"
        Me.plafonsca.Name = "plafonsca"
        Me.plafonsca.ReadOnly = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 54)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(364, 62)
        Me.Panel2.TabIndex = 26
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtsoggetto, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtfondosoggetto, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(364, 59)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 34)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 8, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Soggetto"
        '
        'txtsoggetto
        '
        Me.txtsoggetto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtsoggetto.Location = New System.Drawing.Point(59, 32)
        Me.txtsoggetto.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtsoggetto.Name = "txtsoggetto"
        Me.txtsoggetto.ReadOnly = True
        Me.txtsoggetto.Size = New System.Drawing.Size(302, 20)
        Me.txtsoggetto.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Fondo"
        '
        'txtfondosoggetto
        '
        Me.txtfondosoggetto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtfondosoggetto.Location = New System.Drawing.Point(59, 3)
        Me.txtfondosoggetto.Name = "txtfondosoggetto"
        Me.txtfondosoggetto.ReadOnly = True
        Me.txtfondosoggetto.Size = New System.Drawing.Size(302, 20)
        Me.txtfondosoggetto.TabIndex = 3
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsnuovo, Me.tlsdettagli, Me.ToolStripSeparator1, Me.tlselimina, Me.tlsricarica, Me.tlspulisci})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(364, 54)
        Me.ToolStrip1.TabIndex = 25
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlsnuovo
        '
        Me.tlsnuovo.Image = My.Resources.Resources.add132
        Me.tlsnuovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsnuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsnuovo.Name = "tlsnuovo"
        Me.tlsnuovo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.tlsnuovo.Size = New System.Drawing.Size(70, 51)
        Me.tlsnuovo.Text = "Aggiungi"
        Me.tlsnuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlsdettagli
        '
        Me.tlsdettagli.Image = My.Resources.Resources.edit32
        Me.tlsdettagli.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsdettagli.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsdettagli.Name = "tlsdettagli"
        Me.tlsdettagli.Size = New System.Drawing.Size(58, 51)
        Me.tlsdettagli.Text = "Modifica"
        Me.tlsdettagli.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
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
        'tlsricarica
        '
        Me.tlsricarica.Image = My.Resources.Resources.refresh
        Me.tlsricarica.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsricarica.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsricarica.Name = "tlsricarica"
        Me.tlsricarica.Size = New System.Drawing.Size(60, 51)
        Me.tlsricarica.Text = "Aggiorna"
        Me.tlsricarica.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlspulisci
        '
        Me.tlspulisci.Image = My.Resources.Resources.annull44a
        Me.tlspulisci.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlspulisci.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlspulisci.Name = "tlspulisci"
        Me.tlspulisci.Size = New System.Drawing.Size(52, 51)
        Me.tlspulisci.Text = "Annulla"
        Me.tlspulisci.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'view_fondiarticoli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(741, 409)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_fondiarticoli"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fondi articoli"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlsindietro As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsinserisci As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsmodifica As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtarticolo As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtsoggetto As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtfondosoggetto As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlsnuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsdettagli As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlselimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsricarica As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtplafon As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtplafonscarico As System.Windows.Forms.TextBox
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents targa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents plafonsca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lnkarticolo As System.Windows.Forms.LinkLabel
    Friend WithEvents tlspulisci As System.Windows.Forms.ToolStripButton
End Class
