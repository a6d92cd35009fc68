Partial Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        'resto initcomponent
        '
        'Button11
        '
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(28, 25)
        Me.Button11.TabIndex = 225
        Me.Button11.TabStop = False
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Image = Global.qualera.My.Resources.Resources._16bin
        Me.Button12.Location = New System.Drawing.Point(185, 348)
        Me.Button12.Margin = New System.Windows.Forms.Padding(2)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(28, 25)
        Me.Button12.TabIndex = 223
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(13, 334)
        Me.Label35.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(122, 13)
        Me.Label35.TabIndex = 224
        Me.Label35.Text = "Prodotto fine operazione"
        '
        'chkvisprodlotti
        '
        Me.chkvisprodlotti.AutoSize = True
        Me.chkvisprodlotti.Location = New System.Drawing.Point(260, 164)
        Me.chkvisprodlotti.Name = "chkvisprodlotti"
        Me.chkvisprodlotti.Size = New System.Drawing.Size(91, 17)
        Me.chkvisprodlotti.TabIndex = 222
        Me.chkvisprodlotti.Text = "Vis. Produttori"
        Me.chkvisprodlotti.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(504, -274)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(91, 17)
        Me.CheckBox2.TabIndex = 221
        Me.CheckBox2.Text = "Vis. Produttori"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'txtnomcl
        '
        Me.txtnomcl.Location = New System.Drawing.Point(14, 477)
        Me.txtnomcl.Name = "txtnomcl"
        Me.txtnomcl.Size = New System.Drawing.Size(16, 20)
        Me.txtnomcl.TabIndex = 220
        Me.txtnomcl.Text = "0"
        Me.txtnomcl.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(12, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(332, 8)
        Me.GroupBox1.TabIndex = 219
        Me.GroupBox1.TabStop = False
        '
        'cmbcausali
        '
        Me.cmbcausali.Location = New System.Drawing.Point(14, 477)
        Me.cmbcausali.Name = "cmbcausali"
        Me.cmbcausali.ReadOnly = True
        Me.cmbcausali.Size = New System.Drawing.Size(182, 20)
        Me.cmbcausali.TabIndex = 218
        '
        'txtannata
        '
        Me.txtannata.Location = New System.Drawing.Point(12, 435)
        Me.txtannata.Name = "txtannata"
        Me.txtannata.ReadOnly = True
        Me.txtannata.Size = New System.Drawing.Size(104, 20)
        Me.txtannata.TabIndex = 217
        '
        'txtimb
        '
        Me.txtimb.Location = New System.Drawing.Point(13, 408)
        Me.txtimb.Name = "txtimb"
        Me.txtimb.ReadOnly = True
        Me.txtimb.Size = New System.Drawing.Size(122, 20)
        Me.txtimb.TabIndex = 216
        '
        'cmbprodotti
        '
        Me.cmbprodotti.Location = New System.Drawing.Point(15, 296)
        Me.cmbprodotti.Multiline = True
        Me.cmbprodotti.Name = "cmbprodotti"
        Me.cmbprodotti.ReadOnly = True
        Me.cmbprodotti.Size = New System.Drawing.Size(167, 35)
        Me.cmbprodotti.TabIndex = 215
        '
        'cmbsoggetti
        '
        Me.cmbsoggetti.Location = New System.Drawing.Point(17, 213)
        Me.cmbsoggetti.Name = "cmbsoggetti"
        Me.cmbsoggetti.ReadOnly = True
        Me.cmbsoggetti.Size = New System.Drawing.Size(272, 20)
        Me.cmbsoggetti.TabIndex = 214
        '
        'cmblotticonf
        '
        Me.cmblotticonf.Location = New System.Drawing.Point(18, 164)
        Me.cmblotticonf.Name = "cmblotticonf"
        Me.cmblotticonf.ReadOnly = True
        Me.cmblotticonf.Size = New System.Drawing.Size(175, 20)
        Me.cmblotticonf.TabIndex = 213
        '
        'Button9
        '
        Me.Button9.Image = Global.qualera.My.Resources.Resources._call
        Me.Button9.Location = New System.Drawing.Point(250, 16)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(42, 35)
        Me.Button9.TabIndex = 205
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Image = Global.qualera.My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button6.Location = New System.Drawing.Point(152, 433)
        Me.Button6.Margin = New System.Windows.Forms.Padding(2)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(28, 25)
        Me.Button6.TabIndex = 190
        Me.Button6.TabStop = False
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Image = Global.qualera.My.Resources.Resources._16bin
        Me.Button4.Location = New System.Drawing.Point(121, 433)
        Me.Button4.Margin = New System.Windows.Forms.Padding(2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(28, 25)
        Me.Button4.TabIndex = 188
        Me.Button4.UseVisualStyleBackColor = True
        '
        'btnazzeraimb
        '
        Me.btnazzeraimb.Image = Global.qualera.My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btnazzeraimb.Location = New System.Drawing.Point(168, 405)
        Me.btnazzeraimb.Margin = New System.Windows.Forms.Padding(2)
        Me.btnazzeraimb.Name = "btnazzeraimb"
        Me.btnazzeraimb.Size = New System.Drawing.Size(28, 25)
        Me.btnazzeraimb.TabIndex = 167
        Me.btnazzeraimb.TabStop = False
        Me.btnazzeraimb.UseVisualStyleBackColor = True
        '
        'btncercaimb
        '
        Me.btncercaimb.Image = Global.qualera.My.Resources.Resources._16bin
        Me.btncercaimb.Location = New System.Drawing.Point(139, 405)
        Me.btncercaimb.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercaimb.Name = "btncercaimb"
        Me.btncercaimb.Size = New System.Drawing.Size(28, 25)
        Me.btncercaimb.TabIndex = 165
        Me.btncercaimb.UseVisualStyleBackColor = True
        '
        'btncerca_lotticonf
        '
        Me.btncerca_lotticonf.Image = Global.qualera.My.Resources.Resources._16bin
        Me.btncerca_lotticonf.Location = New System.Drawing.Point(198, 161)
        Me.btncerca_lotticonf.Margin = New System.Windows.Forms.Padding(2)
        Me.btncerca_lotticonf.Name = "btncerca_lotticonf"
        Me.btncerca_lotticonf.Size = New System.Drawing.Size(28, 25)
        Me.btncerca_lotticonf.TabIndex = 102
        Me.btncerca_lotticonf.UseVisualStyleBackColor = True
        '
        'btnannullannata
        '
        Me.btnannullannata.Image = Global.qualera.My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btnannullannata.Location = New System.Drawing.Point(227, 161)
        Me.btnannullannata.Margin = New System.Windows.Forms.Padding(2)
        Me.btnannullannata.Name = "btnannullannata"
        Me.btnannullannata.Size = New System.Drawing.Size(28, 25)
        Me.btnannullannata.TabIndex = 149
        Me.btnannullannata.TabStop = False
        Me.btnannullannata.UseVisualStyleBackColor = True
        '
        'btncercasoggetto
        '
        Me.btncercasoggetto.Image = Global.qualera.My.Resources.Resources._16bin
        Me.btncercasoggetto.Location = New System.Drawing.Point(294, 208)
        Me.btncercasoggetto.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercasoggetto.Name = "btncercasoggetto"
        Me.btncercasoggetto.Size = New System.Drawing.Size(28, 25)
        Me.btncercasoggetto.TabIndex = 16
        Me.btncercasoggetto.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = Global.qualera.My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button1.Location = New System.Drawing.Point(323, 208)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(28, 25)
        Me.Button1.TabIndex = 150
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = Global.qualera.My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button2.Location = New System.Drawing.Point(216, 292)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(28, 25)
        Me.Button2.TabIndex = 151
        Me.Button2.TabStop = False
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btncercaprodotto
        '
        Me.btncercaprodotto.Image = Global.qualera.My.Resources.Resources._16bin
        Me.btncercaprodotto.Location = New System.Drawing.Point(187, 292)
        Me.btncercaprodotto.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercaprodotto.Name = "btncercaprodotto"
        Me.btncercaprodotto.Size = New System.Drawing.Size(28, 25)
        Me.btncercaprodotto.TabIndex = 19
        Me.btncercaprodotto.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Image = Global.qualera.My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button5.Location = New System.Drawing.Point(231, 472)
        Me.Button5.Margin = New System.Windows.Forms.Padding(2)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(28, 25)
        Me.Button5.TabIndex = 154
        Me.Button5.TabStop = False
        Me.Button5.UseVisualStyleBackColor = True
        '
        'btncercacausali
        '
        Me.btncercacausali.Image = Global.qualera.My.Resources.Resources._16bin
        Me.btncercacausali.Location = New System.Drawing.Point(201, 472)
        Me.btncercacausali.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercacausali.Name = "btncercacausali"
        Me.btncercacausali.Size = New System.Drawing.Size(28, 25)
        Me.btncercacausali.TabIndex = 104
        Me.btncercacausali.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.AllowDrop = True
        Me.TabPage2.Controls.Add(Me.chkattivaricercaperpagmaneto)
        Me.TabPage2.Controls.Add(Me.txtannopag)
        Me.TabPage2.Controls.Add(Me.txtidpag)
        Me.TabPage2.Controls.Add(Me.txtscadpag)
        Me.TabPage2.Controls.Add(Me.Label46)
        Me.TabPage2.Controls.Add(Me.Button15)
        Me.TabPage2.Controls.Add(Me.Button16)
        Me.TabPage2.Controls.Add(Me.chksolodenanag)
        Me.TabPage2.Controls.Add(Me.chksolodesccaus)
        Me.TabPage2.Controls.Add(Me.Label45)
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Controls.Add(Me.txtamol)
        Me.TabPage2.Controls.Add(Me.Label39)
        Me.TabPage2.Controls.Add(Me.Label40)
        Me.TabPage2.Controls.Add(Me.txtdamol)
        Me.TabPage2.Controls.Add(Me.Label41)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.txtandc)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.chksolodaespsian)
        Me.TabPage2.Controls.Add(Me.chksoloespsian)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.chkfondipendenti)
        Me.TabPage2.Controls.Add(Me.chkorcar)
        Me.TabPage2.Controls.Add(Me.chksoloricevutedaemettere)
        Me.TabPage2.Controls.Add(Me.chksoloautofatturedaemettere)
        Me.TabPage2.Controls.Add(Me.chksoggemettericv)
        Me.TabPage2.Controls.Add(Me.txtndc)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.txtnopA)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.chkordbil)
        Me.TabPage2.Controls.Add(Me.chkordcaus)
        Me.TabPage2.Controls.Add(Me.chkordgiorno)
        Me.TabPage2.Controls.Add(Me.chkordanno)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.txtopscbilA)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.txtopnomeclatoreA)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.txtbilico)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.txtopscbil)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.txtopnomeclatore)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.txtnop)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.chksian)
        Me.TabPage2.Controls.Add(Me.chkautofatt)
        Me.TabPage2.Controls.Add(Me.chkfatt)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(388, 662)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Avanzate"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chkattivaricercaperpagmaneto
        '
        Me.chkattivaricercaperpagmaneto.AutoSize = True
        Me.chkattivaricercaperpagmaneto.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkattivaricercaperpagmaneto.Location = New System.Drawing.Point(291, 465)
        Me.chkattivaricercaperpagmaneto.Margin = New System.Windows.Forms.Padding(2)
        Me.chkattivaricercaperpagmaneto.Name = "chkattivaricercaperpagmaneto"
        Me.chkattivaricercaperpagmaneto.Size = New System.Drawing.Size(88, 17)
        Me.chkattivaricercaperpagmaneto.TabIndex = 269
        Me.chkattivaricercaperpagmaneto.Text = "Attiva ricerca"
        Me.chkattivaricercaperpagmaneto.UseVisualStyleBackColor = True
        '
        'txtannopag
        '
        Me.txtannopag.Location = New System.Drawing.Point(66, 463)
        Me.txtannopag.Name = "txtannopag"
        Me.txtannopag.Size = New System.Drawing.Size(47, 20)
        Me.txtannopag.TabIndex = 268
        Me.txtannopag.Text = "0"
        Me.txtannopag.Visible = False
        '
        'txtidpag
        '
        Me.txtidpag.Location = New System.Drawing.Point(18, 463)
        Me.txtidpag.Name = "txtidpag"
        Me.txtidpag.Size = New System.Drawing.Size(47, 20)
        Me.txtidpag.TabIndex = 267
        Me.txtidpag.Text = "0"
        Me.txtidpag.Visible = False
        '
        'txtscadpag
        '
        Me.txtscadpag.Location = New System.Drawing.Point(19, 463)
        Me.txtscadpag.Multiline = True
        Me.txtscadpag.Name = "txtscadpag"
        Me.txtscadpag.ReadOnly = True
        Me.txtscadpag.Size = New System.Drawing.Size(206, 48)
        Me.txtscadpag.TabIndex = 266
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(15, 447)
        Me.Label46.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(61, 13)
        Me.Label46.TabIndex = 264
        Me.Label46.Text = "Pagamento"
        '
        'Button15
        '
        Me.Button15.Image = Global.qualera.My.Resources.Resources._16bin
        Me.Button15.Location = New System.Drawing.Point(233, 460)
        Me.Button15.Margin = New System.Windows.Forms.Padding(2)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(28, 25)
        Me.Button15.TabIndex = 263
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Image = Global.qualera.My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button16.Location = New System.Drawing.Point(261, 460)
        Me.Button16.Margin = New System.Windows.Forms.Padding(2)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(28, 25)
        Me.Button16.TabIndex = 265
        Me.Button16.TabStop = False
        Me.Button16.UseVisualStyleBackColor = True
        '
        'chksolodenanag
        '
        Me.chksolodenanag.AutoSize = True
        Me.chksolodenanag.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksolodenanag.Location = New System.Drawing.Point(165, 401)
        Me.chksolodenanag.Margin = New System.Windows.Forms.Padding(2)
        Me.chksolodenanag.Name = "chksolodenanag"
        Me.chksolodenanag.Size = New System.Drawing.Size(221, 17)
        Me.chksolodenanag.TabIndex = 262
        Me.chksolodenanag.Text = "Visualizza solo denominazione anagrafica"
        Me.chksolodenanag.UseVisualStyleBackColor = True
        '
        'chksolodesccaus
        '
        Me.chksolodesccaus.AutoSize = True
        Me.chksolodesccaus.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksolodesccaus.Location = New System.Drawing.Point(165, 380)
        Me.chksolodesccaus.Margin = New System.Windows.Forms.Padding(2)
        Me.chksolodesccaus.Name = "chksolodesccaus"
        Me.chksolodesccaus.Size = New System.Drawing.Size(190, 17)
        Me.chksolodesccaus.TabIndex = 261
        Me.chksolodesccaus.Text = "Visualizza solo descrizione causale"
        Me.chksolodesccaus.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(166, 355)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(61, 13)
        Me.Label45.TabIndex = 260
        Me.Label45.Text = "Configura"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(102, 198)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(13, 13)
        Me.Label38.TabIndex = 259
        Me.Label38.Text = "a"
        '
        'txtamol
        '
        Me.txtamol.Location = New System.Drawing.Point(120, 195)
        Me.txtamol.Margin = New System.Windows.Forms.Padding(2)
        Me.txtamol.Name = "txtamol"
        Me.txtamol.Size = New System.Drawing.Size(57, 20)
        Me.txtamol.TabIndex = 258
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(117, 177)
        Me.Label39.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(41, 13)
        Me.Label39.TabIndex = 257
        Me.Label39.Text = "N. Mol."
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(16, 198)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(21, 13)
        Me.Label40.TabIndex = 256
        Me.Label40.Text = "Da"
        '
        'txtdamol
        '
        Me.txtdamol.Location = New System.Drawing.Point(38, 195)
        Me.txtdamol.Margin = New System.Windows.Forms.Padding(2)
        Me.txtdamol.Name = "txtdamol"
        Me.txtdamol.Size = New System.Drawing.Size(57, 20)
        Me.txtdamol.TabIndex = 255
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(35, 177)
        Me.Label41.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(42, 13)
        Me.Label41.TabIndex = 254
        Me.Label41.Text = "N° Mol."
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(99, 109)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(13, 13)
        Me.Label34.TabIndex = 253
        Me.Label34.Text = "a"
        '
        'txtandc
        '
        Me.txtandc.Location = New System.Drawing.Point(117, 106)
        Me.txtandc.Margin = New System.Windows.Forms.Padding(2)
        Me.txtandc.Name = "txtandc"
        Me.txtandc.Size = New System.Drawing.Size(57, 20)
        Me.txtandc.TabIndex = 252
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(114, 88)
        Me.Label33.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(42, 13)
        Me.Label33.TabIndex = 251
        Me.Label33.Text = "N. doc."
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(13, 109)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(21, 13)
        Me.Label32.TabIndex = 250
        Me.Label32.Text = "Da"
        '
        'chksolodaespsian
        '
        Me.chksolodaespsian.AutoSize = True
        Me.chksolodaespsian.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksolodaespsian.Location = New System.Drawing.Point(249, 234)
        Me.chksolodaespsian.Margin = New System.Windows.Forms.Padding(2)
        Me.chksolodaespsian.Name = "chksolodaespsian"
        Me.chksolodaespsian.Size = New System.Drawing.Size(120, 17)
        Me.chksolodaespsian.TabIndex = 249
        Me.chksolodaespsian.Text = "Solo da inviare Sian"
        Me.chksolodaespsian.UseVisualStyleBackColor = True
        '
        'chksoloespsian
        '
        Me.chksoloespsian.AutoSize = True
        Me.chksoloespsian.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksoloespsian.Location = New System.Drawing.Point(144, 234)
        Me.chksoloespsian.Margin = New System.Windows.Forms.Padding(2)
        Me.chksoloespsian.Name = "chksoloespsian"
        Me.chksoloespsian.Size = New System.Drawing.Size(101, 17)
        Me.chksoloespsian.TabIndex = 248
        Me.chksoloespsian.Text = "Solo inviati Sian"
        Me.chksoloespsian.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(15, 356)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(78, 13)
        Me.Label30.TabIndex = 247
        Me.Label30.Text = "Ordinamento"
        '
        'chkfondipendenti
        '
        Me.chkfondipendenti.AutoSize = True
        Me.chkfondipendenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkfondipendenti.Location = New System.Drawing.Point(16, 327)
        Me.chkfondipendenti.Margin = New System.Windows.Forms.Padding(2)
        Me.chkfondipendenti.Name = "chkfondipendenti"
        Me.chkfondipendenti.Size = New System.Drawing.Size(117, 17)
        Me.chkfondipendenti.TabIndex = 245
        Me.chkfondipendenti.Text = "Solo fondi pendenti"
        Me.chkfondipendenti.UseVisualStyleBackColor = True
        '
        'chkorcar
        '
        Me.chkorcar.AutoSize = True
        Me.chkorcar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkorcar.Location = New System.Drawing.Point(230, 285)
        Me.chkorcar.Margin = New System.Windows.Forms.Padding(2)
        Me.chkorcar.Name = "chkorcar"
        Me.chkorcar.Size = New System.Drawing.Size(147, 17)
        Me.chkorcar.TabIndex = 246
        Me.chkorcar.Text = "Ordina per orario di carico"
        Me.chkorcar.UseVisualStyleBackColor = True
        Me.chkorcar.Visible = False
        '
        'chksoloricevutedaemettere
        '
        Me.chksoloricevutedaemettere.AutoSize = True
        Me.chksoloricevutedaemettere.ForeColor = System.Drawing.Color.Red
        Me.chksoloricevutedaemettere.Location = New System.Drawing.Point(226, 327)
        Me.chksoloricevutedaemettere.Name = "chksoloricevutedaemettere"
        Me.chksoloricevutedaemettere.Size = New System.Drawing.Size(73, 17)
        Me.chksoloricevutedaemettere.TabIndex = 245
        Me.chksoloricevutedaemettere.Text = "Da Emett."
        Me.chksoloricevutedaemettere.UseVisualStyleBackColor = True
        '
        'chksoloautofatturedaemettere
        '
        Me.chksoloautofatturedaemettere.AutoSize = True
        Me.chksoloautofatturedaemettere.ForeColor = System.Drawing.Color.Red
        Me.chksoloautofatturedaemettere.Location = New System.Drawing.Point(226, 265)
        Me.chksoloautofatturedaemettere.Name = "chksoloautofatturedaemettere"
        Me.chksoloautofatturedaemettere.Size = New System.Drawing.Size(73, 17)
        Me.chksoloautofatturedaemettere.TabIndex = 244
        Me.chksoloautofatturedaemettere.Text = "Da Emett."
        Me.chksoloautofatturedaemettere.UseVisualStyleBackColor = True
        '
        'chksoggemettericv
        '
        Me.chksoggemettericv.AutoSize = True
        Me.chksoggemettericv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksoggemettericv.Location = New System.Drawing.Point(16, 306)
        Me.chksoggemettericv.Margin = New System.Windows.Forms.Padding(2)
        Me.chksoggemettericv.Name = "chksoggemettericv"
        Me.chksoggemettericv.Size = New System.Drawing.Size(220, 17)
        Me.chksoggemettericv.TabIndex = 240
        Me.chksoggemettericv.Text = "Solo movimenti soggetti a ricevuta fiscale"
        Me.chksoggemettericv.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(97, 24)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(13, 13)
        Me.Label28.TabIndex = 239
        Me.Label28.Text = "a"
        '
        'txtnopA
        '
        Me.txtnopA.Location = New System.Drawing.Point(116, 21)
        Me.txtnopA.Name = "txtnopA"
        Me.txtnopA.Size = New System.Drawing.Size(55, 20)
        Me.txtnopA.TabIndex = 238
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(113, 5)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(58, 13)
        Me.Label27.TabIndex = 237
        Me.Label27.Text = "N.Op.Gen."
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(13, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(21, 13)
        Me.Label26.TabIndex = 236
        Me.Label26.Text = "Da"
        '
        'chkordbil
        '
        Me.chkordbil.AutoSize = True
        Me.chkordbil.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkordbil.Location = New System.Drawing.Point(16, 422)
        Me.chkordbil.Margin = New System.Windows.Forms.Padding(2)
        Me.chkordbil.Name = "chkordbil"
        Me.chkordbil.Size = New System.Drawing.Size(133, 17)
        Me.chkordbil.TabIndex = 235
        Me.chkordbil.Text = "Ordina per N°. Bilancia"
        Me.chkordbil.UseVisualStyleBackColor = True
        '
        'chkordcaus
        '
        Me.chkordcaus.AutoSize = True
        Me.chkordcaus.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkordcaus.Location = New System.Drawing.Point(16, 401)
        Me.chkordcaus.Margin = New System.Windows.Forms.Padding(2)
        Me.chkordcaus.Name = "chkordcaus"
        Me.chkordcaus.Size = New System.Drawing.Size(134, 17)
        Me.chkordcaus.TabIndex = 234
        Me.chkordcaus.Text = "Ordina per N°. Causale"
        Me.chkordcaus.UseVisualStyleBackColor = True
        '
        'chkordgiorno
        '
        Me.chkordgiorno.AutoSize = True
        Me.chkordgiorno.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkordgiorno.Location = New System.Drawing.Point(230, 306)
        Me.chkordgiorno.Margin = New System.Windows.Forms.Padding(2)
        Me.chkordgiorno.Name = "chkordgiorno"
        Me.chkordgiorno.Size = New System.Drawing.Size(127, 17)
        Me.chkordgiorno.TabIndex = 233
        Me.chkordgiorno.Text = "Ordina per N°. Giorno"
        Me.chkordgiorno.UseVisualStyleBackColor = True
        Me.chkordgiorno.Visible = False
        '
        'chkordanno
        '
        Me.chkordanno.AutoSize = True
        Me.chkordanno.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkordanno.Location = New System.Drawing.Point(16, 380)
        Me.chkordanno.Margin = New System.Windows.Forms.Padding(2)
        Me.chkordanno.Name = "chkordanno"
        Me.chkordanno.Size = New System.Drawing.Size(121, 17)
        Me.chkordanno.TabIndex = 232
        Me.chkordanno.Text = "Ordina per N°. Anno"
        Me.chkordanno.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(162, 151)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(13, 13)
        Me.Label25.TabIndex = 226
        Me.Label25.Text = "a"
        '
        'txtopscbilA
        '
        Me.txtopscbilA.Location = New System.Drawing.Point(181, 148)
        Me.txtopscbilA.Name = "txtopscbilA"
        Me.txtopscbilA.Size = New System.Drawing.Size(55, 20)
        Me.txtopscbilA.TabIndex = 225
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(179, 134)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(51, 13)
        Me.Label24.TabIndex = 224
        Me.Label24.Text = "N.Op.Sc."
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(74, 151)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(21, 13)
        Me.Label23.TabIndex = 223
        Me.Label23.Text = "Da"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(13, 68)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(21, 13)
        Me.Label22.TabIndex = 222
        Me.Label22.Text = "Da"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(97, 68)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(13, 13)
        Me.Label21.TabIndex = 221
        Me.Label21.Text = "a"
        '
        'txtopnomeclatoreA
        '
        Me.txtopnomeclatoreA.Location = New System.Drawing.Point(120, 65)
        Me.txtopnomeclatoreA.Name = "txtopnomeclatoreA"
        Me.txtopnomeclatoreA.Size = New System.Drawing.Size(51, 20)
        Me.txtopnomeclatoreA.TabIndex = 220
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(117, 49)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(60, 13)
        Me.Label20.TabIndex = 219
        Me.Label20.Text = "N.Op.Nom."
        '
        'txtbilico
        '
        Me.txtbilico.Location = New System.Drawing.Point(35, 148)
        Me.txtbilico.Name = "txtbilico"
        Me.txtbilico.Size = New System.Drawing.Size(30, 20)
        Me.txtbilico.TabIndex = 218
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(13, 151)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(21, 13)
        Me.Label19.TabIndex = 217
        Me.Label19.Text = "Bil."
        '
        'txtopscbil
        '
        Me.txtopscbil.Location = New System.Drawing.Point(101, 148)
        Me.txtopscbil.Name = "txtopscbil"
        Me.txtopscbil.Size = New System.Drawing.Size(55, 20)
        Me.txtopscbil.TabIndex = 216
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(99, 134)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(51, 13)
        Me.Label17.TabIndex = 215
        Me.Label17.Text = "N.Op.Sc."
        '
        'txtopnomeclatore
        '
        Me.txtopnomeclatore.Location = New System.Drawing.Point(36, 65)
        Me.txtopnomeclatore.Name = "txtopnomeclatore"
        Me.txtopnomeclatore.Size = New System.Drawing.Size(55, 20)
        Me.txtopnomeclatore.TabIndex = 214
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(33, 49)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(60, 13)
        Me.Label15.TabIndex = 213
        Me.Label15.Text = "N.Op.Nom."
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.chksoloacqita)
        Me.TabPage3.Controls.Add(Me.chksolorestct)
        Me.TabPage3.Controls.Add(Me.chksolosansapressoterzi)
        Me.TabPage3.Controls.Add(Me.chkoldepcttz)
        Me.TabPage3.Controls.Add(Me.chksansacontodep)
        Me.TabPage3.Controls.Add(Me.chkmolcdep)
        Me.TabPage3.Controls.Add(Me.chksolomoliturecterzi)
        Me.TabPage3.Controls.Add(Me.chksolooliveCT)
        Me.TabPage3.Controls.Add(Me.chcksoloespandimentosansa)
        Me.TabPage3.Controls.Add(Me.chksololive)
        Me.TabPage3.Controls.Add(Me.txttrasp)
        Me.TabPage3.Controls.Add(Me.Label31)
        Me.TabPage3.Controls.Add(Me.chksoloacquaveg)
        Me.TabPage3.Controls.Add(Me.chcksolonocciolino)
        Me.TabPage3.Controls.Add(Me.chksoloperditeolio)
        Me.TabPage3.Controls.Add(Me.chksolosuperidisansa)
        Me.TabPage3.Controls.Add(Me.chksolomoliture)
        Me.TabPage3.Controls.Add(Me.chksoloscarichisansa)
        Me.TabPage3.Controls.Add(Me.chksolovendite)
        Me.TabPage3.Controls.Add(Me.chksolodeclass)
        Me.TabPage3.Controls.Add(Me.chksolosansa)
        Me.TabPage3.Controls.Add(Me.chksoloolive)
        Me.TabPage3.Controls.Add(Me.chkattivamolito)
        Me.TabPage3.Controls.Add(Me.chksolocambicateg)
        Me.TabPage3.Controls.Add(Me.chkmolite)
        Me.TabPage3.Controls.Add(Me.chksolotravasi)
        Me.TabPage3.Controls.Add(Me.Button3)
        Me.TabPage3.Controls.Add(Me.Button10)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(388, 662)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Frantoio"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'chksoloacqita
        '
        Me.chksoloacqita.AutoSize = True
        Me.chksoloacqita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksoloacqita.Location = New System.Drawing.Point(20, 124)
        Me.chksoloacqita.Margin = New System.Windows.Forms.Padding(2)
        Me.chksoloacqita.Name = "chksoloacqita"
        Me.chksoloacqita.Size = New System.Drawing.Size(194, 17)
        Me.chksoloacqita.TabIndex = 261
        Me.chksoloacqita.Text = "Carica solo acquisti olio italiano (C0)"
        Me.chksoloacqita.UseVisualStyleBackColor = True
        '
        'chksolorestct
        '
        Me.chksolorestct.AutoSize = True
        Me.chksolorestct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksolorestct.Location = New System.Drawing.Point(20, 166)
        Me.chksolorestct.Margin = New System.Windows.Forms.Padding(2)
        Me.chksolorestct.Name = "chksolorestct"
        Me.chksolorestct.Size = New System.Drawing.Size(232, 17)
        Me.chksolorestct.TabIndex = 260
        Me.chksolorestct.Text = "Carica solo scarichi per rest. conto terzi (T6)"
        Me.chksolorestct.UseVisualStyleBackColor = True
        '
        'chksolosansapressoterzi
        '
        Me.chksolosansapressoterzi.AutoSize = True
        Me.chksolosansapressoterzi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksolosansapressoterzi.Location = New System.Drawing.Point(206, 65)
        Me.chksolosansapressoterzi.Margin = New System.Windows.Forms.Padding(2)
        Me.chksolosansapressoterzi.Name = "chksolosansapressoterzi"
        Me.chksolosansapressoterzi.Size = New System.Drawing.Size(117, 17)
        Me.chksolosansapressoterzi.TabIndex = 259
        Me.chksolosansapressoterzi.Text = "Presso terzista (G3)"
        Me.chksolosansapressoterzi.UseVisualStyleBackColor = True
        '
        'chkoldepcttz
        '
        Me.chkoldepcttz.AutoSize = True
        Me.chkoldepcttz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkoldepcttz.Location = New System.Drawing.Point(181, 145)
        Me.chkoldepcttz.Margin = New System.Windows.Forms.Padding(2)
        Me.chkoldepcttz.Name = "chkoldepcttz"
        Me.chkoldepcttz.Size = New System.Drawing.Size(180, 17)
        Me.chkoldepcttz.TabIndex = 258
        Me.chkoldepcttz.Text = "Carica solo olio Dep/C.Terzi (S5)"
        Me.chkoldepcttz.UseVisualStyleBackColor = True
        '
        'chksansacontodep
        '
        Me.chksansacontodep.AutoSize = True
        Me.chksansacontodep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksansacontodep.Location = New System.Drawing.Point(20, 334)
        Me.chksansacontodep.Margin = New System.Windows.Forms.Padding(2)
        Me.chksansacontodep.Name = "chksansacontodep"
        Me.chksansacontodep.Size = New System.Drawing.Size(205, 17)
        Me.chksansacontodep.TabIndex = 257
        Me.chksansacontodep.Text = "Carica solo sansa conto deposito (G5)"
        Me.chksansacontodep.UseVisualStyleBackColor = True
        '
        'chkmolcdep
        '
        Me.chkmolcdep.AutoSize = True
        Me.chkmolcdep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkmolcdep.Location = New System.Drawing.Point(236, 5)
        Me.chkmolcdep.Margin = New System.Windows.Forms.Padding(2)
        Me.chkmolcdep.Name = "chkmolcdep"
        Me.chkmolcdep.Size = New System.Drawing.Size(142, 17)
        Me.chkmolcdep.TabIndex = 256
        Me.chkmolcdep.Text = "Moliture C/Deposito (T4)"
        Me.chkmolcdep.UseVisualStyleBackColor = True
        '
        'chksolomoliturecterzi
        '
        Me.chksolomoliturecterzi.AutoSize = True
        Me.chksolomoliturecterzi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksolomoliturecterzi.Location = New System.Drawing.Point(109, 5)
        Me.chksolomoliturecterzi.Margin = New System.Windows.Forms.Padding(2)
        Me.chksolomoliturecterzi.Name = "chksolomoliturecterzi"
        Me.chksolomoliturecterzi.Size = New System.Drawing.Size(123, 17)
        Me.chksolomoliturecterzi.TabIndex = 255
        Me.chksolomoliturecterzi.Text = "Moliture C/Terzi (T3)"
        Me.chksolomoliturecterzi.UseVisualStyleBackColor = True
        '
        'chksolooliveCT
        '
        Me.chksolooliveCT.AutoSize = True
        Me.chksolooliveCT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksolooliveCT.Location = New System.Drawing.Point(183, 26)
        Me.chksolooliveCT.Margin = New System.Windows.Forms.Padding(2)
        Me.chksolooliveCT.Name = "chksolooliveCT"
        Me.chksolooliveCT.Size = New System.Drawing.Size(163, 17)
        Me.chksolooliveCT.TabIndex = 254
        Me.chksolooliveCT.Text = "Carica solo olive C/Terzi (T1)"
        Me.chksolooliveCT.UseVisualStyleBackColor = True
        '
        'chcksoloespandimentosansa
        '
        Me.chcksoloespandimentosansa.AutoSize = True
        Me.chcksoloespandimentosansa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chcksoloespandimentosansa.Location = New System.Drawing.Point(20, 84)
        Me.chcksoloespandimentosansa.Margin = New System.Windows.Forms.Padding(2)
        Me.chcksoloespandimentosansa.Name = "chcksoloespandimentosansa"
        Me.chcksoloespandimentosansa.Size = New System.Drawing.Size(240, 17)
        Me.chcksoloespandimentosansa.TabIndex = 253
        Me.chcksoloespandimentosansa.Text = "Carica solo scarichi espandimento sansa (G3)"
        Me.chcksoloespandimentosansa.UseVisualStyleBackColor = True
        '
        'chksololive
        '
        Me.chksololive.AutoSize = True
        Me.chksololive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksololive.Location = New System.Drawing.Point(20, 313)
        Me.chksololive.Margin = New System.Windows.Forms.Padding(2)
        Me.chksololive.Name = "chksololive"
        Me.chksololive.Size = New System.Drawing.Size(163, 17)
        Me.chksololive.TabIndex = 252
        Me.chksololive.Text = "Carica solo vendite olive (A9)"
        Me.chksololive.UseVisualStyleBackColor = True
        '
        'txttrasp
        '
        Me.txttrasp.Location = New System.Drawing.Point(20, 419)
        Me.txttrasp.Name = "txttrasp"
        Me.txttrasp.ReadOnly = True
        Me.txttrasp.Size = New System.Drawing.Size(272, 20)
        Me.txttrasp.TabIndex = 251
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(16, 403)
        Me.Label31.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(70, 13)
        Me.Label31.TabIndex = 249
        Me.Label31.Text = "Trasportatore"
        '
        'chksoloacquaveg
        '
        Me.chksoloacquaveg.AutoSize = True
        Me.chksoloacquaveg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksoloacquaveg.Location = New System.Drawing.Point(20, 292)
        Me.chksoloacquaveg.Margin = New System.Windows.Forms.Padding(2)
        Me.chksoloacquaveg.Name = "chksoloacquaveg"
        Me.chksoloacquaveg.Size = New System.Drawing.Size(245, 17)
        Me.chksoloacquaveg.TabIndex = 247
        Me.chksoloacquaveg.Text = "Carica solo uscita acqua di vegetazione (SAQ)"
        Me.chksoloacquaveg.UseVisualStyleBackColor = True
        '
        'chcksolonocciolino
        '
        Me.chcksolonocciolino.AutoSize = True
        Me.chcksolonocciolino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chcksolonocciolino.Location = New System.Drawing.Point(20, 103)
        Me.chcksolonocciolino.Margin = New System.Windows.Forms.Padding(2)
        Me.chcksolonocciolino.Name = "chcksolonocciolino"
        Me.chcksolonocciolino.Size = New System.Drawing.Size(202, 17)
        Me.chcksolonocciolino.TabIndex = 246
        Me.chcksolonocciolino.Text = "Carica solo scarichi di nocciolino (G3)"
        Me.chcksolonocciolino.UseVisualStyleBackColor = True
        '
        'chksoloperditeolio
        '
        Me.chksoloperditeolio.AutoSize = True
        Me.chksoloperditeolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksoloperditeolio.Location = New System.Drawing.Point(20, 271)
        Me.chksoloperditeolio.Margin = New System.Windows.Forms.Padding(2)
        Me.chksoloperditeolio.Name = "chksoloperditeolio"
        Me.chksoloperditeolio.Size = New System.Drawing.Size(166, 17)
        Me.chksoloperditeolio.TabIndex = 245
        Me.chksoloperditeolio.Text = "Carica solo perdite di olio (SP)"
        Me.chksoloperditeolio.UseVisualStyleBackColor = True
        '
        'chksolosuperidisansa
        '
        Me.chksolosuperidisansa.AutoSize = True
        Me.chksolosuperidisansa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksolosuperidisansa.Location = New System.Drawing.Point(20, 250)
        Me.chksolosuperidisansa.Margin = New System.Windows.Forms.Padding(2)
        Me.chksolosuperidisansa.Name = "chksolosuperidisansa"
    End Sub

End Class
