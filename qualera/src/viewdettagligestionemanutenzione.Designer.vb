<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewdettagligestionemanutenzione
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewdettagligestionemanutenzione))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnuovo = New System.Windows.Forms.ToolStripButton()
        Me.btnsalva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnelimina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.ElencoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RinnoviToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtannotazione = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtseriale = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtmanutenzione = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.txtarticolo = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.txttecnico = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtcliente = New System.Windows.Forms.TextBox()
        Me.btncercasoggetto = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.txtdtop = New System.Windows.Forms.MaskedTextBox()
        Me.btnaggcli = New System.Windows.Forms.Button()
        Me.btnaggtecnico = New System.Windows.Forms.Button()
        Me.btnaggarticolo = New System.Windows.Forms.Button()
        Me.btnaggtipomanute = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.btnsalva, Me.ToolStripSeparator1, Me.btnelimina, Me.ToolStripSeparator3, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(566, 55)
        Me.ToolStrip1.TabIndex = 33
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnnuovo
        '
        Me.btnnuovo.Image = My.Resources.Resources.nuovo
        Me.btnnuovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnnuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnuovo.Name = "btnnuovo"
        Me.btnnuovo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnnuovo.Size = New System.Drawing.Size(105, 52)
        Me.btnnuovo.Text = "Nuovo"
        '
        'btnsalva
        '
        Me.btnsalva.Image = My.Resources.Resources.salva
        Me.btnsalva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnsalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnsalva.Name = "btnsalva"
        Me.btnsalva.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnsalva.Size = New System.Drawing.Size(96, 52)
        Me.btnsalva.Text = "Salva"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'btnelimina
        '
        Me.btnelimina.Image = My.Resources.Resources.elimina
        Me.btnelimina.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnelimina.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnelimina.Name = "btnelimina"
        Me.btnelimina.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnelimina.Size = New System.Drawing.Size(108, 52)
        Me.btnelimina.Text = "Elimina"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ElencoToolStripMenuItem, Me.RinnoviToolStripMenuItem})
        Me.ToolStripButton1.Image = My.Resources.Resources.cerca
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(101, 52)
        Me.ToolStripButton1.Text = "Cerca"
        '
        'ElencoToolStripMenuItem
        '
        Me.ElencoToolStripMenuItem.Name = "ElencoToolStripMenuItem"
        Me.ElencoToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.ElencoToolStripMenuItem.Text = "Elenco "
        '
        'RinnoviToolStripMenuItem
        '
        Me.RinnoviToolStripMenuItem.Name = "RinnoviToolStripMenuItem"
        Me.RinnoviToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.RinnoviToolStripMenuItem.Text = "Rinnovi"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 58)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(540, 414)
        Me.TabControl1.TabIndex = 34
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnaggtipomanute)
        Me.TabPage2.Controls.Add(Me.btnaggarticolo)
        Me.TabPage2.Controls.Add(Me.btnaggtecnico)
        Me.TabPage2.Controls.Add(Me.btnaggcli)
        Me.TabPage2.Controls.Add(Me.txtannotazione)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.txtseriale)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.txtmanutenzione)
        Me.TabPage2.Controls.Add(Me.Button6)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Button7)
        Me.TabPage2.Controls.Add(Me.txtarticolo)
        Me.TabPage2.Controls.Add(Me.Button4)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.txttecnico)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.txtcliente)
        Me.TabPage2.Controls.Add(Me.btncercasoggetto)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Controls.Add(Me.LinkLabel2)
        Me.TabPage2.Controls.Add(Me.txtdtop)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(532, 388)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Generale"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtannotazione
        '
        Me.txtannotazione.Location = New System.Drawing.Point(20, 282)
        Me.txtannotazione.Multiline = True
        Me.txtannotazione.Name = "txtannotazione"
        Me.txtannotazione.Size = New System.Drawing.Size(487, 56)
        Me.txtannotazione.TabIndex = 234
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 266)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 233
        Me.Label6.Text = "Annotazioni"
        '
        'txtseriale
        '
        Me.txtseriale.Location = New System.Drawing.Point(20, 242)
        Me.txtseriale.Name = "txtseriale"
        Me.txtseriale.Size = New System.Drawing.Size(189, 20)
        Me.txtseriale.TabIndex = 232
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 226)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 231
        Me.Label5.Text = "Seriale"
        '
        'txtmanutenzione
        '
        Me.txtmanutenzione.Location = New System.Drawing.Point(20, 195)
        Me.txtmanutenzione.Name = "txtmanutenzione"
        Me.txtmanutenzione.ReadOnly = True
        Me.txtmanutenzione.Size = New System.Drawing.Size(272, 20)
        Me.txtmanutenzione.TabIndex = 230
        '
        'Button6
        '
        Me.Button6.Image = My.Resources.Resources._16bin
        Me.Button6.Location = New System.Drawing.Point(295, 192)
        Me.Button6.Margin = New System.Windows.Forms.Padding(2)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(28, 25)
        Me.Button6.TabIndex = 227
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 179)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 13)
        Me.Label4.TabIndex = 228
        Me.Label4.Text = "Tipo manutenzione"
        '
        'Button7
        '
        Me.Button7.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button7.Location = New System.Drawing.Point(359, 192)
        Me.Button7.Margin = New System.Windows.Forms.Padding(2)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(28, 25)
        Me.Button7.TabIndex = 229
        Me.Button7.TabStop = False
        Me.Button7.UseVisualStyleBackColor = True
        '
        'txtarticolo
        '
        Me.txtarticolo.Location = New System.Drawing.Point(20, 152)
        Me.txtarticolo.Name = "txtarticolo"
        Me.txtarticolo.ReadOnly = True
        Me.txtarticolo.Size = New System.Drawing.Size(272, 20)
        Me.txtarticolo.TabIndex = 226
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources._16bin
        Me.Button4.Location = New System.Drawing.Point(295, 149)
        Me.Button4.Margin = New System.Windows.Forms.Padding(2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(28, 25)
        Me.Button4.TabIndex = 223
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 136)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 224
        Me.Label2.Text = "Articolo"
        '
        'Button5
        '
        Me.Button5.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button5.Location = New System.Drawing.Point(359, 149)
        Me.Button5.Margin = New System.Windows.Forms.Padding(2)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(28, 25)
        Me.Button5.TabIndex = 225
        Me.Button5.TabStop = False
        Me.Button5.UseVisualStyleBackColor = True
        '
        'txttecnico
        '
        Me.txttecnico.Location = New System.Drawing.Point(20, 111)
        Me.txttecnico.Name = "txttecnico"
        Me.txttecnico.ReadOnly = True
        Me.txttecnico.Size = New System.Drawing.Size(272, 20)
        Me.txttecnico.TabIndex = 222
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources._16bin
        Me.Button2.Location = New System.Drawing.Point(295, 108)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(28, 25)
        Me.Button2.TabIndex = 219
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 95)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 220
        Me.Label1.Text = "Tecnico"
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button3.Location = New System.Drawing.Point(359, 108)
        Me.Button3.Margin = New System.Windows.Forms.Padding(2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(28, 25)
        Me.Button3.TabIndex = 221
        Me.Button3.TabStop = False
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txtcliente
        '
        Me.txtcliente.Location = New System.Drawing.Point(20, 70)
        Me.txtcliente.Name = "txtcliente"
        Me.txtcliente.ReadOnly = True
        Me.txtcliente.Size = New System.Drawing.Size(272, 20)
        Me.txtcliente.TabIndex = 218
        '
        'btncercasoggetto
        '
        Me.btncercasoggetto.Image = My.Resources.Resources._16bin
        Me.btncercasoggetto.Location = New System.Drawing.Point(295, 67)
        Me.btncercasoggetto.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercasoggetto.Name = "btncercasoggetto"
        Me.btncercasoggetto.Size = New System.Drawing.Size(28, 25)
        Me.btncercasoggetto.TabIndex = 215
        Me.btncercasoggetto.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 54)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 216
        Me.Label3.Text = "Cliente"
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button1.Location = New System.Drawing.Point(359, 67)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(28, 25)
        Me.Button1.TabIndex = 217
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(16, 10)
        Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(50, 13)
        Me.LinkLabel2.TabIndex = 65
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Data Op."
        '
        'txtdtop
        '
        Me.txtdtop.BackColor = System.Drawing.Color.White
        Me.txtdtop.Location = New System.Drawing.Point(20, 29)
        Me.txtdtop.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtdtop.Mask = "00/00/0000"
        Me.txtdtop.Name = "txtdtop"
        Me.txtdtop.Size = New System.Drawing.Size(67, 20)
        Me.txtdtop.TabIndex = 64
        Me.txtdtop.ValidatingType = GetType(Date)
        '
        'btnaggcli
        '
        Me.btnaggcli.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaggcli.Location = New System.Drawing.Point(327, 67)
        Me.btnaggcli.Margin = New System.Windows.Forms.Padding(2)
        Me.btnaggcli.Name = "btnaggcli"
        Me.btnaggcli.Size = New System.Drawing.Size(28, 25)
        Me.btnaggcli.TabIndex = 235
        Me.btnaggcli.TabStop = False
        Me.btnaggcli.UseVisualStyleBackColor = True
        '
        'btnaggtecnico
        '
        Me.btnaggtecnico.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaggtecnico.Location = New System.Drawing.Point(327, 108)
        Me.btnaggtecnico.Margin = New System.Windows.Forms.Padding(2)
        Me.btnaggtecnico.Name = "btnaggtecnico"
        Me.btnaggtecnico.Size = New System.Drawing.Size(28, 25)
        Me.btnaggtecnico.TabIndex = 236
        Me.btnaggtecnico.TabStop = False
        Me.btnaggtecnico.UseVisualStyleBackColor = True
        '
        'btnaggarticolo
        '
        Me.btnaggarticolo.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaggarticolo.Location = New System.Drawing.Point(327, 149)
        Me.btnaggarticolo.Margin = New System.Windows.Forms.Padding(2)
        Me.btnaggarticolo.Name = "btnaggarticolo"
        Me.btnaggarticolo.Size = New System.Drawing.Size(28, 25)
        Me.btnaggarticolo.TabIndex = 237
        Me.btnaggarticolo.TabStop = False
        Me.btnaggarticolo.UseVisualStyleBackColor = True
        '
        'btnaggtipomanute
        '
        Me.btnaggtipomanute.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaggtipomanute.Location = New System.Drawing.Point(327, 192)
        Me.btnaggtipomanute.Margin = New System.Windows.Forms.Padding(2)
        Me.btnaggtipomanute.Name = "btnaggtipomanute"
        Me.btnaggtipomanute.Size = New System.Drawing.Size(28, 25)
        Me.btnaggtipomanute.TabIndex = 238
        Me.btnaggtipomanute.TabStop = False
        Me.btnaggtipomanute.UseVisualStyleBackColor = True
        '
        'viewdettagligestionemanutenzione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(566, 525)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "viewdettagligestionemanutenzione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione manutenzioni"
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
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtdtop As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtannotazione As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtseriale As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtmanutenzione As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents txtarticolo As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents txttecnico As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txtcliente As System.Windows.Forms.TextBox
    Friend WithEvents btncercasoggetto As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ElencoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RinnoviToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnaggtipomanute As System.Windows.Forms.Button
    Friend WithEvents btnaggarticolo As System.Windows.Forms.Button
    Friend WithEvents btnaggtecnico As System.Windows.Forms.Button
    Friend WithEvents btnaggcli As System.Windows.Forms.Button
End Class
