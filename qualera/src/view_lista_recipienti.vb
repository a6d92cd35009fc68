' Declares the designer half of a Windows Forms form. It holds a disposal override that releases
' the designer's component container, and fields for the form's controls: a custom grid, two check
' boxes and the grid's many column objects. It also declares three plain state fields. Every
' control is kept in a WithEvents field so that handlers declared with Handles clauses can bind to
' it.
Imports ixtelio


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class view_lista_recipienti
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally guarantees that the base Form cleanup still runs if disposing the
        ' container throws, so that step is never skipped.
        Try
            ' disposing is False when the call comes from the finalizer, where other managed
            ' objects may already be gone. components stays Nothing when the designer added no
            ' component that needs it, hence the null check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' This WithEvents field uses the project's own grid type. Assigning a different object here
    ''' moves any Handles-based event handlers to the new instance.
    ''' </summary>
    Friend WithEvents dtgrid As qualera.custom_grid
    Friend WithEvents chkdismessi As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents art As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipologia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents annata As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents capacita As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents disp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dtuop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents giac As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents um As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents blocca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents posizione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rec1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This is the only check box column among the grid columns, so its cells hold check states
    ''' rather than text.
    ''' </summary>
    Friend WithEvents espsi As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents nopz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dtop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents soggetto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipodoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents magdest As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ndoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dtdoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lotto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents comm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cultivar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Carico As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Scarico, anno and nomc are link columns, so their cells render as clickable links and raise
    ''' CellContentClick when clicked.
    ''' </summary>
    Friend WithEvents Scarico As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents pz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents prezzo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ltcf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anno As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents nomc As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents annoes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents note As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkanag As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Private state that the designer code does not set. As an Integer it holds 0 until something
    ''' assigns it.
    ''' </summary>
    Private idmagazzino As Integer
    ''' <summary>
    ''' Public, so code outside the form can set it. It defaults to False.
    ''' </summary>
    Public data_proveniente_da_altri_form As Boolean
    ''' <summary>
    ''' Dim at class level declares a Private field, so only code in this class can reach it. It
    ''' starts at 0.
    ''' </summary>
    Dim decusati As Integer
End Class
