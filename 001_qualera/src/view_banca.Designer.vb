<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_banca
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
        Me.tlsnuovo = New System.Windows.Forms.ToolStripButton()
        Me.tlssalva = New System.Windows.Forms.ToolStripButton()
        Me.tlselimina = New System.Windows.Forms.ToolStripButton()
        Me.tlscerca = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtdescrizione = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtiban = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtbic = New System.Windows.Forms.TextBox()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descrizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iban = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bic = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.saldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsnuovo, Me.tlssalva, Me.tlselimina, Me.tlscerca})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.TabIndex = 0
        '
        'tlsnuovo
        '
        Me.tlsnuovo.Name = "tlsnuovo"
        Me.tlsnuovo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsnuovo.Text = "Nuovo"
        '
        'tlssalva
        '
        Me.tlssalva.Name = "tlssalva"
        Me.tlssalva.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlssalva.Text = "Salva"
        '
        'tlselimina
        '
        Me.tlselimina.Name = "tlselimina"
        Me.tlselimina.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlselimina.Text = "Elimina"
        '
        'tlscerca
        '
        Me.tlscerca.Name = "tlscerca"
        Me.tlscerca.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlscerca.Text = "Cerca"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Denominazione"
        '
        'txtdescrizione
        '
        Me.txtdescrizione.Location = New System.Drawing.Point(122, 40)
        Me.txtdescrizione.Name = "txtdescrizione"
        Me.txtdescrizione.Size = New System.Drawing.Size(330, 23)
        Me.txtdescrizione.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Iban"
        '
        'txtiban
        '
        Me.txtiban.Location = New System.Drawing.Point(122, 68)
        Me.txtiban.Name = "txtiban"
        Me.txtiban.Size = New System.Drawing.Size(330, 23)
        Me.txtiban.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Bic"
        '
        'txtbic
        '
        Me.txtbic.Location = New System.Drawing.Point(122, 96)
        Me.txtbic.Name = "txtbic"
        Me.txtbic.Size = New System.Drawing.Size(200, 23)
        Me.txtbic.TabIndex = 3
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.descrizione, Me.iban, Me.bic, Me.saldo})
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.Location = New System.Drawing.Point(12, 130)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.Size = New System.Drawing.Size(560, 260)
        Me.dtgrid.TabIndex = 4
        Me.dtgrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.Visible = False
        Me.id.ReadOnly = True
        '
        'descrizione
        '
        Me.descrizione.HeaderText = "Denominazione"
        Me.descrizione.Name = "descrizione"
        Me.descrizione.ReadOnly = True
        Me.descrizione.FillWeight = 120!
        '
        'iban
        '
        Me.iban.HeaderText = "Iban"
        Me.iban.Name = "iban"
        Me.iban.ReadOnly = True
        '
        'bic
        '
        Me.bic.HeaderText = "Bic"
        Me.bic.Name = "bic"
        Me.bic.ReadOnly = True
        Me.bic.FillWeight = 60!
        '
        'saldo
        '
        Me.saldo.HeaderText = "Saldo"
        Me.saldo.Name = "saldo"
        Me.saldo.ReadOnly = True
        Me.saldo.FillWeight = 60!
        '
        'view_banca
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 402)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.txtbic)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtiban)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtdescrizione)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "view_banca"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ns. Banche"
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlsnuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlssalva As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlselimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlscerca As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtdescrizione As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtiban As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtbic As System.Windows.Forms.TextBox
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descrizione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iban As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bic As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents saldo As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
