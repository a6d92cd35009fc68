' Holds the form-level declarations: a Dispose override that releases the form's component
' container before the base form cleans up, the control fields for the grid columns, magazzino
' text box, label, button and tool strip items, and three private fields shared by the form's
' other methods.
Imports ixtelio
Imports System.Data.OleDb
Imports System.ComponentModel
Imports Newtonsoft.Json
Imports Microsoft.Reporting.WinForms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_dettagli_fondi_pendenti
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure MyBase.Dispose still runs if releasing the components throws.
        Try
            ' When disposing is False (a finalizer call), only the base class runs, and components
            ' is skipped. The Nothing check covers a form that never created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls with Handles clauses. Reassigning a field
    ''' moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkmag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkimb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Imballo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents annata As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtmagazzino As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnaggmagdest As System.Windows.Forms.Button
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AggiornaContatoreCodiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form, while staying visible to every
    ''' method of the partial class.
    ''' </summary>
    Dim decqta As Integer
    ''' <summary>
    ''' Because p is declared WithEvents, handlers such as Handles p.PrintPage fire only for the
    ''' PrintDocument currently held. The field stays Nothing until one is assigned.
    ''' </summary>
    Dim WithEvents p As System.Drawing.Printing.PrintDocument
    Dim stampalotto As String
End Class
