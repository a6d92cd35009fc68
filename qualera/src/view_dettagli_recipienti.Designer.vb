<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_dettagli_recipienti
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_dettagli_recipienti))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnnuovo = New System.Windows.Forms.ToolStripButton
        Me.btnsalva = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnelimina = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btncerca = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripSplitButton
        Me.PerDataOperazioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PerNumeroOperazioneAnnoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.chkdismetti = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnaddum = New System.Windows.Forms.Button
        Me.cnbum = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtposizione = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtdtfncont = New System.Windows.Forms.MaskedTextBox
        Me.txtdatareg = New System.Windows.Forms.MaskedTextBox
        Me.chkespsian = New System.Windows.Forms.CheckBox
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.txtcodfspiv = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.btnaggmag = New System.Windows.Forms.Button
        Me.cmbmagazzino = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkaff = New System.Windows.Forms.CheckBox
        Me.txtcapacita = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtcod = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnreg = New System.Windows.Forms.Button
        Me.cmbregistro = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.btnsalva, Me.ToolStripSeparator1, Me.btnelimina, Me.ToolStripSeparator2, Me.btncerca, Me.ToolStripSeparator3, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(560, 70)
        Me.ToolStrip1.TabIndex = 7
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
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PerDataOperazioneToolStripMenuItem, Me.PerNumeroOperazioneAnnoToolStripMenuItem})
        Me.ToolStripButton1.Image = My.Resources.Resources.art
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(140, 67)
        Me.ToolStripButton1.Text = "Allinea compos."
        '
        'PerDataOperazioneToolStripMenuItem
        '
        Me.PerDataOperazioneToolStripMenuItem.Name = "PerDataOperazioneToolStripMenuItem"
        Me.PerDataOperazioneToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.PerDataOperazioneToolStripMenuItem.Text = "Per data e ora operazione"
        '
        'PerNumeroOperazioneAnnoToolStripMenuItem
        '
        Me.PerNumeroOperazioneAnnoToolStripMenuItem.Name = "PerNumeroOperazioneAnnoToolStripMenuItem"
        Me.PerNumeroOperazioneAnnoToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.PerNumeroOperazioneAnnoToolStripMenuItem.Text = "Per numero operazione anno"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(29, 107)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(492, 348)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chkdismetti)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.btnaddum)
        Me.TabPage1.Controls.Add(Me.cnbum)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txtposizione)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtdtfncont)
        Me.TabPage1.Controls.Add(Me.txtdatareg)
        Me.TabPage1.Controls.Add(Me.chkespsian)
        Me.TabPage1.Controls.Add(Me.LinkLabel2)
        Me.TabPage1.Controls.Add(Me.txtcodfspiv)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.LinkLabel1)
        Me.TabPage1.Controls.Add(Me.btnaggmag)
        Me.TabPage1.Controls.Add(Me.cmbmagazzino)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.chkaff)
        Me.TabPage1.Controls.Add(Me.txtcapacita)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.txtcod)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(484, 320)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Generale"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chkdismetti
        '
        Me.chkdismetti.AutoSize = True
        Me.chkdismetti.ForeColor = System.Drawing.Color.Maroon
        Me.chkdismetti.Location = New System.Drawing.Point(382, 95)
        Me.chkdismetti.Name = "chkdismetti"
        Me.chkdismetti.Size = New System.Drawing.Size(71, 19)
        Me.chkdismetti.TabIndex = 178
        Me.chkdismetti.Text = "Dismetti"
        Me.chkdismetti.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.check1
        Me.Button1.Location = New System.Drawing.Point(428, 123)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(42, 35)
        Me.Button1.TabIndex = 177
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnaddum
        '
        Me.btnaddum.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaddum.Location = New System.Drawing.Point(380, 123)
        Me.btnaddum.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnaddum.Name = "btnaddum"
        Me.btnaddum.Size = New System.Drawing.Size(42, 35)
        Me.btnaddum.TabIndex = 51
        Me.btnaddum.UseVisualStyleBackColor = True
        '
        'cnbum
        '
        Me.cnbum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cnbum.FormattingEnabled = True
        Me.cnbum.Location = New System.Drawing.Point(298, 125)
        Me.cnbum.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cnbum.Name = "cnbum"
        Me.cnbum.Size = New System.Drawing.Size(75, 23)
        Me.cnbum.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(269, 129)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 15)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = "Um."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtposizione
        '
        Me.txtposizione.Location = New System.Drawing.Point(327, 93)
        Me.txtposizione.Name = "txtposizione"
        Me.txtposizione.Size = New System.Drawing.Size(46, 21)
        Me.txtposizione.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(260, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 15)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "Posizione"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdtfncont
        '
        Me.txtdtfncont.Location = New System.Drawing.Point(155, 219)
        Me.txtdtfncont.Mask = "00/00/0000"
        Me.txtdtfncont.Name = "txtdtfncont"
        Me.txtdtfncont.Size = New System.Drawing.Size(90, 21)
        Me.txtdtfncont.TabIndex = 7
        Me.txtdtfncont.ValidatingType = GetType(Date)
        '
        'txtdatareg
        '
        Me.txtdatareg.Location = New System.Drawing.Point(155, 63)
        Me.txtdatareg.Mask = "00/00/0000"
        Me.txtdatareg.Name = "txtdatareg"
        Me.txtdatareg.Size = New System.Drawing.Size(90, 21)
        Me.txtdatareg.TabIndex = 1
        Me.txtdatareg.ValidatingType = GetType(Date)
        '
        'chkespsian
        '
        Me.chkespsian.AutoSize = True
        Me.chkespsian.Location = New System.Drawing.Point(155, 251)
        Me.chkespsian.Name = "chkespsian"
        Me.chkespsian.Size = New System.Drawing.Size(94, 19)
        Me.chkespsian.TabIndex = 44
        Me.chkespsian.Text = "Esporta sian"
        Me.chkespsian.UseVisualStyleBackColor = True
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Location = New System.Drawing.Point(24, 219)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(125, 21)
        Me.LinkLabel2.TabIndex = 43
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Data fine cont."
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcodfspiv
        '
        Me.txtcodfspiv.Location = New System.Drawing.Point(155, 188)
        Me.txtcodfspiv.Name = "txtcodfspiv"
        Me.txtcodfspiv.Size = New System.Drawing.Size(266, 21)
        Me.txtcodfspiv.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(-2, 188)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(161, 26)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Cod.fisc/P.iva Loc."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(58, 63)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(90, 21)
        Me.LinkLabel1.TabIndex = 39
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Data reg."
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnaggmag
        '
        Me.btnaggmag.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaggmag.Location = New System.Drawing.Point(380, 25)
        Me.btnaggmag.Name = "btnaggmag"
        Me.btnaggmag.Size = New System.Drawing.Size(42, 35)
        Me.btnaggmag.TabIndex = 37
        Me.btnaggmag.UseVisualStyleBackColor = True
        '
        'cmbmagazzino
        '
        Me.cmbmagazzino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmagazzino.FormattingEnabled = True
        Me.cmbmagazzino.Location = New System.Drawing.Point(155, 29)
        Me.cmbmagazzino.Name = "cmbmagazzino"
        Me.cmbmagazzino.Size = New System.Drawing.Size(218, 23)
        Me.cmbmagazzino.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(53, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 26)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Magazzino"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkaff
        '
        Me.chkaff.AutoSize = True
        Me.chkaff.Location = New System.Drawing.Point(155, 158)
        Me.chkaff.Name = "chkaff"
        Me.chkaff.Size = New System.Drawing.Size(55, 19)
        Me.chkaff.TabIndex = 34
        Me.chkaff.Text = "Affitto"
        Me.chkaff.UseVisualStyleBackColor = True
        '
        'txtcapacita
        '
        Me.txtcapacita.Location = New System.Drawing.Point(155, 126)
        Me.txtcapacita.Name = "txtcapacita"
        Me.txtcapacita.Size = New System.Drawing.Size(106, 21)
        Me.txtcapacita.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(53, 127)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 26)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Capacità"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcod
        '
        Me.txtcod.Location = New System.Drawing.Point(155, 94)
        Me.txtcod.Name = "txtcod"
        Me.txtcod.Size = New System.Drawing.Size(99, 21)
        Me.txtcod.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(53, 97)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 26)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Codice"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnreg
        '
        Me.btnreg.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnreg.Location = New System.Drawing.Point(378, 70)
        Me.btnreg.Name = "btnreg"
        Me.btnreg.Size = New System.Drawing.Size(42, 35)
        Me.btnreg.TabIndex = 49
        Me.btnreg.UseVisualStyleBackColor = True
        Me.btnreg.Visible = False
        '
        'cmbregistro
        '
        Me.cmbregistro.Enabled = False
        Me.cmbregistro.FormattingEnabled = True
        Me.cmbregistro.Location = New System.Drawing.Point(204, 75)
        Me.cmbregistro.Name = "cmbregistro"
        Me.cmbregistro.Size = New System.Drawing.Size(164, 23)
        Me.cmbregistro.TabIndex = 48
        Me.cmbregistro.Visible = False
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(152, 79)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(43, 19)
        Me.Label18.TabIndex = 47
        Me.Label18.Text = "Reg."
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label18.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ProgressBar1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 70)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(560, 410)
        Me.Panel1.TabIndex = 50
        Me.Panel1.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 175)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(536, 54)
        Me.ProgressBar1.TabIndex = 0
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(3, -5)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(29, 19)
        Me.ListBox1.TabIndex = 1
        Me.ListBox1.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ListBox1)
        Me.Panel2.Location = New System.Drawing.Point(480, 83)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(41, 42)
        Me.Panel2.TabIndex = 51
        '
        'view_dettagli_recipienti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 480)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnreg)
        Me.Controls.Add(Me.cmbregistro)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "view_dettagli_recipienti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Recipienti"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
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
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents chkaff As System.Windows.Forms.CheckBox
    Friend WithEvents txtcapacita As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtcod As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnaggmag As System.Windows.Forms.Button
    Friend WithEvents cmbmagazzino As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkespsian As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtcodfspiv As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtdtfncont As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtdatareg As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnreg As System.Windows.Forms.Button
    Friend WithEvents cmbregistro As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtposizione As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnaddum As System.Windows.Forms.Button
    Friend WithEvents cnbum As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents PerDataOperazioneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PerNumeroOperazioneAnnoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkdismetti As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
