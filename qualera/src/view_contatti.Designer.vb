<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_contatti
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_contatti))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tlsindietro = New System.Windows.Forms.ToolStripButton()
        Me.tlsinserisci = New System.Windows.Forms.ToolStripButton()
        Me.tlsmodifica = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtsoggetto = New System.Windows.Forms.TextBox()
        Me.txtreferente = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txttelefono = New System.Windows.Forms.TextBox()
        Me.txtfax = New System.Windows.Forms.TextBox()
        Me.txtcellulare = New System.Windows.Forms.TextBox()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.txtnote = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chksel = New System.Windows.Forms.CheckBox()
        Me.lnkcarsog = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.targa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lnkcercasoggetto = New System.Windows.Forms.LinkLabel()
        Me.txtcercasoggetto = New System.Windows.Forms.TextBox()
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
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 62.37624!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 37.62376!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtsoggetto, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtreferente, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txttelefono, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtfax, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtcellulare, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtemail, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtnote, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.chksel, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lnkcarsog, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(504, 79)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(307, 289)
        Me.TableLayoutPanel1.TabIndex = 24
        '
        'ToolStrip2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.ToolStrip2, 4)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsindietro, Me.tlsinserisci, Me.tlsmodifica})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(307, 54)
        Me.ToolStrip2.TabIndex = 202
        '
        'tlsindietro
        '
        Me.tlsindietro.Image = Global.qualera.My.Resources.Resources.indietr32
        Me.tlsindietro.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsindietro.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsindietro.Name = "tlsindietro"
        Me.tlsindietro.Size = New System.Drawing.Size(52, 51)
        Me.tlsindietro.Text = "Indietro"
        Me.tlsindietro.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlsinserisci
        '
        Me.tlsinserisci.Image = Global.qualera.My.Resources.Resources.if_save_16088231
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
        Me.tlsmodifica.Image = Global.qualera.My.Resources.Resources.if_save_16088231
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
        Me.Label2.Location = New System.Drawing.Point(3, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Referente"
        '
        'txtsoggetto
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtsoggetto, 2)
        Me.txtsoggetto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtsoggetto.Location = New System.Drawing.Point(63, 57)
        Me.txtsoggetto.Name = "txtsoggetto"
        Me.txtsoggetto.Size = New System.Drawing.Size(201, 20)
        Me.txtsoggetto.TabIndex = 2
        '
        'txtreferente
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtreferente, 2)
        Me.txtreferente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtreferente.Location = New System.Drawing.Point(63, 83)
        Me.txtreferente.Name = "txtreferente"
        Me.txtreferente.Size = New System.Drawing.Size(201, 20)
        Me.txtreferente.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label4.Location = New System.Drawing.Point(8, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 26)
        Me.Label4.TabIndex = 203
        Me.Label4.Text = "Telefono"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label5.Location = New System.Drawing.Point(33, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 26)
        Me.Label5.TabIndex = 204
        Me.Label5.Text = "Fax"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label6.Location = New System.Drawing.Point(10, 158)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 26)
        Me.Label6.TabIndex = 205
        Me.Label6.Text = "Cellulare"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label7.Location = New System.Drawing.Point(25, 184)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 26)
        Me.Label7.TabIndex = 206
        Me.Label7.Text = "Email"
        '
        'txttelefono
        '
        Me.txttelefono.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttelefono.Location = New System.Drawing.Point(63, 109)
        Me.txttelefono.Name = "txttelefono"
        Me.txttelefono.Size = New System.Drawing.Size(123, 20)
        Me.txttelefono.TabIndex = 208
        '
        'txtfax
        '
        Me.txtfax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtfax.Location = New System.Drawing.Point(63, 135)
        Me.txtfax.Name = "txtfax"
        Me.txtfax.Size = New System.Drawing.Size(123, 20)
        Me.txtfax.TabIndex = 209
        '
        'txtcellulare
        '
        Me.txtcellulare.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcellulare.Location = New System.Drawing.Point(63, 161)
        Me.txtcellulare.Name = "txtcellulare"
        Me.txtcellulare.Size = New System.Drawing.Size(123, 20)
        Me.txtcellulare.TabIndex = 210
        '
        'txtemail
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtemail, 2)
        Me.txtemail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtemail.Location = New System.Drawing.Point(63, 187)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(201, 20)
        Me.txtemail.TabIndex = 211
        '
        'txtnote
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtnote, 3)
        Me.txtnote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnote.Location = New System.Drawing.Point(63, 236)
        Me.txtnote.Multiline = True
        Me.txtnote.Name = "txtnote"
        Me.txtnote.Size = New System.Drawing.Size(241, 50)
        Me.txtnote.TabIndex = 212
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label8.Location = New System.Drawing.Point(27, 233)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 56)
        Me.Label8.TabIndex = 207
        Me.Label8.Text = "Note"
        '
        'chksel
        '
        Me.chksel.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.chksel, 3)
        Me.chksel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chksel.Location = New System.Drawing.Point(63, 213)
        Me.chksel.Name = "chksel"
        Me.chksel.Size = New System.Drawing.Size(241, 17)
        Me.chksel.TabIndex = 213
        Me.chksel.Text = "Invio documenti/solleciti"
        Me.chksel.UseVisualStyleBackColor = True
        '
        'lnkcarsog
        '
        Me.lnkcarsog.AutoSize = True
        Me.lnkcarsog.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnkcarsog.Location = New System.Drawing.Point(7, 54)
        Me.lnkcarsog.Name = "lnkcarsog"
        Me.lnkcarsog.Size = New System.Drawing.Size(50, 26)
        Me.lnkcarsog.TabIndex = 214
        Me.lnkcarsog.TabStop = True
        Me.lnkcarsog.Text = "Soggetto"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dtgrid)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(148, 53)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(350, 315)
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
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.codice, Me.targa})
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
        Me.dtgrid.Size = New System.Drawing.Size(350, 222)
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
        Me.codice.HeaderText = "Soggetto"
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'targa
        '
        Me.targa.FillWeight = 40.0!
        Me.targa.HeaderText = "Referente"
        Me.targa.Name = "targa"
        Me.targa.ReadOnly = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 54)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(350, 39)
        Me.Panel2.TabIndex = 26
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lnkcercasoggetto, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtcercasoggetto, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(350, 34)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'lnkcercasoggetto
        '
        Me.lnkcercasoggetto.AutoSize = True
        Me.lnkcercasoggetto.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnkcercasoggetto.Location = New System.Drawing.Point(3, 0)
        Me.lnkcercasoggetto.Name = "lnkcercasoggetto"
        Me.lnkcercasoggetto.Size = New System.Drawing.Size(50, 34)
        Me.lnkcercasoggetto.TabIndex = 25
        Me.lnkcercasoggetto.TabStop = True
        Me.lnkcercasoggetto.Text = "Soggetto"
        '
        'txtcercasoggetto
        '
        Me.txtcercasoggetto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcercasoggetto.Location = New System.Drawing.Point(59, 6)
        Me.txtcercasoggetto.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtcercasoggetto.Name = "txtcercasoggetto"
        Me.txtcercasoggetto.Size = New System.Drawing.Size(288, 20)
        Me.txtcercasoggetto.TabIndex = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsnuovo, Me.tlsdettagli, Me.ToolStripSeparator1, Me.tlselimina, Me.tlsricarica, Me.tlspulisci})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(350, 54)
        Me.ToolStrip1.TabIndex = 25
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlsnuovo
        '
        Me.tlsnuovo.Image = Global.qualera.My.Resources.Resources.add132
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
        Me.tlsdettagli.Image = Global.qualera.My.Resources.Resources.edit32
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
        Me.tlselimina.Image = Global.qualera.My.Resources.Resources.if_delete_outline_216169
        Me.tlselimina.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlselimina.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlselimina.Name = "tlselimina"
        Me.tlselimina.Size = New System.Drawing.Size(50, 51)
        Me.tlselimina.Text = "Elimina"
        Me.tlselimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlsricarica
        '
        Me.tlsricarica.Image = Global.qualera.My.Resources.Resources.refresh
        Me.tlsricarica.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsricarica.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsricarica.Name = "tlsricarica"
        Me.tlsricarica.Size = New System.Drawing.Size(60, 51)
        Me.tlsricarica.Text = "Aggiorna"
        Me.tlsricarica.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlspulisci
        '
        Me.tlspulisci.Image = Global.qualera.My.Resources.Resources.annull44a
        Me.tlspulisci.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlspulisci.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlspulisci.Name = "tlspulisci"
        Me.tlspulisci.Size = New System.Drawing.Size(52, 51)
        Me.tlspulisci.Text = "Annulla"
        Me.tlspulisci.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'view_contatti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(842, 420)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_contatti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contatti"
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtsoggetto As System.Windows.Forms.TextBox
    Friend WithEvents txtreferente As System.Windows.Forms.TextBox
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
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txttelefono As System.Windows.Forms.TextBox
    Friend WithEvents txtfax As System.Windows.Forms.TextBox
    Friend WithEvents txtcellulare As System.Windows.Forms.TextBox
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents txtnote As System.Windows.Forms.TextBox
    Friend WithEvents chksel As System.Windows.Forms.CheckBox
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents targa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lnkcercasoggetto As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkcarsog As System.Windows.Forms.LinkLabel
    Friend WithEvents tlspulisci As System.Windows.Forms.ToolStripButton
End Class
