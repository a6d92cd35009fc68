' Part of a Windows Forms window class, declaring the designer's components container and the
' private fields that hold the window's state.
Imports ixtelio

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class view_dettagli_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Informazioni UTENTE"
#End Region
    ''' <summary>
    ''' Both flags start as False until code sets them.
    ''' </summary>
    Private nuovo_scarico As Boolean
    Private nuovo_carico As Boolean
    ''' <summary>
    ''' Starts at 0.
    ''' </summary>
    Private giacenza_sfuso As Double
    Private idmagazzino_per_visione_recipienti As Integer
    ''' <summary>
    ''' Starts as Nothing, not an empty string.
    ''' </summary>
    Private solorecperconfezionamento As String
    Private decusati As Integer
End Class
