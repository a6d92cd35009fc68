<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_anagrafica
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
        Me.chkcliente = New System.Windows.Forms.CheckBox()
        Me.chktecnico = New System.Windows.Forms.CheckBox()
        Me.chktrasp = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'chkcliente
        '
        Me.chkcliente.Location = New System.Drawing.Point(12, 12)
        Me.chkcliente.Name = "chkcliente"
        Me.chkcliente.AutoSize = True
        Me.chkcliente.UseVisualStyleBackColor = True
        Me.chkcliente.TabIndex = 0
        Me.chkcliente.Text = "Cliente"
        '
        'chktecnico
        '
        Me.chktecnico.Location = New System.Drawing.Point(12, 40)
        Me.chktecnico.Name = "chktecnico"
        Me.chktecnico.AutoSize = True
        Me.chktecnico.UseVisualStyleBackColor = True
        Me.chktecnico.TabIndex = 1
        Me.chktecnico.Text = "Tecnico"
        '
        'chktrasp
        '
        Me.chktrasp.Location = New System.Drawing.Point(12, 68)
        Me.chktrasp.Name = "chktrasp"
        Me.chktrasp.AutoSize = True
        Me.chktrasp.UseVisualStyleBackColor = True
        Me.chktrasp.TabIndex = 2
        Me.chktrasp.Text = "Trasportatore"
        '
        'view_anagrafica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.chkcliente)
        Me.Controls.Add(Me.chktecnico)
        Me.Controls.Add(Me.chktrasp)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "view_anagrafica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Anagrafica"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkcliente As System.Windows.Forms.CheckBox
    Friend WithEvents chktecnico As System.Windows.Forms.CheckBox
    Friend WithEvents chktrasp As System.Windows.Forms.CheckBox
End Class
