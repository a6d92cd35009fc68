Partial Class view_dettagli_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtlottocar As System.Windows.Forms.TextBox
    Friend WithEvents piccarico As System.Windows.Forms.PictureBox
    Friend WithEvents txtdatadocumento As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtvarietacarico As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents cmbmagazzino As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents txtcomm As System.Windows.Forms.TextBox
    Friend WithEvents txtdtop As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtmagdest As System.Windows.Forms.TextBox
    Friend WithEvents btnaggmagdest As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnultimaop As System.Windows.Forms.ToolStripButton
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnuidanag As System.Windows.Forms.Button
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtprezzo As System.Windows.Forms.TextBox
    Friend WithEvents chkivt As System.Windows.Forms.CheckBox
    Friend WithEvents chkpg As System.Windows.Forms.CheckBox
    Friend WithEvents chkft As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents chksucampo As System.Windows.Forms.CheckBox
    Friend WithEvents btncercafd As System.Windows.Forms.Button
    Friend WithEvents txtdsfd As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btncercatipodoc As System.Windows.Forms.Button
    Friend WithEvents txttipodoc As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtnote As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel6 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
End Class
