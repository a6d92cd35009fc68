<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_logsistema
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_logsistema))
        Me.lblanmlmag = New System.Windows.Forms.Label()
        Me.anmlfped = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblanmlmag
        '
        Me.lblanmlmag.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblanmlmag.Location = New System.Drawing.Point(49, 19)
        Me.lblanmlmag.Name = "lblanmlmag"
        Me.lblanmlmag.Size = New System.Drawing.Size(455, 25)
        Me.lblanmlmag.TabIndex = 0
        Me.lblanmlmag.Text = "a"
        '
        'anmlfped
        '
        Me.anmlfped.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.anmlfped.Location = New System.Drawing.Point(53, 63)
        Me.anmlfped.Name = "anmlfped"
        Me.anmlfped.Size = New System.Drawing.Size(451, 23)
        Me.anmlfped.TabIndex = 1
        Me.anmlfped.Text = "a"
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.db
        Me.Button1.Location = New System.Drawing.Point(2, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(41, 40)
        Me.Button1.TabIndex = 2
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.db
        Me.Button2.Location = New System.Drawing.Point(2, 58)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(41, 40)
        Me.Button2.TabIndex = 3
        Me.Button2.UseVisualStyleBackColor = True
        '
        'view_logsistema
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(510, 144)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.anmlfped)
        Me.Controls.Add(Me.lblanmlmag)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "view_logsistema"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Anomalie di sistema"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblanmlmag As System.Windows.Forms.Label
    Friend WithEvents anmlfped As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
