' Declares the controls of a Windows Form: a panel of filter inputs (date pickers, combo boxes, a
' text box, buttons, check boxes), a toolstrip, and two custom_grid grids with their text columns.
' The form also keeps a few fields of its own: two document record instances, an integer, a list
' of row records and a period string. The constructor builds the controls through
' InitializeComponent, and Dispose releases the components container before the base form.
Imports System.Windows
Imports System.Windows.Forms
Imports ixtelio
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class view_lista_intrastat
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with Handles attach to these controls, and assigning a new
    ''' control to the field moves those handlers to it. Friend makes each control reachable from
    ''' other code in the same assembly.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents cmbaliquote As System.Windows.Forms.ComboBox
    Friend WithEvents cmbsoggetti As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnfiltra As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbtipodoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btncercasoggetto As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtal As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtdal As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Typed as custom_grid rather than a plain DataGridView. Its columns are declared as separate
    ''' fields so code can refer to each column by name.
    ''' </summary>
    Friend WithEvents dtgrid As custom_grid
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Each of these columns is a DataGridViewTextBoxColumn, so its cells show and edit values as
    ''' text.
    ''' </summary>
    Friend WithEvents data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lettera As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sogg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Articolo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ncolli As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qtalrd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qtant As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tot As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkanag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents um As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents impnetto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkraggruppa As System.Windows.Forms.CheckBox
    Friend WithEvents dtgrid_rag As custom_grid
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' Text box hosted inside the toolstrip, so its text is read through the field rather than from
    ''' a control on the panel.
    ''' </summary>
    Friend WithEvents txtintra As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents doc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents piva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fktipodoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rpov As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chktrim As System.Windows.Forms.CheckBox
    Friend WithEvents txttrimestre As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' These field initializers run as each form instance is built, before the constructor body, so
    ''' these objects already exist when InitializeComponent runs.
    ''' </summary>
    Dim infcerca As New tabella_testata_documenti
    ''' <summary>
    ''' Starts at 0 until code assigns it.
    ''' </summary>
    Dim idiva As Integer
    Dim infcerca1 As New tabella_righe_documenti
    ''' <summary>
    ''' Created as an empty list rather than Nothing, so items can be added or iterated without a
    ''' null check.
    ''' </summary>
    Dim lststampa As New List(Of tabella_righe_documenti)
    Dim periodo_lststampa As String = ""

    ''' <summary>
    ''' InitializeComponent must run first, because every control field above stays Nothing until it
    ''' has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' disposing is False when the call comes from the finalizer, and then managed objects
            ' are not touched. components stays Nothing when no component was added to the
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form then releases its window handle and its child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
