<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_importa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_importa))
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btncercaprodotto = New System.Windows.Forms.Button()
        Me.cmbprodotti = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button2.Location = New System.Drawing.Point(245, 51)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(28, 25)
        Me.Button2.TabIndex = 155
        Me.Button2.TabStop = False
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 38)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 154
        Me.Label4.Text = "Prodotto"
        '
        'btncercaprodotto
        '
        Me.btncercaprodotto.Image = My.Resources.Resources._16bin
        Me.btncercaprodotto.Location = New System.Drawing.Point(216, 51)
        Me.btncercaprodotto.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercaprodotto.Name = "btncercaprodotto"
        Me.btncercaprodotto.Size = New System.Drawing.Size(28, 25)
        Me.btncercaprodotto.TabIndex = 153
        Me.btncercaprodotto.UseVisualStyleBackColor = True
        '
        'cmbprodotti
        '
        Me.cmbprodotti.BackColor = System.Drawing.SystemColors.Control
        Me.cmbprodotti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmbprodotti.Enabled = False
        Me.cmbprodotti.FormattingEnabled = True
        Me.cmbprodotti.Location = New System.Drawing.Point(25, 54)
        Me.cmbprodotti.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbprodotti.Name = "cmbprodotti"
        Me.cmbprodotti.Size = New System.Drawing.Size(187, 20)
        Me.cmbprodotti.TabIndex = 152
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(184, 93)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(89, 40)
        Me.Button1.TabIndex = 156
        Me.Button1.Text = "Avvia"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(25, 79)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(58, 20)
        Me.TextBox1.TabIndex = 157
        Me.TextBox1.Text = "0"
        Me.TextBox1.Visible = False
        '
        'view_importa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(303, 145)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btncercaprodotto)
        Me.Controls.Add(Me.cmbprodotti)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "view_importa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importa"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btncercaprodotto As System.Windows.Forms.Button
    Friend WithEvents cmbprodotti As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
