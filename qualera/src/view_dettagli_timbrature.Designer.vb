<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_dettagli_timbrature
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
        Me.txtdipendente = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtdata = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtore = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txte1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtu1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txte2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtu2 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txte3 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtu3 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txte4 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtu4 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtordinarie = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtstraordinarie = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtassenza = New System.Windows.Forms.TextBox()
        Me.TXTIDOP = New System.Windows.Forms.TextBox()
        Me.txtanno = New System.Windows.Forms.TextBox()
        Me.txtiddip = New System.Windows.Forms.TextBox()
        Me.btncalcola = New System.Windows.Forms.Button()
        Me.btnelimina = New System.Windows.Forms.Button()
        Me.btnsalva = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtdipendente)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtdata)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtore)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txte1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtu1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txte2)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtu2)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txte3)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtu3)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txte4)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtu4)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtordinarie)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtstraordinarie)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtassenza)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(410, 252)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Timbratura"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Dipendente"
        '
        'txtdipendente
        '
        Me.txtdipendente.Location = New System.Drawing.Point(105, 20)
        Me.txtdipendente.Name = "txtdipendente"
        Me.txtdipendente.Size = New System.Drawing.Size(260, 20)
        Me.txtdipendente.TabIndex = 1
        Me.txtdipendente.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Data"
        '
        'txtdata
        '
        Me.txtdata.Location = New System.Drawing.Point(105, 46)
        Me.txtdata.Name = "txtdata"
        Me.txtdata.Size = New System.Drawing.Size(100, 20)
        Me.txtdata.TabIndex = 2
        Me.txtdata.ReadOnly = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(230, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Ore lavorative"
        '
        'txtore
        '
        Me.txtore.Location = New System.Drawing.Point(320, 46)
        Me.txtore.Name = "txtore"
        Me.txtore.Size = New System.Drawing.Size(60, 20)
        Me.txtore.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Entrata 1"
        '
        'txte1
        '
        Me.txte1.Location = New System.Drawing.Point(105, 80)
        Me.txte1.Name = "txte1"
        Me.txte1.Size = New System.Drawing.Size(60, 20)
        Me.txte1.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(230, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Uscita 1"
        '
        'txtu1
        '
        Me.txtu1.Location = New System.Drawing.Point(320, 80)
        Me.txtu1.Name = "txtu1"
        Me.txtu1.Size = New System.Drawing.Size(60, 20)
        Me.txtu1.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 109)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Entrata 2"
        '
        'txte2
        '
        Me.txte2.Location = New System.Drawing.Point(105, 106)
        Me.txte2.Name = "txte2"
        Me.txte2.Size = New System.Drawing.Size(60, 20)
        Me.txte2.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(230, 109)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Uscita 2"
        '
        'txtu2
        '
        Me.txtu2.Location = New System.Drawing.Point(320, 106)
        Me.txtu2.Name = "txtu2"
        Me.txtu2.Size = New System.Drawing.Size(60, 20)
        Me.txtu2.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 135)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Entrata 3"
        '
        'txte3
        '
        Me.txte3.Location = New System.Drawing.Point(105, 132)
        Me.txte3.Name = "txte3"
        Me.txte3.Size = New System.Drawing.Size(60, 20)
        Me.txte3.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(230, 135)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Uscita 3"
        '
        'txtu3
        '
        Me.txtu3.Location = New System.Drawing.Point(320, 132)
        Me.txtu3.Name = "txtu3"
        Me.txtu3.Size = New System.Drawing.Size(60, 20)
        Me.txtu3.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 161)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Entrata 4"
        '
        'txte4
        '
        Me.txte4.Location = New System.Drawing.Point(105, 158)
        Me.txte4.Name = "txte4"
        Me.txte4.Size = New System.Drawing.Size(60, 20)
        Me.txte4.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(230, 161)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Uscita 4"
        '
        'txtu4
        '
        Me.txtu4.Location = New System.Drawing.Point(320, 158)
        Me.txtu4.Name = "txtu4"
        Me.txtu4.Size = New System.Drawing.Size(60, 20)
        Me.txtu4.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(15, 195)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Ordinarie"
        '
        'txtordinarie
        '
        Me.txtordinarie.Location = New System.Drawing.Point(105, 192)
        Me.txtordinarie.Name = "txtordinarie"
        Me.txtordinarie.Size = New System.Drawing.Size(60, 20)
        Me.txtordinarie.TabIndex = 12
        Me.txtordinarie.ReadOnly = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(230, 195)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Straordinarie"
        '
        'txtstraordinarie
        '
        Me.txtstraordinarie.Location = New System.Drawing.Point(320, 192)
        Me.txtstraordinarie.Name = "txtstraordinarie"
        Me.txtstraordinarie.Size = New System.Drawing.Size(60, 20)
        Me.txtstraordinarie.TabIndex = 13
        Me.txtstraordinarie.ReadOnly = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(15, 221)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Assenza"
        '
        'txtassenza
        '
        Me.txtassenza.Location = New System.Drawing.Point(105, 218)
        Me.txtassenza.Name = "txtassenza"
        Me.txtassenza.Size = New System.Drawing.Size(60, 20)
        Me.txtassenza.TabIndex = 14
        Me.txtassenza.ReadOnly = True
        '
        'TXTIDOP
        '
        Me.TXTIDOP.Location = New System.Drawing.Point(12, 275)
        Me.TXTIDOP.Name = "TXTIDOP"
        Me.TXTIDOP.Size = New System.Drawing.Size(20, 20)
        Me.TXTIDOP.Visible = False
        '
        'txtanno
        '
        Me.txtanno.Location = New System.Drawing.Point(36, 275)
        Me.txtanno.Name = "txtanno"
        Me.txtanno.Size = New System.Drawing.Size(20, 20)
        Me.txtanno.Visible = False
        '
        'txtiddip
        '
        Me.txtiddip.Location = New System.Drawing.Point(60, 275)
        Me.txtiddip.Name = "txtiddip"
        Me.txtiddip.Size = New System.Drawing.Size(20, 20)
        Me.txtiddip.Visible = False
        '
        'btncalcola
        '
        Me.btncalcola.Location = New System.Drawing.Point(152, 272)
        Me.btncalcola.Name = "btncalcola"
        Me.btncalcola.Size = New System.Drawing.Size(85, 30)
        Me.btncalcola.TabIndex = 20
        Me.btncalcola.Text = "Calcola"
        Me.btncalcola.UseVisualStyleBackColor = True
        '
        'btnelimina
        '
        Me.btnelimina.Location = New System.Drawing.Point(245, 272)
        Me.btnelimina.Name = "btnelimina"
        Me.btnelimina.Size = New System.Drawing.Size(85, 30)
        Me.btnelimina.TabIndex = 21
        Me.btnelimina.Text = "Elimina"
        Me.btnelimina.UseVisualStyleBackColor = True
        '
        'btnsalva
        '
        Me.btnsalva.Location = New System.Drawing.Point(337, 272)
        Me.btnsalva.Name = "btnsalva"
        Me.btnsalva.Size = New System.Drawing.Size(85, 30)
        Me.btnsalva.TabIndex = 22
        Me.btnsalva.Text = "Salva"
        Me.btnsalva.UseVisualStyleBackColor = True
        '
        'view_dettagli_timbrature
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 314)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TXTIDOP)
        Me.Controls.Add(Me.txtanno)
        Me.Controls.Add(Me.txtiddip)
        Me.Controls.Add(Me.btncalcola)
        Me.Controls.Add(Me.btnelimina)
        Me.Controls.Add(Me.btnsalva)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "view_dettagli_timbrature"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Timbratura"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtdipendente As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtdata As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtore As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txte1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtu1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txte2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtu2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txte3 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtu3 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txte4 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtu4 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtordinarie As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtstraordinarie As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtassenza As System.Windows.Forms.TextBox
    Friend WithEvents TXTIDOP As System.Windows.Forms.TextBox
    Friend WithEvents txtanno As System.Windows.Forms.TextBox
    Friend WithEvents txtiddip As System.Windows.Forms.TextBox
    Friend WithEvents btncalcola As System.Windows.Forms.Button
    Friend WithEvents btnelimina As System.Windows.Forms.Button
    Friend WithEvents btnsalva As System.Windows.Forms.Button
End Class
