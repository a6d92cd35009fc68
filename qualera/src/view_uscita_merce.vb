' Designer-generated partial class of a Windows Forms form that declares its controls and releases
' their resources on disposal. Each control is a WithEvents field, so Handles clauses in other
' parts of the same partial class can bind its events. Three integer fields and a Boolean property
' hold form-level state, and all of them start at their defaults (0 and False).
Imports ixtelio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_uscita_merce
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call, and managed components are released
        ' only in that case, not during finalization.
        Try
            ' components stays Nothing when the designer added nothing that needs the container,
            ' so the null check avoids a NullReferenceException.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form always releases its handle and child controls,
            ' even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control to one detaches the handlers
    ''' from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents txtdtopz As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtdtdoc As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtannata As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtfondo As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtmagdest As System.Windows.Forms.TextBox
    Friend WithEvents btnmagdest As System.Windows.Forms.Button
    Friend WithEvents txtidmagcarico As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtnote As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Prodotto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txttipodoc As System.Windows.Forms.TextBox
    Friend WithEvents btncercatipodoc As System.Windows.Forms.Button
    Friend WithEvents txtprezzo As System.Windows.Forms.TextBox
    Friend WithEvents chkivato As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents ContextMenuStrip6 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tlsassegnalottomanuale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneraLottoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' A Dim at class level declares a Private field, so it is reachable only inside this partial
    ''' class.
    ''' </summary>
    Dim idnomcl As Integer
    Dim ulnm As Integer
    Dim uanno As Integer
    ''' <summary>
    ''' Auto-implemented Public property with an implicit backing field, so callers can set it
    ''' before the form is shown.
    ''' </summary>
    Property carico As Boolean

End Class
