<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_giacenza_magazzino_registro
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
        Me.tlsfiltra = New System.Windows.Forms.ToolStripButton()
        Me.tlsstampa = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbmagazzino = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbregistro = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtdata = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtannata = New System.Windows.Forms.TextBox()
        Me.dtgrid = New qualera.custom_grid()
        Me.idart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.articolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipologia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.annata = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.giacenza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsfiltra, Me.tlsstampa})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.TabIndex = 0
        '
        'tlsfiltra
        '
        Me.tlsfiltra.Name = "tlsfiltra"
        Me.tlsfiltra.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsfiltra.Text = "Filtra"
        '
        'tlsstampa
        '
        Me.tlsstampa.Name = "tlsstampa"
        Me.tlsstampa.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsstampa.Text = "Stampa"
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(700, 70)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cmbmagazzino)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cmbregistro)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtdata)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtannata)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Magazzino"
        '
        'cmbmagazzino
        '
        Me.cmbmagazzino.Location = New System.Drawing.Point(92, 8)
        Me.cmbmagazzino.Name = "cmbmagazzino"
        Me.cmbmagazzino.Size = New System.Drawing.Size(200, 23)
        Me.cmbmagazzino.FormattingEnabled = True
        Me.cmbmagazzino.TabIndex = 1
        Me.cmbmagazzino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Registro"
        '
        'cmbregistro
        '
        Me.cmbregistro.Location = New System.Drawing.Point(92, 38)
        Me.cmbregistro.Name = "cmbregistro"
        Me.cmbregistro.Size = New System.Drawing.Size(200, 23)
        Me.cmbregistro.FormattingEnabled = True
        Me.cmbregistro.TabIndex = 2
        Me.cmbregistro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(320, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Giacenza al"
        '
        'txtdata
        '
        Me.txtdata.Location = New System.Drawing.Point(410, 8)
        Me.txtdata.Name = "txtdata"
        Me.txtdata.Size = New System.Drawing.Size(110, 23)
        Me.txtdata.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.txtdata.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(320, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Annata"
        '
        'txtannata
        '
        Me.txtannata.Location = New System.Drawing.Point(410, 38)
        Me.txtannata.Name = "txtannata"
        Me.txtannata.Size = New System.Drawing.Size(80, 23)
        Me.txtannata.TabIndex = 4
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idart, Me.articolo, Me.tipologia, Me.annata, Me.giacenza})
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.TabIndex = 5
        '
        'idart
        '
        Me.idart.HeaderText = "id"
        Me.idart.Name = "idart"
        Me.idart.Visible = False
        Me.idart.ReadOnly = True
        '
        'articolo
        '
        Me.articolo.HeaderText = "Articolo"
        Me.articolo.Name = "articolo"
        Me.articolo.ReadOnly = True
        Me.articolo.FillWeight = 160!
        '
        'tipologia
        '
        Me.tipologia.HeaderText = "Tipologia"
        Me.tipologia.Name = "tipologia"
        Me.tipologia.ReadOnly = True
        '
        'annata
        '
        Me.annata.HeaderText = "Annata"
        Me.annata.Name = "annata"
        Me.annata.ReadOnly = True
        Me.annata.FillWeight = 50!
        '
        'giacenza
        '
        Me.giacenza.HeaderText = "Giacenza"
        Me.giacenza.Name = "giacenza"
        Me.giacenza.ReadOnly = True
        Me.giacenza.FillWeight = 60!
        '
        'view_giacenza_magazzino_registro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 480)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "view_giacenza_magazzino_registro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Giacenze di magazzino"
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlsfiltra As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsstampa As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbmagazzino As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbregistro As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtdata As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtannata As System.Windows.Forms.TextBox
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents idart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents articolo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipologia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents annata As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents giacenza As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
