' Designer half of a Windows Forms form: it disposes the designer's component container and
' declares a link label, a context menu and its items bound with WithEvents, plus private per-form
' fields holding an id, five tabella_movimenti_magazzino records, a quantity and a line id.
Imports ixtelio

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class view_molitura_olive
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing True) and only
            ' if the container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents ContextMenuStrip5 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tlsgeneralottorec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AssegnaLottoManualeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level declares Private fields, visible only inside this form.
    ''' </summary>
    Dim idolive As Integer
    Dim infscarolive As tabella_movimenti_magazzino
    Dim infcarolio As tabella_movimenti_magazzino
    Dim infscarolio As tabella_movimenti_magazzino
    Dim infcarsansa As tabella_movimenti_magazzino
    Dim infcaracqua As tabella_movimenti_magazzino

    Dim qtamaxmol As Double 'Qui mettiamo la qta massima che si può lavorare
    Dim idlinea As Integer
    ''' <summary>
    ''' Public, unlike the fields above, so code outside the form can read or set it.
    ''' </summary>
    Public idnomeclatore As Integer

End Class
