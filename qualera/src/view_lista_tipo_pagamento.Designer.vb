<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_lista_tipo_pagamento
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_lista_tipo_pagamento))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlsnuovo = New System.Windows.Forms.ToolStripButton()
        Me.tlsdettagli = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlselimina = New System.Windows.Forms.ToolStripButton()
        Me.tlsricarica = New System.Windows.Forms.ToolStripButton()
        Me.tlspulisci = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.txtdenominazione = New System.Windows.Forms.TextBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tlsindietro = New System.Windows.Forms.ToolStripButton()
        Me.tlsinserisci = New System.Windows.Forms.ToolStripButton()
        Me.tlsmodifica = New System.Windows.Forms.ToolStripButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtg6 = New System.Windows.Forms.TextBox()
        Me.txtr6 = New System.Windows.Forms.TextBox()
        Me.txtg5 = New System.Windows.Forms.TextBox()
        Me.txtr5 = New System.Windows.Forms.TextBox()
        Me.txtg4 = New System.Windows.Forms.TextBox()
        Me.txtr4 = New System.Windows.Forms.TextBox()
        Me.txtg3 = New System.Windows.Forms.TextBox()
        Me.txtr3 = New System.Windows.Forms.TextBox()
        Me.txtr2 = New System.Windows.Forms.TextBox()
        Me.txtr1 = New System.Windows.Forms.TextBox()
        Me.txtg1 = New System.Windows.Forms.TextBox()
        Me.txtg2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsnuovo, Me.tlsdettagli, Me.ToolStripSeparator1, Me.tlselimina, Me.tlsricarica, Me.tlspulisci})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(343, 54)
        Me.ToolStrip1.TabIndex = 23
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
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdenominazione, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label14, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 3)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(361, 37)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(256, 316)
        Me.TableLayoutPanel1.TabIndex = 24
        Me.TableLayoutPanel1.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Contanti", "Assegno", "Assegno circolare", "Contanti presso Tesoreria", "Bonifico", "Vaglia cambiario", "Bollettino bancario", "Carta di pagamento", "RID", "RID utenze", "RID veloce", "Riba", "MAV", "Quietanza erario", "Giroconto su conti di contabilità speciale", "Domiciliazione bancaria", "Domiciliazione postale", "Bollettino di c/c postale", "SEPA Direct Debit", "SEPA Direct Debit CORE", "SEPA Direct Debit B2B", "Trattenuta su somme già riscosse", "PagoPA"})
        Me.ComboBox1.Location = New System.Drawing.Point(118, 97)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(135, 21)
        Me.ComboBox1.TabIndex = 39
        '
        'txtdenominazione
        '
        Me.txtdenominazione.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdenominazione.Location = New System.Drawing.Point(118, 70)
        Me.txtdenominazione.Name = "txtdenominazione"
        Me.txtdenominazione.Size = New System.Drawing.Size(135, 20)
        Me.txtdenominazione.TabIndex = 25
        '
        'ToolStrip2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.ToolStrip2, 2)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsindietro, Me.tlsinserisci, Me.tlsmodifica})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(256, 54)
        Me.ToolStrip2.TabIndex = 41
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
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(3, 94)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(109, 27)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = "Modalità di pag."
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 27)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Denominazione"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.txtg6, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.txtr6, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.txtg5, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.txtr5, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.txtg4, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.txtr4, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.txtg3, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtr3, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtr2, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtr1, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtg1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtg2, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(118, 124)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 8
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(135, 189)
        Me.TableLayoutPanel2.TabIndex = 40
        '
        'txtg6
        '
        Me.txtg6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtg6.Location = New System.Drawing.Point(3, 146)
        Me.txtg6.Name = "txtg6"
        Me.txtg6.Size = New System.Drawing.Size(41, 20)
        Me.txtg6.TabIndex = 34
        '
        'txtr6
        '
        Me.txtr6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtr6.Location = New System.Drawing.Point(50, 146)
        Me.txtr6.Name = "txtr6"
        Me.txtr6.Size = New System.Drawing.Size(41, 20)
        Me.txtr6.TabIndex = 35
        '
        'txtg5
        '
        Me.txtg5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtg5.Location = New System.Drawing.Point(3, 120)
        Me.txtg5.Name = "txtg5"
        Me.txtg5.Size = New System.Drawing.Size(41, 20)
        Me.txtg5.TabIndex = 30
        '
        'txtr5
        '
        Me.txtr5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtr5.Location = New System.Drawing.Point(50, 120)
        Me.txtr5.Name = "txtr5"
        Me.txtr5.Size = New System.Drawing.Size(41, 20)
        Me.txtr5.TabIndex = 31
        '
        'txtg4
        '
        Me.txtg4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtg4.Location = New System.Drawing.Point(3, 94)
        Me.txtg4.Name = "txtg4"
        Me.txtg4.Size = New System.Drawing.Size(41, 20)
        Me.txtg4.TabIndex = 26
        '
        'txtr4
        '
        Me.txtr4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtr4.Location = New System.Drawing.Point(50, 94)
        Me.txtr4.Name = "txtr4"
        Me.txtr4.Size = New System.Drawing.Size(41, 20)
        Me.txtr4.TabIndex = 27
        '
        'txtg3
        '
        Me.txtg3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtg3.Location = New System.Drawing.Point(3, 68)
        Me.txtg3.Name = "txtg3"
        Me.txtg3.Size = New System.Drawing.Size(41, 20)
        Me.txtg3.TabIndex = 25
        '
        'txtr3
        '
        Me.txtr3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtr3.Location = New System.Drawing.Point(50, 68)
        Me.txtr3.Name = "txtr3"
        Me.txtr3.Size = New System.Drawing.Size(41, 20)
        Me.txtr3.TabIndex = 26
        '
        'txtr2
        '
        Me.txtr2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtr2.Location = New System.Drawing.Point(50, 42)
        Me.txtr2.Name = "txtr2"
        Me.txtr2.Size = New System.Drawing.Size(41, 20)
        Me.txtr2.TabIndex = 26
        '
        'txtr1
        '
        Me.txtr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtr1.Location = New System.Drawing.Point(50, 16)
        Me.txtr1.Name = "txtr1"
        Me.txtr1.Size = New System.Drawing.Size(41, 20)
        Me.txtr1.TabIndex = 14
        '
        'txtg1
        '
        Me.txtg1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtg1.Location = New System.Drawing.Point(3, 16)
        Me.txtg1.Name = "txtg1"
        Me.txtg1.Size = New System.Drawing.Size(41, 20)
        Me.txtg1.TabIndex = 12
        '
        'txtg2
        '
        Me.txtg2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtg2.Location = New System.Drawing.Point(3, 42)
        Me.txtg2.Name = "txtg2"
        Me.txtg2.Size = New System.Drawing.Size(41, 20)
        Me.txtg2.TabIndex = 25
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Giorni"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(50, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "%"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dtgrid)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(12, 116)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(343, 237)
        Me.Panel1.TabIndex = 25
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
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.codice})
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
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(343, 183)
        Me.dtgrid.TabIndex = 22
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
        Me.codice.FillWeight = 120.0!
        Me.codice.HeaderText = "Denominazione"
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'view_lista_tipo_pagamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 381)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_lista_tipo_pagamento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tipi di pagamento"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlsnuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtdenominazione As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtg1 As System.Windows.Forms.TextBox
    Friend WithEvents txtr1 As System.Windows.Forms.TextBox
    Friend WithEvents txtr2 As System.Windows.Forms.TextBox
    Friend WithEvents txtg2 As System.Windows.Forms.TextBox
    Friend WithEvents txtg3 As System.Windows.Forms.TextBox
    Friend WithEvents txtr3 As System.Windows.Forms.TextBox
    Friend WithEvents txtg4 As System.Windows.Forms.TextBox
    Friend WithEvents txtr4 As System.Windows.Forms.TextBox
    Friend WithEvents txtg5 As System.Windows.Forms.TextBox
    Friend WithEvents txtr5 As System.Windows.Forms.TextBox
    Friend WithEvents txtg6 As System.Windows.Forms.TextBox
    Friend WithEvents txtr6 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tlsdettagli As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlsinserisci As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsindietro As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlselimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsmodifica As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsricarica As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlspulisci As System.Windows.Forms.ToolStripButton
End Class
