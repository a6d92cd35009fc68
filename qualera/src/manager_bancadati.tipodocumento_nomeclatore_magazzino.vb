' Reads document types from tipi_documenti, each joined to its optional entry in nomeclatore_sian,
' and inserts, updates and soft-deletes rows of nomeclatore_sian. Every method first checks that
' the shared connection objcn is open, builds an OleDbCommand on it, and enlists it in the shared
' transaction objTr when one is pending. The three read methods use the same column list and the
' same field-by-field mapping into model_tipodocumento, so a column added to one query must also
' be added to the other two queries and mappings. Failures are shown in a message box and returned
' as Nothing or False rather than rethrown, so callers must check the result.
Imports ixtelio
Imports System.Data.OleDb

Partial Public Class manager_bancadati
    Inherits Database

#Region "Tabella tipi_documenti"

    ''' <summary>
    ''' Returns every document type not flagged disattivatd, in whatever order the database yields
    ''' them. An empty table gives an empty list. A closed connection or any exception gives
    ''' Nothing, so callers must distinguish between the two.
    ''' </summary>
    Public Function elenco_record_tabella_tipodocumento() As List(Of model_tipodocumento)
        Dim dbct As OleDbCommand
        Dim query As String
        Dim dbr As OleDbDataReader = Nothing
        Dim lista As New List(Of model_tipodocumento)
        Dim tmp As model_tipodocumento
        Try

            ' The open state is only checked, never restored here. If objcn is closed, the user
            ' gets a message and the function result keeps its default of Nothing.
            If objcn.State = ConnectionState.Open Then


                ' The LEFT JOIN keeps document types that have no nomenclature entry; for those
                ' rows both fknommag and dsmov come back null. The join does not test the
                ' nomenclature's disattivans flag, so the description of a soft-deleted entry
                ' still shows up. ndoc1 is aliased to nd1 and descrizione_mov to dsmov, and the
                ' mapping below reads them by those aliases.
                query = "SELECT id_tipodoc,descrizione_documento,numero,scarico,magazzino,carico,lettera,annotazione_doc,disattiva_numerazione,report_stampa,negativo,clienti,fornitori,usapziv,copie,pag1,tpdcfe,attv,passv,vsbl,tipi_documenti.ndoc1 AS nd1,conai,ftag,fknommag,nomeclatore_sian.descrizione_mov AS dsmov FROM tipi_documenti  LEFT JOIN nomeclatore_sian ON nomeclatore_sian.id_nomeclatore=tipi_documenti.fknommag WHERE disattivatd=false"
                dbct = New OleDbCommand
                dbct.CommandText = query
                ' With ADO.NET, a command on a connection that has a pending transaction must be
                ' given that transaction, or it fails to execute. Enlisting it also lets this read
                ' see rows written earlier in the same transaction.
                If IsNothing(objTr) = False Then dbct.Transaction = objTr
                dbct.Connection = objcn
                dbr = dbct.ExecuteReader
                dbct = Nothing
                lista = New List(Of model_tipodocumento)
                ' Each row is mapped into a new model instance, so later changes to one item never
                ' affect the others.
                If dbr.HasRows = True Then
                    Do While dbr.Read = True
                        tmp = New model_tipodocumento
                        With tmp

                            ' Apart from copie, nd1 and fknommag, these columns are assigned
                            ' without a null check. A value that cannot be converted to the
                            ' property's type throws, jumps to the Catch and discards the whole
                            ' list.
                            .id_tipodocumento = dbr.Item("id_tipodoc")
                            .descrizione_documento = dbr.Item("descrizione_documento").ToString
                            .numero_documento = dbr.Item("numero")
                            .scarico = dbr.Item("scarico")
                            .magazzino = dbr.Item("magazzino")
                            .carico = dbr.Item("carico")
                            .lettera = dbr.Item("lettera").ToString
                            .annotazione_documento = dbr.Item("annotazione_doc").ToString
                            .disattiva_numerazione = dbr.Item("disattiva_numerazione")
                            .file_report = dbr.Item("report_stampa").ToString
                            .negativo = dbr.Item("negativo")
                            .clienti = dbr.Item("clienti")
                            .fornitori = dbr.Item("fornitori")
                            .usa_prezzo_ivato = dbr.Item("usapziv")
                            ' Copies default to 1. A null or non-numeric value gives 1, a stored 0
                            ' also becomes 1, and a stored 3 stays 3, so later printing never asks
                            ' for zero copies.
                            If IsNumeric(dbr.Item("copie")) = False Then
                                .copie = 1
                            Else
                                .copie = dbr.Item("copie")
                                If .copie = 0 Then .copie = 1
                            End If
                            .pagamenti = dbr.Item("pag1")
                            .tipo_doc_fattura_elettronica = dbr.Item("tpdcfe").ToString
                            .attiva = dbr.Item("attv")
                            .passiva = dbr.Item("passv")
                            .visibile = dbr.Item("vsbl")
                            ' A null document counter is read as 0.
                            If IsNumeric(dbr.Item("nd1")) = True Then
                                .contatore_documento_numero = dbr.Item("nd1")
                            Else
                                .contatore_documento_numero = 0
                            End If
                            .contributo_conai = dbr.Item("conai")
                            .fattura_agricola = dbr.Item("ftag")
                            ' A null foreign key means no linked nomenclature: the key becomes 0
                            ' and the description empty. If the key is numeric but matches no row,
                            ' dsmov is DBNull, and its ToString gives an empty description.
                            If IsNumeric(dbr.Item("fknommag")) = True Then
                                .fknomeclatoremag = dbr.Item("fknommag")
                                .descrizione_nomeclatore = dbr.Item("dsmov").ToString
                            Else
                                .fknomeclatoremag = 0
                                .descrizione_nomeclatore = ""
                            End If

                        End With
                        lista.Add(tmp)
                        tmp = Nothing
                    Loop
                End If
                ' The reader must be closed before another command can run on the same connection,
                ' because an open reader holds that connection.
                dbr.Close()
                dbr = Nothing
                elenco_record_tabella_tipodocumento = lista
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' This closes the reader even when the failure happened mid-read, so objcn stays
            ' usable for later calls. dbr starts as Nothing, so the check also covers failures
            ' that occur before ExecuteReader.
            If IsNothing(dbr) = False Then dbr.Close()
            MsgBox(ex.Message & " - elenco_record_tabella_tipodocumento", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            elenco_record_tabella_tipodocumento = Nothing
        End Try
        ' This returns the list on success and Nothing after an error or when the connection is
        ' closed.
        Return elenco_record_tabella_tipodocumento
    End Function
    ''' <summary>
    ''' Looks up one active document type by obj.id_tipodocumento and maps it exactly like
    ''' elenco_record_tabella_tipodocumento. Only the id of obj is read. When the id is missing or
    ''' disattivatd is set, no row matches and the result is Nothing, the same as on an error.
    ''' </summary>
    Public Function dettagli_record_tabella_tipodocumento(obj As model_tipodocumento) As model_tipodocumento
        Dim dbct As OleDbCommand
        Dim query As String
        Dim dbr As OleDbDataReader = Nothing
        Dim ogg As model_tipodocumento
        Try

            If objcn.State = ConnectionState.Open Then

                query = "SELECT id_tipodoc,descrizione_documento,numero,scarico,magazzino,carico,lettera,annotazione_doc,disattiva_numerazione,report_stampa,negativo,clienti,fornitori,usapziv,copie,pag1,tpdcfe,attv,passv,vsbl,tipi_documenti.ndoc1 AS nd1,conai,ftag,fknommag,nomeclatore_sian.descrizione_mov AS dsmov FROM tipi_documenti  LEFT JOIN nomeclatore_sian ON nomeclatore_sian.id_nomeclatore=tipi_documenti.fknommag WHERE disattivatd=false AND id_tipodoc=@id_tipodoc"
                dbct = New OleDbCommand
                ' OleDb binds parameters by their position, not by name. This single parameter
                ' matches the single placeholder in the WHERE clause.
                aggiungi_parametro(dbct, "@id_tipodoc", OleDbType.Integer, obj.id_tipodocumento)
                dbct.CommandText = query
                dbct.Connection = objcn
                If IsNothing(objTr) = False Then dbct.Transaction = objTr

                dbr = dbct.ExecuteReader
                dbct = Nothing
                ' Only the first row is read. Since id_tipodoc is the filter, at most one row is
                ' expected.
                If dbr.HasRows = True Then
                    dbr.Read()
                    ogg = New model_tipodocumento
                    With ogg
                        .id_tipodocumento = dbr.Item("id_tipodoc")
                        .descrizione_documento = dbr.Item("descrizione_documento").ToString
                        .numero_documento = dbr.Item("numero")
                        .scarico = dbr.Item("scarico")
                        .magazzino = dbr.Item("magazzino")
                        .carico = dbr.Item("carico")
                        .lettera = dbr.Item("lettera").ToString
                        .annotazione_documento = dbr.Item("annotazione_doc").ToString
                        .disattiva_numerazione = dbr.Item("disattiva_numerazione")
                        .file_report = dbr.Item("report_stampa").ToString
                        .negativo = dbr.Item("negativo")
                        .clienti = dbr.Item("clienti")
                        .fornitori = dbr.Item("fornitori")
                        .usa_prezzo_ivato = dbr.Item("usapziv")
                        If IsNumeric(dbr.Item("copie")) = False Then
                            .copie = 1
                        Else
                            .copie = dbr.Item("copie")
                            If .copie = 0 Then .copie = 1
                        End If
                        .pagamenti = dbr.Item("pag1")
                        .tipo_doc_fattura_elettronica = dbr.Item("tpdcfe").ToString
                        .attiva = dbr.Item("attv")
                        .passiva = dbr.Item("passv")
                        .visibile = dbr.Item("vsbl")
                        If IsNumeric(dbr.Item("nd1")) = True Then
                            .contatore_documento_numero = dbr.Item("nd1")
                        Else
                            .contatore_documento_numero = 0
                        End If
                        .contributo_conai = dbr.Item("conai")
                        .fattura_agricola = dbr.Item("ftag")
                        If IsNumeric(dbr.Item("fknommag")) = True Then
                            .fknomeclatoremag = dbr.Item("fknommag")
                            .descrizione_nomeclatore = dbr.Item("dsmov").ToString
                        Else
                            .fknomeclatoremag = 0
                            .descrizione_nomeclatore = ""
                        End If

                    End With
                    ' The result is assigned only when a row was found. Otherwise it keeps its
                    ' default of Nothing.
                    dettagli_record_tabella_tipodocumento = ogg
                    ogg = Nothing
                End If
                dbr.Close()
                dbr = Nothing
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            If IsNothing(dbr) = False Then dbr.Close()
            MsgBox(ex.Message & " - dettagli_record_tabella_tipodocumento", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            dettagli_record_tabella_tipodocumento = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Finds an active document type by its electronic-invoice code
    ''' obj.tipo_doc_fattura_elettronica. The obj.attiva and obj.passiva flags narrow the search
    ''' only when they are True. A False flag adds no condition, so it does not exclude rows whose
    ''' flag is set.
    ''' </summary>
    Public Function dettagli_record_tabella_tipodocumentoCodiceFatturaElettronica(obj As model_tipodocumento) As model_tipodocumento
        Dim dbct As OleDbCommand
        Dim query As String
        Dim dbr As OleDbDataReader = Nothing
        Dim ogg As model_tipodocumento
        Try

            If objcn.State = ConnectionState.Open Then

                query = "SELECT id_tipodoc,descrizione_documento,numero,scarico,magazzino,carico,lettera,annotazione_doc,disattiva_numerazione,report_stampa,negativo,clienti,fornitori,usapziv,copie,pag1,tpdcfe,attv,passv,vsbl,tipi_documenti.ndoc1 AS nd1,conai,ftag,fknommag,nomeclatore_sian.descrizione_mov AS dsmov FROM tipi_documenti  LEFT JOIN nomeclatore_sian ON nomeclatore_sian.id_nomeclatore=tipi_documenti.fknommag WHERE disattivatd=false AND tpdcfe=@tpdcfe"
                ' Example: with attiva True and passiva False, the query becomes tpdcfe=@tpdcfe
                ' AND attv=@attv, and passv may be either value. With both True, both conditions
                ' are appended.
                If obj.attiva = True Then query &= " AND attv=@attv"
                If obj.passiva = True Then query &= " AND passv=@passv"
                dbct = New OleDbCommand
                ' The parameters are added in the same order in which their placeholders were
                ' appended to the query (@tpdcfe, then @attv, then @passv), because OleDb binds by
                ' position. Concatenating "" turns a Nothing code into a string.
                aggiungi_parametro(dbct, "@tpdcfe", OleDbType.VarChar, obj.tipo_doc_fattura_elettronica & "")
                If obj.attiva = True Then aggiungi_parametro(dbct, "@attv", OleDbType.Boolean, True)
                If obj.passiva = True Then aggiungi_parametro(dbct, "@passv", OleDbType.Boolean, True)
                dbct.CommandText = query
                dbct.Connection = objcn
                If IsNothing(objTr) = False Then dbct.Transaction = objTr

                dbr = dbct.ExecuteReader
                dbct = Nothing
                ' If several document types share the code and flags, only the first row returned
                ' is mapped, and the rest are ignored.
                If dbr.HasRows = True Then
                    dbr.Read()
                    ogg = New model_tipodocumento
                    With ogg
                        .id_tipodocumento = dbr.Item("id_tipodoc")
                        .descrizione_documento = dbr.Item("descrizione_documento").ToString
                        .numero_documento = dbr.Item("numero")
                        .scarico = dbr.Item("scarico")
                        .magazzino = dbr.Item("magazzino")
                        .carico = dbr.Item("carico")
                        .lettera = dbr.Item("lettera").ToString
                        .annotazione_documento = dbr.Item("annotazione_doc").ToString
                        .disattiva_numerazione = dbr.Item("disattiva_numerazione")
                        .file_report = dbr.Item("report_stampa").ToString
                        .negativo = dbr.Item("negativo")
                        .clienti = dbr.Item("clienti")
                        .fornitori = dbr.Item("fornitori")
                        .usa_prezzo_ivato = dbr.Item("usapziv")
                        If IsNumeric(dbr.Item("copie")) = False Then
                            .copie = 1
                        Else
                            .copie = dbr.Item("copie")
                            If .copie = 0 Then .copie = 1
                        End If
                        .pagamenti = dbr.Item("pag1")
                        .tipo_doc_fattura_elettronica = dbr.Item("tpdcfe").ToString
                        .attiva = dbr.Item("attv")
                        .passiva = dbr.Item("passv")
                        .visibile = dbr.Item("vsbl")
                        If IsNumeric(dbr.Item("nd1")) = True Then
                            .contatore_documento_numero = dbr.Item("nd1")
                        Else
                            .contatore_documento_numero = 0
                        End If
                        .contributo_conai = dbr.Item("conai")
                        .fattura_agricola = dbr.Item("ftag")
                        If IsNumeric(dbr.Item("fknommag")) = True Then
                            .fknomeclatoremag = dbr.Item("fknommag")
                            .descrizione_nomeclatore = dbr.Item("dsmov").ToString
                        Else
                            .fknomeclatoremag = 0
                            .descrizione_nomeclatore = ""
                        End If

                    End With
                    ' No match leaves the result at Nothing, which callers cannot tell apart from
                    ' an error.
                    dettagli_record_tabella_tipodocumentoCodiceFatturaElettronica = ogg
                    ogg = Nothing
                End If
                dbr.Close()
                dbr = Nothing
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            If IsNothing(dbr) = False Then dbr.Close()
            MsgBox(ex.Message & " - dettagli_record_tabella_tipodocumentoCodiceFatturaElettronica", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            dettagli_record_tabella_tipodocumentoCodiceFatturaElettronica = Nothing
        End Try
    End Function

#End Region

#Region "Tabella nomeclatore norme"

    ''' <summary>
    ''' Inserts a nomenclature row with a caller-supplied id. It returns True only when exactly one
    ''' row was written, and False on every early exit or error.
    ''' </summary>
    Public Function inserimento_record_tabella_nomeclatore_magazzino(obj As modelnomeclatore_magazzino) As Boolean

        inserimento_record_tabella_nomeclatore_magazzino = False
        Try
            ' An id of -1 makes the method refuse the insert: it shows a counter error and returns
            ' False before touching the database.
            If obj.id_nomeclatore = -1 Then msg_Errore_contatore() : Exit Function ' esco forzatamente altrimenti posso commettere errori irreversibili

            If objcn.State = ConnectionState.Open Then
                ' verifica_indice is asked about this id in nomeclatore_sian, using the same
                ' connection and transaction. A False answer shows an index error and returns
                ' False without inserting.
                If verifica_indice("nomeclatore_sian", "id_nomeclatore", "", obj.id_nomeclatore, 0, objcn, objTr) = False Then msg_Errore_indice() : Exit Function ' esco forzatamente altrimenti posso commettere errori irreversibili

                ' The placeholders follow the column order, and the aggiungi_parametro calls below
                ' must follow that same order, because OleDb matches values to placeholders by
                ' position.
                Dim query As String = "INSERT INTO nomeclatore_sian (id_nomeclatore,descrizione_mov,scarico_mov,fk_registro_scarico,carico_mov,fk_registro_carico,codsian,codice_nom,confz,cmpdoc,fkartfl,opzrec,opzlotti,opzprod,annt,idoperazione1,generaacquisto,generavendita,fktipodocnm) VALUES (@id_nomeclatore,@descrizione_mov,@scarico_mov,@fk_registro_scarico,@carico_mov,@fk_registro_carico,@codsian,@codice_nom,@confz,@cmpdoc,@fkartfl,@opzrec,@opzlotti,@opzprod,@annt,@idoperazione1,@generaacquisto,@generavendita,@fktipodocnm)"

                Dim dbct As OleDbCommand
                dbct = New OleDbCommand(query, objcn)
                ' The 19 values are added in the exact order of the VALUES list. The name given
                ' for the id_operazione value differs from its placeholder, and it still lands in
                ' idoperazione1 only because of its position.
                aggiungi_parametro(dbct, "@id_nomeclatore", OleDbType.Integer, obj.id_nomeclatore)
                aggiungi_parametro(dbct, "@descrizione_mov", OleDbType.VarChar, obj.descrizione & "")
                aggiungi_parametro(dbct, "@scarico_mov", OleDbType.Boolean, obj.scarico)
                aggiungi_parametro(dbct, "@fk_registro_scarico", OleDbType.Integer, obj.fk_registro_scarico)
                aggiungi_parametro(dbct, "@carico_mov", OleDbType.Boolean, obj.carico)
                aggiungi_parametro(dbct, "@fk_registro_carico", OleDbType.Integer, obj.fk_registro_carico)
                aggiungi_parametro(dbct, "@codsian", OleDbType.VarChar, obj.codice_sian & "")
                aggiungi_parametro(dbct, "@codice_nom", OleDbType.VarChar, obj.codice & "")
                aggiungi_parametro(dbct, "@confz", OleDbType.Boolean, obj.confezionamento)
                aggiungi_parametro(dbct, "@cmpdoc", OleDbType.Boolean, obj.compila_documento)
                aggiungi_parametro(dbct, "@fkartfl", OleDbType.Integer, obj.fk_articolo_destinazione)
                aggiungi_parametro(dbct, "@opzrec", OleDbType.Boolean, obj.opz_recipiente)
                aggiungi_parametro(dbct, "@opzlotti", OleDbType.Boolean, obj.opz_lotti)
                aggiungi_parametro(dbct, "@opzprod", OleDbType.Boolean, obj.opz_prod)
                aggiungi_parametro(dbct, "@annt", OleDbType.VarChar, obj.annotazioni & "")
                aggiungi_parametro(dbct, "@idopearzione1", OleDbType.Integer, obj.id_operazione)
                aggiungi_parametro(dbct, "@generaacquisto", OleDbType.Boolean, obj.genera_acquisto)
                aggiungi_parametro(dbct, "@generavendita", OleDbType.Boolean, obj.genera_vendita)
                aggiungi_parametro(dbct, "@fktipodocnm", OleDbType.Integer, obj.fktipodoc)
                If IsNothing(objTr) = False Then dbct.Transaction = objTr

                ' The number of affected rows decides the result. Exactly one row means success,
                ' and any other count leaves False.
                Dim i As Integer = dbct.ExecuteNonQuery()
                dbct = Nothing
                If i = 1 Then inserimento_record_tabella_nomeclatore_magazzino = True

            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' Any database or conversion error becomes False plus a message box. Inside a
            ' transaction, rolling back is left to whoever owns objTr.
            inserimento_record_tabella_nomeclatore_magazzino = False
            MsgBox(ex.Message & " - inserimento_record_tabella_nomeclatore_magazzino", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
    End Function
    ''' <summary>
    ''' Overwrites every editable column of the nomenclature row whose id is obj.id_nomeclatore. The
    ''' id itself is not changed. An id that matches no row updates nothing, and the method returns
    ''' False.
    ''' </summary>
    Public Function aggiornamento_record_tabella_nomeclatore_magazzino(obj As modelnomeclatore_magazzino) As Boolean

        aggiornamento_record_tabella_nomeclatore_magazzino = False
        Try

            If objcn.State = ConnectionState.Open Then


                ' The SET list comes first and the WHERE id comes last, so the parameters below
                ' are added in that same sequence, with the id added last.
                Dim query As String = "UPDATE nomeclatore_sian SET descrizione_mov=@descrizione_mov,scarico_mov=@scarico_mov,fk_registro_scarico=@fk_registro_scarico,carico_mov=@carico_mov,fk_registro_carico=@fk_registro_carico,codsian=@codsian,codice_nom=@codice_nom,confz=@confz,cmpdoc=@cmpdoc,fkartfl=@fkartfl,opzrec=@opzrec,opzlotti=@opzlotti,opzprod=@opzprod,annt=@annt,idoperazione1=@idopearzione1,generaacquisto=@generaacquisto,generavendita=@generavendita,fktipodocnm=@fktipodocnm WHERE id_nomeclatore=@id_nomeclatore"
                Dim dbct As OleDbCommand

                dbct = New OleDbCommand(query, objcn)
                aggiungi_parametro(dbct, "@descrizione_mov", OleDbType.VarChar, obj.descrizione & "")
                aggiungi_parametro(dbct, "@scarico_mov", OleDbType.Boolean, obj.scarico)
                aggiungi_parametro(dbct, "@fk_registro_scarico", OleDbType.Integer, obj.fk_registro_scarico)
                aggiungi_parametro(dbct, "@carico_mov", OleDbType.Boolean, obj.carico)
                aggiungi_parametro(dbct, "@fk_registro_carico", OleDbType.Integer, obj.fk_registro_carico)
                aggiungi_parametro(dbct, "@codsian", OleDbType.VarChar, obj.codice_sian & "")
                aggiungi_parametro(dbct, "@codice_nom", OleDbType.VarChar, obj.codice & "")
                aggiungi_parametro(dbct, "@confz", OleDbType.Boolean, obj.confezionamento)
                aggiungi_parametro(dbct, "@cmpdoc", OleDbType.Boolean, obj.compila_documento)
                aggiungi_parametro(dbct, "@fkartfl", OleDbType.Integer, obj.fk_articolo_destinazione)
                aggiungi_parametro(dbct, "@opzrec", OleDbType.Boolean, obj.opz_recipiente)
                aggiungi_parametro(dbct, "@opzlotti", OleDbType.Boolean, obj.opz_lotti)
                aggiungi_parametro(dbct, "@opzprod", OleDbType.Boolean, obj.opz_prod)
                aggiungi_parametro(dbct, "@annt", OleDbType.VarChar, obj.annotazioni & "")
                aggiungi_parametro(dbct, "@idoperazione1", OleDbType.Integer, obj.id_operazione)
                aggiungi_parametro(dbct, "@generaacquisto", OleDbType.Boolean, obj.genera_acquisto)
                aggiungi_parametro(dbct, "@generavendita", OleDbType.Boolean, obj.genera_vendita)
                aggiungi_parametro(dbct, "@fktipodocnm", OleDbType.Integer, obj.fktipodoc)
                ' The key is added last because its placeholder is the last one in the statement.
                ' Moving this line earlier would shift every value into the wrong column.
                aggiungi_parametro(dbct, "@id_nomeclatore", OleDbType.Integer, obj.id_nomeclatore)
                If IsNothing(objTr) = False Then dbct.Transaction = objTr


                Dim i As Integer = dbct.ExecuteNonQuery()
                dbct = Nothing
                ' Exactly one affected row means success. Zero rows, meaning the id was not found,
                ' leaves False.
                If i = 1 Then aggiornamento_record_tabella_nomeclatore_magazzino = True
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            aggiornamento_record_tabella_nomeclatore_magazzino = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_nomeclatore_magazzino", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
    End Function
    ''' <summary>
    ''' Deletion is soft: the row stays in the table and is only flagged with disattivans. Document
    ''' types that reference it through fknommag remain valid, and the reads above still join to it.
    ''' </summary>
    Public Function elimina_record_tabella_nomeclatore_magazzino(obj As modelnomeclatore_magazzino) As Boolean
        elimina_record_tabella_nomeclatore_magazzino = False
        Try
            If objcn.State = ConnectionState.Open Then


                ' Only the flag changes. Running this on an already-flagged row still matches one
                ' row, so the method returns True again.
                Dim query As String = "UPDATE nomeclatore_sian SET disattivans=true WHERE id_nomeclatore=@id_nomeclatore"
                Dim dbct As OleDbCommand

                dbct = New OleDbCommand(query, objcn)

                aggiungi_parametro(dbct, "@id_nomeclatore", OleDbType.Integer, obj.id_nomeclatore)
                If IsNothing(objTr) = False Then dbct.Transaction = objTr

                Dim i As Integer = dbct.ExecuteNonQuery()
                dbct = Nothing
                ' The method returns True only when exactly one row with this id exists. A missing
                ' id gives False.
                If i = 1 Then elimina_record_tabella_nomeclatore_magazzino = True
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' Errors are reported to the user and returned as False, and the exception is not
            ' propagated to the caller.
            elimina_record_tabella_nomeclatore_magazzino = False
            MsgBox(ex.Message & " - elimina_record_tabella_nomeclatore_magazzino", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
    End Function

#End Region

End Class
