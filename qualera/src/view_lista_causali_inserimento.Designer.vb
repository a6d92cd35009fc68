<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_lista_causali_inserimento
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_lista_causali_inserimento))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnesegui = New System.Windows.Forms.Button()
        Me.cmbnomeclatore = New System.Windows.Forms.TextBox()
        Me.btncercanom = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(2, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 27)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Nomeclatore"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnesegui
        '
        Me.btnesegui.Image = My.Resources.Resources.check1
        Me.btnesegui.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnesegui.Location = New System.Drawing.Point(402, 115)
        Me.btnesegui.Name = "btnesegui"
        Me.btnesegui.Size = New System.Drawing.Size(104, 43)
        Me.btnesegui.TabIndex = 49
        Me.btnesegui.Text = "Conferma"
        Me.btnesegui.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnesegui.UseVisualStyleBackColor = True
        '
        'cmbnomeclatore
        '
        Me.cmbnomeclatore.Location = New System.Drawing.Point(110, 36)
        Me.cmbnomeclatore.Multiline = True
        Me.cmbnomeclatore.Name = "cmbnomeclatore"
        Me.cmbnomeclatore.ReadOnly = True
        Me.cmbnomeclatore.Size = New System.Drawing.Size(298, 59)
        Me.cmbnomeclatore.TabIndex = 95
        '
        'btncercanom
        '
        Me.btncercanom.Image = My.Resources.Resources._16bin
        Me.btncercanom.Location = New System.Drawing.Point(415, 30)
        Me.btncercanom.Name = "btncercanom"
        Me.btncercanom.Size = New System.Drawing.Size(42, 35)
        Me.btncercanom.TabIndex = 94
        Me.btncercanom.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.Button1.Location = New System.Drawing.Point(464, 30)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(42, 35)
        Me.Button1.TabIndex = 93
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(14, 14)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(539, 209)
        Me.TabControl1.TabIndex = 96
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnesegui)
        Me.TabPage2.Controls.Add(Me.cmbnomeclatore)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.btncercanom)
        Me.TabPage2.Controls.Add(Me.Button1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 27)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(531, 178)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Generale"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'view_lista_causali_inserimento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(564, 244)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_lista_causali_inserimento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Causale inserimento"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnesegui As System.Windows.Forms.Button
    Friend WithEvents cmbnomeclatore As System.Windows.Forms.TextBox
    Friend WithEvents btncercanom As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
End Class
