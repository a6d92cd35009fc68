Partial Class view_dettagli_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnnuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnelimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btncerca As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnaggnomeclatore As System.Windows.Forms.Button
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtnum As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnagganag As System.Windows.Forms.Button
    Friend WithEvents btnlistaanag As System.Windows.Forms.Button
    Friend WithEvents btnaggrecscar As System.Windows.Forms.Button
    Friend WithEvents btncercarecscar As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnaggmag As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents brnaggreccarico As System.Windows.Forms.Button
    Friend WithEvents btncrcreccar As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnannullanncar As System.Windows.Forms.Button
    Friend WithEvents btnannacaricocar As System.Windows.Forms.Button
    Friend WithEvents txtannatacarico As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btncercaartcarico As System.Windows.Forms.Button
    Friend WithEvents btnlistaartcarico As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents btncercalottoscar As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtqtacarico As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmbartcarico As System.Windows.Forms.TextBox
    Friend WithEvents txtreccarico As System.Windows.Forms.TextBox
    Friend WithEvents txtrecscarico As System.Windows.Forms.TextBox
    Friend WithEvents btncercanom As System.Windows.Forms.Button
    Friend WithEvents cmbnomeclatore As System.Windows.Forms.TextBox
    Friend WithEvents txtlottoscar As System.Windows.Forms.TextBox
    Friend WithEvents txtcercaanagrafica As System.Windows.Forms.TextBox
End Class
