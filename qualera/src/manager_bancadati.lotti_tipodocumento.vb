' Reads lot records and writes document-type records through the shared OleDb connection `objcn`,
' attaching the pending transaction `objTr` to each command when one exists. The two lot readers
' share one SELECT that LEFT JOINs `lotti` to its lookup tables and maps each row onto
' `model_lotti`. The listing fills a subset of the fields and the detail fills all of them. The
' document-type methods insert, fully update, update only the counter, or flag a row in
' `tipi_documenti`. Each one reports success by checking that exactly one row was affected. On a
' closed connection every method calls `msg_Errore_connesione_database`, and on an exception it
' shows a message box and returns Nothing or False.
Imports System.Data.OleDb
Partial Public Class manager_bancadati
    Inherits Database
#Region "TABELLA LOTTI"
    ''' <summary>
    ''' Returns the lots ordered by creation date, optionally filtered by a partial lot code. An
    ''' empty result gives an empty list, but a closed connection or any exception gives Nothing, so
    ''' callers must handle both.
    ''' </summary>
    Public Function elenco_record_tabella_lotti(ByVal obj As model_lotti) As List(Of model_lotti)
        Dim elenco As List(Of model_lotti) = Nothing
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                ' The LEFT JOINs keep a lot even when its article, supplier, cultivar, plot,
                ' warehouse, container or unit row is missing. That is why the joined columns can
                ' be DBNull and are read below through `ToString` or `IsNumeric`/`IsDate` guards.
                Dim query_Str As String = "SELECT idlotto,codice_lotto,data_creazione,fk_articolo,articoli.descrizione AS ds_prod,articoli.fkcultivar AS fkcult,lotti.fk_anagrafica AS fkanag,anagrafica.denominazione AS dn_anag,anno,dtscad,annata1,fkumsl,cultivar.descrizione_cultivar AS dscult,fkfondo_1,fondi.descrizione_fondo AS dsfnd,fondi.particella AS part,dtdoclt,ndoclt,fkrc,fkmg,magazzini.descrizione_magazzino AS dsmag,recipienti.codice AS cdrc,unita_misura.descrizione_um AS dsum FROM (((((( lotti  LEFT JOIN articoli ON lotti.fk_articolo=articoli.id_prodotto) LEFT JOIN anagrafica ON lotti.fk_anagrafica=anagrafica.id_anagrafica) LEFT JOIN cultivar ON cultivar.id_cultivar=articoli.fkcultivar) LEFT JOIN fondi  ON lotti.fkfondo_1=fondi.id_terreno) LEFT JOIN magazzini  ON lotti.fkmg=magazzini.id_magazzino) LEFT JOIN recipienti  ON lotti.fkrc=recipienti.idrecipiente) LEFT JOIN unita_misura ON unita_misura.id_um=lotti.fkumsl"
                Dim cmd As New OleDbCommand
                If Not IsNothing(obj) Then
                    ' In VB a Nothing string compares equal to "", so both a Nothing and an empty
                    ' code skip the filter and list every lot.
                    If obj.codice_lotto <> "" Then
                        query_Str += " WHERE codice_lotto LIKE @codice_lotto"
                        ' The code is wrapped in % for a substring match, so a filter of "A12"
                        ' also matches a lot code such as "LA123".
                        aggiungi_parametro(cmd, "@codice_lotto", OleDbType.VarChar, "%" & obj.codice_lotto & "%")
                    End If
                End If
                ' ORDER BY is appended after the optional WHERE so the clauses stay in valid SQL
                ' order in both cases.
                query_Str += " ORDER BY data_creazione"
                cmd.CommandText = query_Str ' Select
                ' An OleDb command run on a connection with a pending local transaction must carry
                ' that transaction, or ExecuteReader throws.
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                cmd.Connection = objcn
                rd = cmd.ExecuteReader
                cmd = Nothing
                ' The list is created only after the reader opened, which is what separates the
                ' empty-list case from the Nothing cases.
                elenco = New List(Of model_lotti)
                If rd.HasRows Then
                    Dim temp As model_lotti
                    While rd.Read
                        temp = New model_lotti
                        With temp
                            ' `idlotto`, `data_creazione`, `fk_articolo`, `fkanag` and `anno` are
                            ' assigned with no DBNull guard. A null in any of them throws, lands
                            ' in the Catch, and makes the whole call return Nothing.
                            .id_lotto_indice = rd("idlotto")
                            .codice_lotto = rd("codice_lotto").ToString
                            .data_creazione = rd("data_creazione")
                            .fk_articolo = rd("fk_articolo")
                            .descrizione_articolo = rd("ds_prod").ToString
                            .descrizione_cultivar = rd("dscult").ToString
                            ' `IsNumeric` is False for DBNull, so a lot whose article has no
                            ' cultivar gets 0 as the "none" value.
                            If IsNumeric(rd("fkcult")) Then
                                .fk_cultivar = rd("fkcult")
                            Else
                                .fk_cultivar = 0
                            End If
                            .fk_fornitore = rd("fkanag")
                            .denominazione_fornitore = rd("dn_anag").ToString
                            .anno = rd("anno")
                            ' A missing or non-date expiry leaves `data_scadenza` as Nothing
                            ' instead of throwing on the conversion.
                            If IsDate(rd("dtscad")) Then
                                .data_scadenza = rd("dtscad")
                            Else
                                .data_scadenza = Nothing
                            End If
                            .annata = rd("annata1").ToString
                            If IsNumeric(rd("fkumsl")) Then
                                .fkum = rd("fkumsl")
                            Else
                                .fkum = 0
                            End If
                            .um = rd("dsum").ToString
                            .descrizione_fondo = rd("dsfnd").ToString
                            ' When a plot is linked and has a parcel, the parcel is appended to
                            ' the plot text on a new line. For example, "Fondo Nord" with parcel
                            ' "12" becomes "Fondo Nord", CRLF, " - 12". Without a plot,
                            ' `particella` keeps the model's default.
                            If IsNumeric(rd("fkfondo_1")) Then
                                .fkfondo_1 = rd("fkfondo_1")
                                If rd("part").ToString <> "" Then .descrizione_fondo += vbCrLf & " - " & rd("part").ToString
                                .particella = rd("part").ToString
                            Else
                                .fkfondo_1 = 0
                            End If
                            elenco.Add(temp)
                            temp = Nothing
                        End With
                    End While
                End If
                ' The reader is closed here on success and in the Catch on failure, so the shared
                ' connection is not left holding an open reader.
                rd.Close()
                rd = Nothing
            Else
                msg_Errore_connesione_database()
            End If
            Return elenco
        Catch ex As Exception
            If Not IsNothing(rd) AndAlso Not rd.IsClosed Then rd.Close()
            MsgBox(ex.Message & " - elenco_record_tabella_lotti", MsgBoxStyle.Critical, "DrateZo")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Loads one lot by `obj.id_lotto_indice` with the same joins as the listing. It also fills the
    ''' document date and number, the warehouse and the container, which the listing leaves out. It
    ''' returns Nothing when no row matches, the connection is closed or an error occurs.
    ''' </summary>
    Public Function dettagli_record_tabella_lotti(ByVal obj As model_lotti) As model_lotti
        Dim dettagli_lotti As model_lotti = Nothing
        Dim rd As OleDb.OleDbDataReader = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim query_Str As String = "SELECT idlotto,codice_lotto,data_creazione,fk_articolo,articoli.descrizione AS ds_prod,articoli.fkcultivar AS fkcult,lotti.fk_anagrafica AS fkanag,anagrafica.denominazione AS dn_anag,anno,dtscad,annata1,fkumsl,cultivar.descrizione_cultivar AS dscult,fkfondo_1,fondi.descrizione_fondo AS dsfnd,fondi.particella AS part,dtdoclt,ndoclt,fkrc,fkmg,magazzini.descrizione_magazzino AS dsmag,recipienti.codice AS cdrc,unita_misura.descrizione_um AS dsum FROM (((((( lotti  LEFT JOIN articoli ON lotti.fk_articolo=articoli.id_prodotto) LEFT JOIN anagrafica ON lotti.fk_anagrafica=anagrafica.id_anagrafica) LEFT JOIN cultivar ON cultivar.id_cultivar=articoli.fkcultivar) LEFT JOIN fondi  ON lotti.fkfondo_1=fondi.id_terreno) LEFT JOIN magazzini  ON lotti.fkmg=magazzini.id_magazzino) LEFT JOIN recipienti  ON lotti.fkrc=recipienti.idrecipiente) LEFT JOIN unita_misura ON unita_misura.id_um=lotti.fkumsl WHERE idlotto=@idlotto"
                Dim cmd As New OleDbCommand
                ' `obj` must not be Nothing. Dereferencing it here would throw, and the Catch
                ' would turn that into a message box and a Nothing result.
                aggiungi_parametro(cmd, "@idlotto", OleDbType.Integer, obj.id_lotto_indice)
                cmd.CommandText = query_Str ' Select
                cmd.Connection = objcn
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                rd = cmd.ExecuteReader
                cmd = Nothing
                If rd.HasRows Then
                    Dim temp As model_lotti
                    ' Only the first row is read, so if several rows shared the id the others
                    ' would be ignored.
                    rd.Read()
                    temp = New model_lotti
                    With temp
                        .id_lotto_indice = rd("idlotto")
                        .codice_lotto = rd("codice_lotto").ToString
                        .data_creazione = rd("data_creazione")
                        .fk_articolo = rd("fk_articolo")
                        If IsNumeric(rd("fkcult")) Then
                            .fk_cultivar = rd("fkcult")
                        Else
                            .fk_cultivar = 0
                        End If
                        .descrizione_articolo = rd("ds_prod").ToString
                        .descrizione_cultivar = rd("dscult").ToString

                        .fk_fornitore = rd("fkanag")
                        .denominazione_fornitore = rd("dn_anag").ToString

                        .anno = rd("anno")
                        If IsDate(rd("dtscad")) Then
                            .data_scadenza = rd("dtscad")
                        Else
                            .data_scadenza = Nothing
                        End If
                        .annata = rd("annata1").ToString
                        If IsNumeric(rd("fkumsl")) Then
                            .fkum = rd("fkumsl")
                        Else
                            .fkum = 0
                        End If
                        .um = rd("dsum").ToString
                        .descrizione_fondo = rd("dsfnd").ToString
                        If IsNumeric(rd("fkfondo_1")) Then
                            .fkfondo_1 = rd("fkfondo_1")
                            If rd("part").ToString <> "" Then .descrizione_fondo += vbCrLf & " - " & rd("part").ToString
                            .particella = rd("part").ToString
                        Else
                            .fkfondo_1 = 0
                        End If
                        ' The document date and number of the lot are read only by this detail
                        ' method. An unparsable or null date becomes Nothing.
                        If IsDate(rd("dtdoclt")) Then
                            .data_documento = rd("dtdoclt")
                        Else
                            .data_documento = Nothing
                        End If
                        .numero_documento = rd("ndoclt").ToString

                        ' Warehouse and container follow the same rule as the other optional keys:
                        ' a null or non-numeric value becomes 0.
                        If IsNumeric(rd("fkmg")) Then
                            .fk_magazzino = rd("fkmg")
                        Else
                            .fk_magazzino = 0
                        End If
                        If IsNumeric(rd("fkrc")) Then
                            .fk_recipiente = rd("fkrc")
                        Else
                            .fk_recipiente = 0
                        End If

                        ' These descriptions come from LEFT JOINs and become "" when the warehouse
                        ' or container row is absent.
                        .descrizione_magazzino = rd("dsmag").ToString
                        .descrizione_recipiente = rd("cdrc").ToString
                    End With
                    dettagli_lotti = temp
                    temp = Nothing
                End If
                rd.Close()
                rd = Nothing
            Else
                msg_Errore_connesione_database()
            End If
            Return dettagli_lotti
        Catch ex As Exception
            If Not IsNothing(rd) AndAlso Not rd.IsClosed Then rd.Close()
            MsgBox(ex.Message & " - dettagli_record_tabella_lotti", MsgBoxStyle.Critical, "DrateZo")
            Return Nothing
        End Try
    End Function
