<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class downloadFatturepassiveSdi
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlsscarica = New System.Windows.Forms.ToolStripButton()
        Me.tlsfiltra = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsapri = New System.Windows.Forms.ToolStripButton()
        Me.tlscontabilizza = New System.Windows.Forms.ToolStripButton()
        Me.tlscartella = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtdal = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtal = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbfiltro = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtpath = New System.Windows.Forms.TextBox()
        Me.btnpath = New System.Windows.Forms.Button()
        Me.chkdatacreazione = New System.Windows.Forms.CheckBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.dtgrid = New qualera.custom_grid()
        Me.c_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_idsdi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_ricezione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_denominazione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_stato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_contabilizza = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.c_xml = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_path = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsscarica, Me.tlsfiltra, Me.ToolStripSeparator1, Me.tlsapri, Me.tlscontabilizza, Me.tlscartella})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.TabIndex = 0
        '
        'tlsscarica
        '
        Me.tlsscarica.Name = "tlsscarica"
        Me.tlsscarica.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsscarica.Text = "Scarica da Sdi"
        '
        'tlsfiltra
        '
        Me.tlsfiltra.Name = "tlsfiltra"
        Me.tlsfiltra.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsfiltra.Text = "Filtra"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'tlsapri
        '
        Me.tlsapri.Name = "tlsapri"
        Me.tlsapri.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsapri.Text = "Apri fattura"
        '
        'tlscontabilizza
        '
        Me.tlscontabilizza.Name = "tlscontabilizza"
        Me.tlscontabilizza.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlscontabilizza.Text = "Segna come contabilizzata"
        '
        'tlscartella
        '
        Me.tlscartella.Name = "tlscartella"
        Me.tlscartella.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlscartella.Text = "Apri cartella"
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(900, 70)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtdal)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtal)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cmbfiltro)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtpath)
        Me.Panel1.Controls.Add(Me.btnpath)
        Me.Panel1.Controls.Add(Me.chkdatacreazione)
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Dal"
        '
        'txtdal
        '
        Me.txtdal.Location = New System.Drawing.Point(52, 6)
        Me.txtdal.Name = "txtdal"
        Me.txtdal.Size = New System.Drawing.Size(110, 23)
        Me.txtdal.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.txtdal.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Al"
        '
        'txtal
        '
        Me.txtal.Location = New System.Drawing.Point(52, 36)
        Me.txtal.Name = "txtal"
        Me.txtal.Size = New System.Drawing.Size(110, 23)
        Me.txtal.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.txtal.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(180, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Visualizza"
        '
        'cmbfiltro
        '
        Me.cmbfiltro.Location = New System.Drawing.Point(250, 6)
        Me.cmbfiltro.Name = "cmbfiltro"
        Me.cmbfiltro.Size = New System.Drawing.Size(160, 23)
        Me.cmbfiltro.FormattingEnabled = True
        Me.cmbfiltro.TabIndex = 3
        Me.cmbfiltro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(180, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Cartella"
        '
        'txtpath
        '
        Me.txtpath.Location = New System.Drawing.Point(250, 36)
        Me.txtpath.Name = "txtpath"
        Me.txtpath.Size = New System.Drawing.Size(300, 23)
        Me.txtpath.TabIndex = 4
        '
        'btnpath
        '
        Me.btnpath.Location = New System.Drawing.Point(554, 36)
        Me.btnpath.Name = "btnpath"
        Me.btnpath.Size = New System.Drawing.Size(30, 23)
        Me.btnpath.UseVisualStyleBackColor = True
        Me.btnpath.TabIndex = 5
        Me.btnpath.Text = "..."
        '
        'chkdatacreazione
        '
        Me.chkdatacreazione.Location = New System.Drawing.Point(420, 8)
        Me.chkdatacreazione.Name = "chkdatacreazione"
        Me.chkdatacreazione.AutoSize = True
        Me.chkdatacreazione.UseVisualStyleBackColor = True
        Me.chkdatacreazione.TabIndex = 6
        Me.chkdatacreazione.Text = "Per data di ricezione"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(600, 38)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(200, 20)
        Me.ProgressBar1.Visible = False
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c_id, Me.c_idsdi, Me.c_ricezione, Me.c_data, Me.c_numero, Me.c_denominazione, Me.c_stato, Me.c_contabilizza, Me.c_xml, Me.c_path})
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.TabIndex = 7
        '
        'c_id
        '
        Me.c_id.HeaderText = "id"
        Me.c_id.Name = "c_id"
        Me.c_id.Visible = False
        Me.c_id.ReadOnly = True
        '
        'c_idsdi
        '
        Me.c_idsdi.HeaderText = "Id Sdi"
        Me.c_idsdi.Name = "c_idsdi"
        Me.c_idsdi.ReadOnly = True
        Me.c_idsdi.FillWeight = 50!
        '
        'c_ricezione
        '
        Me.c_ricezione.HeaderText = "Ricevuta il"
        Me.c_ricezione.Name = "c_ricezione"
        Me.c_ricezione.ReadOnly = True
        Me.c_ricezione.FillWeight = 60!
        '
        'c_data
        '
        Me.c_data.HeaderText = "Data"
        Me.c_data.Name = "c_data"
        Me.c_data.ReadOnly = True
        Me.c_data.FillWeight = 50!
        '
        'c_numero
        '
        Me.c_numero.HeaderText = "Numero"
        Me.c_numero.Name = "c_numero"
        Me.c_numero.ReadOnly = True
        Me.c_numero.FillWeight = 50!
        '
        'c_denominazione
        '
        Me.c_denominazione.HeaderText = "Mittente"
        Me.c_denominazione.Name = "c_denominazione"
        Me.c_denominazione.ReadOnly = True
        Me.c_denominazione.FillWeight = 150!
        '
        'c_stato
        '
        Me.c_stato.HeaderText = "Stato"
        Me.c_stato.Name = "c_stato"
        Me.c_stato.ReadOnly = True
        Me.c_stato.FillWeight = 80!
        '
        'c_contabilizza
        '
        Me.c_contabilizza.HeaderText = "Contabilizzata"
        Me.c_contabilizza.Name = "c_contabilizza"
        Me.c_contabilizza.ReadOnly = True
        Me.c_contabilizza.FillWeight = 40!
        '
        'c_xml
        '
        Me.c_xml.HeaderText = "File"
        Me.c_xml.Name = "c_xml"
        Me.c_xml.ReadOnly = True
        Me.c_xml.FillWeight = 100!
        '
        'c_path
        '
        Me.c_path.HeaderText = "Cartella"
        Me.c_path.Name = "c_path"
        Me.c_path.Visible = False
        Me.c_path.ReadOnly = True
        '
        'downloadFatturepassiveSdi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(980, 520)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "downloadFatturepassiveSdi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fatture passive Sdi"
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlsscarica As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsfiltra As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlsapri As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlscontabilizza As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlscartella As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtdal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbfiltro As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtpath As System.Windows.Forms.TextBox
    Friend WithEvents btnpath As System.Windows.Forms.Button
    Friend WithEvents chkdatacreazione As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents c_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_idsdi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_ricezione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_denominazione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_stato As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_contabilizza As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents c_xml As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_path As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
