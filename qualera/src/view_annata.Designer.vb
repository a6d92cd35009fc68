<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_annata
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_annata))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Salva = New System.Windows.Forms.ToolStripButton()
        Me.txtdenominazione = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnannullannata = New System.Windows.Forms.Button()
        Me.btnannatt = New System.Windows.Forms.Button()
        Me.btnincann = New System.Windows.Forms.Button()
        Me.btndecann = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Salva})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(452, 59)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'Salva
        '
        Me.Salva.Image = My.Resources.Resources.if_save_16088231
        Me.Salva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Salva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Salva.Name = "Salva"
        Me.Salva.Size = New System.Drawing.Size(48, 56)
        Me.Salva.Text = "Salva"
        Me.Salva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'txtdenominazione
        '
        Me.txtdenominazione.Location = New System.Drawing.Point(80, 75)
        Me.txtdenominazione.Name = "txtdenominazione"
        Me.txtdenominazione.Size = New System.Drawing.Size(156, 24)
        Me.txtdenominazione.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 18)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Annata"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnannullannata
        '
        Me.btnannullannata.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btnannullannata.Location = New System.Drawing.Point(388, 71)
        Me.btnannullannata.Name = "btnannullannata"
        Me.btnannullannata.Size = New System.Drawing.Size(42, 35)
        Me.btnannullannata.TabIndex = 49
        Me.btnannullannata.UseVisualStyleBackColor = True
        '
        'btnannatt
        '
        Me.btnannatt.Image = My.Resources.Resources.if_39_Calendar_106206
        Me.btnannatt.Location = New System.Drawing.Point(340, 71)
        Me.btnannatt.Name = "btnannatt"
        Me.btnannatt.Size = New System.Drawing.Size(42, 35)
        Me.btnannatt.TabIndex = 48
        Me.btnannatt.UseVisualStyleBackColor = True
        '
        'btnincann
        '
        Me.btnincann.Image = My.Resources.Resources.if_forward_126569
        Me.btnincann.Location = New System.Drawing.Point(291, 71)
        Me.btnincann.Name = "btnincann"
        Me.btnincann.Size = New System.Drawing.Size(42, 35)
        Me.btnincann.TabIndex = 47
        Me.btnincann.UseVisualStyleBackColor = True
        '
        'btndecann
        '
        Me.btndecann.Image = My.Resources.Resources.if_back_1265851
        Me.btndecann.Location = New System.Drawing.Point(243, 70)
        Me.btndecann.Name = "btndecann"
        Me.btndecann.Size = New System.Drawing.Size(42, 35)
        Me.btndecann.TabIndex = 46
        Me.btndecann.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(291, 134)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(138, 48)
        Me.Button1.TabIndex = 50
        Me.Button1.Text = "Ok"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'view_annata
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(452, 196)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnannullannata)
        Me.Controls.Add(Me.btnannatt)
        Me.Controls.Add(Me.btnincann)
        Me.Controls.Add(Me.btndecann)
        Me.Controls.Add(Me.txtdenominazione)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "view_annata"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Annata"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Salva As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtdenominazione As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btndecann As System.Windows.Forms.Button
    Friend WithEvents btnincann As System.Windows.Forms.Button
    Friend WithEvents btnannatt As System.Windows.Forms.Button
    Friend WithEvents btnannullannata As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
