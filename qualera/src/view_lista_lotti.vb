' Declares the controls of the view_lista_lotti form, namely buttons, text boxes, combo box, check
' boxes, date picker, context menu items and the DataGridView columns, plus the fields the rest of
' the class works with. The constructor builds the controls through InitializeComponent. Dispose
' releases the designer's component container before the base Form is torn down. The public fields
' caricadabarcode and barcode can be set or read from outside the form.
Imports System.ServiceModel
Imports System.Data.SqlClient
Imports System.Windows
Imports ixtelio.dratezo_lib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class view_lista_lotti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The WithEvents control fields hold Nothing until InitializeComponent assigns them, so any
    ''' setup that touches a control must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when no designer component needed a container, and
            ' disposing is False on the finalizer path, where managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base Dispose still runs if components.Dispose throws, so the
            ' form's handle is released either way.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new object to a
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents txtannata As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbregistro As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtdtop As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkconfz As System.Windows.Forms.CheckBox
    Friend WithEvents chkperimballigenerali As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkpercolli As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkannoincorso As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportaInFormatoXmlDatiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComeCopiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComeNuoviToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisualizzazioneColonnaIndiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents denominazione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipologia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents annata As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents scad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dtuop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents giac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents um As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents errore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkarticolo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lottoetic As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkanagrafica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkfondo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkimballo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents fkfdpend As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' These objects are created once per form instance when it is constructed, and lststampa
    ''' starts as an empty list.
    ''' </summary>
    Private info_articoli As New ixtelio.tabella_articoli
    Private info1 As New ixtelio.tabella_lotti
    Private lststampa As New List(Of ixtelio.tabella_lotti)
    ''' <summary>
    ''' caricadabarcode is False and barcode is Nothing until outside code assigns them.
    ''' </summary>
    Public caricadabarcode As Boolean
    Public barcode As String

#Region "Paging"

    Private decusati As Integer

#End Region
#Region "Printing"

    ''' <summary>
    ''' tara is set per instance, so each new form starts from 700 whatever another instance has
    ''' changed.
    ''' </summary>
    Private tara As Double = 700

    ''' <summary>
    ''' idart starts at 0 and stampalotto at Nothing until code in the class assigns them.
    ''' </summary>
    Private idart As Int32
    Private stampalotto As String

#End Region

End Class
