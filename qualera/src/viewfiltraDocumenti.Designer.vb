<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewfiltraDocumenti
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
        Me.txtdal = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtal = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtdanum = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtanum = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txttipodoc = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtsoggetto = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtagente = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtposizione = New System.Windows.Forms.TextBox()
        Me.chkdocattivi = New System.Windows.Forms.CheckBox()
        Me.chkdocpassivi = New System.Windows.Forms.CheckBox()
        Me.chkdavisionare = New System.Windows.Forms.CheckBox()
        Me.chkdaevadere = New System.Windows.Forms.CheckBox()
        Me.chkdainviaresdi = New System.Windows.Forms.CheckBox()
        Me.btnpulisci = New System.Windows.Forms.Button()
        Me.btnfiltra = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtdal)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtal)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtdanum)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtanum)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txttipodoc)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtsoggetto)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtagente)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtposizione)
        Me.GroupBox1.Controls.Add(Me.chkdocattivi)
        Me.GroupBox1.Controls.Add(Me.chkdocpassivi)
        Me.GroupBox1.Controls.Add(Me.chkdavisionare)
        Me.GroupBox1.Controls.Add(Me.chkdaevadere)
        Me.GroupBox1.Controls.Add(Me.chkdainviaresdi)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(440, 300)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filtra documenti"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Dal"
        '
        'txtdal
        '
        Me.txtdal.Location = New System.Drawing.Point(120, 28)
        Me.txtdal.Name = "txtdal"
        Me.txtdal.Size = New System.Drawing.Size(120, 20)
        Me.txtdal.TabIndex = 1
        Me.txtdal.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Al"
        '
        'txtal
        '
        Me.txtal.Location = New System.Drawing.Point(120, 54)
        Me.txtal.Name = "txtal"
        Me.txtal.Size = New System.Drawing.Size(120, 20)
        Me.txtal.TabIndex = 2
        Me.txtal.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Da numero"
        '
        'txtdanum
        '
        Me.txtdanum.Location = New System.Drawing.Point(120, 80)
        Me.txtdanum.Name = "txtdanum"
        Me.txtdanum.Size = New System.Drawing.Size(120, 20)
        Me.txtdanum.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "A numero"
        '
        'txtanum
        '
        Me.txtanum.Location = New System.Drawing.Point(120, 106)
        Me.txtanum.Name = "txtanum"
        Me.txtanum.Size = New System.Drawing.Size(120, 20)
        Me.txtanum.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Tipo documento (F2)"
        '
        'txttipodoc
        '
        Me.txttipodoc.Location = New System.Drawing.Point(120, 132)
        Me.txttipodoc.Name = "txttipodoc"
        Me.txttipodoc.Size = New System.Drawing.Size(300, 20)
        Me.txttipodoc.TabIndex = 5
        Me.txttipodoc.ReadOnly = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 161)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Soggetto (F2)"
        '
        'txtsoggetto
        '
        Me.txtsoggetto.Location = New System.Drawing.Point(120, 158)
        Me.txtsoggetto.Name = "txtsoggetto"
        Me.txtsoggetto.Size = New System.Drawing.Size(300, 20)
        Me.txtsoggetto.TabIndex = 6
        Me.txtsoggetto.ReadOnly = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 187)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Agente (F2)"
        '
        'txtagente
        '
        Me.txtagente.Location = New System.Drawing.Point(120, 184)
        Me.txtagente.Name = "txtagente"
        Me.txtagente.Size = New System.Drawing.Size(300, 20)
        Me.txtagente.TabIndex = 7
        Me.txtagente.ReadOnly = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 213)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Posizione"
        '
        'txtposizione
        '
        Me.txtposizione.Location = New System.Drawing.Point(120, 210)
        Me.txtposizione.Name = "txtposizione"
        Me.txtposizione.Size = New System.Drawing.Size(300, 20)
        Me.txtposizione.TabIndex = 8
        '
        'chkdocattivi
        '
        Me.chkdocattivi.AutoSize = True
        Me.chkdocattivi.Location = New System.Drawing.Point(15, 240)
        Me.chkdocattivi.Name = "chkdocattivi"
        Me.chkdocattivi.TabIndex = 9
        Me.chkdocattivi.Text = "Documenti attivi"
        Me.chkdocattivi.UseVisualStyleBackColor = True
        '
        'chkdocpassivi
        '
        Me.chkdocpassivi.AutoSize = True
        Me.chkdocpassivi.Location = New System.Drawing.Point(150, 240)
        Me.chkdocpassivi.Name = "chkdocpassivi"
        Me.chkdocpassivi.TabIndex = 10
        Me.chkdocpassivi.Text = "Documenti passivi"
        Me.chkdocpassivi.UseVisualStyleBackColor = True
        '
        'chkdavisionare
        '
        Me.chkdavisionare.AutoSize = True
        Me.chkdavisionare.Location = New System.Drawing.Point(290, 240)
        Me.chkdavisionare.Name = "chkdavisionare"
        Me.chkdavisionare.TabIndex = 11
        Me.chkdavisionare.Text = "Da visionare"
        Me.chkdavisionare.UseVisualStyleBackColor = True
        '
        'chkdaevadere
        '
        Me.chkdaevadere.AutoSize = True
        Me.chkdaevadere.Location = New System.Drawing.Point(15, 266)
        Me.chkdaevadere.Name = "chkdaevadere"
        Me.chkdaevadere.TabIndex = 12
        Me.chkdaevadere.Text = "Da evadere"
        Me.chkdaevadere.UseVisualStyleBackColor = True
        '
        'chkdainviaresdi
        '
        Me.chkdainviaresdi.AutoSize = True
        Me.chkdainviaresdi.Location = New System.Drawing.Point(150, 266)
        Me.chkdainviaresdi.Name = "chkdainviaresdi"
        Me.chkdainviaresdi.TabIndex = 13
        Me.chkdainviaresdi.Text = "Da inviare allo SDI"
        Me.chkdainviaresdi.UseVisualStyleBackColor = True
        '
        'btnpulisci
        '
        Me.btnpulisci.Location = New System.Drawing.Point(270, 322)
        Me.btnpulisci.Name = "btnpulisci"
        Me.btnpulisci.Size = New System.Drawing.Size(85, 30)
        Me.btnpulisci.TabIndex = 14
        Me.btnpulisci.Text = "Pulisci"
        Me.btnpulisci.UseVisualStyleBackColor = True
        '
        'btnfiltra
        '
        Me.btnfiltra.Location = New System.Drawing.Point(367, 322)
        Me.btnfiltra.Name = "btnfiltra"
        Me.btnfiltra.Size = New System.Drawing.Size(85, 30)
        Me.btnfiltra.TabIndex = 15
        Me.btnfiltra.Text = "Filtra"
        Me.btnfiltra.UseVisualStyleBackColor = True
        '
        'viewfiltraDocumenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 364)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnpulisci)
        Me.Controls.Add(Me.btnfiltra)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "viewfiltraDocumenti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Filtra documenti"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtdal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtdanum As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtanum As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txttipodoc As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtsoggetto As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtagente As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtposizione As System.Windows.Forms.TextBox
    Friend WithEvents chkdocattivi As System.Windows.Forms.CheckBox
    Friend WithEvents chkdocpassivi As System.Windows.Forms.CheckBox
    Friend WithEvents chkdavisionare As System.Windows.Forms.CheckBox
    Friend WithEvents chkdaevadere As System.Windows.Forms.CheckBox
    Friend WithEvents chkdainviaresdi As System.Windows.Forms.CheckBox
    Friend WithEvents btnpulisci As System.Windows.Forms.Button
    Friend WithEvents btnfiltra As System.Windows.Forms.Button
End Class
