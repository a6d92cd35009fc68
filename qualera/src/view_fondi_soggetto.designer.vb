<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_fondi_soggetto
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_fondi_soggetto))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtcap = New System.Windows.Forms.TextBox()
        Me.txtcitta = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtprov = New System.Windows.Forms.TextBox()
        Me.lnkcitta = New System.Windows.Forms.LinkLabel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tlsindietro = New System.Windows.Forms.ToolStripButton()
        Me.tlsinserisci = New System.Windows.Forms.ToolStripButton()
        Me.tlsmodifica = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtsoggetto = New System.Windows.Forms.TextBox()
        Me.txtfondo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtparticella = New System.Windows.Forms.TextBox()
        Me.txtindirizzo = New System.Windows.Forms.TextBox()
        Me.lnksoggetto = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.targa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.particella = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkanag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lnkcaricasoggetti = New System.Windows.Forms.LinkLabel()
        Me.txtcercasoggetto = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlsnuovo = New System.Windows.Forms.ToolStripButton()
        Me.tlsdettagli = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlselimina = New System.Windows.Forms.ToolStripButton()
        Me.tlsricarica = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tlspulisci = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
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
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 62.37624!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 37.62376!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtsoggetto, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtfondo, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtparticella, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtindirizzo, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lnksoggetto, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(451, 44)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(341, 371)
        Me.TableLayoutPanel1.TabIndex = 24
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 5
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanel3, 3)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.txtcap, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtcitta, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtprov, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lnkcitta, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(59, 161)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(279, 31)
        Me.TableLayoutPanel3.TabIndex = 205
        '
        'txtcap
        '
        Me.txtcap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcap.Location = New System.Drawing.Point(3, 6)
        Me.txtcap.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtcap.Name = "txtcap"
        Me.txtcap.Size = New System.Drawing.Size(44, 20)
        Me.txtcap.TabIndex = 6
        '
        'txtcitta
        '
        Me.txtcitta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcitta.Location = New System.Drawing.Point(87, 6)
        Me.txtcitta.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtcitta.Name = "txtcitta"
        Me.txtcitta.Size = New System.Drawing.Size(124, 20)
        Me.txtcitta.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label7.Location = New System.Drawing.Point(217, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 31)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Prov."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtprov
        '
        Me.txtprov.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprov.Location = New System.Drawing.Point(255, 6)
        Me.txtprov.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtprov.Name = "txtprov"
        Me.txtprov.Size = New System.Drawing.Size(21, 20)
        Me.txtprov.TabIndex = 8
        '
        'lnkcitta
        '
        Me.lnkcitta.AutoSize = True
        Me.lnkcitta.Location = New System.Drawing.Point(53, 0)
        Me.lnkcitta.Name = "lnkcitta"
        Me.lnkcitta.Size = New System.Drawing.Size(28, 13)
        Me.lnkcitta.TabIndex = 11
        Me.lnkcitta.TabStop = True
        Me.lnkcitta.Text = "Città"
        '
        'ToolStrip2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.ToolStrip2, 4)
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
        Me.Label2.Location = New System.Drawing.Point(16, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Fondo"
        '
        'txtsoggetto
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtsoggetto, 2)
        Me.txtsoggetto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtsoggetto.Location = New System.Drawing.Point(59, 57)
        Me.txtsoggetto.Name = "txtsoggetto"
        Me.txtsoggetto.Size = New System.Drawing.Size(217, 20)
        Me.txtsoggetto.TabIndex = 2
        '
        'txtfondo
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtfondo, 3)
        Me.txtfondo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtfondo.Location = New System.Drawing.Point(59, 83)
        Me.txtfondo.Name = "txtfondo"
        Me.txtfondo.Size = New System.Drawing.Size(279, 20)
        Me.txtfondo.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label4.Location = New System.Drawing.Point(3, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 26)
        Me.Label4.TabIndex = 203
        Me.Label4.Text = "Particella"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label5.Location = New System.Drawing.Point(8, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 26)
        Me.Label5.TabIndex = 204
        Me.Label5.Text = "Indirizzo"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label8.Location = New System.Drawing.Point(27, 158)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(26, 37)
        Me.Label8.TabIndex = 206
        Me.Label8.Text = "Cap"
        '
        'txtparticella
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtparticella, 3)
        Me.txtparticella.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtparticella.Location = New System.Drawing.Point(59, 109)
        Me.txtparticella.Name = "txtparticella"
        Me.txtparticella.Size = New System.Drawing.Size(279, 20)
        Me.txtparticella.TabIndex = 4
        '
        'txtindirizzo
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtindirizzo, 3)
        Me.txtindirizzo.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtindirizzo.Location = New System.Drawing.Point(59, 135)
        Me.txtindirizzo.Name = "txtindirizzo"
        Me.txtindirizzo.Size = New System.Drawing.Size(279, 20)
        Me.txtindirizzo.TabIndex = 5
        '
        'lnksoggetto
        '
        Me.lnksoggetto.AutoSize = True
        Me.lnksoggetto.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnksoggetto.Location = New System.Drawing.Point(3, 54)
        Me.lnksoggetto.Name = "lnksoggetto"
        Me.lnksoggetto.Size = New System.Drawing.Size(50, 26)
        Me.lnksoggetto.TabIndex = 207
        Me.lnksoggetto.TabStop = True
        Me.lnksoggetto.Text = "Soggetto"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dtgrid)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(69, 74)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(403, 315)
        Me.Panel1.TabIndex = 23
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.codice, Me.targa, Me.particella, Me.fkanag})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle4
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.LightGray
        Me.dtgrid.Location = New System.Drawing.Point(0, 93)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(403, 222)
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
        Me.codice.FillWeight = 50.0!
        Me.codice.HeaderText = "Soggetto"
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'targa
        '
        Me.targa.FillWeight = 30.0!
        Me.targa.HeaderText = "Fondo"
        Me.targa.Name = "targa"
        Me.targa.ReadOnly = True
        '
        'particella
        '
        Me.particella.FillWeight = 50.0!
        Me.particella.HeaderText = "Particella"
        Me.particella.Name = "particella"
        Me.particella.ReadOnly = True
        '
        'fkanag
        '
        Me.fkanag.HeaderText = "fkanag"
        Me.fkanag.Name = "fkanag"
        Me.fkanag.ReadOnly = True
        Me.fkanag.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 54)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(403, 39)
        Me.Panel2.TabIndex = 26
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lnkcaricasoggetti, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtcercasoggetto, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(403, 34)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'lnkcaricasoggetti
        '
        Me.lnkcaricasoggetti.AutoSize = True
        Me.lnkcaricasoggetti.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnkcaricasoggetti.Location = New System.Drawing.Point(3, 0)
        Me.lnkcaricasoggetti.Name = "lnkcaricasoggetti"
        Me.lnkcaricasoggetti.Size = New System.Drawing.Size(46, 34)
        Me.lnkcaricasoggetti.TabIndex = 25
        Me.lnkcaricasoggetti.TabStop = True
        Me.lnkcaricasoggetti.Text = "Soggetti"
        '
        'txtcercasoggetto
        '
        Me.txtcercasoggetto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcercasoggetto.Location = New System.Drawing.Point(55, 6)
        Me.txtcercasoggetto.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtcercasoggetto.Name = "txtcercasoggetto"
        Me.txtcercasoggetto.Size = New System.Drawing.Size(345, 20)
        Me.txtcercasoggetto.TabIndex = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsnuovo, Me.tlsdettagli, Me.ToolStripSeparator1, Me.tlselimina, Me.tlsricarica, Me.ToolStripSeparator2, Me.ToolStripButton1, Me.tlspulisci})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(403, 54)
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.lt
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(49, 51)
        Me.ToolStripButton1.Text = "Articoli"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'view_fondi_soggetto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(804, 462)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_fondi_soggetto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fondi agricoli"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtsoggetto As System.Windows.Forms.TextBox
    Friend WithEvents txtfondo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtcercasoggetto As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlsnuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsdettagli As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlselimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsricarica As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtcap As System.Windows.Forms.TextBox
    Friend WithEvents txtcitta As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtprov As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtparticella As System.Windows.Forms.TextBox
    Friend WithEvents txtindirizzo As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lnksoggetto As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkcitta As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkcaricasoggetti As System.Windows.Forms.LinkLabel
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents targa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents particella As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkanag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tlspulisci As System.Windows.Forms.ToolStripButton
End Class
