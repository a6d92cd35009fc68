' Declares the designer-maintained part of a Windows Forms form, holding its component container
' and its menu items, progress bar, link label and button as fields; declaring the controls
' WithEvents lets methods handle their events through Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class view_menu
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets other code in the same assembly reach these menu items and controls
    ''' directly.
    ''' </summary>
    Friend WithEvents TipiDocumentiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlsstituazionebins As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InviaDatabaseFtpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents SituazioneDuplicatiIndiciToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents tlsrecipienticototerzi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents tlsrisorsa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DocumentiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlscoduscita As System.Windows.Forms.ToolStripMenuItem

    'CARICO TUTTE LE VARIABILI DI CONTROLLO 
End Class
