<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_dettagli_scadenziario_pagamenti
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_dettagli_scadenziario_pagamenti))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnnuovo = New System.Windows.Forms.ToolStripButton
        Me.btnsalva = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnelimina = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btncerca = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.cmbmodpag = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnrisorsa = New System.Windows.Forms.Button
        Me.txtrisorsa = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtdatadocumento = New System.Windows.Forms.MaskedTextBox
        Me.txtinc = New System.Windows.Forms.MaskedTextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.txtass = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.btncreacaus = New System.Windows.Forms.Button
        Me.btncercacaus = New System.Windows.Forms.Button
        Me.txtfatturasdi = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.txtcomm = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtacconto = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnaggbanca = New System.Windows.Forms.Button
        Me.cmbbanca = New System.Windows.Forms.ComboBox
        Me.txtuscite = New System.Windows.Forms.TextBox
        Me.txtentrate = New System.Windows.Forms.TextBox
        Me.txtds = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.txtsoggetto = New System.Windows.Forms.TextBox
        Me.cmbpagamenti = New System.Windows.Forms.ComboBox
        Me.btnaggtppag = New System.Windows.Forms.Button
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.chksalda = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.btnsalva, Me.ToolStripSeparator1, Me.btnelimina, Me.ToolStripSeparator2, Me.btncerca, Me.ToolStripSeparator3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(434, 70)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnnuovo
        '
        Me.btnnuovo.Image = My.Resources.Resources.nuovo
        Me.btnnuovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnnuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnuovo.Name = "btnnuovo"
        Me.btnnuovo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnnuovo.Size = New System.Drawing.Size(62, 67)
        Me.btnnuovo.Text = "Nuovo"
        Me.btnnuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnsalva
        '
        Me.btnsalva.Image = My.Resources.Resources.salva
        Me.btnsalva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnsalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnsalva.Name = "btnsalva"
        Me.btnsalva.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnsalva.Size = New System.Drawing.Size(62, 67)
        Me.btnsalva.Text = "Salva"
        Me.btnsalva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 70)
        '
        'btnelimina
        '
        Me.btnelimina.Image = My.Resources.Resources.elimina
        Me.btnelimina.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnelimina.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnelimina.Name = "btnelimina"
        Me.btnelimina.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnelimina.Size = New System.Drawing.Size(62, 67)
        Me.btnelimina.Text = "Elimina"
        Me.btnelimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 70)
        '
        'btncerca
        '
        Me.btncerca.Image = My.Resources.Resources.cerca
        Me.btncerca.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btncerca.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btncerca.Name = "btncerca"
        Me.btncerca.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btncerca.Size = New System.Drawing.Size(62, 67)
        Me.btncerca.Text = "Cerca"
        Me.btncerca.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 70)
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(9, 68)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(416, 466)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.cmbmodpag)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.btnrisorsa)
        Me.TabPage2.Controls.Add(Me.txtrisorsa)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.txtdatadocumento)
        Me.TabPage2.Controls.Add(Me.txtinc)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.ListBox1)
        Me.TabPage2.Controls.Add(Me.txtass)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.btncreacaus)
        Me.TabPage2.Controls.Add(Me.btncercacaus)
        Me.TabPage2.Controls.Add(Me.txtfatturasdi)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.LinkLabel2)
        Me.TabPage2.Controls.Add(Me.txtcomm)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.txtacconto)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.btnaggbanca)
        Me.TabPage2.Controls.Add(Me.cmbbanca)
        Me.TabPage2.Controls.Add(Me.txtuscite)
        Me.TabPage2.Controls.Add(Me.txtentrate)
        Me.TabPage2.Controls.Add(Me.txtds)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.txtsoggetto)
        Me.TabPage2.Controls.Add(Me.cmbpagamenti)
        Me.TabPage2.Controls.Add(Me.btnaggtppag)
        Me.TabPage2.Controls.Add(Me.LinkLabel1)
        Me.TabPage2.Controls.Add(Me.chksalda)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Size = New System.Drawing.Size(408, 440)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Generale"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'cmbmodpag
        '
        Me.cmbmodpag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmodpag.FormattingEnabled = True
        Me.cmbmodpag.Items.AddRange(New Object() {"", "Contanti", "Assegno", "Assegno circolare", "Contanti presso Tesoreria", "Bonifico", "Vaglia cambiario", "Bollettino bancario", "Carta di pagamento", "RID", "RID utenze", "RID veloce", "Riba", "MAV", "Quietanza erario", "Giroconto su conti di contabilità speciale", "Domiciliazione bancaria", "Domiciliazione postale", "Bollettino di c/c postale", "SEPA Direct Debit", "SEPA Direct Debit CORE", "SEPA Direct Debit B2B", "Trattenuta su somme già riscosse", "PagoPA"})
        Me.cmbmodpag.Location = New System.Drawing.Point(107, 138)
        Me.cmbmodpag.Name = "cmbmodpag"
        Me.cmbmodpag.Size = New System.Drawing.Size(293, 21)
        Me.cmbmodpag.TabIndex = 72
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(-3, 132)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(109, 27)
        Me.Label14.TabIndex = 70
        Me.Label14.Text = "Modalità di pag."
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnrisorsa
        '
        Me.btnrisorsa.Image = My.Resources.Resources._16bin
        Me.btnrisorsa.Location = New System.Drawing.Point(332, 110)
        Me.btnrisorsa.Margin = New System.Windows.Forms.Padding(2)
        Me.btnrisorsa.Name = "btnrisorsa"
        Me.btnrisorsa.Size = New System.Drawing.Size(32, 24)
        Me.btnrisorsa.TabIndex = 69
        Me.btnrisorsa.UseVisualStyleBackColor = True
        '
        'txtrisorsa
        '
        Me.txtrisorsa.Location = New System.Drawing.Point(107, 111)
        Me.txtrisorsa.Margin = New System.Windows.Forms.Padding(2)
        Me.txtrisorsa.Name = "txtrisorsa"
        Me.txtrisorsa.ReadOnly = True
        Me.txtrisorsa.Size = New System.Drawing.Size(221, 20)
        Me.txtrisorsa.TabIndex = 68
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(12, 110)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(91, 22)
        Me.Label13.TabIndex = 67
        Me.Label13.Text = "Risorsa (F1)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdatadocumento
        '
        Me.txtdatadocumento.Location = New System.Drawing.Point(107, 14)
        Me.txtdatadocumento.Mask = "00/00/0000"
        Me.txtdatadocumento.Name = "txtdatadocumento"
        Me.txtdatadocumento.Size = New System.Drawing.Size(68, 20)
        Me.txtdatadocumento.TabIndex = 66
        Me.txtdatadocumento.ValidatingType = GetType(Date)
        '
        'txtinc
        '
        Me.txtinc.Location = New System.Drawing.Point(107, 36)
        Me.txtinc.Mask = "00/00/0000"
        Me.txtinc.Name = "txtinc"
        Me.txtinc.Size = New System.Drawing.Size(68, 20)
        Me.txtinc.TabIndex = 1
        Me.txtinc.ValidatingType = GetType(Date)
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.Button3.Location = New System.Drawing.Point(291, 294)
        Me.Button3.Margin = New System.Windows.Forms.Padding(2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(32, 24)
        Me.Button3.TabIndex = 65
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(107, 322)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(179, 108)
        Me.ListBox1.Sorted = True
        Me.ListBox1.TabIndex = 64
        Me.ListBox1.Visible = False
        '
        'txtass
        '
        Me.txtass.Location = New System.Drawing.Point(107, 297)
        Me.txtass.Margin = New System.Windows.Forms.Padding(2)
        Me.txtass.Name = "txtass"
        Me.txtass.Size = New System.Drawing.Size(180, 20)
        Me.txtass.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 291)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(91, 22)
        Me.Label10.TabIndex = 62
        Me.Label10.Text = "Assegno N.°"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btncreacaus
        '
        Me.btncreacaus.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btncreacaus.Location = New System.Drawing.Point(368, 202)
        Me.btncreacaus.Margin = New System.Windows.Forms.Padding(2)
        Me.btncreacaus.Name = "btncreacaus"
        Me.btncreacaus.Size = New System.Drawing.Size(32, 24)
        Me.btncreacaus.TabIndex = 60
        Me.btncreacaus.UseVisualStyleBackColor = True
        '
        'btncercacaus
        '
        Me.btncercacaus.Image = My.Resources.Resources._16bin
        Me.btncercacaus.Location = New System.Drawing.Point(332, 202)
        Me.btncercacaus.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercacaus.Name = "btncercacaus"
        Me.btncercacaus.Size = New System.Drawing.Size(32, 24)
        Me.btncercacaus.TabIndex = 61
        Me.btncercacaus.UseVisualStyleBackColor = True
        '
        'txtfatturasdi
        '
        Me.txtfatturasdi.Location = New System.Drawing.Point(107, 393)
        Me.txtfatturasdi.Margin = New System.Windows.Forms.Padding(2)
        Me.txtfatturasdi.Name = "txtfatturasdi"
        Me.txtfatturasdi.Size = New System.Drawing.Size(293, 20)
        Me.txtfatturasdi.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 389)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(91, 22)
        Me.Label9.TabIndex = 59
        Me.Label9.Text = "Fattura sdi"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(54, 39)
        Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(48, 13)
        Me.LinkLabel2.TabIndex = 58
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Data(F1)"
        '
        'txtcomm
        '
        Me.txtcomm.Location = New System.Drawing.Point(107, 326)
        Me.txtcomm.Margin = New System.Windows.Forms.Padding(2)
        Me.txtcomm.Multiline = True
        Me.txtcomm.Name = "txtcomm"
        Me.txtcomm.Size = New System.Drawing.Size(293, 42)
        Me.txtcomm.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 325)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 22)
        Me.Label8.TabIndex = 55
        Me.Label8.Text = "Note"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtacconto
        '
        Me.txtacconto.Location = New System.Drawing.Point(309, 428)
        Me.txtacconto.Margin = New System.Windows.Forms.Padding(2)
        Me.txtacconto.Name = "txtacconto"
        Me.txtacconto.Size = New System.Drawing.Size(64, 20)
        Me.txtacconto.TabIndex = 5
        Me.txtacconto.Visible = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 246)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(91, 22)
        Me.Label7.TabIndex = 53
        Me.Label7.Text = "Entrate"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 79)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 22)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "Tipo pagamento"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnaggbanca
        '
        Me.btnaggbanca.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaggbanca.Location = New System.Drawing.Point(368, 55)
        Me.btnaggbanca.Margin = New System.Windows.Forms.Padding(2)
        Me.btnaggbanca.Name = "btnaggbanca"
        Me.btnaggbanca.Size = New System.Drawing.Size(32, 24)
        Me.btnaggbanca.TabIndex = 50
        Me.btnaggbanca.UseVisualStyleBackColor = True
        '
        'cmbbanca
        '
        Me.cmbbanca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbanca.FormattingEnabled = True
        Me.cmbbanca.Location = New System.Drawing.Point(107, 58)
        Me.cmbbanca.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbbanca.Name = "cmbbanca"
        Me.cmbbanca.Size = New System.Drawing.Size(257, 21)
        Me.cmbbanca.TabIndex = 49
        '
        'txtuscite
        '
        Me.txtuscite.Location = New System.Drawing.Point(107, 273)
        Me.txtuscite.Margin = New System.Windows.Forms.Padding(2)
        Me.txtuscite.Name = "txtuscite"
        Me.txtuscite.Size = New System.Drawing.Size(64, 20)
        Me.txtuscite.TabIndex = 5
        '
        'txtentrate
        '
        Me.txtentrate.Location = New System.Drawing.Point(107, 248)
        Me.txtentrate.Margin = New System.Windows.Forms.Padding(2)
        Me.txtentrate.Name = "txtentrate"
        Me.txtentrate.Size = New System.Drawing.Size(64, 20)
        Me.txtentrate.TabIndex = 4
        '
        'txtds
        '
        Me.txtds.Location = New System.Drawing.Point(107, 202)
        Me.txtds.Margin = New System.Windows.Forms.Padding(2)
        Me.txtds.Multiline = True
        Me.txtds.Name = "txtds"
        Me.txtds.Size = New System.Drawing.Size(221, 42)
        Me.txtds.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.Button1.Location = New System.Drawing.Point(368, 171)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 24)
        Me.Button1.TabIndex = 44
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources._16bin
        Me.Button2.Location = New System.Drawing.Point(332, 170)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(32, 24)
        Me.Button2.TabIndex = 45
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtsoggetto
        '
        Me.txtsoggetto.Location = New System.Drawing.Point(107, 171)
        Me.txtsoggetto.Margin = New System.Windows.Forms.Padding(2)
        Me.txtsoggetto.Name = "txtsoggetto"
        Me.txtsoggetto.ReadOnly = True
        Me.txtsoggetto.Size = New System.Drawing.Size(221, 20)
        Me.txtsoggetto.TabIndex = 2
        '
        'cmbpagamenti
        '
        Me.cmbpagamenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpagamenti.FormattingEnabled = True
        Me.cmbpagamenti.Location = New System.Drawing.Point(107, 84)
        Me.cmbpagamenti.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbpagamenti.Name = "cmbpagamenti"
        Me.cmbpagamenti.Size = New System.Drawing.Size(257, 21)
        Me.cmbpagamenti.TabIndex = 40
        '
        'btnaggtppag
        '
        Me.btnaggtppag.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaggtppag.Location = New System.Drawing.Point(368, 84)
        Me.btnaggtppag.Margin = New System.Windows.Forms.Padding(2)
        Me.btnaggtppag.Name = "btnaggtppag"
        Me.btnaggtppag.Size = New System.Drawing.Size(32, 24)
        Me.btnaggtppag.TabIndex = 41
        Me.btnaggtppag.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(27, 17)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(76, 13)
        Me.LinkLabel1.TabIndex = 30
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Scadenza (F1)"
        '
        'chksalda
        '
        Me.chksalda.AutoSize = True
        Me.chksalda.Location = New System.Drawing.Point(107, 372)
        Me.chksalda.Margin = New System.Windows.Forms.Padding(2)
        Me.chksalda.Name = "chksalda"
        Me.chksalda.Size = New System.Drawing.Size(53, 17)
        Me.chksalda.TabIndex = 6
        Me.chksalda.Text = "Salda"
        Me.chksalda.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 269)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(91, 22)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Uscite"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(13, 268)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 22)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Entrate"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 55)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 22)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Banca"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(7, 200)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 22)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Causale (F1) - (F2)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 170)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 22)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Soggetto (F1)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(10, 558)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "F5 per salvare"
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(10, 536)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(128, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Ctrl.N per aggiungere"
        '
        'view_dettagli_scadenziario_pagamenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 591)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "view_dettagli_scadenziario_pagamenti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pagamenti"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnnuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnsalva As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnelimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btncerca As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents chksalda As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtuscite As System.Windows.Forms.TextBox
    Friend WithEvents txtentrate As System.Windows.Forms.TextBox
    Friend WithEvents txtds As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtsoggetto As System.Windows.Forms.TextBox
    Friend WithEvents cmbpagamenti As System.Windows.Forms.ComboBox
    Friend WithEvents btnaggtppag As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnaggbanca As System.Windows.Forms.Button
    Friend WithEvents cmbbanca As System.Windows.Forms.ComboBox
    Friend WithEvents txtcomm As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtacconto As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtfatturasdi As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btncreacaus As System.Windows.Forms.Button
    Friend WithEvents btncercacaus As System.Windows.Forms.Button
    Friend WithEvents txtass As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtinc As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtdatadocumento As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnrisorsa As System.Windows.Forms.Button
    Friend WithEvents txtrisorsa As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbmodpag As System.Windows.Forms.ComboBox
End Class
