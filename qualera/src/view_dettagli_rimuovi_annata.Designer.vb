<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_dettagli_rimuovi_annata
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtarticolo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtannata = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtgiacenza = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtdtop = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtora = New System.Windows.Forms.TextBox()
        Me.btnrimuovi = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtarticolo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtannata)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtgiacenza)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtdtop)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtora)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(400, 160)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Rimuovi annata"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Articolo"
        '
        'txtarticolo
        '
        Me.txtarticolo.Location = New System.Drawing.Point(110, 24)
        Me.txtarticolo.Name = "txtarticolo"
        Me.txtarticolo.Size = New System.Drawing.Size(270, 20)
        Me.txtarticolo.TabIndex = 1
        Me.txtarticolo.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Annata"
        '
        'txtannata
        '
        Me.txtannata.Location = New System.Drawing.Point(110, 50)
        Me.txtannata.Name = "txtannata"
        Me.txtannata.Size = New System.Drawing.Size(100, 20)
        Me.txtannata.TabIndex = 2
        Me.txtannata.ReadOnly = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Giacenza"
        '
        'txtgiacenza
        '
        Me.txtgiacenza.Location = New System.Drawing.Point(110, 76)
        Me.txtgiacenza.Name = "txtgiacenza"
        Me.txtgiacenza.Size = New System.Drawing.Size(100, 20)
        Me.txtgiacenza.TabIndex = 3
        Me.txtgiacenza.ReadOnly = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Data operazione"
        '
        'txtdtop
        '
        Me.txtdtop.Location = New System.Drawing.Point(110, 102)
        Me.txtdtop.Name = "txtdtop"
        Me.txtdtop.Size = New System.Drawing.Size(100, 20)
        Me.txtdtop.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 131)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Ora"
        '
        'txtora
        '
        Me.txtora.Location = New System.Drawing.Point(110, 128)
        Me.txtora.Name = "txtora"
        Me.txtora.Size = New System.Drawing.Size(60, 20)
        Me.txtora.TabIndex = 5
        '
        'btnrimuovi
        '
        Me.btnrimuovi.Location = New System.Drawing.Point(317, 182)
        Me.btnrimuovi.Name = "btnrimuovi"
        Me.btnrimuovi.Size = New System.Drawing.Size(95, 30)
        Me.btnrimuovi.TabIndex = 6
        Me.btnrimuovi.Text = "Rimuovi"
        Me.btnrimuovi.UseVisualStyleBackColor = True
        '
        'view_dettagli_rimuovi_annata
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 224)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnrimuovi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "view_dettagli_rimuovi_annata"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rimuovi annata"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtarticolo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtannata As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtgiacenza As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtdtop As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtora As System.Windows.Forms.TextBox
    Friend WithEvents btnrimuovi As System.Windows.Forms.Button
End Class