#End Region
#Region "TABELLA TIPO DOCUMENTO"
    ''' <summary>
    ''' Inserts a document type whose id the caller has already assigned. It returns True only when
    ''' exactly one row was inserted. Every other path returns False, including the two early exits
    ''' and any exception.
    ''' </summary>
    Public Function inserimento_record_tabella_tipodocumento(ByVal obj As model_tipodocumento) As Boolean
        Dim ris As Boolean = False
        Try
            ' An id of -1 stops the insert before the connection is even checked. Exit Function
            ' here returns the Boolean default, False.
            If obj.id_tipodocumento = -1 Then
                msg_Errore_contatore()
                Exit Function
            End If
            If objcn.State = ConnectionState.Open Then
                ' The id check runs on the same connection and transaction as the insert. A False
                ' answer aborts before any SQL is sent.
                If verifica_indice("tipi_documenti", "id_tipodoc", "", obj.id_tipodocumento, 0, objcn, objTr) = False Then
                    msg_Errore_indice()
                    Exit Function
                End If

                ' OleDb binds parameters by position, not by name. The `aggiungi_parametro` calls
                ' below must therefore follow the exact order of the VALUES list, and reordering
                ' either side silently swaps column values.
                Dim query_Str As String = "INSERT INTO tipi_documenti (id_tipodoc,descrizione_documento,numero,scarico,magazzino,carico,lettera,annotazione_doc,disattiva_numerazione,report_stampa,negativo,clienti,fornitori,usapziv,copie,pag1,tpdcfe,attv,passv,vsbl,ndoc1,conai,ftag,fknommag) VALUES (@id_tipodoc,@descrizione_documento,@numero,@scarico,@magazzino,@carico,@lettera,@annotazione_doc,@disattiva_numerazione,@report_stampa,@negativo,@clienti,@fornitori,@usapziv,@copie,@pag1,@tpdcfe,@attv,@passv,@vsbl,@ndoc1,@conai,@ftag,@fknommag)"
                Dim cmd As New OleDbCommand(query_Str, objcn)
                aggiungi_parametro(cmd, "@id_tipodoc", OleDbType.Integer, obj.id_tipodocumento)
                ' Concatenating "" turns a Nothing string into "", so these VarChar parameters
                ' always carry a string.
                aggiungi_parametro(cmd, "@descrizione_documento", OleDbType.VarChar, obj.descrizione_documento & "")
                aggiungi_parametro(cmd, "@numero", OleDbType.Integer, obj.numero_documento)
                aggiungi_parametro(cmd, "@scarico", OleDbType.Boolean, obj.scarico)
                aggiungi_parametro(cmd, "@magazzino", OleDbType.Boolean, obj.magazzino)
                aggiungi_parametro(cmd, "@carico", OleDbType.Boolean, obj.carico)
                aggiungi_parametro(cmd, "@lettera", OleDbType.VarChar, obj.lettera & "")
                aggiungi_parametro(cmd, "@annotazione_doc", OleDbType.VarChar, obj.annotazione_documento & "")
                aggiungi_parametro(cmd, "@disattiva_numerazione", OleDbType.Boolean, obj.disattiva_numerazione)
                aggiungi_parametro(cmd, "@report_stampa", OleDbType.VarChar, obj.file_report & "")
                aggiungi_parametro(cmd, "@negativo", OleDbType.Boolean, obj.negativo)
                aggiungi_parametro(cmd, "@clienti", OleDbType.Boolean, obj.clienti)
                aggiungi_parametro(cmd, "@fornitori", OleDbType.Boolean, obj.fornitori)
                aggiungi_parametro(cmd, "@usapziv", OleDbType.Boolean, obj.usa_prezzo_ivato)
                ' `copie`, `numero`, `ndoc1` and `fknommag` are bound as Integer, so the model
                ' values must fit a 32-bit integer.
                aggiungi_parametro(cmd, "@copie", OleDbType.Integer, obj.copie)
                aggiungi_parametro(cmd, "@pag1", OleDbType.Boolean, obj.pagamenti)
                aggiungi_parametro(cmd, "@tpdcfe", OleDbType.VarChar, obj.tipo_doc_fattura_elettronica & "")
                aggiungi_parametro(cmd, "@attv", OleDbType.Boolean, obj.attiva)
                aggiungi_parametro(cmd, "@passv", OleDbType.Boolean, obj.passiva)
                aggiungi_parametro(cmd, "@vsbl", OleDbType.Boolean, obj.visibile)
                aggiungi_parametro(cmd, "@ndoc1", OleDbType.Integer, obj.contatore_documento_numero)
                aggiungi_parametro(cmd, "@conai", OleDbType.Boolean, obj.contributo_conai)
                aggiungi_parametro(cmd, "@ftag", OleDbType.Boolean, obj.fattura_agricola)
                aggiungi_parametro(cmd, "@fknommag", OleDbType.Integer, obj.fknomeclatoremag)
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                Dim lineeModificate As Integer = cmd.ExecuteNonQuery 'ADESSO ESEGUO LA QUERY
                cmd = Nothing
                ' Any count other than 1 leaves `ris` False, so a statement that runs but affects
                ' no row still reports failure.
                If lineeModificate = 1 Then ris = True
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' Exceptions are reported to the user with the method name appended and converted to
            ' False, so callers see only the Boolean.
            ris = False
            MsgBox(ex.Message & " - inserimento_record_tabella_tipodocumento", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return ris
    End Function
    ''' <summary>
    ''' Rewrites every column of the row identified by `id_tipodocumento`, except the id itself. It
    ''' returns False when no row has that id, the connection is closed or an error occurs.
    ''' </summary>
    Public Function aggiornamento_record_tabella_tipodocumento(ByVal obj As model_tipodocumento) As Boolean
        Dim ris As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim query_Str As String = "UPDATE tipi_documenti SET descrizione_documento=@descrizione_documento,numero=@numero,scarico=@scarico,magazzino=@magazzino,carico=@carico,lettera=@lettera,annotazione_doc=@annotazione_doc,disattiva_numerazione=@disattiva_numerazione,report_stampa=@report_stampa,negativo=@negativo,clienti=@clienti,fornitori=@fornitori,usapziv=@usapziv,copie=@copie,pag1=@pag1,tpdcfe=@tpdcfe,attv=@attv,passv=@passv,vsbl=@vsbl,ndoc1=@ndoc1,conai=@conai,ftag=@ftag,fknommag=@fknommag WHERE id_tipodoc=@id_tipodoc"
                Dim cmd As New OleDbCommand(query_Str, objcn)
                ' The parameters follow the SET list in order because OleDb matches them by
                ' position.
                aggiungi_parametro(cmd, "@descrizione_documento", OleDbType.VarChar, obj.descrizione_documento & "")
                aggiungi_parametro(cmd, "@numero", OleDbType.Integer, obj.numero_documento)
                aggiungi_parametro(cmd, "@scarico", OleDbType.Boolean, obj.scarico)
                aggiungi_parametro(cmd, "@magazzino", OleDbType.Boolean, obj.magazzino)
                aggiungi_parametro(cmd, "@carico", OleDbType.Boolean, obj.carico)
                aggiungi_parametro(cmd, "@lettera", OleDbType.VarChar, obj.lettera & "")
                aggiungi_parametro(cmd, "@annotazione_doc", OleDbType.VarChar, obj.annotazione_documento & "")
                aggiungi_parametro(cmd, "@disattiva_numerazione", OleDbType.Boolean, obj.disattiva_numerazione)
                aggiungi_parametro(cmd, "@report_stampa", OleDbType.VarChar, obj.file_report & "")
                aggiungi_parametro(cmd, "@negativo", OleDbType.Boolean, obj.negativo)
                aggiungi_parametro(cmd, "@clienti", OleDbType.Boolean, obj.clienti)
                aggiungi_parametro(cmd, "@fornitori", OleDbType.Boolean, obj.fornitori)
                aggiungi_parametro(cmd, "@usapziv", OleDbType.Boolean, obj.usa_prezzo_ivato)
                aggiungi_parametro(cmd, "@copie", OleDbType.Integer, obj.copie)
                aggiungi_parametro(cmd, "@pag1", OleDbType.Boolean, obj.pagamenti)
                aggiungi_parametro(cmd, "@tpdcfe", OleDbType.VarChar, obj.tipo_doc_fattura_elettronica & "")
                aggiungi_parametro(cmd, "@attv", OleDbType.Boolean, obj.attiva)
                aggiungi_parametro(cmd, "@passv", OleDbType.Boolean, obj.passiva)
                aggiungi_parametro(cmd, "@vsbl", OleDbType.Boolean, obj.visibile)
                aggiungi_parametro(cmd, "@ndoc1", OleDbType.Integer, obj.contatore_documento_numero)
                aggiungi_parametro(cmd, "@conai", OleDbType.Boolean, obj.contributo_conai)
                aggiungi_parametro(cmd, "@ftag", OleDbType.Boolean, obj.fattura_agricola)
                aggiungi_parametro(cmd, "@fknommag", OleDbType.Integer, obj.fknomeclatoremag)
                ' The id is bound last because its placeholder is the last one in the statement,
                ' in the WHERE clause.
                aggiungi_parametro(cmd, "@id_tipodoc", OleDbType.Integer, obj.id_tipodocumento)
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                Dim lineeModificate As Integer = cmd.ExecuteNonQuery 'ADESSO ESEGUO LA QUERY
                cmd = Nothing
                If lineeModificate = 1 Then ris = True
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ris = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_tipodocumento", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return ris
    End Function
    ''' <summary>
    ''' Writes only the `numero` column of one document type and leaves every other setting as
    ''' stored. It succeeds only when exactly one row matches the id.
    ''' </summary>
    Public Function aggiornamento_record_tabella_tipodocumento_numero_documento(ByVal obj As model_tipodocumento) As Boolean
        Dim ris As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim query_Str As String = "UPDATE tipi_documenti SET numero=@numero WHERE id_tipodoc=@id_tipodoc" 'AGGIORNA RECORD
                Dim cmd As New OleDbCommand(query_Str, objcn)
                ' `@numero` precedes `@id_tipodoc` to match their positions in the UPDATE text.
                aggiungi_parametro(cmd, "@numero", OleDbType.Integer, obj.numero_documento)
                aggiungi_parametro(cmd, "@id_tipodoc", OleDbType.Integer, obj.id_tipodocumento)
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                Dim lineeModificate As Integer = cmd.ExecuteNonQuery 'ADESSO ESEGUO LA QUERY
                cmd = Nothing
                If lineeModificate = 1 Then ris = True
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ris = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_tipodocumento_numero_documento", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return ris
    End Function
    ''' <summary>
    ''' Deletes logically by setting a flag on the row, so the record stays in the table. An id with
    ''' no row gives zero affected rows and a False result.
    ''' </summary>
    Public Function elimina_record_tabella_tipodocumento(ByVal obj As model_tipodocumento) As Boolean
        Dim ris As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim query_Str As String = "UPDATE tipi_documenti SET disattivatd=true WHERE id_tipodoc=@id_tipodoc" 'ELIMINAZIONE LOGICA
                Dim cmd As New OleDbCommand(query_Str, objcn)
                aggiungi_parametro(cmd, "@id_tipodoc", OleDbType.Integer, obj.id_tipodocumento)
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                ' The count is checked exactly as in the other writers, so True means the single
                ' targeted row was flagged.
                Dim lineeModificate As Integer = cmd.ExecuteNonQuery 'ADESSO ESEGUO LA QUERY
                cmd = Nothing
                If lineeModificate = 1 Then ris = True
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ris = False
            MsgBox(ex.Message & " - elimina_record_tabella_tipodocumento", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return ris
    End Function
#End Region

End Class
