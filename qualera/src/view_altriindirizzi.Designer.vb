<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_altriindirizzi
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
        Me.tlsdettagli = New System.Windows.Forms.ToolStripButton()
        Me.tlselimina = New System.Windows.Forms.ToolStripButton()
        Me.tlsricarica = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsindietro = New System.Windows.Forms.ToolStripButton()
        Me.tlsinserisci = New System.Windows.Forms.ToolStripButton()
        Me.tlsmodifica = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtcercasoggetto = New System.Windows.Forms.TextBox()
        Me.btncercasoggetto = New System.Windows.Forms.Button()
        Me.btntutti = New System.Windows.Forms.Button()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.soggetto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.denominazione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.indirizzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.citta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.predefinito = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtsoggetto = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtdenominazione = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtindirizzo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtcap = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtcitta = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtprov = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtnazione = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbtipo = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtreferente = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txttelefono = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtcellulare = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtfax = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtnote = New System.Windows.Forms.TextBox()
        Me.btnsoggetto = New System.Windows.Forms.Button()
        Me.chkpredefinito = New System.Windows.Forms.CheckBox()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsnuovo, Me.tlsdettagli, Me.tlselimina, Me.tlsricarica, Me.ToolStripSeparator1, Me.tlsindietro, Me.tlsinserisci, Me.tlsmodifica})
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
        'tlsdettagli
        '
        Me.tlsdettagli.Name = "tlsdettagli"
        Me.tlsdettagli.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsdettagli.Text = "Dettagli"
        '
        'tlselimina
        '
        Me.tlselimina.Name = "tlselimina"
        Me.tlselimina.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlselimina.Text = "Elimina"
        '
        'tlsricarica
        '
        Me.tlsricarica.Name = "tlsricarica"
        Me.tlsricarica.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsricarica.Text = "Ricarica"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'tlsindietro
        '
        Me.tlsindietro.Name = "tlsindietro"
        Me.tlsindietro.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsindietro.Text = "Indietro"
        '
        'tlsinserisci
        '
        Me.tlsinserisci.Name = "tlsinserisci"
        Me.tlsinserisci.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsinserisci.Text = "Inserisci"
        '
        'tlsmodifica
        '
        Me.tlsmodifica.Name = "tlsmodifica"
        Me.tlsmodifica.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsmodifica.Text = "Salva modifiche"
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtcercasoggetto)
        Me.Panel1.Controls.Add(Me.btncercasoggetto)
        Me.Panel1.Controls.Add(Me.btntutti)
        Me.Panel1.Controls.Add(Me.dtgrid)
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Visible = False
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txtsoggetto)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txtdenominazione)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.txtindirizzo)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txtcap)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.txtcitta)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.txtprov)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txtnazione)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.cmbtipo)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.txtreferente)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.txttelefono)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.txtcellulare)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.txtfax)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.txtemail)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.txtnote)
        Me.Panel2.Controls.Add(Me.btnsoggetto)
        Me.Panel2.Controls.Add(Me.chkpredefinito)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Soggetto"
        '
        'txtcercasoggetto
        '
        Me.txtcercasoggetto.Location = New System.Drawing.Point(80, 8)
        Me.txtcercasoggetto.Name = "txtcercasoggetto"
        Me.txtcercasoggetto.Size = New System.Drawing.Size(250, 23)
        Me.txtcercasoggetto.TabIndex = 1
        '
        'btncercasoggetto
        '
        Me.btncercasoggetto.Location = New System.Drawing.Point(334, 8)
        Me.btncercasoggetto.Name = "btncercasoggetto"
        Me.btncercasoggetto.Size = New System.Drawing.Size(30, 23)
        Me.btncercasoggetto.UseVisualStyleBackColor = True
        Me.btncercasoggetto.TabIndex = 2
        Me.btncercasoggetto.Text = "..."
        '
        'btntutti
        '
        Me.btntutti.Location = New System.Drawing.Point(368, 8)
        Me.btntutti.Name = "btntutti"
        Me.btntutti.Size = New System.Drawing.Size(60, 23)
        Me.btntutti.UseVisualStyleBackColor = True
        Me.btntutti.TabIndex = 3
        Me.btntutti.Text = "Tutti"
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.soggetto, Me.denominazione, Me.indirizzo, Me.citta, Me.tipo, Me.predefinito})
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.Location = New System.Drawing.Point(0, 38)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.Size = New System.Drawing.Size(640, 400)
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
        'soggetto
        '
        Me.soggetto.HeaderText = "Soggetto"
        Me.soggetto.Name = "soggetto"
        Me.soggetto.ReadOnly = True
        Me.soggetto.FillWeight = 120!
        '
        'denominazione
        '
        Me.denominazione.HeaderText = "Denominazione"
        Me.denominazione.Name = "denominazione"
        Me.denominazione.ReadOnly = True
        Me.denominazione.FillWeight = 120!
        '
        'indirizzo
        '
        Me.indirizzo.HeaderText = "Indirizzo"
        Me.indirizzo.Name = "indirizzo"
        Me.indirizzo.ReadOnly = True
        Me.indirizzo.FillWeight = 120!
        '
        'citta
        '
        Me.citta.HeaderText = "Città"
        Me.citta.Name = "citta"
        Me.citta.ReadOnly = True
        '
        'tipo
        '
        Me.tipo.HeaderText = "Tipo"
        Me.tipo.Name = "tipo"
        Me.tipo.ReadOnly = True
        Me.tipo.FillWeight = 60!
        '
        'predefinito
        '
        Me.predefinito.HeaderText = "Predefinito"
        Me.predefinito.Name = "predefinito"
        Me.predefinito.ReadOnly = True
        Me.predefinito.FillWeight = 40!
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Soggetto"
        '
        'txtsoggetto
        '
        Me.txtsoggetto.Location = New System.Drawing.Point(122, 8)
        Me.txtsoggetto.Name = "txtsoggetto"
        Me.txtsoggetto.Size = New System.Drawing.Size(300, 23)
        Me.txtsoggetto.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Denominazione"
        '
        'txtdenominazione
        '
        Me.txtdenominazione.Location = New System.Drawing.Point(122, 35)
        Me.txtdenominazione.Name = "txtdenominazione"
        Me.txtdenominazione.Size = New System.Drawing.Size(300, 23)
        Me.txtdenominazione.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Indirizzo"
        '
        'txtindirizzo
        '
        Me.txtindirizzo.Location = New System.Drawing.Point(122, 62)
        Me.txtindirizzo.Name = "txtindirizzo"
        Me.txtindirizzo.Size = New System.Drawing.Size(300, 23)
        Me.txtindirizzo.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Cap"
        '
        'txtcap
        '
        Me.txtcap.Location = New System.Drawing.Point(122, 89)
        Me.txtcap.Name = "txtcap"
        Me.txtcap.Size = New System.Drawing.Size(80, 23)
        Me.txtcap.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 119)
        Me.Label6.Name = "Label6"
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Città"
        '
        'txtcitta
        '
        Me.txtcitta.Location = New System.Drawing.Point(122, 116)
        Me.txtcitta.Name = "txtcitta"
        Me.txtcitta.Size = New System.Drawing.Size(250, 23)
        Me.txtcitta.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 146)
        Me.Label7.Name = "Label7"
        Me.Label7.AutoSize = True
        Me.Label7.Text = "Provincia"
        '
        'txtprov
        '
        Me.txtprov.Location = New System.Drawing.Point(122, 143)
        Me.txtprov.Name = "txtprov"
        Me.txtprov.Size = New System.Drawing.Size(50, 23)
        Me.txtprov.TabIndex = 10
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 173)
        Me.Label8.Name = "Label8"
        Me.Label8.AutoSize = True
        Me.Label8.Text = "Nazione"
        '
        'txtnazione
        '
        Me.txtnazione.Location = New System.Drawing.Point(122, 170)
        Me.txtnazione.Name = "txtnazione"
        Me.txtnazione.Size = New System.Drawing.Size(200, 23)
        Me.txtnazione.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 200)
        Me.Label9.Name = "Label9"
        Me.Label9.AutoSize = True
        Me.Label9.Text = "Tipo indirizzo"
        '
        'cmbtipo
        '
        Me.cmbtipo.Location = New System.Drawing.Point(122, 197)
        Me.cmbtipo.Name = "cmbtipo"
        Me.cmbtipo.Size = New System.Drawing.Size(200, 23)
        Me.cmbtipo.FormattingEnabled = True
        Me.cmbtipo.TabIndex = 12
        Me.cmbtipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 227)
        Me.Label10.Name = "Label10"
        Me.Label10.AutoSize = True
        Me.Label10.Text = "Referente"
        '
        'txtreferente
        '
        Me.txtreferente.Location = New System.Drawing.Point(122, 224)
        Me.txtreferente.Name = "txtreferente"
        Me.txtreferente.Size = New System.Drawing.Size(250, 23)
        Me.txtreferente.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 254)
        Me.Label11.Name = "Label11"
        Me.Label11.AutoSize = True
        Me.Label11.Text = "Telefono"
        '
        'txttelefono
        '
        Me.txttelefono.Location = New System.Drawing.Point(122, 251)
        Me.txttelefono.Name = "txttelefono"
        Me.txttelefono.Size = New System.Drawing.Size(200, 23)
        Me.txttelefono.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(12, 281)
        Me.Label12.Name = "Label12"
        Me.Label12.AutoSize = True
        Me.Label12.Text = "Cellulare"
        '
        'txtcellulare
        '
        Me.txtcellulare.Location = New System.Drawing.Point(122, 278)
        Me.txtcellulare.Name = "txtcellulare"
        Me.txtcellulare.Size = New System.Drawing.Size(200, 23)
        Me.txtcellulare.TabIndex = 15
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(12, 308)
        Me.Label13.Name = "Label13"
        Me.Label13.AutoSize = True
        Me.Label13.Text = "Fax"
        '
        'txtfax
        '
        Me.txtfax.Location = New System.Drawing.Point(122, 305)
        Me.txtfax.Name = "txtfax"
        Me.txtfax.Size = New System.Drawing.Size(200, 23)
        Me.txtfax.TabIndex = 16
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(12, 335)
        Me.Label14.Name = "Label14"
        Me.Label14.AutoSize = True
        Me.Label14.Text = "Email"
        '
        'txtemail
        '
        Me.txtemail.Location = New System.Drawing.Point(122, 332)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(300, 23)
        Me.txtemail.TabIndex = 17
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(12, 362)
        Me.Label15.Name = "Label15"
        Me.Label15.AutoSize = True
        Me.Label15.Text = "Note"
        '
        'txtnote
        '
        Me.txtnote.Location = New System.Drawing.Point(122, 359)
        Me.txtnote.Name = "txtnote"
        Me.txtnote.Size = New System.Drawing.Size(300, 23)
        Me.txtnote.TabIndex = 18
        '
        'btnsoggetto
        '
        Me.btnsoggetto.Location = New System.Drawing.Point(426, 8)
        Me.btnsoggetto.Name = "btnsoggetto"
        Me.btnsoggetto.Size = New System.Drawing.Size(30, 23)
        Me.btnsoggetto.UseVisualStyleBackColor = True
        Me.btnsoggetto.TabIndex = 19
        Me.btnsoggetto.Text = "..."
        '
        'chkpredefinito
        '
        Me.chkpredefinito.Location = New System.Drawing.Point(120, 388)
        Me.chkpredefinito.Name = "chkpredefinito"
        Me.chkpredefinito.AutoSize = True
        Me.chkpredefinito.UseVisualStyleBackColor = True
        Me.chkpredefinito.TabIndex = 20
        Me.chkpredefinito.Text = "Indirizzo predefinito"
        '
        'view_altriindirizzi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 470)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "view_altriindirizzi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Indirizzi aggiuntivi"
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlsnuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsdettagli As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlselimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsricarica As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlsindietro As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsinserisci As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsmodifica As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtcercasoggetto As System.Windows.Forms.TextBox
    Friend WithEvents btncercasoggetto As System.Windows.Forms.Button
    Friend WithEvents btntutti As System.Windows.Forms.Button
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents soggetto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents denominazione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents indirizzo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents citta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents predefinito As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtsoggetto As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtdenominazione As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtindirizzo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtcap As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtcitta As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtprov As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtnazione As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbtipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtreferente As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txttelefono As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtcellulare As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtfax As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtnote As System.Windows.Forms.TextBox
    Friend WithEvents btnsoggetto As System.Windows.Forms.Button
    Friend WithEvents chkpredefinito As System.Windows.Forms.CheckBox
End Class
