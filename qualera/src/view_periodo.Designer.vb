<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_periodo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_periodo))
        Me.lnkannoincoso = New System.Windows.Forms.LinkLabel()
        Me.lnkannopredente = New System.Windows.Forms.LinkLabel()
        Me.lnkmeseincorso = New System.Windows.Forms.LinkLabel()
        Me.lnkmeseprecedente = New System.Windows.Forms.LinkLabel()
        Me.lnksettimanaincorso = New System.Windows.Forms.LinkLabel()
        Me.lnksettimanapredente = New System.Windows.Forms.LinkLabel()
        Me.txtal = New System.Windows.Forms.DateTimePicker()
        Me.txtdal = New System.Windows.Forms.DateTimePicker()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'lnkannoincoso
        '
        Me.lnkannoincoso.AutoSize = True
        Me.lnkannoincoso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkannoincoso.Location = New System.Drawing.Point(56, 69)
        Me.lnkannoincoso.Name = "lnkannoincoso"
        Me.lnkannoincoso.Size = New System.Drawing.Size(88, 15)
        Me.lnkannoincoso.TabIndex = 0
        Me.lnkannoincoso.TabStop = True
        Me.lnkannoincoso.Text = "- Anno in corso"
        '
        'lnkannopredente
        '
        Me.lnkannopredente.AutoSize = True
        Me.lnkannopredente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkannopredente.Location = New System.Drawing.Point(37, 99)
        Me.lnkannopredente.Name = "lnkannopredente"
        Me.lnkannopredente.Size = New System.Drawing.Size(107, 15)
        Me.lnkannopredente.TabIndex = 1
        Me.lnkannopredente.TabStop = True
        Me.lnkannopredente.Text = "- Anno precedente"
        '
        'lnkmeseincorso
        '
        Me.lnkmeseincorso.AutoSize = True
        Me.lnkmeseincorso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkmeseincorso.Location = New System.Drawing.Point(53, 151)
        Me.lnkmeseincorso.Name = "lnkmeseincorso"
        Me.lnkmeseincorso.Size = New System.Drawing.Size(91, 15)
        Me.lnkmeseincorso.TabIndex = 2
        Me.lnkmeseincorso.TabStop = True
        Me.lnkmeseincorso.Text = "- Mese in corso"
        '
        'lnkmeseprecedente
        '
        Me.lnkmeseprecedente.AutoSize = True
        Me.lnkmeseprecedente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkmeseprecedente.Location = New System.Drawing.Point(34, 181)
        Me.lnkmeseprecedente.Name = "lnkmeseprecedente"
        Me.lnkmeseprecedente.Size = New System.Drawing.Size(110, 15)
        Me.lnkmeseprecedente.TabIndex = 3
        Me.lnkmeseprecedente.TabStop = True
        Me.lnkmeseprecedente.Text = "- Mese precedente"
        '
        'lnksettimanaincorso
        '
        Me.lnksettimanaincorso.AutoSize = True
        Me.lnksettimanaincorso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnksettimanaincorso.Location = New System.Drawing.Point(28, 237)
        Me.lnksettimanaincorso.Name = "lnksettimanaincorso"
        Me.lnksettimanaincorso.Size = New System.Drawing.Size(116, 15)
        Me.lnksettimanaincorso.TabIndex = 4
        Me.lnksettimanaincorso.TabStop = True
        Me.lnksettimanaincorso.Text = "- Settimana in corso"
        '
        'lnksettimanapredente
        '
        Me.lnksettimanapredente.AutoSize = True
        Me.lnksettimanapredente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnksettimanapredente.Location = New System.Drawing.Point(9, 267)
        Me.lnksettimanapredente.Name = "lnksettimanapredente"
        Me.lnksettimanapredente.Size = New System.Drawing.Size(135, 15)
        Me.lnksettimanapredente.TabIndex = 5
        Me.lnksettimanapredente.TabStop = True
        Me.lnksettimanapredente.Text = "- Settimana precedente"
        '
        'txtal
        '
        Me.txtal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtal.Location = New System.Drawing.Point(202, 30)
        Me.txtal.Name = "txtal"
        Me.txtal.Size = New System.Drawing.Size(123, 20)
        Me.txtal.TabIndex = 11
        Me.txtal.Value = New Date(2019, 8, 17, 0, 0, 0, 0)
        '
        'txtdal
        '
        Me.txtdal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdal.Location = New System.Drawing.Point(202, 9)
        Me.txtdal.Name = "txtdal"
        Me.txtdal.Size = New System.Drawing.Size(123, 20)
        Me.txtdal.TabIndex = 10
        Me.txtdal.Value = New Date(2019, 8, 17, 0, 0, 0, 0)
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(104, 9)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(40, 15)
        Me.LinkLabel1.TabIndex = 12
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "- Oggi"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.Location = New System.Drawing.Point(113, 39)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(31, 15)
        Me.LinkLabel2.TabIndex = 13
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "- Ieri"
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(273, 119)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(59, 55)
        Me.Panel1.TabIndex = 14
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.check1
        Me.Button1.Location = New System.Drawing.Point(225, 68)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(41, 23)
        Me.Button1.TabIndex = 15
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.check1
        Me.Button2.Location = New System.Drawing.Point(225, 97)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(41, 23)
        Me.Button2.TabIndex = 16
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources.check1
        Me.Button3.Location = New System.Drawing.Point(225, 126)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(41, 23)
        Me.Button3.TabIndex = 17
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources.check1
        Me.Button4.Location = New System.Drawing.Point(225, 155)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(41, 23)
        Me.Button4.TabIndex = 18
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Button5
        '
        Me.Button5.Image = My.Resources.Resources.check1
        Me.Button5.Location = New System.Drawing.Point(225, 184)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(41, 23)
        Me.Button5.TabIndex = 19
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'Button6
        '
        Me.Button6.Image = My.Resources.Resources.check1
        Me.Button6.Location = New System.Drawing.Point(225, 213)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(41, 23)
        Me.Button6.TabIndex = 20
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'Button7
        '
        Me.Button7.Image = My.Resources.Resources.check1
        Me.Button7.Location = New System.Drawing.Point(225, 242)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(41, 23)
        Me.Button7.TabIndex = 21
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'Button8
        '
        Me.Button8.Image = My.Resources.Resources.check1
        Me.Button8.Location = New System.Drawing.Point(225, 271)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(41, 23)
        Me.Button8.TabIndex = 22
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.Location = New System.Drawing.Point(82, 307)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(62, 15)
        Me.LinkLabel3.TabIndex = 23
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "- 90 giorni"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.Location = New System.Drawing.Point(82, 338)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(62, 15)
        Me.LinkLabel4.TabIndex = 24
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "- 60 giorni"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel5.Location = New System.Drawing.Point(82, 366)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(62, 15)
        Me.LinkLabel5.TabIndex = 25
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "- 30 giorni"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(11, 291)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(132, 8)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel6.Location = New System.Drawing.Point(47, 124)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(96, 15)
        Me.LinkLabel6.TabIndex = 27
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "- Anno prossimo"
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel7.Location = New System.Drawing.Point(44, 211)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(99, 15)
        Me.LinkLabel7.TabIndex = 28
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "- Mese prossimo"
        '
        'view_periodo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(200, 403)
        Me.Controls.Add(Me.LinkLabel7)
        Me.Controls.Add(Me.LinkLabel6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LinkLabel5)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtal)
        Me.Controls.Add(Me.txtdal)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lnksettimanapredente)
        Me.Controls.Add(Me.lnksettimanaincorso)
        Me.Controls.Add(Me.lnkmeseprecedente)
        Me.Controls.Add(Me.lnkmeseincorso)
        Me.Controls.Add(Me.lnkannopredente)
        Me.Controls.Add(Me.lnkannoincoso)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "view_periodo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Seleziona periodo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lnkannoincoso As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkannopredente As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkmeseincorso As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkmeseprecedente As System.Windows.Forms.LinkLabel
    Friend WithEvents lnksettimanaincorso As System.Windows.Forms.LinkLabel
    Friend WithEvents lnksettimanapredente As System.Windows.Forms.LinkLabel
    Friend WithEvents txtal As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtdal As System.Windows.Forms.DateTimePicker
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel7 As System.Windows.Forms.LinkLabel
End Class
