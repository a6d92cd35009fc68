' Declares a Windows Forms form whose controls are held in Friend WithEvents fields: panels, table
' layouts, buttons, combo boxes, text boxes, labels, a custom grid with text columns, an image
' list, a context menu, a check box and a timer. Private fields sit next to them and keep the
' form's working state: integer counters with set starting values, two DataTables each paired with
' a list of buttons, a quantity, a price, two Boolean flags, a string and three record objects.
' The constructor calls InitializeComponent before anything else. Dispose releases the components
' container and then always hands off to the base form. Because the class is Partial, every
' declaration of it shares these fields.
Imports System.Data.SqlClient
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Threading
Imports ixtelio

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class view_vendita_al_banco
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets a method with a Handles clause on one of these fields receive that control's
    ''' events. If the field is assigned a new control, the handlers move to the new one.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btndecrementacategoria As System.Windows.Forms.Button
    Friend WithEvents btnavanzacategoria As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnavanzaart As System.Windows.Forms.Button
    Friend WithEvents btndecrementaart As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmblistino As System.Windows.Forms.ComboBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents lbldesc As System.Windows.Forms.Label
    ''' <summary>
    ''' dtgrid is typed as the project's custom_grid class, not a plain DataGridView, so its
    ''' behaviour follows that class.
    ''' </summary>
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents txttotale_iva As System.Windows.Forms.TextBox
    Friend WithEvents txttotimponibile As System.Windows.Forms.TextBox
    Friend WithEvents txtvenditan As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtlettera As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmblistamagazzini As System.Windows.Forms.ComboBox
    Friend WithEvents txttotale As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn7 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents btnvirg As System.Windows.Forms.Button
    Friend WithEvents btnr4 As System.Windows.Forms.Button
    Friend WithEvents btnr3 As System.Windows.Forms.Button
    Friend WithEvents btnr2 As System.Windows.Forms.Button
    Friend WithEvents btnr1 As System.Windows.Forms.Button
    Friend WithEvents btneuro As System.Windows.Forms.Button
    Friend WithEvents btnqta As System.Windows.Forms.Button
    Friend WithEvents btnperc As System.Windows.Forms.Button
    Friend WithEvents btnelim As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btncl As System.Windows.Forms.Button
    Friend WithEvents btnreso As System.Windows.Forms.Button
    Friend WithEvents btnper As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents lblper As System.Windows.Forms.Label
    Friend WithEvents lbltotcomplessivo As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents txtbarcode As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents VariantiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkvarianti As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A Windows.Forms.Timer raises Tick on the UI thread, so a Tick handler can touch the controls
    ''' above without marshaling.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    ''' <summary>
    ''' Each grid column has its own typed field, so code can refer to a column directly instead of
    ''' looking it up by name or index.
    ''' </summary>
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents prezzo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents prezzone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents importo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents importonetto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkiva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codiva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dsivata As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents barcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents taglia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents um As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents n As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button8 As System.Windows.Forms.Button

    ''' <summary>
    ''' The page counters start at 1 and the starting positions start at 0. Any paging arithmetic
    ''' must keep that offset between page numbers and positions.
    ''' </summary>
    Dim totale_righe_per_categoria As Integer
    Dim totale_pagine_categoria As Integer = 1
    Dim posizione_partenza_ciclo_categoria As Integer = 0
    Dim count_totale_ciclo_categoria As Integer
    Dim pagina_categoria As Integer = 1
    ''' <summary>
    ''' dttab_categorie, btncategorie and dttab_articoli are created with the form, so they are
    ''' never Nothing once the form exists.
    ''' </summary>
    Dim dttab_categorie As New DataTable
    Dim btncategorie As New List(Of Button)
    Dim dttab_articoli As New DataTable
    ''' <summary>
    ''' btnarticoli has no New, so it stays Nothing until something assigns it. Calling Add or a
    ''' loop on it before that throws NullReferenceException.
    ''' </summary>
    Dim btnarticoli As List(Of Button)
    Dim totale_righe_per_articoli As Integer
    Dim totale_colonne_per_articoli As Integer
    Dim pagina_articoli As Integer = 1
    Dim count_totale_ciclo_articoli As Integer
    Dim posizione_partenza_ciclo_articoli As Integer = 0
    ''' <summary>
    ''' Unlike the other starting positions, this one begins at 1, while colonna_articoli begins at
    ''' 0.
    ''' </summary>
    Dim posizione_partenza_colonna_articoli As Integer = 1
    Dim colonna_articoli As Integer = 0
    Dim totale_pagine_articoli As Integer = 1
    Dim idlist As Integer
    ''' <summary>
    ''' The quantity defaults to 1, but prz and reso fall back to their type defaults, 0 and False.
    ''' </summary>
    Dim qta1 As Double = 1
    Dim prz As Double
    Dim reso As Boolean
    ''' <summary>
    ''' Each form instance gets its own three record objects. They are built when the form is
    ''' constructed, not when it is shown.
    ''' </summary>
    Dim info_testata As New tabella_testata_documenti
    Dim info_tipodoc As New tabella_tipo_documenti
    Dim anomalie As Boolean = False
    ''' <summary>
    ''' strtastiera starts as Nothing. Concatenating it with &amp; treats Nothing like an empty
    ''' string, but reading a member such as Length before an assignment throws.
    ''' </summary>
    Dim strtastiera As String
    Dim infop As New tabella_testata_opportunita

    ''' <summary>
    ''' Field initializers run before this body, so the state fields already hold their values when
    ''' InitializeComponent creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components container
        ' throws.
        Try
            ' disposing is False on a finalizer call, and then other managed objects must not be
            ' touched. components can also be Nothing if nothing was placed in the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form frees its window handle and child controls here, on both the disposing
            ' and the finalizer paths.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
