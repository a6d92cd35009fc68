' Reads, updates and deletes rows of the articoli table through OleDb. Each public method opens
' its own connection from stringa_di_connesione and releases it before returning. The write
' methods run their statements inside a transaction, commit only after every statement has run,
' and roll back from the Catch block otherwise. Errors raised inside the Try blocks are shown in a
' message box instead of being thrown, so callers see them only as False or as a Nothing list.
' Every method builds its SQL in query, which none of them declares, so each call overwrites the
' text left by the previous one.
Imports System.Data.OleDb
Partial Public Class manager_tabella_articoli
    ''' <summary>
    ''' Replaces the pathart column of the article whose id_prodotto matches obj with
    ''' obj.path_articolo, whatever that path holds. Returns True after the commit and False after a
    ''' rollback.
    ''' </summary>
    Public Function aggiornamento_rimuovi_immagine(ByVal obj As tabella_articoli) As Boolean
        Dim risultato As Boolean = False
        Dim tr As OleDbTransaction = Nothing
        Dim dbcn As OleDbConnection = Nothing
        Try
            dbcn = New OleDbConnection
            Dim dbcm As OleDbCommand
            ' The connection is created and opened inside the Try, so a bad connection string or
            ' an unreachable database also lands in the Catch and returns False.
            dbcn.ConnectionString = stringa_di_connesione
            dbcn.Open()
            tr = dbcn.BeginTransaction
            dbcm = New OleDbCommand
            dbcm.Connection = dbcn
            query = "UPDATE articoli SET pathart=@pathart WHERE id_prodotto=@id_prodotto"
            ' Appending "" turns a Nothing path into an empty string, so the column receives ""
            ' rather than a null in that case.
            aggiungi_parametro(dbcm, "@pathart", OleDbType.LongVarChar, obj.path_articolo + "")
            ' OleDb binds parameters by position, not by name, so this call must follow @pathart
            ' to match the order of the placeholders in query.
            aggiungi_parametro(dbcm, "@id_prodotto", OleDbType.Integer, obj.id_prodotto)
            dbcm.CommandText = query
            dbcm.Transaction = tr
            dbcm.ExecuteNonQuery()
            dbcm.Dispose()
            dbcm = Nothing
            ' The commit comes before the connection is closed. Closing or disposing a connection
            ' with a pending transaction would discard the update.
            tr.Commit()
            tr.Dispose()
            tr = Nothing
            dbcn.Close()
            dbcn.Dispose()
            dbcn = Nothing
            risultato = True
        Catch ex As Exception
            ' tr is still Nothing when the failure happens before BeginTransaction, for example in
            ' Open. In that case there is nothing to roll back.
            If tr IsNot Nothing Then
                tr.Rollback()
            End If
            ' Dispose also closes the connection, so no separate Close is needed on this path.
            If dbcn IsNot Nothing Then dbcn.Dispose()
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return risultato
    End Function
    ''' <summary>
    ''' Writes one price-list column for every article in obj, with one UPDATE per item. All the
    ''' updates share a single transaction, so either every price is stored or none is. idlistino
    ''' selects the column: 0 and 1 both write pz1 from prezzo1, and 2 to 9 write pzN from prezzoN.
    ''' </summary>
    Public Function aggiornamento_listino_massivo(ByVal obj As List(Of tabella_articoli), ByVal idlistino As Integer) As Boolean
        Dim risultato As Boolean = False
        Dim dbcn As New OleDbConnection
        Dim tr As OleDbTransaction = Nothing
        dbcn.ConnectionString = stringa_di_connesione
        ' The connection is opened before the Try, so a failing Open reaches the caller as an
        ' exception instead of a message box.
        dbcn.Open()
        Try
            tr = dbcn.BeginTransaction
            Dim i As Integer
            ' With an empty list the loop body never runs. An empty transaction is committed and
            ' the method returns True.
            For i = 0 To obj.Count - 1
                Dim dbcm As OleDbCommand
                dbcm = New OleDbCommand
                dbcm.Connection = dbcn
                ' Each iteration rebuilds the statement from scratch. For example, idlistino = 4
                ' leaves "UPDATE articoli SET pz4=@pz4", and the next step appends " WHERE
                ' id_prodotto=@id_prodotto".
                query = "UPDATE articoli SET "
                If idlistino = 0 Then
                    query = "UPDATE articoli SET pz1=@pz1"
                End If
                If idlistino = 1 Then
                    query = "UPDATE articoli SET pz1=@pz1"
                End If
                If idlistino = 2 Then
                    query = "UPDATE articoli SET pz2=@pz2"
                End If
                If idlistino = 3 Then
                    query = "UPDATE articoli SET pz3=@pz3"
                End If
                If idlistino = 4 Then
                    query = "UPDATE articoli SET pz4=@pz4"
                End If
                If idlistino = 5 Then
                    query = "UPDATE articoli SET pz5=@pz5"
                End If
                If idlistino = 6 Then
                    query = "UPDATE articoli SET pz6=@pz6"
                End If
                If idlistino = 7 Then
                    query = "UPDATE articoli SET pz7=@pz7"
                End If
                If idlistino = 8 Then
                    query = "UPDATE articoli SET pz8=@pz8"
                End If
                If idlistino = 9 Then
                    query = "UPDATE articoli SET pz9=@pz9"
                End If
                query = query + " WHERE id_prodotto=@id_prodotto"
                ' The price parameter is added before @id_prodotto because OleDb binds by
                ' position. The placeholder in SET comes first in the statement text.
                If idlistino = 0 Then
                    aggiungi_parametro(dbcm, "@pz1", OleDbType.Double, obj.Item(i).prezzo1)
                End If
                If idlistino = 1 Then
                    aggiungi_parametro(dbcm, "@pz1", OleDbType.Double, obj.Item(i).prezzo1)
                End If
                If idlistino = 2 Then
                    aggiungi_parametro(dbcm, "@pz2", OleDbType.Double, obj.Item(i).prezzo2)
                End If
                If idlistino = 3 Then
                    aggiungi_parametro(dbcm, "@pz3", OleDbType.Double, obj.Item(i).prezzo3)
                End If
                If idlistino = 4 Then
                    aggiungi_parametro(dbcm, "@pz4", OleDbType.Double, obj.Item(i).prezzo4)
                End If
                If idlistino = 5 Then
                    aggiungi_parametro(dbcm, "@pz5", OleDbType.Double, obj.Item(i).prezzo5)
                End If
                If idlistino = 6 Then
                    aggiungi_parametro(dbcm, "@pz6", OleDbType.Double, obj.Item(i).prezzo6)
                End If
                If idlistino = 7 Then
                    aggiungi_parametro(dbcm, "@pz7", OleDbType.Double, obj.Item(i).prezzo7)
                End If
                If idlistino = 8 Then
                    aggiungi_parametro(dbcm, "@pz8", OleDbType.Double, obj.Item(i).prezzo8)
                End If
                If idlistino = 9 Then
                    aggiungi_parametro(dbcm, "@pz9", OleDbType.Double, obj.Item(i).prezzo9)
                End If
                ' The row key comes from each list item. An id_prodotto that matches no row
                ' updates nothing and raises no error.
                aggiungi_parametro(dbcm, "@id_prodotto", OleDbType.Integer, obj.Item(i).id_prodotto)
                dbcm.CommandText = query
                dbcm.Transaction = tr
                dbcm.ExecuteNonQuery()
                dbcm.Dispose()
                dbcm = Nothing
            Next
            ' The commit runs only after the loop. If the third of three updates fails, the Catch
            ' rolls back and the first two are undone as well.
            tr.Commit()
            tr.Dispose()
            tr = Nothing
            dbcn.Close()
            dbcn.Dispose()
            dbcn = Nothing
            risultato = True
        Catch ex As Exception
            ' This single rollback undoes every update already executed in the loop.
            tr.Rollback()
            dbcn.Close()
            dbcn.Dispose()
            dbcn = Nothing
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
        Return risultato
    End Function
    ''' <summary>
    ''' Deletes one article after the user confirms, but only when no warehouse movement references
    ''' it. Returns True only when the delete has been committed. It returns False on refusal, on
    ''' cancellation and on error.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_articoli) As Boolean
        Dim risultato As Boolean = False
        ' MsgBox returns the button pressed. Answering No returns False before any connection is
        ' opened.
        Dim risposta As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        If risposta = MsgBoxResult.No Then
            risultato = False
            Return risultato
        End If
        Dim tr As OleDbTransaction = Nothing
        Dim dbcn As OleDbConnection = Nothing
        Dim dbcm1 As OleDbCommand = Nothing
        Try
            dbcn = New OleDbConnection
            Dim dbcm As OleDbCommand
            dbcn.ConnectionString = stringa_di_connesione
            dbcn.Open()
            tr = dbcn.BeginTransaction
            dbcm1 = New OleDbCommand
            dbcm1.Connection = dbcn
            ' The count runs inside the same transaction as the later delete. obj.id_prodotto is
            ' written into the SQL text as a number rather than passed as a parameter.
            query = "SELECT COUNT(fk_articolo) FROM magazzino " & _
            " WHERE fk_articolo=" & obj.id_prodotto
            dbcm1.CommandText = query
            dbcm1.Transaction = tr
            ' ExecuteScalar returns an Object. It is converted implicitly to Integer here.
            Dim totale As Integer = dbcm1.ExecuteScalar
            dbcm1.Dispose()
            ' Any row in magazzino that points to the article blocks the delete. The rollback
            ' leaves the database untouched and the method returns False after warning the user.
            If totale > 0 Then
                risultato = False
                MsgBox("Attenzione non possibile eliminare il record selezionato perchè sono presenti dei movimenti in magazzino", MsgBoxStyle.Exclamation, "Errore")
                tr.Rollback()
                dbcm1 = Nothing
                dbcn.Close()
                dbcn.Dispose()
                dbcn = Nothing
                Return risultato
            End If
            dbcm = New OleDbCommand
            dbcm.Connection = dbcn
            query = "DELETE FROM articoli " & _
            " WHERE id_prodotto=@id_prodotto"
            ' This is the only parameter of the delete, so positional binding cannot mismatch
            ' here.
            aggiungi_parametro(dbcm, "@id_prodotto", OleDbType.Integer, obj.id_prodotto)
            dbcm.CommandText = query
            dbcm.Transaction = tr
            dbcm.ExecuteNonQuery()
            ' The delete becomes permanent here, before the command and transaction objects are
            ' released.
            tr.Commit()
            dbcm.Dispose()
            dbcm = Nothing
            tr.Dispose()
            tr = Nothing
            dbcn.Close()
            dbcn.Dispose()
            dbcn = Nothing
            risultato = True
        Catch ex As Exception
            ' tr is Nothing when the failure happens before BeginTransaction. dbcm1 is disposed
            ' here because the failure may happen before its own Dispose call.
            If tr IsNot Nothing Then
                tr.Rollback()
            End If
            If dbcm1 IsNot Nothing Then dbcm1.Dispose()
            If dbcn IsNot Nothing Then dbcn.Dispose()
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return risultato
    End Function
    ''' <summary>
    ''' Returns the articles that match the filled-in fields of obj, joined with their category,
    ''' subcategory, unit, VAT, supplier, cultivar and register descriptions. Each article also
    ''' carries its stock for id_magazzino. Returns Nothing both when no row matches and when an
    ''' error occurs.
    ''' </summary>
    Public Function elenco_record(ByVal obj As tabella_articoli, ByVal id_magazzino As Integer, ByVal tipo_di_voci As voci) As List(Of tabella_articoli)
        Dim lista As List(Of tabella_articoli) = Nothing
        Dim dbcn As OleDbConnection = Nothing
        Dim dbcm As OleDbCommand = Nothing
        Dim dbdr As OleDbDataReader = Nothing
        Try
            ' Access requires nested parentheses when several joins are chained. LEFT JOINs keep
            ' articles whose foreign keys have no match. Their joined description columns come
            ' back as DBNull, and ToString turns DBNull into an empty string.
            query = "SELECT id_prodotto,articoli.codice AS cdart,descrizione" & _
            ",articoli.fk_categoria AS fk_cat,categorie.descrizione_categoria AS ds_cat" & _
            ",fk_sottocategoria" & _
            ",sottocategorie.descrizione_sottocategoria AS ds_sottocat" & _
            ",fk_um,unita_misura.descrizione_um AS ds_um" & _
            ",prezzo_acquisto_netto" & _
            ",prezzo_acquisto_ivato" & _
            ",articoli.fk_iva AS fk_iv ,aliquote_iva.codice_iva AS cod_iva" & _
            ",articoli.fk_anagrafica AS fk_idanag,anagrafica.denominazione AS dn_anag" & _
            ",codice_fornitore,scorta_minima,riordino,barcode,annotazioni" & _
            ",blocca_prezzo,prezzo_netto_vendita" & _
            ",fk_idcatsian,dscatsian,fk_idorsian,dsorsian,dsorsp,psp,ef,bio" & _
            ",fkcultivar,cultivar.descrizione_cultivar AS dscutl" & _
            ",ct,incv" & _
            ",fkregistro,registro_movimenti.descrizione_registro AS dsreg " & _
            ",pz1,pz2,pz3,pz4,pz5,pz6,pz7,pz8,pz9,nmcl" & _
            " FROM ((((((articoli " & _
            " LEFT JOIN categorie" & _
            " ON articoli.fk_categoria=categorie.id_categoria)" & _
            " LEFT JOIN sottocategorie" & _
            " ON articoli.fk_sottocategoria=sottocategorie.id_sottocategoria)" & _
            " LEFT JOIN unita_misura" & _
            " ON articoli.fk_um=unita_misura.id_um)" & _
            " LEFT JOIN aliquote_iva" & _
            " ON articoli.fk_iva=aliquote_iva.id_iva)" & _
            " LEFT JOIN anagrafica" & _
            " ON articoli.fk_anagrafica=anagrafica.id_anagrafica)" & _
            " LEFT JOIN cultivar" & _
            " ON articoli.fkcultivar=cultivar.id_cultivar)" & _
            " LEFT JOIN registro_movimenti" & _
            " ON articoli.fkregistro=registro_movimenti.id_registro"
            ' This base condition makes every later filter an AND clause, because pr_where is set
            ' to True right away. For example, codice "AB" with inizia_con gives "... WHERE
            ' id_prodotto>0 AND articoli.codice LIKE @articoli.codice" with the value "AB%".
            query = query + " WHERE id_prodotto>0"
            Dim pr_where As Boolean = False
            pr_where = True
            dbcn = New OleDbConnection
            dbcn.ConnectionString = stringa_di_connesione
            dbcn.Open()
            dbcm = New OleDbCommand
            If obj.codice <> "" Then
                If pr_where = False Then
                    query = query + " WHERE articoli.codice LIKE @articoli.codice"
                Else
                    query = query + " AND articoli.codice LIKE @articoli.codice"
                End If
                ' tipo_di_voci sets where the % wildcards go. With inizia_con the text must open
                ' the field, with finisce_con it must close it, and with
                ' contiene_in_qualsiasi_posizione it may appear anywhere.
                Select Case tipo_di_voci
                    Case voci.inizia_con
                        aggiungi_parametro(dbcm, "@articoli.codice", OleDbType.VarChar, obj.codice + "%")
                    Case voci.contiene_in_qualsiasi_posizione
                        aggiungi_parametro(dbcm, "@articoli.codice", OleDbType.VarChar, "%" + obj.codice + "%")
                    Case voci.finisce_con
                        aggiungi_parametro(dbcm, "@articoli.codice", OleDbType.VarChar, "%" + obj.codice)
                End Select
                pr_where = True
            End If
            ' The text filters combine with AND. Filling both codice and descrizione returns only
            ' the articles that match both.
            If obj.descrizione <> "" Then
                If pr_where = False Then
                    query = query + " WHERE descrizione LIKE @descrizione"
                Else
                    query = query + " AND descrizione LIKE @descrizione"
                End If
                Select Case tipo_di_voci
                    Case voci.inizia_con
                        aggiungi_parametro(dbcm, "@descrizione", OleDbType.VarChar, obj.descrizione + "%")
                    Case voci.contiene_in_qualsiasi_posizione
                        aggiungi_parametro(dbcm, "@descrizione", OleDbType.VarChar, "%" + obj.descrizione + "%")
                    Case voci.finisce_con
                        aggiungi_parametro(dbcm, "@descrizione", OleDbType.VarChar, "%" + obj.descrizione)
                End Select
                pr_where = True
            End If
            If obj.barcode <> "" Then
                If pr_where = False Then
                    query = query + " WHERE barcode LIKE @barcode"
                Else
                    query = query + " AND barcode LIKE @barcode"
                End If
                Select Case tipo_di_voci
                    Case voci.inizia_con
                        aggiungi_parametro(dbcm, "@barcode", OleDbType.VarChar, obj.barcode + "%")
                    Case voci.contiene_in_qualsiasi_posizione
                        aggiungi_parametro(dbcm, "@barcode", OleDbType.VarChar, "%" + obj.barcode + "%")
                    Case voci.finisce_con
                        aggiungi_parametro(dbcm, "@barcode", OleDbType.VarChar, "%" + obj.barcode)
                End Select
                pr_where = True
            End If
            ' The numeric key filters apply only to values above 0, so 0 means no filter. The
            ' value is written straight into the SQL text instead of being added as a parameter.
            If obj.fkregistro > 0 Then
                If pr_where = False Then
                    query = query & " WHERE fkregistro=" & obj.fkregistro
                Else
                    query = query & " AND fkregistro=" & obj.fkregistro
                End If
                pr_where = True
            End If
            If obj.fk_categoria_sian > 0 Then
                If pr_where = False Then
                    query = query & " WHERE fk_idcatsian=" & obj.fk_categoria_sian
                Else
                    query = query & " AND fk_idcatsian=" & obj.fk_categoria_sian
                End If
                pr_where = True
            End If
            If obj.fk_origine_sian > 0 Then
                If pr_where = False Then
                    query = query & " WHERE fk_idorsian=" & obj.fk_origine_sian
                Else
                    query = query & " AND fk_idorsian=" & obj.fk_origine_sian
                End If
                pr_where = True
            End If
            ' This is an exact match, not LIKE, so tipo_di_voci has no effect here. pr_where = 0
            ' behaves like pr_where = False, because False converts to 0.
            If obj.descrizione_origine_specifica_sian <> "" Then
                If pr_where = 0 Then
                    query = query + " WHERE dsorsp=@dsorsp"
                Else
                    query = query + " AND dsorsp=@dsorsp"
                End If
                aggiungi_parametro(dbcm, "@dsorsp", OleDbType.VarChar, obj.descrizione_origine_specifica_sian)
                pr_where = True
            End If
            ' The cultivar filter is switched on by its own flag rather than by fk_cultivar > 0.
            ' With the flag set, fk_cultivar 0 filters for fkcultivar=0.
            If obj.attiva_ricerca_cultiva = True Then
                If pr_where = False Then
                    query = query & " WHERE fkcultivar=" & obj.fk_cultivar
                Else
                    query = query & " AND fkcultivar=" & obj.fk_cultivar
                End If
                pr_where = True
            End If
            ' When lavorazione is True, all five flags become conditions. A flag left False in obj
            ' requires the column to be false rather than being ignored. For example, only
            ' biologico True returns organic articles that are also not cold-extracted, not
            ' first-pressed, not third-party and not in conversion.
            If obj.lavorazione = True Then
                If obj.estratto_a_freddo = True Then
                    If pr_where = False Then
                        query = query + " WHERE ef=true"
                    Else
                        query = query + " AND ef=true"
                    End If
                    pr_where = True
                Else
                    If pr_where = False Then
                        query = query + " WHERE ef=False"
                    Else
                        query = query + " AND ef=False"
                    End If
                    pr_where = True
                End If
                If obj.prima_spremitura = True Then
                    If pr_where = False Then
                        query = query + " WHERE psp=true"
                    Else
                        query = query + " AND psp=true"
                    End If
                    pr_where = True
                Else
                    If pr_where = False Then
                        query = query + " WHERE psp=false"
                    Else
                        query = query + " AND psp=false"
                    End If
                    pr_where = True
                End If
                If obj.biologico = True Then
                    If pr_where = False Then
                        query = query + " WHERE bio=true"
                    Else
                        query = query + " AND bio=true"
                    End If
                    pr_where = True
                Else
                    If pr_where = False Then
                        query = query + " WHERE bio=false"
                    Else
                        query = query + " AND bio=false"
                    End If
                    pr_where = True
                End If
                If obj.conto_terzi = True Then
                    If pr_where = False Then
                        query = query + " WHERE ct=true"
                    Else
                        query = query + " AND ct=true"
                    End If
                    pr_where = True
                Else
                    If pr_where = False Then
                        query = query + " WHERE ct=false"
                    Else
                        query = query + " AND ct=false"
                    End If
                    pr_where = True
                End If
                If obj.in_conversione = True Then
                    If pr_where = False Then
                        query = query + " WHERE incv=true"
                    Else
                        query = query + " AND incv=true"
                    End If
                    pr_where = True
                Else
                    If pr_where = False Then
                        query = query + " WHERE incv=false"
                    Else
                        query = query + " AND incv=false"
                    End If
                    pr_where = True
                End If
            End If
            ' Parameters were added in the order codice, descrizione, barcode, dsorsp. That is the
            ' same order in which their placeholders were appended, as positional OleDb binding
            ' needs.
            dbcm.Connection = dbcn
            dbcm.CommandText = query
            dbdr = dbcm.ExecuteReader
            ' With no rows lista stays Nothing, so the caller receives Nothing rather than an
            ' empty list.
            If dbdr.HasRows Then
                lista = New List(Of tabella_articoli)
                While dbdr.Read
                    Dim tbart As New tabella_articoli
                    With tbart
                        .id_prodotto = dbdr.Item("id_prodotto")
                        .codice = dbdr.Item("cdart").ToString
                        .descrizione = dbdr.Item("descrizione").ToString
                        .fk_idcategoria = dbdr.Item("fk_cat")
                        .descrizione_categoria = dbdr.Item("ds_cat").ToString
                        .fk_idsottocategoria = dbdr.Item("fk_sottocategoria")
                        .descrizione_sottocategoria = dbdr.Item("ds_sottocat").ToString
                        .fk_idum = dbdr.Item("fk_um")
                        .descrizione_um = dbdr.Item("ds_um").ToString
                        .prezzo_acquistonetto = dbdr.Item("prezzo_acquisto_netto")
                        .prezzo_acquistoivato = dbdr.Item("prezzo_acquisto_ivato")
                        .fk_idiva = dbdr.Item("fk_iv")
                        .cod_iva = dbdr.Item("cod_iva").ToString
                        .fk_idanagrafica = dbdr.Item("fk_idanag")
                        .denominazione_anagrafica = dbdr.Item("dn_anag").ToString
                        .codice_fornitore = dbdr.Item("codice_fornitore").ToString
                        .scorta_minima = dbdr.Item("scorta_minima")
                        .riordino = dbdr.Item("riordino")
                        .barcode = dbdr.Item("barcode").ToString
                        .annotazione = dbdr.Item("annotazioni").ToString
                        ' The warehouse comes from the id_magazzino argument, not from the row.
                        ' Every article in the list therefore gets its stock for the same
                        ' warehouse.
                        .fk_magazzino = id_magazzino
                        ' giacenza receives the open connection dbcn while this reader is still
                        ' open on it.
                        .giacenza = giacenza(.id_prodotto, .fk_magazzino, dbcn)
                        .blocca_prezzo = dbdr.Item("blocca_prezzo")
                        .prezzo_vendita_netto = dbdr.Item("prezzo_netto_vendita")
                        .fk_categoria_sian = dbdr.Item("fk_idcatsian")
                        .descrizione_categoria_sian = dbdr.Item("dscatsian").ToString
                        .fk_origine_sian = dbdr.Item("fk_idorsian")
                        .descrizione_origine_sian = dbdr.Item("dsorsian").ToString
                        .descrizione_origine_specifica_sian = dbdr.Item("dsorsp").ToString
                        .prima_spremitura = dbdr.Item("psp")
                        .estratto_a_freddo = dbdr.Item("ef")
                        .biologico = dbdr.Item("bio")
                        .fk_cultivar = dbdr.Item("fkcultivar")
                        .descrizione_cultivar = dbdr.Item("dscutl").ToString
                        .conto_terzi = dbdr.Item("ct")
                        .in_conversione = dbdr.Item("incv")
                        .fkregistro = dbdr.Item("fkregistro")
                        .descrizione_registro = dbdr.Item("dsreg").ToString
                        ' IsNumeric returns False for DBNull, so a price column that is null in
                        ' the row becomes 0. For example, a null pz3 sets prezzo3 = 0.
                        If IsNumeric(dbdr.Item("pz1")) = True Then
                            .prezzo1 = dbdr.Item("pz1")
                        Else
                            .prezzo1 = 0
                        End If
                        If IsNumeric(dbdr.Item("pz2")) = True Then
                            .prezzo2 = dbdr.Item("pz2")
                        Else
                            .prezzo2 = 0
                        End If
                        If IsNumeric(dbdr.Item("pz3")) = True Then
                            .prezzo3 = dbdr.Item("pz3")
                        Else
                            .prezzo3 = 0
                        End If
                        If IsNumeric(dbdr.Item("pz4")) = True Then
                            .prezzo4 = dbdr.Item("pz4")
                        Else
                            .prezzo4 = 0
                        End If
                        If IsNumeric(dbdr.Item("pz5")) = True Then
                            .prezzo5 = dbdr.Item("pz5")
                        Else
                            .prezzo5 = 0
                        End If
                        If IsNumeric(dbdr.Item("pz6")) = True Then
                            .prezzo6 = dbdr.Item("pz6")
                        Else
                            .prezzo6 = 0
                        End If
                        If IsNumeric(dbdr.Item("pz7")) = True Then
                            .prezzo7 = dbdr.Item("pz7")
                        Else
                            .prezzo7 = 0
                        End If
                        If IsNumeric(dbdr.Item("pz8")) = True Then
                            .prezzo8 = dbdr.Item("pz8")
                        Else
                            .prezzo8 = 0
                        End If
                        If IsNumeric(dbdr.Item("pz9")) = True Then
                            .prezzo9 = dbdr.Item("pz9")
                        Else
                            .prezzo9 = 0
                        End If
                        .nomeclatura = dbdr.Item("nmcl").ToString
                    End With
                    lista.Add(tbart)
                    tbart = Nothing
                End While
            End If
            ' Resources are released in the order reader, command, connection. The reader must be
            ' closed before its command and connection go away.
            dbdr.Close()
            dbdr = Nothing
            dbcm.Dispose()
            dbcm = Nothing
            dbcn.Close()
            dbcn.Dispose()
            dbcn = Nothing
        Catch ex As Exception
            ' Each object is released only if it was created before the failure. The method
            ' returns Nothing, the same value as an empty result.
            If dbdr IsNot Nothing Then dbdr.Close()
            If dbcm IsNot Nothing Then dbcm.Dispose()
            If dbcn IsNot Nothing Then dbcn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            Return Nothing
        End Try
        Return lista
    End Function
End Class
