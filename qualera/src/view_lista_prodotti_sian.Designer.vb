<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_lista_prodotti_sian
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtcerca = New System.Windows.Forms.TextBox()
        Me.rbcodice = New System.Windows.Forms.RadioButton()
        Me.rbdescrizione = New System.Windows.Forms.RadioButton()
        Me.rbbarcode = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rbinizia = New System.Windows.Forms.RadioButton()
        Me.rbcontengono = New System.Windows.Forms.RadioButton()
        Me.rbfiniscono = New System.Windows.Forms.RadioButton()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.denominazione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipologia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.registro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.giac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tlstrovati = New System.Windows.Forms.ToolStripLabel()
        Me.tlsntrovati = New System.Windows.Forms.ToolStripLabel()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtcerca)
        Me.Panel1.Controls.Add(Me.rbcodice)
        Me.Panel1.Controls.Add(Me.rbdescrizione)
        Me.Panel1.Controls.Add(Me.rbbarcode)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(684, 64)
        Me.Panel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Cerca"
        '
        'txtcerca
        '
        Me.txtcerca.Location = New System.Drawing.Point(55, 9)
        Me.txtcerca.Name = "txtcerca"
        Me.txtcerca.Size = New System.Drawing.Size(300, 20)
        Me.txtcerca.TabIndex = 1
        '
        'rbcodice
        '
        Me.rbcodice.AutoSize = True
        Me.rbcodice.Location = New System.Drawing.Point(55, 36)
        Me.rbcodice.Name = "rbcodice"
        Me.rbcodice.TabIndex = 2
        Me.rbcodice.Text = "Codice"
        '
        'rbdescrizione
        '
        Me.rbdescrizione.AutoSize = True
        Me.rbdescrizione.Checked = True
        Me.rbdescrizione.Location = New System.Drawing.Point(125, 36)
        Me.rbdescrizione.Name = "rbdescrizione"
        Me.rbdescrizione.TabIndex = 3
        Me.rbdescrizione.TabStop = True
        Me.rbdescrizione.Text = "Descrizione"
        '
        'rbbarcode
        '
        Me.rbbarcode.AutoSize = True
        Me.rbbarcode.Location = New System.Drawing.Point(215, 36)
        Me.rbbarcode.Name = "rbbarcode"
        Me.rbbarcode.TabIndex = 4
        Me.rbbarcode.Text = "Barcode"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rbinizia)
        Me.Panel2.Controls.Add(Me.rbcontengono)
        Me.Panel2.Controls.Add(Me.rbfiniscono)
        Me.Panel2.Location = New System.Drawing.Point(370, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(300, 28)
        Me.Panel2.TabIndex = 5
        '
        'rbinizia
        '
        Me.rbinizia.AutoSize = True
        Me.rbinizia.Location = New System.Drawing.Point(3, 5)
        Me.rbinizia.Name = "rbinizia"
        Me.rbinizia.TabIndex = 0
        Me.rbinizia.Text = "Iniziano"
        '
        'rbcontengono
        '
        Me.rbcontengono.AutoSize = True
        Me.rbcontengono.Checked = True
        Me.rbcontengono.Location = New System.Drawing.Point(90, 5)
        Me.rbcontengono.Name = "rbcontengono"
        Me.rbcontengono.TabIndex = 1
        Me.rbcontengono.TabStop = True
        Me.rbcontengono.Text = "Contengono"
        '
        'rbfiniscono
        '
        Me.rbfiniscono.AutoSize = True
        Me.rbfiniscono.Location = New System.Drawing.Point(190, 5)
        Me.rbfiniscono.Name = "rbfiniscono"
        Me.rbfiniscono.TabIndex = 2
        Me.rbfiniscono.Text = "Finiscono"
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.AliceBlue
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.codice, Me.denominazione, Me.tipologia, Me.registro, Me.giac})
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.Location = New System.Drawing.Point(0, 64)
        Me.dtgrid.MultiSelect = False
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(684, 372)
        Me.dtgrid.TabIndex = 1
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
        Me.codice.FillWeight = 40.0!
        Me.codice.HeaderText = "Codice"
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'denominazione
        '
        Me.denominazione.HeaderText = "Descrizione"
        Me.denominazione.Name = "denominazione"
        Me.denominazione.ReadOnly = True
        '
        'tipologia
        '
        Me.tipologia.FillWeight = 50.0!
        Me.tipologia.HeaderText = "Tipologia"
        Me.tipologia.Name = "tipologia"
        Me.tipologia.ReadOnly = True
        '
        'registro
        '
        Me.registro.FillWeight = 50.0!
        Me.registro.HeaderText = "Registro"
        Me.registro.Name = "registro"
        Me.registro.ReadOnly = True
        '
        'giac
        '
        Me.giac.FillWeight = 40.0!
        Me.giac.HeaderText = "Giac."
        Me.giac.Name = "giac"
        Me.giac.ReadOnly = True
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlstrovati, Me.tlsntrovati})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 436)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(684, 25)
        Me.ToolStrip2.TabIndex = 2
        '
        'tlstrovati
        '
        Me.tlstrovati.Name = "tlstrovati"
        Me.tlstrovati.Text = "Trovati:"
        '
        'tlsntrovati
        '
        Me.tlsntrovati.Name = "tlsntrovati"
        Me.tlsntrovati.Text = "0"
        '
        'view_lista_prodotti_sian
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 461)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.KeyPreview = True
        Me.Name = "view_lista_prodotti_sian"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Elenco prodotti"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcerca As System.Windows.Forms.TextBox
    Friend WithEvents rbcodice As System.Windows.Forms.RadioButton
    Friend WithEvents rbdescrizione As System.Windows.Forms.RadioButton
    Friend WithEvents rbbarcode As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rbinizia As System.Windows.Forms.RadioButton
    Friend WithEvents rbcontengono As System.Windows.Forms.RadioButton
    Friend WithEvents rbfiniscono As System.Windows.Forms.RadioButton
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents denominazione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipologia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents registro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents giac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlstrovati As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tlsntrovati As System.Windows.Forms.ToolStripLabel
End Class
