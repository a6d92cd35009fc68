<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_aliquote_iva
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_aliquote_iva))
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtiva = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtcodice = New System.Windows.Forms.TextBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnnuovo = New System.Windows.Forms.ToolStripButton
        Me.btnsalva = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnelimina = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btncerca = New System.Windows.Forms.ToolStripButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtdescrizione = New System.Windows.Forms.TextBox
        Me.chkpred = New System.Windows.Forms.CheckBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.cmbreparto = New System.Windows.Forms.Label
        Me.cmbrep = New System.Windows.Forms.ComboBox
        Me.chkdi = New System.Windows.Forms.CheckBox
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 27)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "%Iva"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtiva
        '
        Me.txtiva.Location = New System.Drawing.Point(124, 51)
        Me.txtiva.Name = "txtiva"
        Me.txtiva.Size = New System.Drawing.Size(80, 21)
        Me.txtiva.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 27)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Codice"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcodice
        '
        Me.txtcodice.Location = New System.Drawing.Point(124, 19)
        Me.txtcodice.Name = "txtcodice"
        Me.txtcodice.Size = New System.Drawing.Size(160, 21)
        Me.txtcodice.TabIndex = 9
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.btnsalva, Me.ToolStripSeparator1, Me.btnelimina, Me.ToolStripSeparator2, Me.btncerca})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(593, 70)
        Me.ToolStrip1.TabIndex = 8
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnnuovo
        '
        Me.btnnuovo.Image = Global.qualera.My.Resources.Resources.nuovo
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
        Me.btnsalva.Image = Global.qualera.My.Resources.Resources.salva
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
        Me.btnelimina.Image = Global.qualera.My.Resources.Resources.elimina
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
        Me.btncerca.Image = Global.qualera.My.Resources.Resources.cerca
        Me.btncerca.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btncerca.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btncerca.Name = "btncerca"
        Me.btncerca.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btncerca.Size = New System.Drawing.Size(62, 67)
        Me.btncerca.Text = "Cerca"
        Me.btncerca.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 27)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Descrizione"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdescrizione
        '
        Me.txtdescrizione.Location = New System.Drawing.Point(124, 82)
        Me.txtdescrizione.Name = "txtdescrizione"
        Me.txtdescrizione.Size = New System.Drawing.Size(414, 21)
        Me.txtdescrizione.TabIndex = 13
        '
        'chkpred
        '
        Me.chkpred.AutoSize = True
        Me.chkpred.Location = New System.Drawing.Point(124, 139)
        Me.chkpred.Name = "chkpred"
        Me.chkpred.Size = New System.Drawing.Size(90, 19)
        Me.chkpred.TabIndex = 15
        Me.chkpred.Text = "Predefinisci"
        Me.chkpred.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 88)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(566, 229)
        Me.TabControl1.TabIndex = 16
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chkdi)
        Me.TabPage2.Controls.Add(Me.cmbreparto)
        Me.TabPage2.Controls.Add(Me.cmbrep)
        Me.TabPage2.Controls.Add(Me.txtcodice)
        Me.TabPage2.Controls.Add(Me.chkpred)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.txtiva)
        Me.TabPage2.Controls.Add(Me.txtdescrizione)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(558, 201)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Generale"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'cmbreparto
        '
        Me.cmbreparto.Location = New System.Drawing.Point(6, 109)
        Me.cmbreparto.Name = "cmbreparto"
        Me.cmbreparto.Size = New System.Drawing.Size(109, 27)
        Me.cmbreparto.TabIndex = 17
        Me.cmbreparto.Text = "Reparto"
        Me.cmbreparto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbrep
        '
        Me.cmbrep.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbrep.FormattingEnabled = True
        Me.cmbrep.Items.AddRange(New Object() {"", "R1", "R2", "R3", "R4"})
        Me.cmbrep.Location = New System.Drawing.Point(124, 109)
        Me.cmbrep.Name = "cmbrep"
        Me.cmbrep.Size = New System.Drawing.Size(61, 23)
        Me.cmbrep.TabIndex = 16
        '
        'chkdi
        '
        Me.chkdi.AutoSize = True
        Me.chkdi.Location = New System.Drawing.Point(124, 165)
        Me.chkdi.Name = "chkdi"
        Me.chkdi.Size = New System.Drawing.Size(200, 19)
        Me.chkdi.TabIndex = 18
        Me.chkdi.Text = "Usa per dichiarazione d'intendo"
        Me.chkdi.UseVisualStyleBackColor = True
        '
        'view_aliquote_iva
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(593, 349)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "view_aliquote_iva"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aliquote Iva"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtiva As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtcodice As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnnuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnsalva As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnelimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btncerca As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtdescrizione As System.Windows.Forms.TextBox
    Friend WithEvents chkpred As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cmbreparto As System.Windows.Forms.Label
    Friend WithEvents cmbrep As System.Windows.Forms.ComboBox
    Friend WithEvents chkdi As System.Windows.Forms.CheckBox
End Class
