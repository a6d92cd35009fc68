<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_dettagli_tabella_lavorazioni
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
        Me.sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsavvia = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtdescrizione = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtgrezzo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtprodotto = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtprodotto1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtprodotto2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtresa = New System.Windows.Forms.TextBox()
        Me.btngrezzo = New System.Windows.Forms.Button()
        Me.btnnogrezzo = New System.Windows.Forms.Button()
        Me.btnprodotto = New System.Windows.Forms.Button()
        Me.btnnoprodotto = New System.Windows.Forms.Button()
        Me.btnprodotto1 = New System.Windows.Forms.Button()
        Me.btnnoprodotto1 = New System.Windows.Forms.Button()
        Me.btnprodotto2 = New System.Windows.Forms.Button()
        Me.btnnoprodotto2 = New System.Windows.Forms.Button()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lavorazione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grezzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prodotto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.resa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsnuovo, Me.tlssalva, Me.tlselimina, Me.sep1, Me.tlsavvia})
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
        'sep1
        '
        Me.sep1.Name = "sep1"
        '
        'tlsavvia
        '
        Me.tlsavvia.Name = "tlsavvia"
        Me.tlsavvia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsavvia.Text = "Avvia lavorazioni"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Lavorazione"
        '
        'txtdescrizione
        '
        Me.txtdescrizione.Location = New System.Drawing.Point(132, 36)
        Me.txtdescrizione.Name = "txtdescrizione"
        Me.txtdescrizione.Size = New System.Drawing.Size(330, 23)
        Me.txtdescrizione.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Articolo grezzo"
        '
        'txtgrezzo
        '
        Me.txtgrezzo.Location = New System.Drawing.Point(132, 64)
        Me.txtgrezzo.Name = "txtgrezzo"
        Me.txtgrezzo.Size = New System.Drawing.Size(330, 23)
        Me.txtgrezzo.TabIndex = 2
        Me.txtgrezzo.ReadOnly = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Prodotto"
        '
        'txtprodotto
        '
        Me.txtprodotto.Location = New System.Drawing.Point(132, 92)
        Me.txtprodotto.Name = "txtprodotto"
        Me.txtprodotto.Size = New System.Drawing.Size(330, 23)
        Me.txtprodotto.TabIndex = 3
        Me.txtprodotto.ReadOnly = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Prodotto 2"
        '
        'txtprodotto1
        '
        Me.txtprodotto1.Location = New System.Drawing.Point(132, 120)
        Me.txtprodotto1.Name = "txtprodotto1"
        Me.txtprodotto1.Size = New System.Drawing.Size(330, 23)
        Me.txtprodotto1.TabIndex = 4
        Me.txtprodotto1.ReadOnly = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 151)
        Me.Label5.Name = "Label5"
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Prodotto 3"
        '
        'txtprodotto2
        '
        Me.txtprodotto2.Location = New System.Drawing.Point(132, 148)
        Me.txtprodotto2.Name = "txtprodotto2"
        Me.txtprodotto2.Size = New System.Drawing.Size(330, 23)
        Me.txtprodotto2.TabIndex = 5
        Me.txtprodotto2.ReadOnly = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 179)
        Me.Label6.Name = "Label6"
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Resa %"
        '
        'txtresa
        '
        Me.txtresa.Location = New System.Drawing.Point(132, 176)
        Me.txtresa.Name = "txtresa"
        Me.txtresa.Size = New System.Drawing.Size(80, 23)
        Me.txtresa.TabIndex = 6
        '
        'btngrezzo
        '
        Me.btngrezzo.Location = New System.Drawing.Point(466, 64)
        Me.btngrezzo.Name = "btngrezzo"
        Me.btngrezzo.Size = New System.Drawing.Size(30, 23)
        Me.btngrezzo.UseVisualStyleBackColor = True
        Me.btngrezzo.TabIndex = 7
        Me.btngrezzo.Text = "..."
        '
        'btnnogrezzo
        '
        Me.btnnogrezzo.Location = New System.Drawing.Point(500, 64)
        Me.btnnogrezzo.Name = "btnnogrezzo"
        Me.btnnogrezzo.Size = New System.Drawing.Size(30, 23)
        Me.btnnogrezzo.UseVisualStyleBackColor = True
        Me.btnnogrezzo.TabIndex = 8
        Me.btnnogrezzo.Text = "X"
        '
        'btnprodotto
        '
        Me.btnprodotto.Location = New System.Drawing.Point(466, 92)
        Me.btnprodotto.Name = "btnprodotto"
        Me.btnprodotto.Size = New System.Drawing.Size(30, 23)
        Me.btnprodotto.UseVisualStyleBackColor = True
        Me.btnprodotto.TabIndex = 9
        Me.btnprodotto.Text = "..."
        '
        'btnnoprodotto
        '
        Me.btnnoprodotto.Location = New System.Drawing.Point(500, 92)
        Me.btnnoprodotto.Name = "btnnoprodotto"
        Me.btnnoprodotto.Size = New System.Drawing.Size(30, 23)
        Me.btnnoprodotto.UseVisualStyleBackColor = True
        Me.btnnoprodotto.TabIndex = 10
        Me.btnnoprodotto.Text = "X"
        '
        'btnprodotto1
        '
        Me.btnprodotto1.Location = New System.Drawing.Point(466, 120)
        Me.btnprodotto1.Name = "btnprodotto1"
        Me.btnprodotto1.Size = New System.Drawing.Size(30, 23)
        Me.btnprodotto1.UseVisualStyleBackColor = True
        Me.btnprodotto1.TabIndex = 11
        Me.btnprodotto1.Text = "..."
        '
        'btnnoprodotto1
        '
        Me.btnnoprodotto1.Location = New System.Drawing.Point(500, 120)
        Me.btnnoprodotto1.Name = "btnnoprodotto1"
        Me.btnnoprodotto1.Size = New System.Drawing.Size(30, 23)
        Me.btnnoprodotto1.UseVisualStyleBackColor = True
        Me.btnnoprodotto1.TabIndex = 12
        Me.btnnoprodotto1.Text = "X"
        '
        'btnprodotto2
        '
        Me.btnprodotto2.Location = New System.Drawing.Point(466, 148)
        Me.btnprodotto2.Name = "btnprodotto2"
        Me.btnprodotto2.Size = New System.Drawing.Size(30, 23)
        Me.btnprodotto2.UseVisualStyleBackColor = True
        Me.btnprodotto2.TabIndex = 13
        Me.btnprodotto2.Text = "..."
        '
        'btnnoprodotto2
        '
        Me.btnnoprodotto2.Location = New System.Drawing.Point(500, 148)
        Me.btnnoprodotto2.Name = "btnnoprodotto2"
        Me.btnnoprodotto2.Size = New System.Drawing.Size(30, 23)
        Me.btnnoprodotto2.UseVisualStyleBackColor = True
        Me.btnnoprodotto2.TabIndex = 14
        Me.btnnoprodotto2.Text = "X"
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.lavorazione, Me.grezzo, Me.prodotto, Me.resa})
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.Location = New System.Drawing.Point(12, 212)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.Size = New System.Drawing.Size(620, 240)
        Me.dtgrid.TabIndex = 15
        Me.dtgrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.Visible = False
        Me.id.ReadOnly = True
        '
        'lavorazione
        '
        Me.lavorazione.HeaderText = "Lavorazione"
        Me.lavorazione.Name = "lavorazione"
        Me.lavorazione.ReadOnly = True
        Me.lavorazione.FillWeight = 120!
        '
        'grezzo
        '
        Me.grezzo.HeaderText = "Articolo grezzo"
        Me.grezzo.Name = "grezzo"
        Me.grezzo.ReadOnly = True
        '
        'prodotto
        '
        Me.prodotto.HeaderText = "Prodotto"
        Me.prodotto.Name = "prodotto"
        Me.prodotto.ReadOnly = True
        '
        'resa
        '
        Me.resa.HeaderText = "Resa %"
        Me.resa.Name = "resa"
        Me.resa.ReadOnly = True
        Me.resa.FillWeight = 40!
        '
        'view_dettagli_tabella_lavorazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(644, 464)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.btnnoprodotto2)
        Me.Controls.Add(Me.btnprodotto2)
        Me.Controls.Add(Me.btnnoprodotto1)
        Me.Controls.Add(Me.btnprodotto1)
        Me.Controls.Add(Me.btnnoprodotto)
        Me.Controls.Add(Me.btnprodotto)
        Me.Controls.Add(Me.btnnogrezzo)
        Me.Controls.Add(Me.btngrezzo)
        Me.Controls.Add(Me.txtresa)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtprodotto2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtprodotto1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtprodotto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtgrezzo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtdescrizione)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "view_dettagli_tabella_lavorazioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lavorazioni con resa"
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
    Friend WithEvents sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlsavvia As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtdescrizione As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtgrezzo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtprodotto As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtprodotto1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtprodotto2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtresa As System.Windows.Forms.TextBox
    Friend WithEvents btngrezzo As System.Windows.Forms.Button
    Friend WithEvents btnnogrezzo As System.Windows.Forms.Button
    Friend WithEvents btnprodotto As System.Windows.Forms.Button
    Friend WithEvents btnnoprodotto As System.Windows.Forms.Button
    Friend WithEvents btnprodotto1 As System.Windows.Forms.Button
    Friend WithEvents btnnoprodotto1 As System.Windows.Forms.Button
    Friend WithEvents btnprodotto2 As System.Windows.Forms.Button
    Friend WithEvents btnnoprodotto2 As System.Windows.Forms.Button
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lavorazione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grezzo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents prodotto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents resa As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
