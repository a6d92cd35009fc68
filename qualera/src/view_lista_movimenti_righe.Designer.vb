<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_lista_movimenti_righe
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
        Me.txtdal = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtal = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtsoggetto = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txttipodoc = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtarticolo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtagente = New System.Windows.Forms.TextBox()
        Me.btnsoggetto = New System.Windows.Forms.Button()
        Me.btnnosoggetto = New System.Windows.Forms.Button()
        Me.btntipodoc = New System.Windows.Forms.Button()
        Me.btnnotipodoc = New System.Windows.Forms.Button()
        Me.btnarticolo = New System.Windows.Forms.Button()
        Me.btnnoarticolo = New System.Windows.Forms.Button()
        Me.btnagente = New System.Windows.Forms.Button()
        Me.btnnoagente = New System.Windows.Forms.Button()
        Me.chkattive = New System.Windows.Forms.CheckBox()
        Me.chkpassive = New System.Windows.Forms.CheckBox()
        Me.chksoloarticolo = New System.Windows.Forms.CheckBox()
        Me.chksaldoeuro = New System.Windows.Forms.CheckBox()
        Me.chksaldoqta = New System.Windows.Forms.CheckBox()
        Me.chksaldoprodotto = New System.Windows.Forms.CheckBox()
        Me.dtgrid = New qualera.custom_grid()
        Me.c_data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_tipodoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_lettera = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_soggetto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_articolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_colli = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_lordo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_netto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_prezzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_sconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_totale = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_um = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_totiva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_saldo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c_saldoqta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbltotale = New System.Windows.Forms.Label()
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
        Me.Panel1.Size = New System.Drawing.Size(1000, 120)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtdal)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtal)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtsoggetto)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txttipodoc)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtarticolo)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtagente)
        Me.Panel1.Controls.Add(Me.btnsoggetto)
        Me.Panel1.Controls.Add(Me.btnnosoggetto)
        Me.Panel1.Controls.Add(Me.btntipodoc)
        Me.Panel1.Controls.Add(Me.btnnotipodoc)
        Me.Panel1.Controls.Add(Me.btnarticolo)
        Me.Panel1.Controls.Add(Me.btnnoarticolo)
        Me.Panel1.Controls.Add(Me.btnagente)
        Me.Panel1.Controls.Add(Me.btnnoagente)
        Me.Panel1.Controls.Add(Me.chkattive)
        Me.Panel1.Controls.Add(Me.chkpassive)
        Me.Panel1.Controls.Add(Me.chksoloarticolo)
        Me.Panel1.Controls.Add(Me.chksaldoeuro)
        Me.Panel1.Controls.Add(Me.chksaldoqta)
        Me.Panel1.Controls.Add(Me.chksaldoprodotto)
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
        Me.txtdal.Location = New System.Drawing.Point(122, 6)
        Me.txtdal.Name = "txtdal"
        Me.txtdal.Size = New System.Drawing.Size(110, 23)
        Me.txtdal.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.txtdal.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Al"
        '
        'txtal
        '
        Me.txtal.Location = New System.Drawing.Point(122, 34)
        Me.txtal.Name = "txtal"
        Me.txtal.Size = New System.Drawing.Size(110, 23)
        Me.txtal.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.txtal.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Soggetto"
        '
        'txtsoggetto
        '
        Me.txtsoggetto.Location = New System.Drawing.Point(122, 62)
        Me.txtsoggetto.Name = "txtsoggetto"
        Me.txtsoggetto.Size = New System.Drawing.Size(220, 23)
        Me.txtsoggetto.TabIndex = 3
        Me.txtsoggetto.ReadOnly = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Tipo documento"
        '
        'txttipodoc
        '
        Me.txttipodoc.Location = New System.Drawing.Point(122, 90)
        Me.txttipodoc.Name = "txttipodoc"
        Me.txttipodoc.Size = New System.Drawing.Size(220, 23)
        Me.txttipodoc.TabIndex = 4
        Me.txttipodoc.ReadOnly = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(420, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Articolo"
        '
        'txtarticolo
        '
        Me.txtarticolo.Location = New System.Drawing.Point(490, 6)
        Me.txtarticolo.Name = "txtarticolo"
        Me.txtarticolo.Size = New System.Drawing.Size(220, 23)
        Me.txtarticolo.TabIndex = 5
        Me.txtarticolo.ReadOnly = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(420, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Agente"
        '
        'txtagente
        '
        Me.txtagente.Location = New System.Drawing.Point(490, 34)
        Me.txtagente.Name = "txtagente"
        Me.txtagente.Size = New System.Drawing.Size(220, 23)
        Me.txtagente.TabIndex = 6
        Me.txtagente.ReadOnly = True
        '
        'btnsoggetto
        '
        Me.btnsoggetto.Location = New System.Drawing.Point(346, 62)
        Me.btnsoggetto.Name = "btnsoggetto"
        Me.btnsoggetto.Size = New System.Drawing.Size(30, 23)
        Me.btnsoggetto.UseVisualStyleBackColor = True
        Me.btnsoggetto.TabIndex = 7
        Me.btnsoggetto.Text = "..."
        '
        'btnnosoggetto
        '
        Me.btnnosoggetto.Location = New System.Drawing.Point(380, 62)
        Me.btnnosoggetto.Name = "btnnosoggetto"
        Me.btnnosoggetto.Size = New System.Drawing.Size(30, 23)
        Me.btnnosoggetto.UseVisualStyleBackColor = True
        Me.btnnosoggetto.TabIndex = 8
        Me.btnnosoggetto.Text = "X"
        '
        'btntipodoc
        '
        Me.btntipodoc.Location = New System.Drawing.Point(346, 90)
        Me.btntipodoc.Name = "btntipodoc"
        Me.btntipodoc.Size = New System.Drawing.Size(30, 23)
        Me.btntipodoc.UseVisualStyleBackColor = True
        Me.btntipodoc.TabIndex = 9
        Me.btntipodoc.Text = "..."
        '
        'btnnotipodoc
        '
        Me.btnnotipodoc.Location = New System.Drawing.Point(380, 90)
        Me.btnnotipodoc.Name = "btnnotipodoc"
        Me.btnnotipodoc.Size = New System.Drawing.Size(30, 23)
        Me.btnnotipodoc.UseVisualStyleBackColor = True
        Me.btnnotipodoc.TabIndex = 10
        Me.btnnotipodoc.Text = "X"
        '
        'btnarticolo
        '
        Me.btnarticolo.Location = New System.Drawing.Point(714, 6)
        Me.btnarticolo.Name = "btnarticolo"
        Me.btnarticolo.Size = New System.Drawing.Size(30, 23)
        Me.btnarticolo.UseVisualStyleBackColor = True
        Me.btnarticolo.TabIndex = 11
        Me.btnarticolo.Text = "..."
        '
        'btnnoarticolo
        '
        Me.btnnoarticolo.Location = New System.Drawing.Point(748, 6)
        Me.btnnoarticolo.Name = "btnnoarticolo"
        Me.btnnoarticolo.Size = New System.Drawing.Size(30, 23)
        Me.btnnoarticolo.UseVisualStyleBackColor = True
        Me.btnnoarticolo.TabIndex = 12
        Me.btnnoarticolo.Text = "X"
        '
        'btnagente
        '
        Me.btnagente.Location = New System.Drawing.Point(714, 34)
        Me.btnagente.Name = "btnagente"
        Me.btnagente.Size = New System.Drawing.Size(30, 23)
        Me.btnagente.UseVisualStyleBackColor = True
        Me.btnagente.TabIndex = 13
        Me.btnagente.Text = "..."
        '
        'btnnoagente
        '
        Me.btnnoagente.Location = New System.Drawing.Point(748, 34)
        Me.btnnoagente.Name = "btnnoagente"
        Me.btnnoagente.Size = New System.Drawing.Size(30, 23)
        Me.btnnoagente.UseVisualStyleBackColor = True
        Me.btnnoagente.TabIndex = 14
        Me.btnnoagente.Text = "X"
        '
        'chkattive
        '
        Me.chkattive.Location = New System.Drawing.Point(420, 64)
        Me.chkattive.Name = "chkattive"
        Me.chkattive.AutoSize = True
        Me.chkattive.UseVisualStyleBackColor = True
        Me.chkattive.TabIndex = 15
        Me.chkattive.Text = "Documenti attivi"
        '
        'chkpassive
        '
        Me.chkpassive.Location = New System.Drawing.Point(560, 64)
        Me.chkpassive.Name = "chkpassive"
        Me.chkpassive.AutoSize = True
        Me.chkpassive.UseVisualStyleBackColor = True
        Me.chkpassive.TabIndex = 16
        Me.chkpassive.Text = "Documenti passivi"
        '
        'chksoloarticolo
        '
        Me.chksoloarticolo.Location = New System.Drawing.Point(420, 90)
        Me.chksoloarticolo.Name = "chksoloarticolo"
        Me.chksoloarticolo.AutoSize = True
        Me.chksoloarticolo.UseVisualStyleBackColor = True
        Me.chksoloarticolo.TabIndex = 17
        Me.chksoloarticolo.Text = "Solo descrizione articolo"
        '
        'chksaldoeuro
        '
        Me.chksaldoeuro.Location = New System.Drawing.Point(800, 8)
        Me.chksaldoeuro.Name = "chksaldoeuro"
        Me.chksaldoeuro.AutoSize = True
        Me.chksaldoeuro.UseVisualStyleBackColor = True
        Me.chksaldoeuro.TabIndex = 18
        Me.chksaldoeuro.Text = "Riporto saldo importi"
        '
        'chksaldoqta
        '
        Me.chksaldoqta.Location = New System.Drawing.Point(800, 34)
        Me.chksaldoqta.Name = "chksaldoqta"
        Me.chksaldoqta.AutoSize = True
        Me.chksaldoqta.UseVisualStyleBackColor = True
        Me.chksaldoqta.TabIndex = 19
        Me.chksaldoqta.Text = "Riporto saldo quantità"
        '
        'chksaldoprodotto
        '
        Me.chksaldoprodotto.Location = New System.Drawing.Point(800, 60)
        Me.chksaldoprodotto.Name = "chksaldoprodotto"
        Me.chksaldoprodotto.AutoSize = True
        Me.chksaldoprodotto.UseVisualStyleBackColor = True
        Me.chksaldoprodotto.TabIndex = 20
        Me.chksaldoprodotto.Text = "Saldo quantità per articolo"
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.c_data, Me.c_tipodoc, Me.c_numero, Me.c_lettera, Me.c_soggetto, Me.c_articolo, Me.c_colli, Me.c_lordo, Me.c_netto, Me.c_prezzo, Me.c_sconto, Me.c_totale, Me.c_iva, Me.c_um, Me.c_totiva, Me.c_saldo, Me.c_saldoqta})
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.TabIndex = 21
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'c_data
        '
        Me.c_data.HeaderText = "Data"
        Me.c_data.Name = "c_data"
        Me.c_data.ReadOnly = True
        Me.c_data.FillWeight = 60!
        '
        'c_tipodoc
        '
        Me.c_tipodoc.HeaderText = "Documento"
        Me.c_tipodoc.Name = "c_tipodoc"
        Me.c_tipodoc.ReadOnly = True
        Me.c_tipodoc.FillWeight = 80!
        '
        'c_numero
        '
        Me.c_numero.HeaderText = "N."
        Me.c_numero.Name = "c_numero"
        Me.c_numero.ReadOnly = True
        Me.c_numero.FillWeight = 40!
        '
        'c_lettera
        '
        Me.c_lettera.HeaderText = "Lett."
        Me.c_lettera.Name = "c_lettera"
        Me.c_lettera.ReadOnly = True
        Me.c_lettera.FillWeight = 30!
        '
        'c_soggetto
        '
        Me.c_soggetto.HeaderText = "Soggetto"
        Me.c_soggetto.Name = "c_soggetto"
        Me.c_soggetto.ReadOnly = True
        Me.c_soggetto.FillWeight = 120!
        '
        'c_articolo
        '
        Me.c_articolo.HeaderText = "Articolo"
        Me.c_articolo.Name = "c_articolo"
        Me.c_articolo.ReadOnly = True
        Me.c_articolo.FillWeight = 160!
        '
        'c_colli
        '
        Me.c_colli.HeaderText = "Colli"
        Me.c_colli.Name = "c_colli"
        Me.c_colli.ReadOnly = True
        Me.c_colli.FillWeight = 40!
        '
        'c_lordo
        '
        Me.c_lordo.HeaderText = "Qtà lorda"
        Me.c_lordo.Name = "c_lordo"
        Me.c_lordo.ReadOnly = True
        Me.c_lordo.FillWeight = 50!
        '
        'c_netto
        '
        Me.c_netto.HeaderText = "Qtà netta"
        Me.c_netto.Name = "c_netto"
        Me.c_netto.ReadOnly = True
        Me.c_netto.FillWeight = 50!
        '
        'c_prezzo
        '
        Me.c_prezzo.HeaderText = "Prezzo"
        Me.c_prezzo.Name = "c_prezzo"
        Me.c_prezzo.ReadOnly = True
        Me.c_prezzo.FillWeight = 50!
        '
        'c_sconto
        '
        Me.c_sconto.HeaderText = "Sc."
        Me.c_sconto.Name = "c_sconto"
        Me.c_sconto.ReadOnly = True
        Me.c_sconto.FillWeight = 30!
        '
        'c_totale
        '
        Me.c_totale.HeaderText = "Totale"
        Me.c_totale.Name = "c_totale"
        Me.c_totale.ReadOnly = True
        Me.c_totale.FillWeight = 60!
        '
        'c_iva
        '
        Me.c_iva.HeaderText = "Iva"
        Me.c_iva.Name = "c_iva"
        Me.c_iva.ReadOnly = True
        Me.c_iva.FillWeight = 60!
        '
        'c_um
        '
        Me.c_um.HeaderText = "Um"
        Me.c_um.Name = "c_um"
        Me.c_um.ReadOnly = True
        Me.c_um.FillWeight = 30!
        '
        'c_totiva
        '
        Me.c_totiva.HeaderText = "Totale ivato"
        Me.c_totiva.Name = "c_totiva"
        Me.c_totiva.ReadOnly = True
        Me.c_totiva.FillWeight = 60!
        '
        'c_saldo
        '
        Me.c_saldo.HeaderText = "Saldo"
        Me.c_saldo.Name = "c_saldo"
        Me.c_saldo.ReadOnly = True
        Me.c_saldo.FillWeight = 60!
        '
        'c_saldoqta
        '
        Me.c_saldoqta.HeaderText = "Saldo qtà"
        Me.c_saldoqta.Name = "c_saldoqta"
        Me.c_saldoqta.ReadOnly = True
        Me.c_saldoqta.FillWeight = 60!
        '
        'lbltotale
        '
        Me.lbltotale.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbltotale.Name = "lbltotale"
        Me.lbltotale.AutoSize = True
        Me.lbltotale.Text = ""
        Me.lbltotale.AutoSize = False
        Me.lbltotale.Height = 24
        Me.lbltotale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'view_lista_movimenti_righe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1100, 600)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.lbltotale)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "view_lista_movimenti_righe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Statistiche righe documenti"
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
    Friend WithEvents txtdal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtsoggetto As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txttipodoc As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtarticolo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtagente As System.Windows.Forms.TextBox
    Friend WithEvents btnsoggetto As System.Windows.Forms.Button
    Friend WithEvents btnnosoggetto As System.Windows.Forms.Button
    Friend WithEvents btntipodoc As System.Windows.Forms.Button
    Friend WithEvents btnnotipodoc As System.Windows.Forms.Button
    Friend WithEvents btnarticolo As System.Windows.Forms.Button
    Friend WithEvents btnnoarticolo As System.Windows.Forms.Button
    Friend WithEvents btnagente As System.Windows.Forms.Button
    Friend WithEvents btnnoagente As System.Windows.Forms.Button
    Friend WithEvents chkattive As System.Windows.Forms.CheckBox
    Friend WithEvents chkpassive As System.Windows.Forms.CheckBox
    Friend WithEvents chksoloarticolo As System.Windows.Forms.CheckBox
    Friend WithEvents chksaldoeuro As System.Windows.Forms.CheckBox
    Friend WithEvents chksaldoqta As System.Windows.Forms.CheckBox
    Friend WithEvents chksaldoprodotto As System.Windows.Forms.CheckBox
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents c_data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_tipodoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_lettera As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_soggetto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_articolo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_colli As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_lordo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_netto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_prezzo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_sconto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_totale As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_um As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_totiva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_saldo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c_saldoqta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbltotale As System.Windows.Forms.Label
End Class
