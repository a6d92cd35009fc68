' Declares the designer-generated half of a Windows Forms window: its child controls, grid columns
' and toolstrip buttons, plus a few state fields the other half of the partial class reads and
' writes. The Dispose override releases the designer's component container before handing off to
' the base form. Behaviour such as search, insert and edit lives in the handlers that attach to
' these WithEvents fields.
Imports ixtelio

Imports ixtelio.manager_bancadati
Imports ixtelio.manager_stringhe
Imports ixtelio.manager_controlli
Imports ixtelio.manager_grafica
Imports ixtelio.manager_files
Imports ixtelio.manager_barcode

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class view_articoli
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, where other managed
            ' objects must not be touched. The container can also be Nothing if no component on
            ' the form needed one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call releases the window handle and the controls in the form's Controls
            ' collection, so it has to run on both paths.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control is WithEvents so that Handles clauses elsewhere in the class can bind to it.
    ''' Renaming one of these fields breaks those clauses and the designer's initialization code
    ''' together.
    ''' </summary>
    Friend WithEvents txtaliquota As System.Windows.Forms.TextBox
    Friend WithEvents lnkaliquote As System.Windows.Forms.LinkLabel
    Friend WithEvents chkblocca As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' The field is typed with a grid class from this same project, not a stock WinForms control.
    ''' </summary>
    Friend WithEvents Custom_grid1 As qualera.custom_grid
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlsnuovo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsdettagli As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlselimina As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsricarica As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtcerca As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Radio buttons are mutually exclusive only within a single parent container. These two groups
    ''' of three can therefore hold independent choices only if each group sits in its own panel.
    ''' </summary>
    Friend WithEvents rbbarcode As System.Windows.Forms.RadioButton
    Friend WithEvents rbdescrizione As System.Windows.Forms.RadioButton
    Friend WithEvents rbcodice As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rbfiniscono As System.Windows.Forms.RadioButton
    Friend WithEvents rbinizia As System.Windows.Forms.RadioButton
    Friend WithEvents rbcontengono As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlsindietro As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsinserisci As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlsmodifica As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtpathimmagine As System.Windows.Forms.TextBox
    Friend WithEvents txtfornitore As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lnkgeneraprezzi As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' The grid columns are fields too, so code can refer to a column by its field rather than by
    ''' index or name string.
    ''' </summary>
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents denominazione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents prezzo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iv As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlsfiltri As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lnkscalarino As System.Windows.Forms.LinkLabel
    Friend WithEvents Custom_grid2 As qualera.custom_grid
    Friend WithEvents colore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtscalarino As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlsvarianti As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlspulisci As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents varieta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents um As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents barcco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents img As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents color As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents scalarino As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents articoloconcultivar As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' This private model reference stays Nothing until code in the class assigns it, so any use
    ''' before then fails.
    ''' </summary>
    Private info As model_articoli
    ''' <summary>
    ''' Public and writable by callers, this flag starts as False.
    ''' </summary>
    Public attivadoppoclick As Boolean

    ''' <summary>
    ''' This public string starts as Nothing, not as an empty string, until a caller or the class
    ''' sets it.
    ''' </summary>
    Public stringadacercare As String
End Class
