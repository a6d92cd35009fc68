<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_dettagli_contatti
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_dettagli_contatti))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnuovo = New System.Windows.Forms.ToolStripButton()
        Me.btnsalva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnelimina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btncerca = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.btninvioemail = New System.Windows.Forms.Button()
        Me.chksel = New System.Windows.Forms.CheckBox()
        Me.txtannotazioni = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtcellulare = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtfax = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txttelefono = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtreferente = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.btnsalva, Me.ToolStripSeparator1, Me.btnelimina, Me.ToolStripSeparator2, Me.btncerca})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(626, 70)
        Me.ToolStrip1.TabIndex = 5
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
        'TabControl1
        '
        Me.TabControl1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(16, 100)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(598, 362)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btninvioemail)
        Me.TabPage1.Controls.Add(Me.chksel)
        Me.TabPage1.Controls.Add(Me.txtannotazioni)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.txtemail)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.txtcellulare)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.txtfax)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.txttelefono)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.txtreferente)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(590, 334)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Generale"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btninvioemail
        '
        Me.btninvioemail.Image = My.Resources.Resources.email1616
        Me.btninvioemail.Location = New System.Drawing.Point(496, 110)
        Me.btninvioemail.Name = "btninvioemail"
        Me.btninvioemail.Size = New System.Drawing.Size(42, 35)
        Me.btninvioemail.TabIndex = 41
        Me.btninvioemail.UseVisualStyleBackColor = True
        '
        'chksel
        '
        Me.chksel.Location = New System.Drawing.Point(402, 6)
        Me.chksel.Name = "chksel"
        Me.chksel.Size = New System.Drawing.Size(182, 36)
        Me.chksel.TabIndex = 34
        Me.chksel.Text = "Seleziona per invio documenti e solleciti"
        Me.chksel.UseVisualStyleBackColor = True
        '
        'txtannotazioni
        '
        Me.txtannotazioni.Location = New System.Drawing.Point(115, 147)
        Me.txtannotazioni.Multiline = True
        Me.txtannotazioni.Name = "txtannotazioni"
        Me.txtannotazioni.Size = New System.Drawing.Size(457, 118)
        Me.txtannotazioni.TabIndex = 15
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(12, 147)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(96, 26)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "Note"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtemail
        '
        Me.txtemail.Location = New System.Drawing.Point(115, 116)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(374, 21)
        Me.txtemail.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(12, 115)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 26)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "E-mail"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcellulare
        '
        Me.txtcellulare.Location = New System.Drawing.Point(115, 84)
        Me.txtcellulare.Name = "txtcellulare"
        Me.txtcellulare.Size = New System.Drawing.Size(223, 21)
        Me.txtcellulare.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 83)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 26)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Cellulare"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtfax
        '
        Me.txtfax.Location = New System.Drawing.Point(382, 53)
        Me.txtfax.Name = "txtfax"
        Me.txtfax.Size = New System.Drawing.Size(195, 21)
        Me.txtfax.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(345, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 15)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Fax"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttelefono
        '
        Me.txttelefono.Location = New System.Drawing.Point(115, 53)
        Me.txttelefono.Name = "txttelefono"
        Me.txttelefono.Size = New System.Drawing.Size(223, 21)
        Me.txttelefono.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 26)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Telefono"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtreferente
        '
        Me.txtreferente.Location = New System.Drawing.Point(115, 13)
        Me.txtreferente.Name = "txtreferente"
        Me.txtreferente.Size = New System.Drawing.Size(264, 21)
        Me.txtreferente.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 26)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Referente"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'view_dettagli_contatti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(626, 486)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_dettagli_contatti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contatti"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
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
    Friend WithEvents chksel As System.Windows.Forms.CheckBox
    Friend WithEvents txtannotazioni As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtcellulare As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtfax As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txttelefono As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtreferente As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btninvioemail As System.Windows.Forms.Button
End Class
