' Holds the state of a warehouse-movement detail form: separate record objects for unload and load
' movements, a movement manager, two Boolean flags and a numeric default. The constructor only
' builds the designer controls, and Dispose releases those controls before the base form.
Imports ixtelio
Partial Public Class view_dettagli_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form

    Dim info As New tabella_recipienti
    Dim info_articoli As New tabella_articoli
    Dim info_nomeclatore As New tabella_nomeclatore_magazzino
    ''' <summary>
    ''' Unload and load each get their own instance, so filling one never overwrites the other.
    ''' </summary>
    Dim info_magazzino_scarico As New tabella_movimenti_magazzino
    Dim info_magazzino_carico As New tabella_movimenti_magazzino




    ''' <summary>
    ''' Built during field initialization, before the constructor body runs.
    ''' </summary>
    Dim mng As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
    Dim iaz As New tabella_azienda

    Dim view_lst_1 As New view_lista_movimenti_magazzino
    Dim eseguiop As Boolean = False
    Dim tastiera As Boolean = False
    Dim tara As Double = 700
    Dim infmagacerca As New tabella_movimenti_magazzino

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is still disposed if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
