<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_imballo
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
        Me.txtum = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtpesonetto = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtpesolordo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txttara = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtscorta = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtfornitore = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtiva = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtcodicelotto = New System.Windows.Forms.TextBox()
        Me.btnum = New System.Windows.Forms.Button()
        Me.btnfornitore = New System.Windows.Forms.Button()
        Me.btnnofornitore = New System.Windows.Forms.Button()
        Me.btniva = New System.Windows.Forms.Button()
        Me.btnnoiva = New System.Windows.Forms.Button()
        Me.chkbloccaiva = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dtgridsotto = New qualera.custom_grid()
        Me.sotto_tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sotto_netto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sotto_lordo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dtgridsotto, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Label1.Location = New System.Drawing.Point(12, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Descrizione"
        '
        'txtdescrizione
        '
        Me.txtdescrizione.Location = New System.Drawing.Point(132, 36)
        Me.txtdescrizione.Name = "txtdescrizione"
        Me.txtdescrizione.Size = New System.Drawing.Size(300, 23)
        Me.txtdescrizione.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Unità di misura"
        '
        'txtum
        '
        Me.txtum.Location = New System.Drawing.Point(132, 64)
        Me.txtum.Name = "txtum"
        Me.txtum.Size = New System.Drawing.Size(120, 23)
        Me.txtum.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Peso netto"
        '
        'txtpesonetto
        '
        Me.txtpesonetto.Location = New System.Drawing.Point(132, 92)
        Me.txtpesonetto.Name = "txtpesonetto"
        Me.txtpesonetto.Size = New System.Drawing.Size(100, 23)
        Me.txtpesonetto.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Peso lordo"
        '
        'txtpesolordo
        '
        Me.txtpesolordo.Location = New System.Drawing.Point(132, 120)
        Me.txtpesolordo.Name = "txtpesolordo"
        Me.txtpesolordo.Size = New System.Drawing.Size(100, 23)
        Me.txtpesolordo.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 151)
        Me.Label5.Name = "Label5"
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Tara"
        '
        'txttara
        '
        Me.txttara.Location = New System.Drawing.Point(132, 148)
        Me.txttara.Name = "txttara"
        Me.txttara.Size = New System.Drawing.Size(100, 23)
        Me.txttara.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 179)
        Me.Label6.Name = "Label6"
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Scorta minima"
        '
        'txtscorta
        '
        Me.txtscorta.Location = New System.Drawing.Point(132, 176)
        Me.txtscorta.Name = "txtscorta"
        Me.txtscorta.Size = New System.Drawing.Size(100, 23)
        Me.txtscorta.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 207)
        Me.Label7.Name = "Label7"
        Me.Label7.AutoSize = True
        Me.Label7.Text = "Fornitore"
        '
        'txtfornitore
        '
        Me.txtfornitore.Location = New System.Drawing.Point(132, 204)
        Me.txtfornitore.Name = "txtfornitore"
        Me.txtfornitore.Size = New System.Drawing.Size(300, 23)
        Me.txtfornitore.TabIndex = 7
        Me.txtfornitore.ReadOnly = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 235)
        Me.Label8.Name = "Label8"
        Me.Label8.AutoSize = True
        Me.Label8.Text = "Aliquota iva"
        '
        'txtiva
        '
        Me.txtiva.Location = New System.Drawing.Point(132, 232)
        Me.txtiva.Name = "txtiva"
        Me.txtiva.Size = New System.Drawing.Size(300, 23)
        Me.txtiva.TabIndex = 8
        Me.txtiva.ReadOnly = True
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 263)
        Me.Label9.Name = "Label9"
        Me.Label9.AutoSize = True
        Me.Label9.Text = "Codice lotto"
        '
        'txtcodicelotto
        '
        Me.txtcodicelotto.Location = New System.Drawing.Point(132, 260)
        Me.txtcodicelotto.Name = "txtcodicelotto"
        Me.txtcodicelotto.Size = New System.Drawing.Size(160, 23)
        Me.txtcodicelotto.TabIndex = 9
        '
        'btnum
        '
        Me.btnum.Location = New System.Drawing.Point(256, 64)
        Me.btnum.Name = "btnum"
        Me.btnum.Size = New System.Drawing.Size(30, 23)
        Me.btnum.UseVisualStyleBackColor = True
        Me.btnum.TabIndex = 10
        Me.btnum.Text = "..."
        '
        'btnfornitore
        '
        Me.btnfornitore.Location = New System.Drawing.Point(436, 204)
        Me.btnfornitore.Name = "btnfornitore"
        Me.btnfornitore.Size = New System.Drawing.Size(30, 23)
        Me.btnfornitore.UseVisualStyleBackColor = True
        Me.btnfornitore.TabIndex = 11
        Me.btnfornitore.Text = "..."
        '
        'btnnofornitore
        '
        Me.btnnofornitore.Location = New System.Drawing.Point(470, 204)
        Me.btnnofornitore.Name = "btnnofornitore"
        Me.btnnofornitore.Size = New System.Drawing.Size(30, 23)
        Me.btnnofornitore.UseVisualStyleBackColor = True
        Me.btnnofornitore.TabIndex = 12
        Me.btnnofornitore.Text = "X"
        '
        'btniva
        '
        Me.btniva.Location = New System.Drawing.Point(436, 232)
        Me.btniva.Name = "btniva"
        Me.btniva.Size = New System.Drawing.Size(30, 23)
        Me.btniva.UseVisualStyleBackColor = True
        Me.btniva.TabIndex = 13
        Me.btniva.Text = "..."
        '
        'btnnoiva
        '
        Me.btnnoiva.Location = New System.Drawing.Point(470, 232)
        Me.btnnoiva.Name = "btnnoiva"
        Me.btnnoiva.Size = New System.Drawing.Size(30, 23)
        Me.btnnoiva.UseVisualStyleBackColor = True
        Me.btnnoiva.TabIndex = 14
        Me.btnnoiva.Text = "X"
        '
        'chkbloccaiva
        '
        Me.chkbloccaiva.Location = New System.Drawing.Point(300, 262)
        Me.chkbloccaiva.Name = "chkbloccaiva"
        Me.chkbloccaiva.AutoSize = True
        Me.chkbloccaiva.UseVisualStyleBackColor = True
        Me.chkbloccaiva.TabIndex = 15
        Me.chkbloccaiva.Text = "Blocca aliquota"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 292)
        Me.Label10.Name = "Label10"
        Me.Label10.AutoSize = True
        Me.Label10.Text = "Sotto imballi"
        '
        'dtgridsotto
        '
        Me.dtgridsotto.AllowUserToAddRows = False
        Me.dtgridsotto.AllowUserToDeleteRows = False
        Me.dtgridsotto.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgridsotto.BackgroundColor = System.Drawing.Color.White
        Me.dtgridsotto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgridsotto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sotto_tipo, Me.sotto_netto, Me.sotto_lordo})
        Me.dtgridsotto.RowHeadersVisible = False
        Me.dtgridsotto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgridsotto.Location = New System.Drawing.Point(12, 312)
        Me.dtgridsotto.Name = "dtgridsotto"
        Me.dtgridsotto.Size = New System.Drawing.Size(490, 140)
        Me.dtgridsotto.TabIndex = 16
        Me.dtgridsotto.AllowUserToAddRows = True
        Me.dtgridsotto.AllowUserToDeleteRows = True
        '
        'sotto_tipo
        '
        Me.sotto_tipo.HeaderText = "Tipo"
        Me.sotto_tipo.Name = "sotto_tipo"
        Me.sotto_tipo.ReadOnly = False
        Me.sotto_tipo.FillWeight = 140!
        '
        'sotto_netto
        '
        Me.sotto_netto.HeaderText = "Peso netto"
        Me.sotto_netto.Name = "sotto_netto"
        Me.sotto_netto.ReadOnly = False
        '
        'sotto_lordo
        '
        Me.sotto_lordo.HeaderText = "Peso lordo"
        Me.sotto_lordo.Name = "sotto_lordo"
        Me.sotto_lordo.ReadOnly = False
        '
        'view_imballo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 466)
        Me.Controls.Add(Me.dtgridsotto)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.chkbloccaiva)
        Me.Controls.Add(Me.btnnoiva)
        Me.Controls.Add(Me.btniva)
        Me.Controls.Add(Me.btnnofornitore)
        Me.Controls.Add(Me.btnfornitore)
        Me.Controls.Add(Me.btnum)
        Me.Controls.Add(Me.txtcodicelotto)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtiva)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtfornitore)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtscorta)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txttara)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtpesolordo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtpesonetto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtum)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtdescrizione)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "view_imballo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imballi/Bins"
        CType(Me.dtgridsotto, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents txtum As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtpesonetto As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtpesolordo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txttara As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtscorta As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtfornitore As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtiva As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtcodicelotto As System.Windows.Forms.TextBox
    Friend WithEvents btnum As System.Windows.Forms.Button
    Friend WithEvents btnfornitore As System.Windows.Forms.Button
    Friend WithEvents btnnofornitore As System.Windows.Forms.Button
    Friend WithEvents btniva As System.Windows.Forms.Button
    Friend WithEvents btnnoiva As System.Windows.Forms.Button
    Friend WithEvents chkbloccaiva As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dtgridsotto As qualera.custom_grid
    Friend WithEvents sotto_tipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sotto_netto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sotto_lordo As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
