<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_lista_prodotti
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_lista_prodotti))
        Me.dtgrid = New System.Windows.Forms.DataGridView()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.denominazione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.giac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmblistamagazzini = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.rbcodice = New System.Windows.Forms.RadioButton()
        Me.rbdescrizione = New System.Windows.Forms.RadioButton()
        Me.rbbarcode = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbinizia = New System.Windows.Forms.RadioButton()
        Me.rbfiniscono = New System.Windows.Forms.RadioButton()
        Me.rbcontengono = New System.Windows.Forms.RadioButton()
        Me.txtcerca = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tlstrovati = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tlsntrovati = New System.Windows.Forms.ToolStripLabel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ImpostaParametriAnaliticiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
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
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.codice, Me.denominazione, Me.giac})
        Me.dtgrid.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.Gainsboro
        Me.dtgrid.Location = New System.Drawing.Point(0, 83)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(1089, 555)
        Me.dtgrid.TabIndex = 21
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
        Me.codice.FillWeight = 121.2886!
        Me.codice.HeaderText = "Codice"
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'denominazione
        '
        Me.denominazione.FillWeight = 252.6845!
        Me.denominazione.HeaderText = "Descrizione"
        Me.denominazione.Name = "denominazione"
        Me.denominazione.ReadOnly = True
        '
        'giac
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.giac.DefaultCellStyle = DataGridViewCellStyle3
        Me.giac.HeaderText = "Giacenza"
        Me.giac.Name = "giac"
        Me.giac.ReadOnly = True
        Me.giac.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmblistamagazzini)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.txtcerca)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1089, 83)
        Me.Panel1.TabIndex = 20
        '
        'cmblistamagazzini
        '
        Me.cmblistamagazzini.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmblistamagazzini.FormattingEnabled = True
        Me.cmblistamagazzini.Location = New System.Drawing.Point(767, 36)
        Me.cmblistamagazzini.Name = "cmblistamagazzini"
        Me.cmblistamagazzini.Size = New System.Drawing.Size(193, 23)
        Me.cmblistamagazzini.TabIndex = 54
        Me.cmblistamagazzini.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(764, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 15)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "Magazzino"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel3.Controls.Add(Me.rbcodice)
        Me.Panel3.Controls.Add(Me.rbdescrizione)
        Me.Panel3.Controls.Add(Me.rbbarcode)
        Me.Panel3.Location = New System.Drawing.Point(252, 38)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(321, 29)
        Me.Panel3.TabIndex = 9
        '
        'rbcodice
        '
        Me.rbcodice.AutoSize = True
        Me.rbcodice.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcodice.Location = New System.Drawing.Point(18, 6)
        Me.rbcodice.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbcodice.Name = "rbcodice"
        Me.rbcodice.Size = New System.Drawing.Size(57, 17)
        Me.rbcodice.TabIndex = 2
        Me.rbcodice.TabStop = True
        Me.rbcodice.Text = "Codice"
        Me.rbcodice.UseVisualStyleBackColor = True
        '
        'rbdescrizione
        '
        Me.rbdescrizione.AutoSize = True
        Me.rbdescrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbdescrizione.Location = New System.Drawing.Point(114, 6)
        Me.rbdescrizione.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbdescrizione.Name = "rbdescrizione"
        Me.rbdescrizione.Size = New System.Drawing.Size(79, 17)
        Me.rbdescrizione.TabIndex = 3
        Me.rbdescrizione.TabStop = True
        Me.rbdescrizione.Text = "Descrizione"
        Me.rbdescrizione.UseVisualStyleBackColor = True
        '
        'rbbarcode
        '
        Me.rbbarcode.AutoSize = True
        Me.rbbarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbbarcode.Location = New System.Drawing.Point(249, 6)
        Me.rbbarcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbbarcode.Name = "rbbarcode"
        Me.rbbarcode.Size = New System.Drawing.Size(63, 17)
        Me.rbbarcode.TabIndex = 4
        Me.rbbarcode.TabStop = True
        Me.rbbarcode.Text = "barcode"
        Me.rbbarcode.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Panel2.Controls.Add(Me.rbinizia)
        Me.Panel2.Controls.Add(Me.rbfiniscono)
        Me.Panel2.Controls.Add(Me.rbcontengono)
        Me.Panel2.Location = New System.Drawing.Point(591, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(170, 68)
        Me.Panel2.TabIndex = 8
        '
        'rbinizia
        '
        Me.rbinizia.AutoSize = True
        Me.rbinizia.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbinizia.Location = New System.Drawing.Point(3, 3)
        Me.rbinizia.Name = "rbinizia"
        Me.rbinizia.Size = New System.Drawing.Size(118, 17)
        Me.rbinizia.TabIndex = 5
        Me.rbinizia.Text = "Voci che iniziano ...."
        Me.rbinizia.UseVisualStyleBackColor = True
        '
        'rbfiniscono
        '
        Me.rbfiniscono.AutoSize = True
        Me.rbfiniscono.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbfiniscono.Location = New System.Drawing.Point(3, 44)
        Me.rbfiniscono.Name = "rbfiniscono"
        Me.rbfiniscono.Size = New System.Drawing.Size(127, 17)
        Me.rbfiniscono.TabIndex = 7
        Me.rbfiniscono.Text = "Voci che finiscono ,,,,,"
        Me.rbfiniscono.UseVisualStyleBackColor = True
        '
        'rbcontengono
        '
        Me.rbcontengono.AutoSize = True
        Me.rbcontengono.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcontengono.Location = New System.Drawing.Point(3, 24)
        Me.rbcontengono.Name = "rbcontengono"
        Me.rbcontengono.Size = New System.Drawing.Size(139, 17)
        Me.rbcontengono.TabIndex = 6
        Me.rbcontengono.Text = "Voci che contengono ...."
        Me.rbcontengono.UseVisualStyleBackColor = True
        '
        'txtcerca
        '
        Me.txtcerca.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtcerca.Location = New System.Drawing.Point(252, 12)
        Me.txtcerca.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtcerca.Name = "txtcerca"
        Me.txtcerca.Size = New System.Drawing.Size(331, 21)
        Me.txtcerca.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(162, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 39)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Cerca"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlstrovati
        '
        Me.tlstrovati.Name = "tlstrovati"
        Me.tlstrovati.Size = New System.Drawing.Size(73, 22)
        Me.tlstrovati.Text = "Voci Trovate"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlstrovati, Me.tlsntrovati})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 638)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(1089, 25)
        Me.ToolStrip2.TabIndex = 22
        Me.ToolStrip2.Text = "ToolStrip1"
        '
        'tlsntrovati
        '
        Me.tlsntrovati.Name = "tlsntrovati"
        Me.tlsntrovati.Size = New System.Drawing.Size(13, 22)
        Me.tlsntrovati.Text = "0"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImpostaParametriAnaliticiToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(216, 48)
        '
        'ImpostaParametriAnaliticiToolStripMenuItem
        '
        Me.ImpostaParametriAnaliticiToolStripMenuItem.Name = "ImpostaParametriAnaliticiToolStripMenuItem"
        Me.ImpostaParametriAnaliticiToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.ImpostaParametriAnaliticiToolStripMenuItem.Text = "Imposta parametri analitici"
        '
        'view_lista_prodotti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1089, 663)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_lista_prodotti"
        Me.Text = "Elenco prodotti"
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents dtgrid As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents rbcodice As System.Windows.Forms.RadioButton
    Friend WithEvents rbdescrizione As System.Windows.Forms.RadioButton
    Friend WithEvents rbbarcode As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rbinizia As System.Windows.Forms.RadioButton
    Friend WithEvents rbfiniscono As System.Windows.Forms.RadioButton
    Friend WithEvents rbcontengono As System.Windows.Forms.RadioButton
    Friend WithEvents txtcerca As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tlstrovati As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlsntrovati As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmblistamagazzini As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents denominazione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents giac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ImpostaParametriAnaliticiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
