<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_anagrafica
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
        Me.sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlscontatti = New System.Windows.Forms.ToolStripButton()
        Me.tlsindirizzi = New System.Windows.Forms.ToolStripButton()
        Me.tlstarghe = New System.Windows.Forms.ToolStripButton()
        Me.tlsfondi = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpgenerale = New System.Windows.Forms.TabPage()
        Me.tpcontatti = New System.Windows.Forms.TabPage()
        Me.tpcommerciale = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtcodice = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtdenominazione = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtnome = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtcognome = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtindirizzo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtcap = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtcitta = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtprov = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbstatoditta = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtidpaese = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtnazione = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtpartitaiva = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtcodicefiscale = New System.Windows.Forms.TextBox()
        Me.btncercacitta = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbsesso = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtdatanascita = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtluogonascita = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtcodcomune = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtcodprovincia = New System.Windows.Forms.TextBox()
        Me.chkcliente = New System.Windows.Forms.CheckBox()
        Me.chkfornitore = New System.Windows.Forms.CheckBox()
        Me.chktrasp = New System.Windows.Forms.CheckBox()
        Me.chktecnico = New System.Windows.Forms.CheckBox()
        Me.chkcommittente = New System.Windows.Forms.CheckBox()
        Me.chkemettefattura = New System.Windows.Forms.CheckBox()
        Me.chkautofattura = New System.Windows.Forms.CheckBox()
        Me.chkricevuta = New System.Windows.Forms.CheckBox()
        Me.chkespcf = New System.Windows.Forms.CheckBox()
        Me.chkcompleta = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txttelefono = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtfax = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtcellulare = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtemailvendite = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtemailacquisti = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtsitoweb = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtreferente = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtcodicefe = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtcciaa = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtcodiscrizione = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtpagamento = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtiva = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtbanca = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtcoordinate = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtlistino = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtagente = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtsconto = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtplafon = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtdichiarazione = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtannotazione = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtannotazionedoc = New System.Windows.Forms.TextBox()
        Me.btnpagamento = New System.Windows.Forms.Button()
        Me.btniva = New System.Windows.Forms.Button()
        Me.btnbanca = New System.Windows.Forms.Button()
        Me.btnlistino = New System.Windows.Forms.Button()
        Me.btnagente = New System.Windows.Forms.Button()
        Me.btnnopagamento = New System.Windows.Forms.Button()
        Me.btnnoiva = New System.Windows.Forms.Button()
        Me.btnnobanca = New System.Windows.Forms.Button()
        Me.btnnolistino = New System.Windows.Forms.Button()
        Me.btnnoagente = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpgenerale.SuspendLayout()
        Me.tpcontatti.SuspendLayout()
        Me.tpcommerciale.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsnuovo, Me.tlssalva, Me.tlselimina, Me.tlscerca, Me.sep1, Me.tlscontatti, Me.tlsindirizzi, Me.tlstarghe, Me.tlsfondi})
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
        'sep1
        '
        Me.sep1.Name = "sep1"
        '
        'tlscontatti
        '
        Me.tlscontatti.Name = "tlscontatti"
        Me.tlscontatti.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlscontatti.Text = "Contatti"
        '
        'tlsindirizzi
        '
        Me.tlsindirizzi.Name = "tlsindirizzi"
        Me.tlsindirizzi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsindirizzi.Text = "Indirizzi aggiuntivi"
        '
        'tlstarghe
        '
        Me.tlstarghe.Name = "tlstarghe"
        Me.tlstarghe.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlstarghe.Text = "Targhe mezzi"
        '
        'tlsfondi
        '
        Me.tlsfondi.Name = "tlsfondi"
        Me.tlsfondi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsfondi.Text = "Fondi"
        '
        'TabControl1
        '
        Me.TabControl1.Location = New System.Drawing.Point(0, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(900, 430)
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tpgenerale)
        Me.TabControl1.Controls.Add(Me.tpcontatti)
        Me.TabControl1.Controls.Add(Me.tpcommerciale)
        '
        'tpgenerale
        '
        Me.tpgenerale.Location = New System.Drawing.Point(4, 24)
        Me.tpgenerale.Name = "tpgenerale"
        Me.tpgenerale.Size = New System.Drawing.Size(892, 402)
        Me.tpgenerale.UseVisualStyleBackColor = True
        Me.tpgenerale.Text = "Generale"
        Me.tpgenerale.Controls.Add(Me.Label1)
        Me.tpgenerale.Controls.Add(Me.txtcodice)
        Me.tpgenerale.Controls.Add(Me.Label2)
        Me.tpgenerale.Controls.Add(Me.txtdenominazione)
        Me.tpgenerale.Controls.Add(Me.Label3)
        Me.tpgenerale.Controls.Add(Me.txtnome)
        Me.tpgenerale.Controls.Add(Me.Label4)
        Me.tpgenerale.Controls.Add(Me.txtcognome)
        Me.tpgenerale.Controls.Add(Me.Label5)
        Me.tpgenerale.Controls.Add(Me.txtindirizzo)
        Me.tpgenerale.Controls.Add(Me.Label6)
        Me.tpgenerale.Controls.Add(Me.txtcap)
        Me.tpgenerale.Controls.Add(Me.Label7)
        Me.tpgenerale.Controls.Add(Me.txtcitta)
        Me.tpgenerale.Controls.Add(Me.Label8)
        Me.tpgenerale.Controls.Add(Me.txtprov)
        Me.tpgenerale.Controls.Add(Me.Label9)
        Me.tpgenerale.Controls.Add(Me.cmbstatoditta)
        Me.tpgenerale.Controls.Add(Me.Label10)
        Me.tpgenerale.Controls.Add(Me.txtidpaese)
        Me.tpgenerale.Controls.Add(Me.Label11)
        Me.tpgenerale.Controls.Add(Me.txtnazione)
        Me.tpgenerale.Controls.Add(Me.Label12)
        Me.tpgenerale.Controls.Add(Me.txtpartitaiva)
        Me.tpgenerale.Controls.Add(Me.Label13)
        Me.tpgenerale.Controls.Add(Me.txtcodicefiscale)
        Me.tpgenerale.Controls.Add(Me.btncercacitta)
        Me.tpgenerale.Controls.Add(Me.Label14)
        Me.tpgenerale.Controls.Add(Me.cmbsesso)
        Me.tpgenerale.Controls.Add(Me.Label15)
        Me.tpgenerale.Controls.Add(Me.txtdatanascita)
        Me.tpgenerale.Controls.Add(Me.Label16)
        Me.tpgenerale.Controls.Add(Me.txtluogonascita)
        Me.tpgenerale.Controls.Add(Me.Label17)
        Me.tpgenerale.Controls.Add(Me.txtcodcomune)
        Me.tpgenerale.Controls.Add(Me.Label18)
        Me.tpgenerale.Controls.Add(Me.txtcodprovincia)
        Me.tpgenerale.Controls.Add(Me.chkcliente)
        Me.tpgenerale.Controls.Add(Me.chkfornitore)
        Me.tpgenerale.Controls.Add(Me.chktrasp)
        Me.tpgenerale.Controls.Add(Me.chktecnico)
        Me.tpgenerale.Controls.Add(Me.chkcommittente)
        Me.tpgenerale.Controls.Add(Me.chkemettefattura)
        Me.tpgenerale.Controls.Add(Me.chkautofattura)
        Me.tpgenerale.Controls.Add(Me.chkricevuta)
        Me.tpgenerale.Controls.Add(Me.chkespcf)
        Me.tpgenerale.Controls.Add(Me.chkcompleta)
        '
        'tpcontatti
        '
        Me.tpcontatti.Location = New System.Drawing.Point(4, 24)
        Me.tpcontatti.Name = "tpcontatti"
        Me.tpcontatti.Size = New System.Drawing.Size(892, 402)
        Me.tpcontatti.UseVisualStyleBackColor = True
        Me.tpcontatti.Text = "Recapiti"
        Me.tpcontatti.Controls.Add(Me.Label19)
        Me.tpcontatti.Controls.Add(Me.txttelefono)
        Me.tpcontatti.Controls.Add(Me.Label20)
        Me.tpcontatti.Controls.Add(Me.txtfax)
        Me.tpcontatti.Controls.Add(Me.Label21)
        Me.tpcontatti.Controls.Add(Me.txtcellulare)
        Me.tpcontatti.Controls.Add(Me.Label22)
        Me.tpcontatti.Controls.Add(Me.txtemail)
        Me.tpcontatti.Controls.Add(Me.Label23)
        Me.tpcontatti.Controls.Add(Me.txtemailvendite)
        Me.tpcontatti.Controls.Add(Me.Label24)
        Me.tpcontatti.Controls.Add(Me.txtemailacquisti)
        Me.tpcontatti.Controls.Add(Me.Label25)
        Me.tpcontatti.Controls.Add(Me.txtsitoweb)
        Me.tpcontatti.Controls.Add(Me.Label26)
        Me.tpcontatti.Controls.Add(Me.txtreferente)
        Me.tpcontatti.Controls.Add(Me.Label27)
        Me.tpcontatti.Controls.Add(Me.txtcodicefe)
        Me.tpcontatti.Controls.Add(Me.Label28)
        Me.tpcontatti.Controls.Add(Me.txtcciaa)
        Me.tpcontatti.Controls.Add(Me.Label29)
        Me.tpcontatti.Controls.Add(Me.txtcodiscrizione)
        '
        'tpcommerciale
        '
        Me.tpcommerciale.Location = New System.Drawing.Point(4, 24)
        Me.tpcommerciale.Name = "tpcommerciale"
        Me.tpcommerciale.Size = New System.Drawing.Size(892, 402)
        Me.tpcommerciale.UseVisualStyleBackColor = True
        Me.tpcommerciale.Text = "Dati commerciali"
        Me.tpcommerciale.Controls.Add(Me.Label30)
        Me.tpcommerciale.Controls.Add(Me.txtpagamento)
        Me.tpcommerciale.Controls.Add(Me.Label31)
        Me.tpcommerciale.Controls.Add(Me.txtiva)
        Me.tpcommerciale.Controls.Add(Me.Label32)
        Me.tpcommerciale.Controls.Add(Me.txtbanca)
        Me.tpcommerciale.Controls.Add(Me.Label33)
        Me.tpcommerciale.Controls.Add(Me.txtcoordinate)
        Me.tpcommerciale.Controls.Add(Me.Label34)
        Me.tpcommerciale.Controls.Add(Me.txtlistino)
        Me.tpcommerciale.Controls.Add(Me.Label35)
        Me.tpcommerciale.Controls.Add(Me.txtagente)
        Me.tpcommerciale.Controls.Add(Me.Label36)
        Me.tpcommerciale.Controls.Add(Me.txtsconto)
        Me.tpcommerciale.Controls.Add(Me.Label37)
        Me.tpcommerciale.Controls.Add(Me.txtplafon)
        Me.tpcommerciale.Controls.Add(Me.Label38)
        Me.tpcommerciale.Controls.Add(Me.txtdichiarazione)
        Me.tpcommerciale.Controls.Add(Me.Label39)
        Me.tpcommerciale.Controls.Add(Me.txtannotazione)
        Me.tpcommerciale.Controls.Add(Me.Label40)
        Me.tpcommerciale.Controls.Add(Me.txtannotazionedoc)
        Me.tpcommerciale.Controls.Add(Me.btnpagamento)
        Me.tpcommerciale.Controls.Add(Me.btniva)
        Me.tpcommerciale.Controls.Add(Me.btnbanca)
        Me.tpcommerciale.Controls.Add(Me.btnlistino)
        Me.tpcommerciale.Controls.Add(Me.btnagente)
        Me.tpcommerciale.Controls.Add(Me.btnnopagamento)
        Me.tpcommerciale.Controls.Add(Me.btnnoiva)
        Me.tpcommerciale.Controls.Add(Me.btnnobanca)
        Me.tpcommerciale.Controls.Add(Me.btnnolistino)
        Me.tpcommerciale.Controls.Add(Me.btnnoagente)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Codice"
        '
        'txtcodice
        '
        Me.txtcodice.Location = New System.Drawing.Point(132, 8)
        Me.txtcodice.Name = "txtcodice"
        Me.txtcodice.Size = New System.Drawing.Size(120, 23)
        Me.txtcodice.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Denominazione"
        '
        'txtdenominazione
        '
        Me.txtdenominazione.Location = New System.Drawing.Point(132, 35)
        Me.txtdenominazione.Name = "txtdenominazione"
        Me.txtdenominazione.Size = New System.Drawing.Size(300, 23)
        Me.txtdenominazione.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Nome"
        '
        'txtnome
        '
        Me.txtnome.Location = New System.Drawing.Point(132, 62)
        Me.txtnome.Name = "txtnome"
        Me.txtnome.Size = New System.Drawing.Size(200, 23)
        Me.txtnome.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Cognome"
        '
        'txtcognome
        '
        Me.txtcognome.Location = New System.Drawing.Point(132, 89)
        Me.txtcognome.Name = "txtcognome"
        Me.txtcognome.Size = New System.Drawing.Size(200, 23)
        Me.txtcognome.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Indirizzo"
        '
        'txtindirizzo
        '
        Me.txtindirizzo.Location = New System.Drawing.Point(132, 116)
        Me.txtindirizzo.Name = "txtindirizzo"
        Me.txtindirizzo.Size = New System.Drawing.Size(300, 23)
        Me.txtindirizzo.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Cap"
        '
        'txtcap
        '
        Me.txtcap.Location = New System.Drawing.Point(132, 143)
        Me.txtcap.Name = "txtcap"
        Me.txtcap.Size = New System.Drawing.Size(80, 23)
        Me.txtcap.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 173)
        Me.Label7.Name = "Label7"
        Me.Label7.AutoSize = True
        Me.Label7.Text = "Città"
        '
        'txtcitta
        '
        Me.txtcitta.Location = New System.Drawing.Point(132, 170)
        Me.txtcitta.Name = "txtcitta"
        Me.txtcitta.Size = New System.Drawing.Size(240, 23)
        Me.txtcitta.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 200)
        Me.Label8.Name = "Label8"
        Me.Label8.AutoSize = True
        Me.Label8.Text = "Provincia"
        '
        'txtprov
        '
        Me.txtprov.Location = New System.Drawing.Point(132, 197)
        Me.txtprov.Name = "txtprov"
        Me.txtprov.Size = New System.Drawing.Size(50, 23)
        Me.txtprov.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 227)
        Me.Label9.Name = "Label9"
        Me.Label9.AutoSize = True
        Me.Label9.Text = "Stato ditta"
        '
        'cmbstatoditta
        '
        Me.cmbstatoditta.Location = New System.Drawing.Point(132, 224)
        Me.cmbstatoditta.Name = "cmbstatoditta"
        Me.cmbstatoditta.Size = New System.Drawing.Size(60, 23)
        Me.cmbstatoditta.FormattingEnabled = True
        Me.cmbstatoditta.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 254)
        Me.Label10.Name = "Label10"
        Me.Label10.AutoSize = True
        Me.Label10.Text = "Paese"
        '
        'txtidpaese
        '
        Me.txtidpaese.Location = New System.Drawing.Point(132, 251)
        Me.txtidpaese.Name = "txtidpaese"
        Me.txtidpaese.Size = New System.Drawing.Size(50, 23)
        Me.txtidpaese.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 281)
        Me.Label11.Name = "Label11"
        Me.Label11.AutoSize = True
        Me.Label11.Text = "Nazione"
        '
        'txtnazione
        '
        Me.txtnazione.Location = New System.Drawing.Point(132, 278)
        Me.txtnazione.Name = "txtnazione"
        Me.txtnazione.Size = New System.Drawing.Size(200, 23)
        Me.txtnazione.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(12, 308)
        Me.Label12.Name = "Label12"
        Me.Label12.AutoSize = True
        Me.Label12.Text = "Partita iva"
        '
        'txtpartitaiva
        '
        Me.txtpartitaiva.Location = New System.Drawing.Point(132, 305)
        Me.txtpartitaiva.Name = "txtpartitaiva"
        Me.txtpartitaiva.Size = New System.Drawing.Size(160, 23)
        Me.txtpartitaiva.TabIndex = 12
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(12, 335)
        Me.Label13.Name = "Label13"
        Me.Label13.AutoSize = True
        Me.Label13.Text = "Codice fiscale"
        '
        'txtcodicefiscale
        '
        Me.txtcodicefiscale.Location = New System.Drawing.Point(132, 332)
        Me.txtcodicefiscale.Name = "txtcodicefiscale"
        Me.txtcodicefiscale.Size = New System.Drawing.Size(160, 23)
        Me.txtcodicefiscale.TabIndex = 13
        '
        'btncercacitta
        '
        Me.btncercacitta.Location = New System.Drawing.Point(376, 170)
        Me.btncercacitta.Name = "btncercacitta"
        Me.btncercacitta.Size = New System.Drawing.Size(30, 23)
        Me.btncercacitta.UseVisualStyleBackColor = True
        Me.btncercacitta.TabIndex = 14
        Me.btncercacitta.Text = "..."
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(480, 11)
        Me.Label14.Name = "Label14"
        Me.Label14.AutoSize = True
        Me.Label14.Text = "Sesso"
        '
        'cmbsesso
        '
        Me.cmbsesso.Location = New System.Drawing.Point(610, 8)
        Me.cmbsesso.Name = "cmbsesso"
        Me.cmbsesso.Size = New System.Drawing.Size(50, 23)
        Me.cmbsesso.FormattingEnabled = True
        Me.cmbsesso.TabIndex = 15
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(480, 38)
        Me.Label15.Name = "Label15"
        Me.Label15.AutoSize = True
        Me.Label15.Text = "Data di nascita"
        '
        'txtdatanascita
        '
        Me.txtdatanascita.Location = New System.Drawing.Point(610, 35)
        Me.txtdatanascita.Name = "txtdatanascita"
        Me.txtdatanascita.Size = New System.Drawing.Size(100, 23)
        Me.txtdatanascita.TabIndex = 16
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(480, 65)
        Me.Label16.Name = "Label16"
        Me.Label16.AutoSize = True
        Me.Label16.Text = "Luogo di nascita"
        '
        'txtluogonascita
        '
        Me.txtluogonascita.Location = New System.Drawing.Point(610, 62)
        Me.txtluogonascita.Name = "txtluogonascita"
        Me.txtluogonascita.Size = New System.Drawing.Size(200, 23)
        Me.txtluogonascita.TabIndex = 17
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(480, 92)
        Me.Label17.Name = "Label17"
        Me.Label17.AutoSize = True
        Me.Label17.Text = "Cod. comune Sian"
        '
        'txtcodcomune
        '
        Me.txtcodcomune.Location = New System.Drawing.Point(610, 89)
        Me.txtcodcomune.Name = "txtcodcomune"
        Me.txtcodcomune.Size = New System.Drawing.Size(60, 23)
        Me.txtcodcomune.TabIndex = 18
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(480, 119)
        Me.Label18.Name = "Label18"
        Me.Label18.AutoSize = True
        Me.Label18.Text = "Cod. prov. Sian"
        '
        'txtcodprovincia
        '
        Me.txtcodprovincia.Location = New System.Drawing.Point(610, 116)
        Me.txtcodprovincia.Name = "txtcodprovincia"
        Me.txtcodprovincia.Size = New System.Drawing.Size(60, 23)
        Me.txtcodprovincia.TabIndex = 19
        '
        'chkcliente
        '
        Me.chkcliente.Location = New System.Drawing.Point(480, 150)
        Me.chkcliente.Name = "chkcliente"
        Me.chkcliente.AutoSize = True
        Me.chkcliente.UseVisualStyleBackColor = True
        Me.chkcliente.TabIndex = 20
        Me.chkcliente.Text = "Cliente"
        '
        'chkfornitore
        '
        Me.chkfornitore.Location = New System.Drawing.Point(680, 150)
        Me.chkfornitore.Name = "chkfornitore"
        Me.chkfornitore.AutoSize = True
        Me.chkfornitore.UseVisualStyleBackColor = True
        Me.chkfornitore.TabIndex = 21
        Me.chkfornitore.Text = "Fornitore"
        '
        'chktrasp
        '
        Me.chktrasp.Location = New System.Drawing.Point(480, 175)
        Me.chktrasp.Name = "chktrasp"
        Me.chktrasp.AutoSize = True
        Me.chktrasp.UseVisualStyleBackColor = True
        Me.chktrasp.TabIndex = 22
        Me.chktrasp.Text = "Trasportatore"
        '
        'chktecnico
        '
        Me.chktecnico.Location = New System.Drawing.Point(680, 175)
        Me.chktecnico.Name = "chktecnico"
        Me.chktecnico.AutoSize = True
        Me.chktecnico.UseVisualStyleBackColor = True
        Me.chktecnico.TabIndex = 23
        Me.chktecnico.Text = "Tecnico"
        '
        'chkcommittente
        '
        Me.chkcommittente.Location = New System.Drawing.Point(480, 200)
        Me.chkcommittente.Name = "chkcommittente"
        Me.chkcommittente.AutoSize = True
        Me.chkcommittente.UseVisualStyleBackColor = True
        Me.chkcommittente.TabIndex = 24
        Me.chkcommittente.Text = "Committente"
        '
        'chkemettefattura
        '
        Me.chkemettefattura.Location = New System.Drawing.Point(680, 200)
        Me.chkemettefattura.Name = "chkemettefattura"
        Me.chkemettefattura.AutoSize = True
        Me.chkemettefattura.UseVisualStyleBackColor = True
        Me.chkemettefattura.TabIndex = 25
        Me.chkemettefattura.Text = "Emette fattura"
        '
        'chkautofattura
        '
        Me.chkautofattura.Location = New System.Drawing.Point(480, 225)
        Me.chkautofattura.Name = "chkautofattura"
        Me.chkautofattura.AutoSize = True
        Me.chkautofattura.UseVisualStyleBackColor = True
        Me.chkautofattura.TabIndex = 26
        Me.chkautofattura.Text = "Autofattura"
        '
        'chkricevuta
        '
        Me.chkricevuta.Location = New System.Drawing.Point(680, 225)
        Me.chkricevuta.Name = "chkricevuta"
        Me.chkricevuta.AutoSize = True
        Me.chkricevuta.UseVisualStyleBackColor = True
        Me.chkricevuta.TabIndex = 27
        Me.chkricevuta.Text = "Ricevuta fiscale"
        '
        'chkespcf
        '
        Me.chkespcf.Location = New System.Drawing.Point(480, 250)
        Me.chkespcf.Name = "chkespcf"
        Me.chkespcf.AutoSize = True
        Me.chkespcf.UseVisualStyleBackColor = True
        Me.chkespcf.TabIndex = 28
        Me.chkespcf.Text = "Esporta Sian con codice fiscale"
        '
        'chkcompleta
        '
        Me.chkcompleta.Location = New System.Drawing.Point(680, 250)
        Me.chkcompleta.Name = "chkcompleta"
        Me.chkcompleta.AutoSize = True
        Me.chkcompleta.UseVisualStyleBackColor = True
        Me.chkcompleta.TabIndex = 29
        Me.chkcompleta.Text = "Scheda completa"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(12, 11)
        Me.Label19.Name = "Label19"
        Me.Label19.AutoSize = True
        Me.Label19.Text = "Telefono"
        '
        'txttelefono
        '
        Me.txttelefono.Location = New System.Drawing.Point(152, 8)
        Me.txttelefono.Name = "txttelefono"
        Me.txttelefono.Size = New System.Drawing.Size(200, 23)
        Me.txttelefono.TabIndex = 30
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(12, 38)
        Me.Label20.Name = "Label20"
        Me.Label20.AutoSize = True
        Me.Label20.Text = "Fax"
        '
        'txtfax
        '
        Me.txtfax.Location = New System.Drawing.Point(152, 35)
        Me.txtfax.Name = "txtfax"
        Me.txtfax.Size = New System.Drawing.Size(200, 23)
        Me.txtfax.TabIndex = 31
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(12, 65)
        Me.Label21.Name = "Label21"
        Me.Label21.AutoSize = True
        Me.Label21.Text = "Cellulare"
        '
        'txtcellulare
        '
        Me.txtcellulare.Location = New System.Drawing.Point(152, 62)
        Me.txtcellulare.Name = "txtcellulare"
        Me.txtcellulare.Size = New System.Drawing.Size(200, 23)
        Me.txtcellulare.TabIndex = 32
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(12, 92)
        Me.Label22.Name = "Label22"
        Me.Label22.AutoSize = True
        Me.Label22.Text = "Email"
        '
        'txtemail
        '
        Me.txtemail.Location = New System.Drawing.Point(152, 89)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(300, 23)
        Me.txtemail.TabIndex = 33
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(12, 119)
        Me.Label23.Name = "Label23"
        Me.Label23.AutoSize = True
        Me.Label23.Text = "Email vendite"
        '
        'txtemailvendite
        '
        Me.txtemailvendite.Location = New System.Drawing.Point(152, 116)
        Me.txtemailvendite.Name = "txtemailvendite"
        Me.txtemailvendite.Size = New System.Drawing.Size(300, 23)
        Me.txtemailvendite.TabIndex = 34
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(12, 146)
        Me.Label24.Name = "Label24"
        Me.Label24.AutoSize = True
        Me.Label24.Text = "Email acquisti"
        '
        'txtemailacquisti
        '
        Me.txtemailacquisti.Location = New System.Drawing.Point(152, 143)
        Me.txtemailacquisti.Name = "txtemailacquisti"
        Me.txtemailacquisti.Size = New System.Drawing.Size(300, 23)
        Me.txtemailacquisti.TabIndex = 35
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(12, 173)
        Me.Label25.Name = "Label25"
        Me.Label25.AutoSize = True
        Me.Label25.Text = "Sito web"
        '
        'txtsitoweb
        '
        Me.txtsitoweb.Location = New System.Drawing.Point(152, 170)
        Me.txtsitoweb.Name = "txtsitoweb"
        Me.txtsitoweb.Size = New System.Drawing.Size(300, 23)
        Me.txtsitoweb.TabIndex = 36
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(12, 200)
        Me.Label26.Name = "Label26"
        Me.Label26.AutoSize = True
        Me.Label26.Text = "Referente"
        '
        'txtreferente
        '
        Me.txtreferente.Location = New System.Drawing.Point(152, 197)
        Me.txtreferente.Name = "txtreferente"
        Me.txtreferente.Size = New System.Drawing.Size(300, 23)
        Me.txtreferente.TabIndex = 37
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(12, 227)
        Me.Label27.Name = "Label27"
        Me.Label27.AutoSize = True
        Me.Label27.Text = "Codice destinatario"
        '
        'txtcodicefe
        '
        Me.txtcodicefe.Location = New System.Drawing.Point(152, 224)
        Me.txtcodicefe.Name = "txtcodicefe"
        Me.txtcodicefe.Size = New System.Drawing.Size(120, 23)
        Me.txtcodicefe.TabIndex = 38
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(12, 254)
        Me.Label28.Name = "Label28"
        Me.Label28.AutoSize = True
        Me.Label28.Text = "C.C.I.A.A."
        '
        'txtcciaa
        '
        Me.txtcciaa.Location = New System.Drawing.Point(152, 251)
        Me.txtcciaa.Name = "txtcciaa"
        Me.txtcciaa.Size = New System.Drawing.Size(160, 23)
        Me.txtcciaa.TabIndex = 39
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(12, 281)
        Me.Label29.Name = "Label29"
        Me.Label29.AutoSize = True
        Me.Label29.Text = "Codice iscrizione"
        '
        'txtcodiscrizione
        '
        Me.txtcodiscrizione.Location = New System.Drawing.Point(152, 278)
        Me.txtcodiscrizione.Name = "txtcodiscrizione"
        Me.txtcodiscrizione.Size = New System.Drawing.Size(160, 23)
        Me.txtcodiscrizione.TabIndex = 40
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(12, 11)
        Me.Label30.Name = "Label30"
        Me.Label30.AutoSize = True
        Me.Label30.Text = "Pagamento"
        '
        'txtpagamento
        '
        Me.txtpagamento.Location = New System.Drawing.Point(162, 8)
        Me.txtpagamento.Name = "txtpagamento"
        Me.txtpagamento.Size = New System.Drawing.Size(260, 23)
        Me.txtpagamento.TabIndex = 41
        Me.txtpagamento.ReadOnly = True
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(12, 38)
        Me.Label31.Name = "Label31"
        Me.Label31.AutoSize = True
        Me.Label31.Text = "Aliquota iva"
        '
        'txtiva
        '
        Me.txtiva.Location = New System.Drawing.Point(162, 35)
        Me.txtiva.Name = "txtiva"
        Me.txtiva.Size = New System.Drawing.Size(260, 23)
        Me.txtiva.TabIndex = 42
        Me.txtiva.ReadOnly = True
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(12, 65)
        Me.Label32.Name = "Label32"
        Me.Label32.AutoSize = True
        Me.Label32.Text = "Ns. banca"
        '
        'txtbanca
        '
        Me.txtbanca.Location = New System.Drawing.Point(162, 62)
        Me.txtbanca.Name = "txtbanca"
        Me.txtbanca.Size = New System.Drawing.Size(260, 23)
        Me.txtbanca.TabIndex = 43
        Me.txtbanca.ReadOnly = True
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(12, 92)
        Me.Label33.Name = "Label33"
        Me.Label33.AutoSize = True
        Me.Label33.Text = "Coordinate bancarie"
        '
        'txtcoordinate
        '
        Me.txtcoordinate.Location = New System.Drawing.Point(162, 89)
        Me.txtcoordinate.Name = "txtcoordinate"
        Me.txtcoordinate.Size = New System.Drawing.Size(300, 23)
        Me.txtcoordinate.TabIndex = 44
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(12, 119)
        Me.Label34.Name = "Label34"
        Me.Label34.AutoSize = True
        Me.Label34.Text = "Listino"
        '
        'txtlistino
        '
        Me.txtlistino.Location = New System.Drawing.Point(162, 116)
        Me.txtlistino.Name = "txtlistino"
        Me.txtlistino.Size = New System.Drawing.Size(260, 23)
        Me.txtlistino.TabIndex = 45
        Me.txtlistino.ReadOnly = True
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(12, 146)
        Me.Label35.Name = "Label35"
        Me.Label35.AutoSize = True
        Me.Label35.Text = "Agente"
        '
        'txtagente
        '
        Me.txtagente.Location = New System.Drawing.Point(162, 143)
        Me.txtagente.Name = "txtagente"
        Me.txtagente.Size = New System.Drawing.Size(260, 23)
        Me.txtagente.TabIndex = 46
        Me.txtagente.ReadOnly = True
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(12, 173)
        Me.Label36.Name = "Label36"
        Me.Label36.AutoSize = True
        Me.Label36.Text = "Sconto"
        '
        'txtsconto
        '
        Me.txtsconto.Location = New System.Drawing.Point(162, 170)
        Me.txtsconto.Name = "txtsconto"
        Me.txtsconto.Size = New System.Drawing.Size(100, 23)
        Me.txtsconto.TabIndex = 47
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(12, 200)
        Me.Label37.Name = "Label37"
        Me.Label37.AutoSize = True
        Me.Label37.Text = "Plafond"
        '
        'txtplafon
        '
        Me.txtplafon.Location = New System.Drawing.Point(162, 197)
        Me.txtplafon.Name = "txtplafon"
        Me.txtplafon.Size = New System.Drawing.Size(100, 23)
        Me.txtplafon.TabIndex = 48
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(12, 227)
        Me.Label38.Name = "Label38"
        Me.Label38.AutoSize = True
        Me.Label38.Text = "Dichiarazione d'intento"
        '
        'txtdichiarazione
        '
        Me.txtdichiarazione.Location = New System.Drawing.Point(162, 224)
        Me.txtdichiarazione.Name = "txtdichiarazione"
        Me.txtdichiarazione.Size = New System.Drawing.Size(300, 23)
        Me.txtdichiarazione.TabIndex = 49
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(12, 254)
        Me.Label39.Name = "Label39"
        Me.Label39.AutoSize = True
        Me.Label39.Text = "Annotazione"
        '
        'txtannotazione
        '
        Me.txtannotazione.Location = New System.Drawing.Point(162, 251)
        Me.txtannotazione.Name = "txtannotazione"
        Me.txtannotazione.Size = New System.Drawing.Size(300, 23)
        Me.txtannotazione.TabIndex = 50
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(12, 281)
        Me.Label40.Name = "Label40"
        Me.Label40.AutoSize = True
        Me.Label40.Text = "Annotazione documenti"
        '
        'txtannotazionedoc
        '
        Me.txtannotazionedoc.Location = New System.Drawing.Point(162, 278)
        Me.txtannotazionedoc.Name = "txtannotazionedoc"
        Me.txtannotazionedoc.Size = New System.Drawing.Size(300, 23)
        Me.txtannotazionedoc.TabIndex = 51
        '
        'btnpagamento
        '
        Me.btnpagamento.Location = New System.Drawing.Point(415, 8)
        Me.btnpagamento.Name = "btnpagamento"
        Me.btnpagamento.Size = New System.Drawing.Size(30, 23)
        Me.btnpagamento.UseVisualStyleBackColor = True
        Me.btnpagamento.TabIndex = 52
        Me.btnpagamento.Text = "..."
        '
        'btniva
        '
        Me.btniva.Location = New System.Drawing.Point(415, 35)
        Me.btniva.Name = "btniva"
        Me.btniva.Size = New System.Drawing.Size(30, 23)
        Me.btniva.UseVisualStyleBackColor = True
        Me.btniva.TabIndex = 53
        Me.btniva.Text = "..."
        '
        'btnbanca
        '
        Me.btnbanca.Location = New System.Drawing.Point(415, 62)
        Me.btnbanca.Name = "btnbanca"
        Me.btnbanca.Size = New System.Drawing.Size(30, 23)
        Me.btnbanca.UseVisualStyleBackColor = True
        Me.btnbanca.TabIndex = 54
        Me.btnbanca.Text = "..."
        '
        'btnlistino
        '
        Me.btnlistino.Location = New System.Drawing.Point(415, 116)
        Me.btnlistino.Name = "btnlistino"
        Me.btnlistino.Size = New System.Drawing.Size(30, 23)
        Me.btnlistino.UseVisualStyleBackColor = True
        Me.btnlistino.TabIndex = 55
        Me.btnlistino.Text = "..."
        '
        'btnagente
        '
        Me.btnagente.Location = New System.Drawing.Point(415, 143)
        Me.btnagente.Name = "btnagente"
        Me.btnagente.Size = New System.Drawing.Size(30, 23)
        Me.btnagente.UseVisualStyleBackColor = True
        Me.btnagente.TabIndex = 56
        Me.btnagente.Text = "..."
        '
        'btnnopagamento
        '
        Me.btnnopagamento.Location = New System.Drawing.Point(450, 8)
        Me.btnnopagamento.Name = "btnnopagamento"
        Me.btnnopagamento.Size = New System.Drawing.Size(30, 23)
        Me.btnnopagamento.UseVisualStyleBackColor = True
        Me.btnnopagamento.TabIndex = 57
        Me.btnnopagamento.Text = "X"
        '
        'btnnoiva
        '
        Me.btnnoiva.Location = New System.Drawing.Point(450, 35)
        Me.btnnoiva.Name = "btnnoiva"
        Me.btnnoiva.Size = New System.Drawing.Size(30, 23)
        Me.btnnoiva.UseVisualStyleBackColor = True
        Me.btnnoiva.TabIndex = 58
        Me.btnnoiva.Text = "X"
        '
        'btnnobanca
        '
        Me.btnnobanca.Location = New System.Drawing.Point(450, 62)
        Me.btnnobanca.Name = "btnnobanca"
        Me.btnnobanca.Size = New System.Drawing.Size(30, 23)
        Me.btnnobanca.UseVisualStyleBackColor = True
        Me.btnnobanca.TabIndex = 59
        Me.btnnobanca.Text = "X"
        '
        'btnnolistino
        '
        Me.btnnolistino.Location = New System.Drawing.Point(450, 116)
        Me.btnnolistino.Name = "btnnolistino"
        Me.btnnolistino.Size = New System.Drawing.Size(30, 23)
        Me.btnnolistino.UseVisualStyleBackColor = True
        Me.btnnolistino.TabIndex = 60
        Me.btnnolistino.Text = "X"
        '
        'btnnoagente
        '
        Me.btnnoagente.Location = New System.Drawing.Point(450, 143)
        Me.btnnoagente.Name = "btnnoagente"
        Me.btnnoagente.Size = New System.Drawing.Size(30, 23)
        Me.btnnoagente.UseVisualStyleBackColor = True
        Me.btnnoagente.TabIndex = 61
        Me.btnnoagente.Text = "X"
        '
        'view_anagrafica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 460)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "view_anagrafica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Anagrafica"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabControl1.PerformLayout()
        Me.tpgenerale.ResumeLayout(False)
        Me.tpgenerale.PerformLayout()
        Me.tpcontatti.ResumeLayout(False)
        Me.tpcontatti.PerformLayout()
        Me.tpcommerciale.ResumeLayout(False)
        Me.tpcommerciale.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlsnuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlssalva As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlselimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlscerca As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlscontatti As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsindirizzi As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlstarghe As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsfondi As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpgenerale As System.Windows.Forms.TabPage
    Friend WithEvents tpcontatti As System.Windows.Forms.TabPage
    Friend WithEvents tpcommerciale As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtcodice As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtdenominazione As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtnome As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtcognome As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtindirizzo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtcap As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtcitta As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtprov As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbstatoditta As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtidpaese As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtnazione As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtpartitaiva As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtcodicefiscale As System.Windows.Forms.TextBox
    Friend WithEvents btncercacitta As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbsesso As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtdatanascita As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtluogonascita As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtcodcomune As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtcodprovincia As System.Windows.Forms.TextBox
    Friend WithEvents chkcliente As System.Windows.Forms.CheckBox
    Friend WithEvents chkfornitore As System.Windows.Forms.CheckBox
    Friend WithEvents chktrasp As System.Windows.Forms.CheckBox
    Friend WithEvents chktecnico As System.Windows.Forms.CheckBox
    Friend WithEvents chkcommittente As System.Windows.Forms.CheckBox
    Friend WithEvents chkemettefattura As System.Windows.Forms.CheckBox
    Friend WithEvents chkautofattura As System.Windows.Forms.CheckBox
    Friend WithEvents chkricevuta As System.Windows.Forms.CheckBox
    Friend WithEvents chkespcf As System.Windows.Forms.CheckBox
    Friend WithEvents chkcompleta As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txttelefono As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtfax As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtcellulare As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtemailvendite As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtemailacquisti As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtsitoweb As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtreferente As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtcodicefe As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtcciaa As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtcodiscrizione As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtpagamento As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtiva As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtbanca As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtcoordinate As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtlistino As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtagente As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtsconto As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtplafon As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtdichiarazione As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtannotazione As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtannotazionedoc As System.Windows.Forms.TextBox
    Friend WithEvents btnpagamento As System.Windows.Forms.Button
    Friend WithEvents btniva As System.Windows.Forms.Button
    Friend WithEvents btnbanca As System.Windows.Forms.Button
    Friend WithEvents btnlistino As System.Windows.Forms.Button
    Friend WithEvents btnagente As System.Windows.Forms.Button
    Friend WithEvents btnnopagamento As System.Windows.Forms.Button
    Friend WithEvents btnnoiva As System.Windows.Forms.Button
    Friend WithEvents btnnobanca As System.Windows.Forms.Button
    Friend WithEvents btnnolistino As System.Windows.Forms.Button
    Friend WithEvents btnnoagente As System.Windows.Forms.Button
End Class
