' Lists, in the grid, the document rows whose prices are linked to one subject and one item,
' loading them when the form opens. The form closes itself if the connection fails, the query
' returns nothing or any error is raised.
Imports qualera.manager_bancadati

Public Class view_confrontaprezzi
    ''' <summary>
    ''' Both ids must be set before the form is shown, because the Load handler reads them to build
    ''' the search.
    ''' </summary>
    Public id_articolo As Integer
    Public id_soggetto As Integer


    Private Sub carica_prezzi()
        Try

            Dim manager As New manager_bancadati
            If manager.apri_connessione Then
                Try
                Dim model_cerca As New model_righeDocumenti
                model_cerca.fk_anagrafica = id_soggetto
                model_cerca.fk_articolo = id_articolo

                Dim model As New List(Of model_righeDocumenti)
                model = manager.elenco_record_tabella_righeDocumento_prezzi_associati(model_cerca)

                ' An empty list keeps the form open with an empty grid; only a null result closes
                ' it.
                If Not IsNothing(model) Then
                    For i As Integer = 0 To model.Count - 1
                        ' Values go in by position, so this order must match the grid's column
                        ' order.
                        Me.dtgrid.Rows.Add(model.Item(i).tipo_documento, model.Item(i).data, model.Item(i).numero, model.Item(i).lettera, model.Item(i).prezzo_netto, model.Item(i).sconto)
                    Next
                    model = Nothing
                Else
                    ' BeginInvoke queues Close to run after Load returns instead of inside it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
                Finally
                    ' Runs even when the query or grid fill throws, before the outer Catch shows
                    ' the message.
                    manager.chiudi_connessione()
                End Try
            Else
                function_dll.msg_Errore_connesione_database()
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub
    Private Sub view_confrontaprezzi_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        carica_prezzi()
    End Sub
End Class
