<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewFatturepassiveSdi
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
        Me.tlsindietro = New System.Windows.Forms.ToolStripButton()
        Me.tlsaggiorna = New System.Windows.Forms.ToolStripButton()
        Me.tlsportale = New System.Windows.Forms.ToolStripButton()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsindietro, Me.tlsaggiorna, Me.tlsportale})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.TabIndex = 0
        '
        'tlsindietro
        '
        Me.tlsindietro.Name = "tlsindietro"
        Me.tlsindietro.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsindietro.Text = "Indietro"
        '
        'tlsaggiorna
        '
        Me.tlsaggiorna.Name = "tlsaggiorna"
        Me.tlsaggiorna.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsaggiorna.Text = "Aggiorna"
        '
        'tlsportale
        '
        Me.tlsportale.Name = "tlsportale"
        Me.tlsportale.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tlsportale.Text = "Pagina iniziale"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(22, 22)
        '
        'viewFatturepassiveSdi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(980, 620)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "viewFatturepassiveSdi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Portale Sdi"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlsindietro As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsaggiorna As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsportale As System.Windows.Forms.ToolStripButton
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
End Class
