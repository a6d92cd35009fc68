<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_aggiornamenti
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblversione = New System.Windows.Forms.Label()
        Me.lblstato = New System.Windows.Forms.Label()
        Me.btnscarica = New System.Windows.Forms.Button()
        Me.btnannulla = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lblversione)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(419, 61)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Aggiornamento"
        '
        'lblversione
        '
        Me.lblversione.AutoSize = True
        Me.lblversione.Location = New System.Drawing.Point(43, 31)
        Me.lblversione.Name = "lblversione"
        Me.lblversione.Size = New System.Drawing.Size(100, 13)
        Me.lblversione.TabIndex = 1
        '
        'lblstato
        '
        Me.lblstato.Location = New System.Drawing.Point(20, 75)
        Me.lblstato.Name = "lblstato"
        Me.lblstato.Size = New System.Drawing.Size(380, 40)
        Me.lblstato.TabIndex = 1
        Me.lblstato.Text = "Premi Scarica per scaricare e installare l'aggiornamento."
        '
        'btnscarica
        '
        Me.btnscarica.Location = New System.Drawing.Point(222, 125)
        Me.btnscarica.Name = "btnscarica"
        Me.btnscarica.Size = New System.Drawing.Size(85, 34)
        Me.btnscarica.TabIndex = 2
        Me.btnscarica.Text = "Scarica"
        Me.btnscarica.UseVisualStyleBackColor = True
        '
        'btnannulla
        '
        Me.btnannulla.Location = New System.Drawing.Point(315, 125)
        Me.btnannulla.Name = "btnannulla"
        Me.btnannulla.Size = New System.Drawing.Size(85, 34)
        Me.btnannulla.TabIndex = 3
        Me.btnannulla.Text = "Annulla"
        Me.btnannulla.UseVisualStyleBackColor = True
        '
        'view_aggiornamenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(419, 175)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblstato)
        Me.Controls.Add(Me.btnscarica)
        Me.Controls.Add(Me.btnannulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "view_aggiornamenti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aggiornamenti"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblversione As System.Windows.Forms.Label
    Friend WithEvents lblstato As System.Windows.Forms.Label
    Friend WithEvents btnscarica As System.Windows.Forms.Button
    Friend WithEvents btnannulla As System.Windows.Forms.Button
End Class
