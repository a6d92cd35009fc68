' Declares part of a Windows Forms window: disposal of its designer component container, the
' event-bound controls it holds, and a few non-control fields used by the rest of the partial
' class.
Imports ixtelio
Imports System.Windows.Forms.DataVisualization.Charting
Imports ixtelio.utility
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports Ionic.Zip

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class view_carico_olive
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when the designer adds no components, and it is released
            ' only on an explicit Dispose call (disposing True), never from finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running this in Finally makes the base form release its resources even if disposing
            ' the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class attach to these controls' events.
    ''' </summary>
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtannata As System.Windows.Forms.TextBox
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents btnannacaricocar As System.Windows.Forms.Button
    Friend WithEvents btnannullanncar As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents txtimballo As System.Windows.Forms.TextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btnimballo As System.Windows.Forms.Button
    Friend WithEvents btnannullaimballo As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel

    Dim info_magazzino As tabella_movimenti_magazzino
    Dim ulnm, uanno As Integer
    ''' <summary>
    ''' Unlike the Dim fields, which default to Private, these two are Public, so code outside the
    ''' form can set them.
    ''' </summary>
    Public contoterzi As Boolean
    Public idnomclatore As Integer
    Dim dispprod As Double
    Dim soggaplafon As Boolean
    ''' <summary>
    ''' Typed Object, so it accepts any value, including Nothing, without a compile-time type check.
    ''' </summary>
    Dim datascadcert As Object

End Class
