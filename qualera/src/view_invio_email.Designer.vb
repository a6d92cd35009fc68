<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_invio_email
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_invio_email))
        Me.txtdestinario = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnuovo = New System.Windows.Forms.ToolStripButton()
        Me.btnsalva = New System.Windows.Forms.ToolStripButton()
        Me.cmbmittente = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtoggetto = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtallegato = New System.Windows.Forms.TextBox()
        Me.txtcorpo = New System.Windows.Forms.TextBox()
        Me.btnelall = New System.Windows.Forms.Button()
        Me.btncercaanagrafica = New System.Windows.Forms.Button()
        Me.btncarica_allegato = New System.Windows.Forms.Button()
        Me.btnlista_listino = New System.Windows.Forms.Button()
        Me.btnagglistino = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtdestinario
        '
        Me.txtdestinario.Location = New System.Drawing.Point(132, 69)
        Me.txtdestinario.Name = "txtdestinario"
        Me.txtdestinario.Size = New System.Drawing.Size(628, 21)
        Me.txtdestinario.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.btnsalva})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(889, 70)
        Me.ToolStrip1.TabIndex = 16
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
        Me.btnsalva.Image = My.Resources.Resources.email1
        Me.btnsalva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnsalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnsalva.Name = "btnsalva"
        Me.btnsalva.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnsalva.Size = New System.Drawing.Size(62, 67)
        Me.btnsalva.Text = "Invia"
        Me.btnsalva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmbmittente
        '
        Me.cmbmittente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmittente.FormattingEnabled = True
        Me.cmbmittente.Location = New System.Drawing.Point(132, 32)
        Me.cmbmittente.Name = "cmbmittente"
        Me.cmbmittente.Size = New System.Drawing.Size(375, 23)
        Me.cmbmittente.TabIndex = 35
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(26, 30)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(99, 27)
        Me.Label18.TabIndex = 33
        Me.Label18.Text = "Mittente"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 25)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Destinatario"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 25)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Oggetto"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtoggetto
        '
        Me.txtoggetto.Location = New System.Drawing.Point(132, 100)
        Me.txtoggetto.Name = "txtoggetto"
        Me.txtoggetto.Size = New System.Drawing.Size(628, 21)
        Me.txtoggetto.TabIndex = 38
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 130)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 25)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "Allegato"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtallegato
        '
        Me.txtallegato.Location = New System.Drawing.Point(132, 132)
        Me.txtallegato.Name = "txtallegato"
        Me.txtallegato.ReadOnly = True
        Me.txtallegato.Size = New System.Drawing.Size(586, 21)
        Me.txtallegato.TabIndex = 40
        '
        'txtcorpo
        '
        Me.txtcorpo.Location = New System.Drawing.Point(132, 163)
        Me.txtcorpo.Multiline = True
        Me.txtcorpo.Name = "txtcorpo"
        Me.txtcorpo.Size = New System.Drawing.Size(677, 304)
        Me.txtcorpo.TabIndex = 43
        '
        'btnelall
        '
        Me.btnelall.Image = My.Resources.Resources.if_ic_undo_48px_352187
        Me.btnelall.Location = New System.Drawing.Point(767, 126)
        Me.btnelall.Name = "btnelall"
        Me.btnelall.Size = New System.Drawing.Size(42, 35)
        Me.btnelall.TabIndex = 45
        Me.btnelall.UseVisualStyleBackColor = True
        '
        'btncercaanagrafica
        '
        Me.btncercaanagrafica.Image = My.Resources.Resources._16bin
        Me.btncercaanagrafica.Location = New System.Drawing.Point(767, 63)
        Me.btncercaanagrafica.Name = "btncercaanagrafica"
        Me.btncercaanagrafica.Size = New System.Drawing.Size(42, 35)
        Me.btncercaanagrafica.TabIndex = 44
        Me.btncercaanagrafica.UseVisualStyleBackColor = True
        '
        'btncarica_allegato
        '
        Me.btncarica_allegato.Image = My.Resources.Resources.upload
        Me.btncarica_allegato.Location = New System.Drawing.Point(724, 126)
        Me.btncarica_allegato.Name = "btncarica_allegato"
        Me.btncarica_allegato.Size = New System.Drawing.Size(42, 35)
        Me.btncarica_allegato.TabIndex = 42
        Me.btncarica_allegato.UseVisualStyleBackColor = True
        '
        'btnlista_listino
        '
        Me.btnlista_listino.Image = My.Resources.Resources._16bin
        Me.btnlista_listino.Location = New System.Drawing.Point(562, 27)
        Me.btnlista_listino.Name = "btnlista_listino"
        Me.btnlista_listino.Size = New System.Drawing.Size(42, 35)
        Me.btnlista_listino.TabIndex = 36
        Me.btnlista_listino.UseVisualStyleBackColor = True
        Me.btnlista_listino.Visible = False
        '
        'btnagglistino
        '
        Me.btnagglistino.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnagglistino.Location = New System.Drawing.Point(514, 27)
        Me.btnagglistino.Name = "btnagglistino"
        Me.btnagglistino.Size = New System.Drawing.Size(42, 35)
        Me.btnagglistino.TabIndex = 34
        Me.btnagglistino.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(14, 88)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(855, 520)
        Me.TabControl1.TabIndex = 46
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.cmbmittente)
        Me.TabPage2.Controls.Add(Me.btnelall)
        Me.TabPage2.Controls.Add(Me.txtdestinario)
        Me.TabPage2.Controls.Add(Me.btncercaanagrafica)
        Me.TabPage2.Controls.Add(Me.btnagglistino)
        Me.TabPage2.Controls.Add(Me.txtcorpo)
        Me.TabPage2.Controls.Add(Me.btnlista_listino)
        Me.TabPage2.Controls.Add(Me.btncarica_allegato)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.txtallegato)
        Me.TabPage2.Controls.Add(Me.txtoggetto)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(847, 492)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Generale"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'view_invio_email
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(889, 642)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_invio_email"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Invia email"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtdestinario As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnnuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnsalva As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmbmittente As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnlista_listino As System.Windows.Forms.Button
    Friend WithEvents btnagglistino As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtoggetto As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtallegato As System.Windows.Forms.TextBox
    Friend WithEvents btncarica_allegato As System.Windows.Forms.Button
    Friend WithEvents txtcorpo As System.Windows.Forms.TextBox
    Friend WithEvents btncercaanagrafica As System.Windows.Forms.Button
    Friend WithEvents btnelall As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
End Class
