' Holds the form's shared fields, a constructor that builds its designer controls, and a Dispose
' override that releases designer components before the base form cleans up.
Imports ixtelio

Partial Public Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form

    Private ls_stampa As New List(Of tabella_movimenti_magazzino)
    Dim info_magazzino As New tabella_magazzini
    Dim infmagacerca As New tabella_movimenti_magazzino
    Dim lststampa As New List(Of tabella_movimenti_magazzino)
    ''' <summary>
    ''' Public, so callers can set it before the form is shown; it defaults to False.
    ''' </summary>
    Public filtra_solo_declassamenti As Boolean = False
    Dim pzmdogen As Double = 0
    Dim totcargen As Double = 0
    Dim totscargen As Double = 0
    Dim primoavvio As Boolean = False
    Dim totmolite As Double = 0
    Dim igriglia As Int32 = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Skipped when disposing is False or when no component container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally, so the base form is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
