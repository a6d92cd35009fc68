<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_superi_e_cali_merce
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnuovo = New System.Windows.Forms.ToolStripButton()
        Me.btnsalva = New System.Windows.Forms.ToolStripButton()
        Me.btnelimina = New System.Windows.Forms.ToolStripButton()
        Me.btncerca = New System.Windows.Forms.ToolStripButton()
        Me.lbltitolo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtnmanno = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtnum = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtdtopz = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtora = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbmagazzino = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtrecipiente = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtgiacenza = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtarticolo = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtannata = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtqta = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtnote = New System.Windows.Forms.TextBox()
        Me.btnmagazzino = New System.Windows.Forms.Button()
        Me.btnrecipiente = New System.Windows.Forms.Button()
        Me.btnarticolo = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.btnsalva, Me.btnelimina, Me.btncerca})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.TabIndex = 0
        '
        'btnnuovo
        '
        Me.btnnuovo.Name = "btnnuovo"
        Me.btnnuovo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnnuovo.Text = "Nuovo"
        '
        'btnsalva
        '
        Me.btnsalva.Name = "btnsalva"
        Me.btnsalva.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnsalva.Text = "Salva"
        '
        'btnelimina
        '
        Me.btnelimina.Name = "btnelimina"
        Me.btnelimina.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnelimina.Text = "Elimina"
        '
        'btncerca
        '
        Me.btncerca.Name = "btncerca"
        Me.btncerca.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btncerca.Text = "Cerca"
        '
        'lbltitolo
        '
        Me.lbltitolo.Location = New System.Drawing.Point(12, 34)
        Me.lbltitolo.Name = "lbltitolo"
        Me.lbltitolo.AutoSize = True
        Me.lbltitolo.Text = ""
        Me.lbltitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.Text = "N. operazione anno"
        '
        'txtnmanno
        '
        Me.txtnmanno.Location = New System.Drawing.Point(172, 66)
        Me.txtnmanno.Name = "txtnmanno"
        Me.txtnmanno.Size = New System.Drawing.Size(100, 23)
        Me.txtnmanno.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Label2.Text = "N. operazione causale"
        '
        'txtnum
        '
        Me.txtnum.Location = New System.Drawing.Point(172, 94)
        Me.txtnum.Name = "txtnum"
        Me.txtnum.Size = New System.Drawing.Size(100, 23)
        Me.txtnum.TabIndex = 2
        Me.txtnum.ReadOnly = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Data operazione"
        '
        'txtdtopz
        '
        Me.txtdtopz.Location = New System.Drawing.Point(172, 122)
        Me.txtdtopz.Name = "txtdtopz"
        Me.txtdtopz.Size = New System.Drawing.Size(100, 23)
        Me.txtdtopz.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 153)
        Me.Label4.Name = "Label4"
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Ora"
        '
        'txtora
        '
        Me.txtora.Location = New System.Drawing.Point(172, 150)
        Me.txtora.Name = "txtora"
        Me.txtora.Size = New System.Drawing.Size(60, 23)
        Me.txtora.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 181)
        Me.Label5.Name = "Label5"
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Magazzino"
        '
        'cmbmagazzino
        '
        Me.cmbmagazzino.Location = New System.Drawing.Point(172, 178)
        Me.cmbmagazzino.Name = "cmbmagazzino"
        Me.cmbmagazzino.Size = New System.Drawing.Size(260, 23)
        Me.cmbmagazzino.TabIndex = 5
        Me.cmbmagazzino.ReadOnly = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 209)
        Me.Label6.Name = "Label6"
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Recipiente"
        '
        'txtrecipiente
        '
        Me.txtrecipiente.Location = New System.Drawing.Point(172, 206)
        Me.txtrecipiente.Name = "txtrecipiente"
        Me.txtrecipiente.Size = New System.Drawing.Size(260, 23)
        Me.txtrecipiente.TabIndex = 6
        Me.txtrecipiente.ReadOnly = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 237)
        Me.Label7.Name = "Label7"
        Me.Label7.AutoSize = True
        Me.Label7.Text = "Giacenza recipiente"
        '
        'txtgiacenza
        '
        Me.txtgiacenza.Location = New System.Drawing.Point(172, 234)
        Me.txtgiacenza.Name = "txtgiacenza"
        Me.txtgiacenza.Size = New System.Drawing.Size(100, 23)
        Me.txtgiacenza.TabIndex = 7
        Me.txtgiacenza.ReadOnly = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 265)
        Me.Label8.Name = "Label8"
        Me.Label8.AutoSize = True
        Me.Label8.Text = "Articolo"
        '
        'txtarticolo
        '
        Me.txtarticolo.Location = New System.Drawing.Point(172, 262)
        Me.txtarticolo.Name = "txtarticolo"
        Me.txtarticolo.Size = New System.Drawing.Size(260, 23)
        Me.txtarticolo.TabIndex = 8
        Me.txtarticolo.ReadOnly = True
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 293)
        Me.Label9.Name = "Label9"
        Me.Label9.AutoSize = True
        Me.Label9.Text = "Annata"
        '
        'txtannata
        '
        Me.txtannata.Location = New System.Drawing.Point(172, 290)
        Me.txtannata.Name = "txtannata"
        Me.txtannata.Size = New System.Drawing.Size(80, 23)
        Me.txtannata.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 321)
        Me.Label10.Name = "Label10"
        Me.Label10.AutoSize = True
        Me.Label10.Text = "Quantità"
        '
        'txtqta
        '
        Me.txtqta.Location = New System.Drawing.Point(172, 318)
        Me.txtqta.Name = "txtqta"
        Me.txtqta.Size = New System.Drawing.Size(100, 23)
        Me.txtqta.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 349)
        Me.Label11.Name = "Label11"
        Me.Label11.AutoSize = True
        Me.Label11.Text = "Note"
        '
        'txtnote
        '
        Me.txtnote.Location = New System.Drawing.Point(172, 346)
        Me.txtnote.Name = "txtnote"
        Me.txtnote.Size = New System.Drawing.Size(360, 50)
        Me.txtnote.TabIndex = 11
        Me.txtnote.Multiline = True
        '
        'btnmagazzino
        '
        Me.btnmagazzino.Location = New System.Drawing.Point(436, 178)
        Me.btnmagazzino.Name = "btnmagazzino"
        Me.btnmagazzino.Size = New System.Drawing.Size(30, 23)
        Me.btnmagazzino.UseVisualStyleBackColor = True
        Me.btnmagazzino.TabIndex = 12
        Me.btnmagazzino.Text = "..."
        '
        'btnrecipiente
        '
        Me.btnrecipiente.Location = New System.Drawing.Point(436, 206)
        Me.btnrecipiente.Name = "btnrecipiente"
        Me.btnrecipiente.Size = New System.Drawing.Size(30, 23)
        Me.btnrecipiente.UseVisualStyleBackColor = True
        Me.btnrecipiente.TabIndex = 13
        Me.btnrecipiente.Text = "..."
        '
        'btnarticolo
        '
        Me.btnarticolo.Location = New System.Drawing.Point(436, 262)
        Me.btnarticolo.Name = "btnarticolo"
        Me.btnarticolo.Size = New System.Drawing.Size(30, 23)
        Me.btnarticolo.UseVisualStyleBackColor = True
        Me.btnarticolo.TabIndex = 14
        Me.btnarticolo.Text = "..."
        '
        'view_superi_e_cali_merce
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 420)
        Me.Controls.Add(Me.btnarticolo)
        Me.Controls.Add(Me.btnrecipiente)
        Me.Controls.Add(Me.btnmagazzino)
        Me.Controls.Add(Me.txtnote)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtqta)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtannata)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtarticolo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtgiacenza)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtrecipiente)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbmagazzino)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtora)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtdtopz)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtnum)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtnmanno)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbltitolo)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "view_superi_e_cali_merce"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Superi e cali"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnnuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnsalva As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnelimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents btncerca As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbltitolo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtnmanno As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnum As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtdtopz As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtora As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbmagazzino As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtrecipiente As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtgiacenza As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtarticolo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtannata As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtqta As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtnote As System.Windows.Forms.TextBox
    Friend WithEvents btnmagazzino As System.Windows.Forms.Button
    Friend WithEvents btnrecipiente As System.Windows.Forms.Button
    Friend WithEvents btnarticolo As System.Windows.Forms.Button
End Class
