<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_azienda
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
        Me.tlssalva = New System.Windows.Forms.ToolStripButton()
        Me.tlsricarica = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpgenerale = New System.Windows.Forms.TabPage()
        Me.tpdocumenti = New System.Windows.Forms.TabPage()
        Me.tpsian = New System.Windows.Forms.TabPage()
        Me.tpfe = New System.Windows.Forms.TabPage()
        Me.tpaltro = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtdenominazione = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtsottointestazione = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtindirizzo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtcap = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtcitta = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtprov = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtpartitaiva = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtcodicefiscale = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txttelefono = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtfax = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtcellulare = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtsitoweb = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtrea = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtcciaa = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtlegalerappresentante = New System.Windows.Forms.TextBox()
        Me.piclogo = New System.Windows.Forms.PictureBox()
        Me.btnlogo = New System.Windows.Forms.Button()
        Me.btnrimuovilogo = New System.Windows.Forms.Button()
        Me.chksolologo = New System.Windows.Forms.CheckBox()
        Me.chkcartaintestata = New System.Windows.Forms.CheckBox()
        Me.chkfrantoiano = New System.Windows.Forms.CheckBox()
        Me.chkconfezionatore = New System.Windows.Forms.CheckBox()
        Me.chkcommerciante = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtdecimali = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtdecimaliqta = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtformatocodice = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtbndo = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtregimefiscale = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtluogopartenza = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtdescrizionecmr = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtpesopedane = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtnotificaspedizione = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txttiporitenuta = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtcausaleritenuta = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtletteradocumenti = New System.Windows.Forms.TextBox()
        Me.chkprezzoivato = New System.Windows.Forms.CheckBox()
        Me.chkdisattivagiacenze = New System.Windows.Forms.CheckBox()
        Me.chkbarcodelotti = New System.Windows.Forms.CheckBox()
        Me.chkattivaorario = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtusersian = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtpasswordsian = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtpathsian = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtpathesportasian = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtannatalavorazione = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtnumerocontatoresian = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtcostomolitura = New System.Windows.Forms.TextBox()
        Me.btnpathsian = New System.Windows.Forms.Button()
        Me.btnpathesportasian = New System.Windows.Forms.Button()
        Me.chkcontatoresian = New System.Windows.Forms.CheckBox()
        Me.chklavoralottirecipiente = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtuserfe = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtpasswordfe = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtnumerazionefe = New System.Windows.Forms.NumericUpDown()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtletterafe = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtmiocodiceunivoco = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtpecfe = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtpivafe = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtcffe = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtdenfe = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtindfe = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtcapfe = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtcitfe = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtprovfe = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtpathordini = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.cmbproviderordine = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtpatharticoli = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtutilecedi = New System.Windows.Forms.TextBox()
        Me.btnpathordini = New System.Windows.Forms.Button()
        Me.btnpatharticoli = New System.Windows.Forms.Button()
        CType(Me.piclogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpgenerale.SuspendLayout()
        Me.tpdocumenti.SuspendLayout()
        Me.tpsian.SuspendLayout()
        Me.tpfe.SuspendLayout()
        Me.tpaltro.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlssalva, Me.tlsricarica})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.TabIndex = 0
        '
        'tlssalva
        '
        Me.tlssalva.Name = "tlssalva"
        Me.tlssalva.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlssalva.Text = "Salva"
        '
        'tlsricarica
        '
        Me.tlsricarica.Name = "tlsricarica"
        Me.tlsricarica.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsricarica.Text = "Annulla modifiche"
        '
        'TabControl1
        '
        Me.TabControl1.Location = New System.Drawing.Point(0, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(900, 480)
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tpgenerale)
        Me.TabControl1.Controls.Add(Me.tpdocumenti)
        Me.TabControl1.Controls.Add(Me.tpsian)
        Me.TabControl1.Controls.Add(Me.tpfe)
        Me.TabControl1.Controls.Add(Me.tpaltro)
        '
        'tpgenerale
        '
        Me.tpgenerale.Location = New System.Drawing.Point(4, 24)
        Me.tpgenerale.Name = "tpgenerale"
        Me.tpgenerale.Size = New System.Drawing.Size(892, 452)
        Me.tpgenerale.UseVisualStyleBackColor = True
        Me.tpgenerale.Text = "Generale"
        Me.tpgenerale.Controls.Add(Me.Label1)
        Me.tpgenerale.Controls.Add(Me.txtdenominazione)
        Me.tpgenerale.Controls.Add(Me.Label2)
        Me.tpgenerale.Controls.Add(Me.txtsottointestazione)
        Me.tpgenerale.Controls.Add(Me.Label3)
        Me.tpgenerale.Controls.Add(Me.txtindirizzo)
        Me.tpgenerale.Controls.Add(Me.Label4)
        Me.tpgenerale.Controls.Add(Me.txtcap)
        Me.tpgenerale.Controls.Add(Me.Label5)
        Me.tpgenerale.Controls.Add(Me.txtcitta)
        Me.tpgenerale.Controls.Add(Me.Label6)
        Me.tpgenerale.Controls.Add(Me.txtprov)
        Me.tpgenerale.Controls.Add(Me.Label7)
        Me.tpgenerale.Controls.Add(Me.txtpartitaiva)
        Me.tpgenerale.Controls.Add(Me.Label8)
        Me.tpgenerale.Controls.Add(Me.txtcodicefiscale)
        Me.tpgenerale.Controls.Add(Me.Label9)
        Me.tpgenerale.Controls.Add(Me.txttelefono)
        Me.tpgenerale.Controls.Add(Me.Label10)
        Me.tpgenerale.Controls.Add(Me.txtfax)
        Me.tpgenerale.Controls.Add(Me.Label11)
        Me.tpgenerale.Controls.Add(Me.txtcellulare)
        Me.tpgenerale.Controls.Add(Me.Label12)
        Me.tpgenerale.Controls.Add(Me.txtemail)
        Me.tpgenerale.Controls.Add(Me.Label13)
        Me.tpgenerale.Controls.Add(Me.txtsitoweb)
        Me.tpgenerale.Controls.Add(Me.Label14)
        Me.tpgenerale.Controls.Add(Me.txtrea)
        Me.tpgenerale.Controls.Add(Me.Label15)
        Me.tpgenerale.Controls.Add(Me.txtcciaa)
        Me.tpgenerale.Controls.Add(Me.Label16)
        Me.tpgenerale.Controls.Add(Me.txtlegalerappresentante)
        Me.tpgenerale.Controls.Add(Me.piclogo)
        Me.tpgenerale.Controls.Add(Me.btnlogo)
        Me.tpgenerale.Controls.Add(Me.btnrimuovilogo)
        Me.tpgenerale.Controls.Add(Me.chksolologo)
        Me.tpgenerale.Controls.Add(Me.chkcartaintestata)
        Me.tpgenerale.Controls.Add(Me.chkfrantoiano)
        Me.tpgenerale.Controls.Add(Me.chkconfezionatore)
        Me.tpgenerale.Controls.Add(Me.chkcommerciante)
        '
        'tpdocumenti
        '
        Me.tpdocumenti.Location = New System.Drawing.Point(4, 24)
        Me.tpdocumenti.Name = "tpdocumenti"
        Me.tpdocumenti.Size = New System.Drawing.Size(892, 452)
        Me.tpdocumenti.UseVisualStyleBackColor = True
        Me.tpdocumenti.Text = "Documenti"
        Me.tpdocumenti.Controls.Add(Me.Label17)
        Me.tpdocumenti.Controls.Add(Me.txtdecimali)
        Me.tpdocumenti.Controls.Add(Me.Label18)
        Me.tpdocumenti.Controls.Add(Me.txtdecimaliqta)
        Me.tpdocumenti.Controls.Add(Me.Label19)
        Me.tpdocumenti.Controls.Add(Me.txtformatocodice)
        Me.tpdocumenti.Controls.Add(Me.Label20)
        Me.tpdocumenti.Controls.Add(Me.txtbndo)
        Me.tpdocumenti.Controls.Add(Me.Label21)
        Me.tpdocumenti.Controls.Add(Me.txtregimefiscale)
        Me.tpdocumenti.Controls.Add(Me.Label22)
        Me.tpdocumenti.Controls.Add(Me.txtluogopartenza)
        Me.tpdocumenti.Controls.Add(Me.Label23)
        Me.tpdocumenti.Controls.Add(Me.txtdescrizionecmr)
        Me.tpdocumenti.Controls.Add(Me.Label24)
        Me.tpdocumenti.Controls.Add(Me.txtpesopedane)
        Me.tpdocumenti.Controls.Add(Me.Label25)
        Me.tpdocumenti.Controls.Add(Me.txtnotificaspedizione)
        Me.tpdocumenti.Controls.Add(Me.Label26)
        Me.tpdocumenti.Controls.Add(Me.txttiporitenuta)
        Me.tpdocumenti.Controls.Add(Me.Label27)
        Me.tpdocumenti.Controls.Add(Me.txtcausaleritenuta)
        Me.tpdocumenti.Controls.Add(Me.Label28)
        Me.tpdocumenti.Controls.Add(Me.txtletteradocumenti)
        Me.tpdocumenti.Controls.Add(Me.chkprezzoivato)
        Me.tpdocumenti.Controls.Add(Me.chkdisattivagiacenze)
        Me.tpdocumenti.Controls.Add(Me.chkbarcodelotti)
        Me.tpdocumenti.Controls.Add(Me.chkattivaorario)
        '
        'tpsian
        '
        Me.tpsian.Location = New System.Drawing.Point(4, 24)
        Me.tpsian.Name = "tpsian"
        Me.tpsian.Size = New System.Drawing.Size(892, 452)
        Me.tpsian.UseVisualStyleBackColor = True
        Me.tpsian.Text = "Sian"
        Me.tpsian.Controls.Add(Me.Label29)
        Me.tpsian.Controls.Add(Me.txtusersian)
        Me.tpsian.Controls.Add(Me.Label30)
        Me.tpsian.Controls.Add(Me.txtpasswordsian)
        Me.tpsian.Controls.Add(Me.Label31)
        Me.tpsian.Controls.Add(Me.txtpathsian)
        Me.tpsian.Controls.Add(Me.Label32)
        Me.tpsian.Controls.Add(Me.txtpathesportasian)
        Me.tpsian.Controls.Add(Me.Label33)
        Me.tpsian.Controls.Add(Me.txtannatalavorazione)
        Me.tpsian.Controls.Add(Me.Label34)
        Me.tpsian.Controls.Add(Me.txtnumerocontatoresian)
        Me.tpsian.Controls.Add(Me.Label35)
        Me.tpsian.Controls.Add(Me.txtcostomolitura)
        Me.tpsian.Controls.Add(Me.btnpathsian)
        Me.tpsian.Controls.Add(Me.btnpathesportasian)
        Me.tpsian.Controls.Add(Me.chkcontatoresian)
        Me.tpsian.Controls.Add(Me.chklavoralottirecipiente)
        '
        'tpfe
        '
        Me.tpfe.Location = New System.Drawing.Point(4, 24)
        Me.tpfe.Name = "tpfe"
        Me.tpfe.Size = New System.Drawing.Size(892, 452)
        Me.tpfe.UseVisualStyleBackColor = True
        Me.tpfe.Text = "Fatturazione elettronica"
        Me.tpfe.Controls.Add(Me.Label36)
        Me.tpfe.Controls.Add(Me.txtuserfe)
        Me.tpfe.Controls.Add(Me.Label37)
        Me.tpfe.Controls.Add(Me.txtpasswordfe)
        Me.tpfe.Controls.Add(Me.Label38)
        Me.tpfe.Controls.Add(Me.txtnumerazionefe)
        Me.tpfe.Controls.Add(Me.Label39)
        Me.tpfe.Controls.Add(Me.txtletterafe)
        Me.tpfe.Controls.Add(Me.Label40)
        Me.tpfe.Controls.Add(Me.txtmiocodiceunivoco)
        Me.tpfe.Controls.Add(Me.Label41)
        Me.tpfe.Controls.Add(Me.txtpecfe)
        Me.tpfe.Controls.Add(Me.Label42)
        Me.tpfe.Controls.Add(Me.txtpivafe)
        Me.tpfe.Controls.Add(Me.Label43)
        Me.tpfe.Controls.Add(Me.txtcffe)
        Me.tpfe.Controls.Add(Me.Label44)
        Me.tpfe.Controls.Add(Me.txtdenfe)
        Me.tpfe.Controls.Add(Me.Label45)
        Me.tpfe.Controls.Add(Me.txtindfe)
        Me.tpfe.Controls.Add(Me.Label46)
        Me.tpfe.Controls.Add(Me.txtcapfe)
        Me.tpfe.Controls.Add(Me.Label47)
        Me.tpfe.Controls.Add(Me.txtcitfe)
        Me.tpfe.Controls.Add(Me.Label48)
        Me.tpfe.Controls.Add(Me.txtprovfe)
        '
        'tpaltro
        '
        Me.tpaltro.Location = New System.Drawing.Point(4, 24)
        Me.tpaltro.Name = "tpaltro"
        Me.tpaltro.Size = New System.Drawing.Size(892, 452)
        Me.tpaltro.UseVisualStyleBackColor = True
        Me.tpaltro.Text = "Altro"
        Me.tpaltro.Controls.Add(Me.Label49)
        Me.tpaltro.Controls.Add(Me.txtpathordini)
        Me.tpaltro.Controls.Add(Me.Label50)
        Me.tpaltro.Controls.Add(Me.cmbproviderordine)
        Me.tpaltro.Controls.Add(Me.Label51)
        Me.tpaltro.Controls.Add(Me.txtpatharticoli)
        Me.tpaltro.Controls.Add(Me.Label52)
        Me.tpaltro.Controls.Add(Me.txtutilecedi)
        Me.tpaltro.Controls.Add(Me.btnpathordini)
        Me.tpaltro.Controls.Add(Me.btnpatharticoli)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Denominazione"
        '
        'txtdenominazione
        '
        Me.txtdenominazione.Location = New System.Drawing.Point(152, 10)
        Me.txtdenominazione.Name = "txtdenominazione"
        Me.txtdenominazione.Size = New System.Drawing.Size(260, 23)
        Me.txtdenominazione.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Sottointestazione"
        '
        'txtsottointestazione
        '
        Me.txtsottointestazione.Location = New System.Drawing.Point(152, 37)
        Me.txtsottointestazione.Name = "txtsottointestazione"
        Me.txtsottointestazione.Size = New System.Drawing.Size(260, 23)
        Me.txtsottointestazione.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Indirizzo"
        '
        'txtindirizzo
        '
        Me.txtindirizzo.Location = New System.Drawing.Point(152, 64)
        Me.txtindirizzo.Name = "txtindirizzo"
        Me.txtindirizzo.Size = New System.Drawing.Size(260, 23)
        Me.txtindirizzo.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Cap"
        '
        'txtcap
        '
        Me.txtcap.Location = New System.Drawing.Point(152, 91)
        Me.txtcap.Name = "txtcap"
        Me.txtcap.Size = New System.Drawing.Size(80, 23)
        Me.txtcap.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 121)
        Me.Label5.Name = "Label5"
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Città"
        '
        'txtcitta
        '
        Me.txtcitta.Location = New System.Drawing.Point(152, 118)
        Me.txtcitta.Name = "txtcitta"
        Me.txtcitta.Size = New System.Drawing.Size(200, 23)
        Me.txtcitta.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 148)
        Me.Label6.Name = "Label6"
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Provincia"
        '
        'txtprov
        '
        Me.txtprov.Location = New System.Drawing.Point(152, 145)
        Me.txtprov.Name = "txtprov"
        Me.txtprov.Size = New System.Drawing.Size(50, 23)
        Me.txtprov.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 175)
        Me.Label7.Name = "Label7"
        Me.Label7.AutoSize = True
        Me.Label7.Text = "Partita iva"
        '
        'txtpartitaiva
        '
        Me.txtpartitaiva.Location = New System.Drawing.Point(152, 172)
        Me.txtpartitaiva.Name = "txtpartitaiva"
        Me.txtpartitaiva.Size = New System.Drawing.Size(160, 23)
        Me.txtpartitaiva.TabIndex = 7
        Me.txtpartitaiva.ReadOnly = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 202)
        Me.Label8.Name = "Label8"
        Me.Label8.AutoSize = True
        Me.Label8.Text = "Codice fiscale"
        '
        'txtcodicefiscale
        '
        Me.txtcodicefiscale.Location = New System.Drawing.Point(152, 199)
        Me.txtcodicefiscale.Name = "txtcodicefiscale"
        Me.txtcodicefiscale.Size = New System.Drawing.Size(160, 23)
        Me.txtcodicefiscale.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 229)
        Me.Label9.Name = "Label9"
        Me.Label9.AutoSize = True
        Me.Label9.Text = "Telefono"
        '
        'txttelefono
        '
        Me.txttelefono.Location = New System.Drawing.Point(152, 226)
        Me.txttelefono.Name = "txttelefono"
        Me.txttelefono.Size = New System.Drawing.Size(160, 23)
        Me.txttelefono.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 256)
        Me.Label10.Name = "Label10"
        Me.Label10.AutoSize = True
        Me.Label10.Text = "Fax"
        '
        'txtfax
        '
        Me.txtfax.Location = New System.Drawing.Point(152, 253)
        Me.txtfax.Name = "txtfax"
        Me.txtfax.Size = New System.Drawing.Size(160, 23)
        Me.txtfax.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 283)
        Me.Label11.Name = "Label11"
        Me.Label11.AutoSize = True
        Me.Label11.Text = "Cellulare"
        '
        'txtcellulare
        '
        Me.txtcellulare.Location = New System.Drawing.Point(152, 280)
        Me.txtcellulare.Name = "txtcellulare"
        Me.txtcellulare.Size = New System.Drawing.Size(160, 23)
        Me.txtcellulare.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(12, 310)
        Me.Label12.Name = "Label12"
        Me.Label12.AutoSize = True
        Me.Label12.Text = "Email"
        '
        'txtemail
        '
        Me.txtemail.Location = New System.Drawing.Point(152, 307)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(260, 23)
        Me.txtemail.TabIndex = 12
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(12, 337)
        Me.Label13.Name = "Label13"
        Me.Label13.AutoSize = True
        Me.Label13.Text = "Sito web"
        '
        'txtsitoweb
        '
        Me.txtsitoweb.Location = New System.Drawing.Point(152, 334)
        Me.txtsitoweb.Name = "txtsitoweb"
        Me.txtsitoweb.Size = New System.Drawing.Size(260, 23)
        Me.txtsitoweb.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(12, 364)
        Me.Label14.Name = "Label14"
        Me.Label14.AutoSize = True
        Me.Label14.Text = "R.E.A."
        '
        'txtrea
        '
        Me.txtrea.Location = New System.Drawing.Point(152, 361)
        Me.txtrea.Name = "txtrea"
        Me.txtrea.Size = New System.Drawing.Size(160, 23)
        Me.txtrea.TabIndex = 14
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(12, 391)
        Me.Label15.Name = "Label15"
        Me.Label15.AutoSize = True
        Me.Label15.Text = "C.C.I.A.A."
        '
        'txtcciaa
        '
        Me.txtcciaa.Location = New System.Drawing.Point(152, 388)
        Me.txtcciaa.Name = "txtcciaa"
        Me.txtcciaa.Size = New System.Drawing.Size(160, 23)
        Me.txtcciaa.TabIndex = 15
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(12, 418)
        Me.Label16.Name = "Label16"
        Me.Label16.AutoSize = True
        Me.Label16.Text = "Legale rappresentante"
        '
        'txtlegalerappresentante
        '
        Me.txtlegalerappresentante.Location = New System.Drawing.Point(152, 415)
        Me.txtlegalerappresentante.Name = "txtlegalerappresentante"
        Me.txtlegalerappresentante.Size = New System.Drawing.Size(260, 23)
        Me.txtlegalerappresentante.TabIndex = 16
        '
        'piclogo
        '
        Me.piclogo.Location = New System.Drawing.Point(450, 10)
        Me.piclogo.Name = "piclogo"
        Me.piclogo.Size = New System.Drawing.Size(260, 160)
        Me.piclogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.piclogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'btnlogo
        '
        Me.btnlogo.Location = New System.Drawing.Point(450, 180)
        Me.btnlogo.Name = "btnlogo"
        Me.btnlogo.Size = New System.Drawing.Size(120, 27)
        Me.btnlogo.UseVisualStyleBackColor = True
        Me.btnlogo.TabIndex = 17
        Me.btnlogo.Text = "Carica logo"
        '
        'btnrimuovilogo
        '
        Me.btnrimuovilogo.Location = New System.Drawing.Point(590, 180)
        Me.btnrimuovilogo.Name = "btnrimuovilogo"
        Me.btnrimuovilogo.Size = New System.Drawing.Size(120, 27)
        Me.btnrimuovilogo.UseVisualStyleBackColor = True
        Me.btnrimuovilogo.TabIndex = 18
        Me.btnrimuovilogo.Text = "Rimuovi logo"
        '
        'chksolologo
        '
        Me.chksolologo.Location = New System.Drawing.Point(450, 215)
        Me.chksolologo.Name = "chksolologo"
        Me.chksolologo.AutoSize = True
        Me.chksolologo.UseVisualStyleBackColor = True
        Me.chksolologo.TabIndex = 19
        Me.chksolologo.Text = "Usa solo il logo come intestazione"
        '
        'chkcartaintestata
        '
        Me.chkcartaintestata.Location = New System.Drawing.Point(450, 240)
        Me.chkcartaintestata.Name = "chkcartaintestata"
        Me.chkcartaintestata.AutoSize = True
        Me.chkcartaintestata.UseVisualStyleBackColor = True
        Me.chkcartaintestata.TabIndex = 20
        Me.chkcartaintestata.Text = "Carta intestata"
        '
        'chkfrantoiano
        '
        Me.chkfrantoiano.Location = New System.Drawing.Point(450, 275)
        Me.chkfrantoiano.Name = "chkfrantoiano"
        Me.chkfrantoiano.AutoSize = True
        Me.chkfrantoiano.UseVisualStyleBackColor = True
        Me.chkfrantoiano.TabIndex = 21
        Me.chkfrantoiano.Text = "Frantoiano"
        '
        'chkconfezionatore
        '
        Me.chkconfezionatore.Location = New System.Drawing.Point(450, 300)
        Me.chkconfezionatore.Name = "chkconfezionatore"
        Me.chkconfezionatore.AutoSize = True
        Me.chkconfezionatore.UseVisualStyleBackColor = True
        Me.chkconfezionatore.TabIndex = 22
        Me.chkconfezionatore.Text = "Confezionatore"
        '
        'chkcommerciante
        '
        Me.chkcommerciante.Location = New System.Drawing.Point(450, 325)
        Me.chkcommerciante.Name = "chkcommerciante"
        Me.chkcommerciante.AutoSize = True
        Me.chkcommerciante.UseVisualStyleBackColor = True
        Me.chkcommerciante.TabIndex = 23
        Me.chkcommerciante.Text = "Commerciante"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(12, 13)
        Me.Label17.Name = "Label17"
        Me.Label17.AutoSize = True
        Me.Label17.Text = "Decimali prezzi"
        '
        'txtdecimali
        '
        Me.txtdecimali.Location = New System.Drawing.Point(172, 10)
        Me.txtdecimali.Name = "txtdecimali"
        Me.txtdecimali.Size = New System.Drawing.Size(60, 23)
        Me.txtdecimali.TabIndex = 24
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(12, 41)
        Me.Label18.Name = "Label18"
        Me.Label18.AutoSize = True
        Me.Label18.Text = "Decimali quantità"
        '
        'txtdecimaliqta
        '
        Me.txtdecimaliqta.Location = New System.Drawing.Point(172, 38)
        Me.txtdecimaliqta.Name = "txtdecimaliqta"
        Me.txtdecimaliqta.Size = New System.Drawing.Size(60, 23)
        Me.txtdecimaliqta.TabIndex = 25
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(12, 69)
        Me.Label19.Name = "Label19"
        Me.Label19.AutoSize = True
        Me.Label19.Text = "Formato codice"
        '
        'txtformatocodice
        '
        Me.txtformatocodice.Location = New System.Drawing.Point(172, 66)
        Me.txtformatocodice.Name = "txtformatocodice"
        Me.txtformatocodice.Size = New System.Drawing.Size(160, 23)
        Me.txtformatocodice.TabIndex = 26
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(12, 97)
        Me.Label20.Name = "Label20"
        Me.Label20.AutoSize = True
        Me.Label20.Text = "Coordinate bancarie"
        '
        'txtbndo
        '
        Me.txtbndo.Location = New System.Drawing.Point(172, 94)
        Me.txtbndo.Name = "txtbndo"
        Me.txtbndo.Size = New System.Drawing.Size(300, 23)
        Me.txtbndo.TabIndex = 27
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(12, 125)
        Me.Label21.Name = "Label21"
        Me.Label21.AutoSize = True
        Me.Label21.Text = "Regime fiscale"
        '
        'txtregimefiscale
        '
        Me.txtregimefiscale.Location = New System.Drawing.Point(172, 122)
        Me.txtregimefiscale.Name = "txtregimefiscale"
        Me.txtregimefiscale.Size = New System.Drawing.Size(80, 23)
        Me.txtregimefiscale.TabIndex = 28
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(12, 153)
        Me.Label22.Name = "Label22"
        Me.Label22.AutoSize = True
        Me.Label22.Text = "Luogo di partenza"
        '
        'txtluogopartenza
        '
        Me.txtluogopartenza.Location = New System.Drawing.Point(172, 150)
        Me.txtluogopartenza.Name = "txtluogopartenza"
        Me.txtluogopartenza.Size = New System.Drawing.Size(300, 23)
        Me.txtluogopartenza.TabIndex = 29
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(12, 181)
        Me.Label23.Name = "Label23"
        Me.Label23.AutoSize = True
        Me.Label23.Text = "Descrizione CMR"
        '
        'txtdescrizionecmr
        '
        Me.txtdescrizionecmr.Location = New System.Drawing.Point(172, 178)
        Me.txtdescrizionecmr.Name = "txtdescrizionecmr"
        Me.txtdescrizionecmr.Size = New System.Drawing.Size(300, 23)
        Me.txtdescrizionecmr.TabIndex = 30
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(12, 209)
        Me.Label24.Name = "Label24"
        Me.Label24.AutoSize = True
        Me.Label24.Text = "Peso pedana"
        '
        'txtpesopedane
        '
        Me.txtpesopedane.Location = New System.Drawing.Point(172, 206)
        Me.txtpesopedane.Name = "txtpesopedane"
        Me.txtpesopedane.Size = New System.Drawing.Size(100, 23)
        Me.txtpesopedane.TabIndex = 31
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(12, 237)
        Me.Label25.Name = "Label25"
        Me.Label25.AutoSize = True
        Me.Label25.Text = "Notifica spedizione"
        '
        'txtnotificaspedizione
        '
        Me.txtnotificaspedizione.Location = New System.Drawing.Point(172, 234)
        Me.txtnotificaspedizione.Name = "txtnotificaspedizione"
        Me.txtnotificaspedizione.Size = New System.Drawing.Size(300, 23)
        Me.txtnotificaspedizione.TabIndex = 32
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(12, 265)
        Me.Label26.Name = "Label26"
        Me.Label26.AutoSize = True
        Me.Label26.Text = "Tipo ritenuta"
        '
        'txttiporitenuta
        '
        Me.txttiporitenuta.Location = New System.Drawing.Point(172, 262)
        Me.txttiporitenuta.Name = "txttiporitenuta"
        Me.txttiporitenuta.Size = New System.Drawing.Size(80, 23)
        Me.txttiporitenuta.TabIndex = 33
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(12, 293)
        Me.Label27.Name = "Label27"
        Me.Label27.AutoSize = True
        Me.Label27.Text = "Causale pag. ritenuta"
        '
        'txtcausaleritenuta
        '
        Me.txtcausaleritenuta.Location = New System.Drawing.Point(172, 290)
        Me.txtcausaleritenuta.Name = "txtcausaleritenuta"
        Me.txtcausaleritenuta.Size = New System.Drawing.Size(80, 23)
        Me.txtcausaleritenuta.TabIndex = 34
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(12, 321)
        Me.Label28.Name = "Label28"
        Me.Label28.AutoSize = True
        Me.Label28.Text = "Lettera documenti"
        '
        'txtletteradocumenti
        '
        Me.txtletteradocumenti.Location = New System.Drawing.Point(172, 318)
        Me.txtletteradocumenti.Name = "txtletteradocumenti"
        Me.txtletteradocumenti.Size = New System.Drawing.Size(450, 60)
        Me.txtletteradocumenti.TabIndex = 35
        Me.txtletteradocumenti.Multiline = True
        '
        'chkprezzoivato
        '
        Me.chkprezzoivato.Location = New System.Drawing.Point(640, 10)
        Me.chkprezzoivato.Name = "chkprezzoivato"
        Me.chkprezzoivato.AutoSize = True
        Me.chkprezzoivato.UseVisualStyleBackColor = True
        Me.chkprezzoivato.TabIndex = 36
        Me.chkprezzoivato.Text = "Usa prezzo ivato"
        '
        'chkdisattivagiacenze
        '
        Me.chkdisattivagiacenze.Location = New System.Drawing.Point(640, 35)
        Me.chkdisattivagiacenze.Name = "chkdisattivagiacenze"
        Me.chkdisattivagiacenze.AutoSize = True
        Me.chkdisattivagiacenze.UseVisualStyleBackColor = True
        Me.chkdisattivagiacenze.TabIndex = 37
        Me.chkdisattivagiacenze.Text = "Disattiva controllo giacenze"
        '
        'chkbarcodelotti
        '
        Me.chkbarcodelotti.Location = New System.Drawing.Point(640, 60)
        Me.chkbarcodelotti.Name = "chkbarcodelotti"
        Me.chkbarcodelotti.AutoSize = True
        Me.chkbarcodelotti.UseVisualStyleBackColor = True
        Me.chkbarcodelotti.TabIndex = 38
        Me.chkbarcodelotti.Text = "Visualizza barcode lotti"
        '
        'chkattivaorario
        '
        Me.chkattivaorario.Location = New System.Drawing.Point(640, 85)
        Me.chkattivaorario.Name = "chkattivaorario"
        Me.chkattivaorario.AutoSize = True
        Me.chkattivaorario.UseVisualStyleBackColor = True
        Me.chkattivaorario.TabIndex = 39
        Me.chkattivaorario.Text = "Attiva orario"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(12, 13)
        Me.Label29.Name = "Label29"
        Me.Label29.AutoSize = True
        Me.Label29.Text = "Utente Sian"
        '
        'txtusersian
        '
        Me.txtusersian.Location = New System.Drawing.Point(182, 10)
        Me.txtusersian.Name = "txtusersian"
        Me.txtusersian.Size = New System.Drawing.Size(200, 23)
        Me.txtusersian.TabIndex = 40
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(12, 41)
        Me.Label30.Name = "Label30"
        Me.Label30.AutoSize = True
        Me.Label30.Text = "Password Sian"
        '
        'txtpasswordsian
        '
        Me.txtpasswordsian.Location = New System.Drawing.Point(182, 38)
        Me.txtpasswordsian.Name = "txtpasswordsian"
        Me.txtpasswordsian.Size = New System.Drawing.Size(200, 23)
        Me.txtpasswordsian.TabIndex = 41
        Me.txtpasswordsian.UseSystemPasswordChar = True
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(12, 69)
        Me.Label31.Name = "Label31"
        Me.Label31.AutoSize = True
        Me.Label31.Text = "Cartella file Sian"
        '
        'txtpathsian
        '
        Me.txtpathsian.Location = New System.Drawing.Point(182, 66)
        Me.txtpathsian.Name = "txtpathsian"
        Me.txtpathsian.Size = New System.Drawing.Size(400, 23)
        Me.txtpathsian.TabIndex = 42
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(12, 97)
        Me.Label32.Name = "Label32"
        Me.Label32.AutoSize = True
        Me.Label32.Text = "Cartella esportazione"
        '
        'txtpathesportasian
        '
        Me.txtpathesportasian.Location = New System.Drawing.Point(182, 94)
        Me.txtpathesportasian.Name = "txtpathesportasian"
        Me.txtpathesportasian.Size = New System.Drawing.Size(400, 23)
        Me.txtpathesportasian.TabIndex = 43
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(12, 125)
        Me.Label33.Name = "Label33"
        Me.Label33.AutoSize = True
        Me.Label33.Text = "Annata di lavorazione"
        '
        'txtannatalavorazione
        '
        Me.txtannatalavorazione.Location = New System.Drawing.Point(182, 122)
        Me.txtannatalavorazione.Name = "txtannatalavorazione"
        Me.txtannatalavorazione.Size = New System.Drawing.Size(80, 23)
        Me.txtannatalavorazione.TabIndex = 44
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(12, 153)
        Me.Label34.Name = "Label34"
        Me.Label34.AutoSize = True
        Me.Label34.Text = "Numero contatore Sian"
        '
        'txtnumerocontatoresian
        '
        Me.txtnumerocontatoresian.Location = New System.Drawing.Point(182, 150)
        Me.txtnumerocontatoresian.Name = "txtnumerocontatoresian"
        Me.txtnumerocontatoresian.Size = New System.Drawing.Size(160, 23)
        Me.txtnumerocontatoresian.TabIndex = 45
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(12, 181)
        Me.Label35.Name = "Label35"
        Me.Label35.AutoSize = True
        Me.Label35.Text = "Costo molitura"
        '
        'txtcostomolitura
        '
        Me.txtcostomolitura.Location = New System.Drawing.Point(182, 178)
        Me.txtcostomolitura.Name = "txtcostomolitura"
        Me.txtcostomolitura.Size = New System.Drawing.Size(100, 23)
        Me.txtcostomolitura.TabIndex = 46
        '
        'btnpathsian
        '
        Me.btnpathsian.Location = New System.Drawing.Point(586, 66)
        Me.btnpathsian.Name = "btnpathsian"
        Me.btnpathsian.Size = New System.Drawing.Size(40, 23)
        Me.btnpathsian.UseVisualStyleBackColor = True
        Me.btnpathsian.TabIndex = 47
        Me.btnpathsian.Text = "..."
        '
        'btnpathesportasian
        '
        Me.btnpathesportasian.Location = New System.Drawing.Point(586, 94)
        Me.btnpathesportasian.Name = "btnpathesportasian"
        Me.btnpathesportasian.Size = New System.Drawing.Size(40, 23)
        Me.btnpathesportasian.UseVisualStyleBackColor = True
        Me.btnpathesportasian.TabIndex = 48
        Me.btnpathesportasian.Text = "..."
        '
        'chkcontatoresian
        '
        Me.chkcontatoresian.Location = New System.Drawing.Point(12, 215)
        Me.chkcontatoresian.Name = "chkcontatoresian"
        Me.chkcontatoresian.AutoSize = True
        Me.chkcontatoresian.UseVisualStyleBackColor = True
        Me.chkcontatoresian.TabIndex = 49
        Me.chkcontatoresian.Text = "Usa contatore Sian"
        '
        'chklavoralottirecipiente
        '
        Me.chklavoralottirecipiente.Location = New System.Drawing.Point(12, 240)
        Me.chklavoralottirecipiente.Name = "chklavoralottirecipiente"
        Me.chklavoralottirecipiente.AutoSize = True
        Me.chklavoralottirecipiente.UseVisualStyleBackColor = True
        Me.chklavoralottirecipiente.TabIndex = 50
        Me.chklavoralottirecipiente.Text = "Lavora lotti per recipiente"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(12, 13)
        Me.Label36.Name = "Label36"
        Me.Label36.AutoSize = True
        Me.Label36.Text = "Utente"
        '
        'txtuserfe
        '
        Me.txtuserfe.Location = New System.Drawing.Point(162, 10)
        Me.txtuserfe.Name = "txtuserfe"
        Me.txtuserfe.Size = New System.Drawing.Size(200, 23)
        Me.txtuserfe.TabIndex = 51
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(12, 41)
        Me.Label37.Name = "Label37"
        Me.Label37.AutoSize = True
        Me.Label37.Text = "Password"
        '
        'txtpasswordfe
        '
        Me.txtpasswordfe.Location = New System.Drawing.Point(162, 38)
        Me.txtpasswordfe.Name = "txtpasswordfe"
        Me.txtpasswordfe.Size = New System.Drawing.Size(200, 23)
        Me.txtpasswordfe.TabIndex = 52
        Me.txtpasswordfe.UseSystemPasswordChar = True
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(12, 69)
        Me.Label38.Name = "Label38"
        Me.Label38.AutoSize = True
        Me.Label38.Text = "Ultimo numero"
        '
        'txtnumerazionefe
        '
        Me.txtnumerazionefe.Location = New System.Drawing.Point(162, 66)
        Me.txtnumerazionefe.Name = "txtnumerazionefe"
        Me.txtnumerazionefe.Size = New System.Drawing.Size(100, 23)
        Me.txtnumerazionefe.TabIndex = 53
        Me.txtnumerazionefe.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(12, 97)
        Me.Label39.Name = "Label39"
        Me.Label39.AutoSize = True
        Me.Label39.Text = "Lettera numerazione"
        '
        'txtletterafe
        '
        Me.txtletterafe.Location = New System.Drawing.Point(162, 94)
        Me.txtletterafe.Name = "txtletterafe"
        Me.txtletterafe.Size = New System.Drawing.Size(60, 23)
        Me.txtletterafe.TabIndex = 54
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(12, 125)
        Me.Label40.Name = "Label40"
        Me.Label40.AutoSize = True
        Me.Label40.Text = "Mio codice univoco"
        '
        'txtmiocodiceunivoco
        '
        Me.txtmiocodiceunivoco.Location = New System.Drawing.Point(162, 122)
        Me.txtmiocodiceunivoco.Name = "txtmiocodiceunivoco"
        Me.txtmiocodiceunivoco.Size = New System.Drawing.Size(120, 23)
        Me.txtmiocodiceunivoco.TabIndex = 55
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(12, 153)
        Me.Label41.Name = "Label41"
        Me.Label41.AutoSize = True
        Me.Label41.Text = "Pec"
        '
        'txtpecfe
        '
        Me.txtpecfe.Location = New System.Drawing.Point(162, 150)
        Me.txtpecfe.Name = "txtpecfe"
        Me.txtpecfe.Size = New System.Drawing.Size(260, 23)
        Me.txtpecfe.TabIndex = 56
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(12, 181)
        Me.Label42.Name = "Label42"
        Me.Label42.AutoSize = True
        Me.Label42.Text = "Partita iva"
        '
        'txtpivafe
        '
        Me.txtpivafe.Location = New System.Drawing.Point(162, 178)
        Me.txtpivafe.Name = "txtpivafe"
        Me.txtpivafe.Size = New System.Drawing.Size(160, 23)
        Me.txtpivafe.TabIndex = 57
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(12, 209)
        Me.Label43.Name = "Label43"
        Me.Label43.AutoSize = True
        Me.Label43.Text = "Codice fiscale"
        '
        'txtcffe
        '
        Me.txtcffe.Location = New System.Drawing.Point(162, 206)
        Me.txtcffe.Name = "txtcffe"
        Me.txtcffe.Size = New System.Drawing.Size(160, 23)
        Me.txtcffe.TabIndex = 58
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(12, 237)
        Me.Label44.Name = "Label44"
        Me.Label44.AutoSize = True
        Me.Label44.Text = "Denominazione"
        '
        'txtdenfe
        '
        Me.txtdenfe.Location = New System.Drawing.Point(162, 234)
        Me.txtdenfe.Name = "txtdenfe"
        Me.txtdenfe.Size = New System.Drawing.Size(260, 23)
        Me.txtdenfe.TabIndex = 59
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(12, 265)
        Me.Label45.Name = "Label45"
        Me.Label45.AutoSize = True
        Me.Label45.Text = "Indirizzo"
        '
        'txtindfe
        '
        Me.txtindfe.Location = New System.Drawing.Point(162, 262)
        Me.txtindfe.Name = "txtindfe"
        Me.txtindfe.Size = New System.Drawing.Size(260, 23)
        Me.txtindfe.TabIndex = 60
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(12, 293)
        Me.Label46.Name = "Label46"
        Me.Label46.AutoSize = True
        Me.Label46.Text = "Cap"
        '
        'txtcapfe
        '
        Me.txtcapfe.Location = New System.Drawing.Point(162, 290)
        Me.txtcapfe.Name = "txtcapfe"
        Me.txtcapfe.Size = New System.Drawing.Size(80, 23)
        Me.txtcapfe.TabIndex = 61
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(12, 321)
        Me.Label47.Name = "Label47"
        Me.Label47.AutoSize = True
        Me.Label47.Text = "Città"
        '
        'txtcitfe
        '
        Me.txtcitfe.Location = New System.Drawing.Point(162, 318)
        Me.txtcitfe.Name = "txtcitfe"
        Me.txtcitfe.Size = New System.Drawing.Size(200, 23)
        Me.txtcitfe.TabIndex = 62
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(12, 349)
        Me.Label48.Name = "Label48"
        Me.Label48.AutoSize = True
        Me.Label48.Text = "Provincia"
        '
        'txtprovfe
        '
        Me.txtprovfe.Location = New System.Drawing.Point(162, 346)
        Me.txtprovfe.Name = "txtprovfe"
        Me.txtprovfe.Size = New System.Drawing.Size(50, 23)
        Me.txtprovfe.TabIndex = 63
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(12, 13)
        Me.Label49.Name = "Label49"
        Me.Label49.AutoSize = True
        Me.Label49.Text = "Archivio ordini"
        '
        'txtpathordini
        '
        Me.txtpathordini.Location = New System.Drawing.Point(162, 10)
        Me.txtpathordini.Name = "txtpathordini"
        Me.txtpathordini.Size = New System.Drawing.Size(400, 23)
        Me.txtpathordini.TabIndex = 64
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(12, 41)
        Me.Label50.Name = "Label50"
        Me.Label50.AutoSize = True
        Me.Label50.Text = "Provider ordini"
        '
        'cmbproviderordine
        '
        Me.cmbproviderordine.Location = New System.Drawing.Point(162, 38)
        Me.cmbproviderordine.Name = "cmbproviderordine"
        Me.cmbproviderordine.Size = New System.Drawing.Size(300, 23)
        Me.cmbproviderordine.FormattingEnabled = True
        Me.cmbproviderordine.TabIndex = 65
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(12, 69)
        Me.Label51.Name = "Label51"
        Me.Label51.AutoSize = True
        Me.Label51.Text = "Cartella articoli"
        '
        'txtpatharticoli
        '
        Me.txtpatharticoli.Location = New System.Drawing.Point(162, 66)
        Me.txtpatharticoli.Name = "txtpatharticoli"
        Me.txtpatharticoli.Size = New System.Drawing.Size(400, 23)
        Me.txtpatharticoli.TabIndex = 66
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(12, 97)
        Me.Label52.Name = "Label52"
        Me.Label52.AutoSize = True
        Me.Label52.Text = "Utile Ce.Di. %"
        '
        'txtutilecedi
        '
        Me.txtutilecedi.Location = New System.Drawing.Point(162, 94)
        Me.txtutilecedi.Name = "txtutilecedi"
        Me.txtutilecedi.Size = New System.Drawing.Size(100, 23)
        Me.txtutilecedi.TabIndex = 67
        '
        'btnpathordini
        '
        Me.btnpathordini.Location = New System.Drawing.Point(565, 10)
        Me.btnpathordini.Name = "btnpathordini"
        Me.btnpathordini.Size = New System.Drawing.Size(40, 23)
        Me.btnpathordini.UseVisualStyleBackColor = True
        Me.btnpathordini.TabIndex = 68
        Me.btnpathordini.Text = "..."
        '
        'btnpatharticoli
        '
        Me.btnpatharticoli.Location = New System.Drawing.Point(565, 66)
        Me.btnpatharticoli.Name = "btnpatharticoli"
        Me.btnpatharticoli.Size = New System.Drawing.Size(40, 23)
        Me.btnpatharticoli.UseVisualStyleBackColor = True
        Me.btnpatharticoli.TabIndex = 69
        Me.btnpatharticoli.Text = "..."
        '
        'view_azienda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 510)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "view_azienda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Azienda"
        CType(Me.piclogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabControl1.PerformLayout()
        Me.tpgenerale.ResumeLayout(False)
        Me.tpgenerale.PerformLayout()
        Me.tpdocumenti.ResumeLayout(False)
        Me.tpdocumenti.PerformLayout()
        Me.tpsian.ResumeLayout(False)
        Me.tpsian.PerformLayout()
        Me.tpfe.ResumeLayout(False)
        Me.tpfe.PerformLayout()
        Me.tpaltro.ResumeLayout(False)
        Me.tpaltro.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlssalva As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsricarica As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpgenerale As System.Windows.Forms.TabPage
    Friend WithEvents tpdocumenti As System.Windows.Forms.TabPage
    Friend WithEvents tpsian As System.Windows.Forms.TabPage
    Friend WithEvents tpfe As System.Windows.Forms.TabPage
    Friend WithEvents tpaltro As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtdenominazione As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtsottointestazione As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtindirizzo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtcap As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtcitta As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtprov As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtpartitaiva As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtcodicefiscale As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txttelefono As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtfax As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtcellulare As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtsitoweb As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtrea As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtcciaa As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtlegalerappresentante As System.Windows.Forms.TextBox
    Friend WithEvents piclogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnlogo As System.Windows.Forms.Button
    Friend WithEvents btnrimuovilogo As System.Windows.Forms.Button
    Friend WithEvents chksolologo As System.Windows.Forms.CheckBox
    Friend WithEvents chkcartaintestata As System.Windows.Forms.CheckBox
    Friend WithEvents chkfrantoiano As System.Windows.Forms.CheckBox
    Friend WithEvents chkconfezionatore As System.Windows.Forms.CheckBox
    Friend WithEvents chkcommerciante As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtdecimali As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtdecimaliqta As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtformatocodice As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtbndo As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtregimefiscale As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtluogopartenza As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtdescrizionecmr As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtpesopedane As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtnotificaspedizione As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txttiporitenuta As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtcausaleritenuta As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtletteradocumenti As System.Windows.Forms.TextBox
    Friend WithEvents chkprezzoivato As System.Windows.Forms.CheckBox
    Friend WithEvents chkdisattivagiacenze As System.Windows.Forms.CheckBox
    Friend WithEvents chkbarcodelotti As System.Windows.Forms.CheckBox
    Friend WithEvents chkattivaorario As System.Windows.Forms.CheckBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtusersian As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtpasswordsian As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtpathsian As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtpathesportasian As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtannatalavorazione As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtnumerocontatoresian As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtcostomolitura As System.Windows.Forms.TextBox
    Friend WithEvents btnpathsian As System.Windows.Forms.Button
    Friend WithEvents btnpathesportasian As System.Windows.Forms.Button
    Friend WithEvents chkcontatoresian As System.Windows.Forms.CheckBox
    Friend WithEvents chklavoralottirecipiente As System.Windows.Forms.CheckBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtuserfe As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtpasswordfe As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtnumerazionefe As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtletterafe As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtmiocodiceunivoco As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtpecfe As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtpivafe As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtcffe As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtdenfe As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtindfe As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtcapfe As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtcitfe As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtprovfe As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtpathordini As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents cmbproviderordine As System.Windows.Forms.ComboBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents txtpatharticoli As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtutilecedi As System.Windows.Forms.TextBox
    Friend WithEvents btnpathordini As System.Windows.Forms.Button
    Friend WithEvents btnpatharticoli As System.Windows.Forms.Button
End Class
