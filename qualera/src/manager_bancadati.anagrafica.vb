' Writes records of the anagrafica table through OleDb. One method inserts a new row from a
' model_anagrafica. One overwrites every column of an existing row found by id_anagrafica. One
' marks a row as disabled instead of deleting it. All three use the connection objcn and, when it
' is set, the transaction objTr. Problems are reported in message boxes instead of being thrown,
' and the method then returns False. Each method builds a parameterised command with
' aggiungi_parametro and counts as a success only a result of exactly one affected row.
Imports System.Data.OleDb
Imports ixtelio

Partial Public Class manager_bancadati
    Inherits Database

#Region "PARTE ANAGRAFICA"
    ''' <summary>
    ''' Inserts obj as a new anagrafica row and returns True only when the insert affects exactly
    ''' one row. The caller must supply the key in id_anagrafica. The method refuses -1 and any key
    ''' for which verifica_indice returns False, and shows a message in each case. A closed
    ''' connection or any exception also gives False after a message, so callers must check the
    ''' result rather than expect an exception.
    ''' </summary>
    Public Function inserimento_record_tabella_anagrafica(ByVal obj As model_anagrafica) As Boolean
        Dim ris As Boolean = False
        Try
            ' A value of -1 in id_anagrafica is treated as a failed counter: a message is shown
            ' and nothing is written.
            If obj.id_anagrafica = -1 Then
                msg_Errore_contatore()
                ' Exit Function skips Return ris, so the result is the function's implicit return
                ' value, which for a Boolean is False.
                Exit Function
            End If
            If objcn.State = ConnectionState.Open Then
                ' The check gets the same connection and transaction as the insert that follows. A
                ' False result stops the method before any command is built.
                If verifica_indice("anagrafica", "id_anagrafica", "", obj.id_anagrafica, 0, objcn, objTr) = False Then
                    msg_Errore_indice()
                    Exit Function
                End If
                ' The column list, the VALUES list and the aggiungi_parametro calls below all
                ' follow one order. OleDb binds these parameters by position rather than by name,
                ' so adding, removing or moving a column means changing all three together.
                Dim sqlstr As String = "INSERT INTO anagrafica (id_anagrafica,codice,denominazione,indirizzo,cap,citta,prov,partita_iva,codice_fiscale,telefono,fax,email,sito_web,cellulare,referente,cliente,fornitore,sconto,fk_listino,annotazione,ds_nazione,fk_iva,fk_pagamento,fk_banca,coordinate_bancarie,annotazione_doc,trasportatore,nome,cognome,luogo_di_nascita,data_di_nascita,cod_fisco,sesso,statoditta,email_acq,email_vend,indagg,fkagente,plafon,cfe,codisc,dsdi,completa,idpaese,codice2,esportato,codprov,codcom,autoft,ft,committente,pedanedate,pedanerese,plafonpedane,cciaa1,ricv,espsiancf,fkartplafon,scadcert,ncert,plafoncert,annotazionecontratto,tecnico) " &
                                                               "VALUES (@id_anagrafica,@codice,@denominazione,@indirizzo,@cap,@citta,@prov,@partita_iva,@codice_fiscale,@telefono,@fax,@email,@sito_web,@cellulare,@referente,@cliente,@fornitore,@sconto,@fk_listino,@annotazione,@ds_nazione,@fk_iva,@fk_pagamento,@fk_banca,@coordinate_bancarie,@annotazione_doc,@trasportatore,@nome,@cognome,@luogo_di_nascita,@data_di_nascita,@cod_fisco,@sesso,@statoditta,@email_acq,@email_vend,@indagg,@fkagente,@plafon,@cfe,@codisc,@dsdi,@completa,@idpaese,@codice2,@esportato,@codprov,@codcom,@autoft,@ft,@committente,@pedanedate,@pedanerese,@plafonpedane,@cciaa1,@ricv,@espsiancf,@fkartplafon,@scadcert,@ncert,@plafoncert,@annotazionecontratto,@tecnico)"
                Dim cmd As New OleDbCommand(sqlstr, objcn)
                ' The key is the first placeholder in this statement, so it is added first here,
                ' unlike in the update, where it comes last.
                aggiungi_parametro(cmd, "@id_anagrafica", OleDbType.Integer, obj.id_anagrafica)
                ' Concatenating with an empty string turns a Nothing property into an empty
                ' string, so text columns never receive Nothing. The same idiom is used for every
                ' text field.
                aggiungi_parametro(cmd, "@codice", OleDbType.VarChar, obj.codice & "")
                aggiungi_parametro(cmd, "@denominazione", OleDbType.VarChar, obj.denominazione & "")
                aggiungi_parametro(cmd, "@indirizzo", OleDbType.VarChar, obj.indirizzo & "")
                aggiungi_parametro(cmd, "@cap", OleDbType.VarChar, obj.cap & "")
                aggiungi_parametro(cmd, "@citta", OleDbType.VarChar, obj.citta & "")
                aggiungi_parametro(cmd, "@prov", OleDbType.VarChar, obj.prov & "")
                aggiungi_parametro(cmd, "@partita_iva", OleDbType.VarChar, obj.partita_iva & "")
                aggiungi_parametro(cmd, "@codice_fiscale", OleDbType.VarChar, obj.codice_fiscale & "")
                aggiungi_parametro(cmd, "@telefono", OleDbType.VarChar, obj.telefono & "")
                aggiungi_parametro(cmd, "@fax", OleDbType.VarChar, obj.fax & "")
                aggiungi_parametro(cmd, "@email", OleDbType.VarChar, obj.email & "")
                aggiungi_parametro(cmd, "@sito_web", OleDbType.VarChar, obj.sito_web & "")
                aggiungi_parametro(cmd, "@cellulare", OleDbType.VarChar, obj.cellulare & "")
                aggiungi_parametro(cmd, "@referente", OleDbType.VarChar, obj.referente & "")
                ' Boolean flags are passed as they are. Nothing here stops cliente and fornitore
                ' from both being True for the same record.
                aggiungi_parametro(cmd, "@cliente", OleDbType.Boolean, obj.cliente)
                aggiungi_parametro(cmd, "@fornitore", OleDbType.Boolean, obj.fornitore)
                aggiungi_parametro(cmd, "@sconto", OleDbType.VarChar, obj.sconto & "")
                aggiungi_parametro(cmd, "@fk_listino", OleDbType.Integer, obj.fk_listino)
                ' The annotazione column is filled from annotazione_destinazione, and
                ' annotazione_doc from annotazione_documento. Property and column names differ
                ' here, so match them by their position in the lists.
                aggiungi_parametro(cmd, "@annotazione", OleDbType.VarChar, obj.annotazione_destinazione & "")
                aggiungi_parametro(cmd, "@ds_nazione", OleDbType.VarChar, obj.descrizione_nazione & "")
                aggiungi_parametro(cmd, "@fk_iva", OleDbType.Integer, obj.fk_iva)
                aggiungi_parametro(cmd, "@fk_pagamento", OleDbType.Integer, obj.fk_pagamento)
                aggiungi_parametro(cmd, "@fk_banca", OleDbType.Integer, obj.fk_banca)
                aggiungi_parametro(cmd, "@coordinate_bancarie", OleDbType.VarChar, obj.coordinate_bancarie & "")
                aggiungi_parametro(cmd, "@annotazione_doc", OleDbType.VarChar, obj.annotazione_documento & "")
                aggiungi_parametro(cmd, "@trasportatore", OleDbType.Boolean, obj.trasportatore)
                aggiungi_parametro(cmd, "@nome", OleDbType.VarChar, obj.nome & "")
                aggiungi_parametro(cmd, "@cognome", OleDbType.VarChar, obj.cognome & "")
                aggiungi_parametro(cmd, "@luogo_di_nascita", OleDbType.VarChar, obj.luogo_di_nascita & "")
                ' IsDate accepts a Date or a string that parses as a date. Anything else,
                ' including Nothing or an empty string, is written as a database null.
                If IsDate(obj.data_nascita) = True Then
                    aggiungi_parametro(cmd, "@data_di_nascita", OleDbType.Date, obj.data_nascita)
                Else
                    ' AddWithValue puts the null in the same slot the dated parameter would have
                    ' taken, which keeps the positional binding aligned.
                    cmd.Parameters.AddWithValue("@data_di_nascita", DBNull.Value)
                End If
                aggiungi_parametro(cmd, "@cod_fisco", OleDbType.VarChar, obj.cod_fisco & "")
                aggiungi_parametro(cmd, "@sesso", OleDbType.VarChar, obj.sesso & "")
                aggiungi_parametro(cmd, "@statoditta", OleDbType.VarChar, obj.stato_ditta & "")
                ' The two email fields and the extra address use LongVarChar, the OleDb type for
                ' long text, while the shorter text fields use VarChar.
                aggiungi_parametro(cmd, "@email_acq", OleDbType.LongVarChar, obj.email_acquisti & "")
                aggiungi_parametro(cmd, "@email_vend", OleDbType.LongVarChar, obj.email_vendite & "")
                aggiungi_parametro(cmd, "@indagg", OleDbType.LongVarChar, obj.indirizzo_aggiuntivo & "")
                aggiungi_parametro(cmd, "@fkagente", OleDbType.Integer, obj.fk_agente)
                ' Amounts such as plafon and the pallet counts are sent as Double. Foreign keys
                ' such as fk_agente are sent as Integer.
                aggiungi_parametro(cmd, "@plafon", OleDbType.Double, obj.plafon)
                aggiungi_parametro(cmd, "@cfe", OleDbType.VarChar, obj.codice_fattureelettronica & "")
                aggiungi_parametro(cmd, "@codisc", OleDbType.VarChar, obj.codiceceiscrizione & "")
                aggiungi_parametro(cmd, "@dsdi", OleDbType.VarChar, obj.descrizione_dichiarazione_intendo & "")
                aggiungi_parametro(cmd, "@completa", OleDbType.Boolean, obj.completa)
                aggiungi_parametro(cmd, "@idpaese", OleDbType.VarChar, obj.id_paese & "")
                aggiungi_parametro(cmd, "@codice2", OleDbType.VarChar, obj.codice2 & "")
                aggiungi_parametro(cmd, "@esporta", OleDbType.Boolean, obj.esportato)
                aggiungi_parametro(cmd, "@codprov", OleDbType.VarChar, obj.codice_provincia & "")
                aggiungi_parametro(cmd, "@codcom", OleDbType.VarChar, obj.codice_comune & "")
                aggiungi_parametro(cmd, "@autoft", OleDbType.Boolean, obj.autofattura)
                aggiungi_parametro(cmd, "@ft", OleDbType.Boolean, obj.emette_fattura)
                aggiungi_parametro(cmd, "@committente", OleDbType.Boolean, obj.committente)
                aggiungi_parametro(cmd, "@pedanedate", OleDbType.Double, obj.pedane_date)
                aggiungi_parametro(cmd, "@pedanerese", OleDbType.Double, obj.pedane_rese)
                aggiungi_parametro(cmd, "@plafonpedane", OleDbType.Double, obj.plafon_pedane)
                aggiungi_parametro(cmd, "@cciaa1", OleDbType.VarChar, obj.cciaa & "")
                aggiungi_parametro(cmd, "@ricv", OleDbType.Boolean, obj.ricevuta_fiscale)
                aggiungi_parametro(cmd, "@espsiancf", OleDbType.Boolean, obj.esporta_sian_come_cdo_fisc)
                aggiungi_parametro(cmd, "@fkartplafon", OleDbType.Integer, obj.fk_articoloplafon)
                ' The certificate expiry follows the same rule as the birth date: a value that is
                ' not a valid date is stored as null.
                If IsDate(obj.scadenza_cert) = True Then
                    aggiungi_parametro(cmd, "@scadcert", OleDbType.Date, obj.scadenza_cert)
                Else
                    cmd.Parameters.AddWithValue("@scadcert", DBNull.Value)
                End If
                aggiungi_parametro(cmd, "@ncert", OleDbType.VarChar, obj.numero_cert & "")
                aggiungi_parametro(cmd, "@plafoncert", OleDbType.Double, obj.plafoncert)
                aggiungi_parametro(cmd, "@annotazionecontratto", OleDbType.LongVarChar, obj.annotazione_contratto & "")
                aggiungi_parametro(cmd, "@tecnico", OleDbType.Boolean, obj.tecnico)
                ' While a transaction is pending on the connection, OleDb refuses to run a command
                ' that is not enlisted in it, so the command is attached to objTr whenever one
                ' exists.
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                ' ExecuteNonQuery returns the number of rows affected; a successful single-row
                ' insert reports 1.
                Dim ritorno As Integer = cmd.ExecuteNonQuery
                cmd = Nothing
                ' Any count other than 1 leaves ris False, and no message is shown.
                If ritorno = 1 Then
                    ris = True
                End If
            Else
                ' When the connection is not open, nothing is attempted: a message is shown and
                ' False is returned.
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ris = False
            ' Provider errors, such as a duplicate key or a type mismatch, are shown with the
            ' method name appended and turned into a False result. objTr is not rolled back here;
            ' that stays with the code that owns the transaction.
            MsgBox(ex.Message & " - inserimento_record_tabella_anagrafica", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return ris
    End Function
    ''' <summary>
    ''' Overwrites every listed column of the row whose id_anagrafica equals obj.id_anagrafica with
    ''' the values in obj. Any field left empty in obj therefore clears the stored value rather than
    ''' keeping it. Returns True only when exactly one row changes; an id with no matching row gives
    ''' False without any message. Unlike the insert, this method does no counter or index check
    ''' before writing.
    ''' </summary>
    Public Function aggiornamento_record_tabella_anagrafica(ByVal obj As model_anagrafica) As Boolean
        Dim ris As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                ' The SET list and the parameter calls below follow one order, and the key
                ' placeholder in the WHERE clause comes last.
                Dim sqlstr As String = "UPDATE anagrafica SET codice=@codice,denominazione=@denominazione,indirizzo=@indirizzo,cap=@cap,citta=@citta,prov=@prov,partita_iva=@partita_iva,codice_fiscale=@codice_fiscale,telefono=@telefono,fax=@fax,email=@email,sito_web=@sito_web,cellulare=@cellulare,referente=@referente,cliente=@cliente,fornitore=@fornitore,sconto=@sconto,fk_listino=@fk_listino,annotazione=@annotazione,ds_nazione=@ds_nazione,fk_iva=@fk_iva,fk_pagamento=@fk_pagamento,fk_banca=@fk_banca,coordinate_bancarie=@coordinate_bancarie,annotazione_doc=@annotazione_doc,trasportatore=@trasportatore,nome=@nome,cognome=@cognome,luogo_di_nascita=@luogo_di_nascita,data_di_nascita=@data_di_nascita,cod_fisco=@cod_fisco,sesso=@sesso,statoditta=@statoditta,email_acq=@email_acq,email_vend=@email_vend,indagg=@indagg,fkagente=@fkagente,plafon=@plafon,cfe=@cfe,codisc=@codisc,dsdi=@dsdi,completa=@completa,idpaese=@idpaese,codice2=@codice2,esportato=@esportato,codprov=@codprov,codcom=@codcom,autoft=@autoft,ft=@ft,committente=@committente,pedanedate=@pedanedate,pedanerese=@pedanerese,plafonpedane=@plafonpedane,cciaa1=@cciaa1,ricv=@ricv,espsiancf=@espsiancf,fkartplafon=@fkartplafon,scadcert=@scadcert,ncert=@ncert,plafoncert=@plafoncert,annotazionecontratto=@annotazionecontratto,tecnico=@tecnico WHERE id_anagrafica=@id_anagrafica"
                Dim cmd As New OleDbCommand(sqlstr, objcn)
                aggiungi_parametro(cmd, "@codice", OleDbType.VarChar, obj.codice & "")
                aggiungi_parametro(cmd, "@denominazione", OleDbType.VarChar, obj.denominazione & "")
                aggiungi_parametro(cmd, "@indirizzo", OleDbType.VarChar, obj.indirizzo & "")
                aggiungi_parametro(cmd, "@cap", OleDbType.VarChar, obj.cap & "")
                aggiungi_parametro(cmd, "@citta", OleDbType.VarChar, obj.citta & "")
                aggiungi_parametro(cmd, "@prov", OleDbType.VarChar, obj.prov & "")
                aggiungi_parametro(cmd, "@partita_iva", OleDbType.VarChar, obj.partita_iva & "")
                aggiungi_parametro(cmd, "@codice_fiscale", OleDbType.VarChar, obj.codice_fiscale & "")
                aggiungi_parametro(cmd, "@telefono", OleDbType.VarChar, obj.telefono & "")
                aggiungi_parametro(cmd, "@fax", OleDbType.VarChar, obj.fax & "")
                aggiungi_parametro(cmd, "@email", OleDbType.VarChar, obj.email & "")
                aggiungi_parametro(cmd, "@sito_web", OleDbType.VarChar, obj.sito_web & "")
                aggiungi_parametro(cmd, "@cellulare", OleDbType.VarChar, obj.cellulare & "")
                aggiungi_parametro(cmd, "@referente", OleDbType.VarChar, obj.referente & "")
                aggiungi_parametro(cmd, "@cliente", OleDbType.Boolean, obj.cliente)
                aggiungi_parametro(cmd, "@fornitore", OleDbType.Boolean, obj.fornitore)
                aggiungi_parametro(cmd, "@sconto", OleDbType.VarChar, obj.sconto & "")
                aggiungi_parametro(cmd, "@fk_listino", OleDbType.Integer, obj.fk_listino)
                aggiungi_parametro(cmd, "@annotazione", OleDbType.VarChar, obj.annotazione_destinazione & "")
                aggiungi_parametro(cmd, "@ds_nazione", OleDbType.VarChar, obj.descrizione_nazione & "")
                aggiungi_parametro(cmd, "@fk_iva", OleDbType.Integer, obj.fk_iva)
                aggiungi_parametro(cmd, "@fk_pagamento", OleDbType.Integer, obj.fk_pagamento)
                aggiungi_parametro(cmd, "@fk_banca", OleDbType.Integer, obj.fk_banca)
                aggiungi_parametro(cmd, "@coordinate_bancarie", OleDbType.VarChar, obj.coordinate_bancarie & "")
                aggiungi_parametro(cmd, "@annotazione_doc", OleDbType.VarChar, obj.annotazione_documento & "")
                aggiungi_parametro(cmd, "@trasportatore", OleDbType.Boolean, obj.trasportatore)
                aggiungi_parametro(cmd, "@nome", OleDbType.VarChar, obj.nome & "")
                aggiungi_parametro(cmd, "@cognome", OleDbType.VarChar, obj.cognome & "")
                aggiungi_parametro(cmd, "@luogo_di_nascita", OleDbType.VarChar, obj.luogo_di_nascita & "")
                ' A date that fails IsDate is stored as null, which clears any birth date already
                ' saved in the row.
                If IsDate(obj.data_nascita) = True Then
                    aggiungi_parametro(cmd, "@data_di_nascita", OleDbType.Date, obj.data_nascita)
                Else
                    cmd.Parameters.AddWithValue("@data_di_nascita", DBNull.Value)
                End If
                aggiungi_parametro(cmd, "@cod_fisco", OleDbType.VarChar, obj.cod_fisco & "")
                aggiungi_parametro(cmd, "@sesso", OleDbType.VarChar, obj.sesso & "")
                aggiungi_parametro(cmd, "@statoditta", OleDbType.VarChar, obj.stato_ditta & "")
                aggiungi_parametro(cmd, "@email_acq", OleDbType.LongVarChar, obj.email_acquisti & "")
                aggiungi_parametro(cmd, "@email_vend", OleDbType.LongVarChar, obj.email_vendite & "")
                aggiungi_parametro(cmd, "@indagg", OleDbType.LongVarChar, obj.indirizzo_aggiuntivo & "")
                aggiungi_parametro(cmd, "@fkagente", OleDbType.Integer, obj.fk_agente)
                aggiungi_parametro(cmd, "@plafon", OleDbType.Double, obj.plafon)
                aggiungi_parametro(cmd, "@cfe", OleDbType.VarChar, obj.codice_fattureelettronica & "")
                aggiungi_parametro(cmd, "@codisc", OleDbType.VarChar, obj.codiceceiscrizione & "")
                aggiungi_parametro(cmd, "@dsdi", OleDbType.VarChar, obj.descrizione_dichiarazione_intendo & "")
                aggiungi_parametro(cmd, "@completa", OleDbType.Boolean, obj.completa)
                aggiungi_parametro(cmd, "@idpaese", OleDbType.VarChar, obj.id_paese & "")
                aggiungi_parametro(cmd, "@codice2", OleDbType.VarChar, obj.codice2 & "")
                aggiungi_parametro(cmd, "@esporta", OleDbType.Boolean, obj.esportato)
                aggiungi_parametro(cmd, "@codprov", OleDbType.VarChar, obj.codice_provincia & "")
                aggiungi_parametro(cmd, "@codcom", OleDbType.VarChar, obj.codice_comune & "")
                aggiungi_parametro(cmd, "@autoft", OleDbType.Boolean, obj.autofattura)
                aggiungi_parametro(cmd, "@ft", OleDbType.Boolean, obj.emette_fattura)
                aggiungi_parametro(cmd, "@committente", OleDbType.Boolean, obj.committente)
                aggiungi_parametro(cmd, "@pedanedate", OleDbType.Double, obj.pedane_date)
                aggiungi_parametro(cmd, "@pedanerese", OleDbType.Double, obj.pedane_rese)
                aggiungi_parametro(cmd, "@plafonpedane", OleDbType.Double, obj.plafon_pedane)
                aggiungi_parametro(cmd, "@cciaa1", OleDbType.VarChar, obj.cciaa & "")
                aggiungi_parametro(cmd, "@ricv", OleDbType.Boolean, obj.ricevuta_fiscale)
                aggiungi_parametro(cmd, "@espsiancf", OleDbType.Boolean, obj.esporta_sian_come_cdo_fisc)
                aggiungi_parametro(cmd, "@fkartplafon", OleDbType.Integer, obj.fk_articoloplafon)
                ' An invalid certificate expiry likewise overwrites the stored one with null.
                If IsDate(obj.scadenza_cert) = True Then
                    aggiungi_parametro(cmd, "@scadcert", OleDbType.Date, obj.scadenza_cert)
                Else
                    cmd.Parameters.AddWithValue("@scadcert", DBNull.Value)
                End If
                aggiungi_parametro(cmd, "@ncert", OleDbType.VarChar, obj.numero_cert & "")
                aggiungi_parametro(cmd, "@plafoncert", OleDbType.Double, obj.plafoncert)
                aggiungi_parametro(cmd, "@annotazionecontratto", OleDbType.LongVarChar, obj.annotazione_contratto & "")
                aggiungi_parametro(cmd, "@tecnico", OleDbType.Boolean, obj.tecnico)
                ' This parameter is added last because @id_anagrafica is the last placeholder, in
                ' the WHERE clause. Binding is by position, so moving this call earlier would
                ' shift every value into the wrong column.
                aggiungi_parametro(cmd, "@id_anagrafica", OleDbType.Integer, obj.id_anagrafica)
                ' The command is enlisted in objTr for the same reason as in the insert, so the
                ' update commits or rolls back together with that transaction.
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                Dim ritorno As Integer = cmd.ExecuteNonQuery
                cmd = Nothing
                ' Zero affected rows means no record has that key, and the caller only sees False.
                If ritorno = 1 Then
                    ris = True
                End If
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ris = False
            ' Exceptions are reported with the method name and turned into False, as in the
            ' insert.
            MsgBox(ex.Message & " - aggiornamento_record_tabella_anagrafica", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return ris
    End Function
    ''' <summary>
    ''' Takes a record out of use by setting disattivaanag to true instead of deleting the row, so
    ''' the row and its id_anagrafica stay in the table. Only obj.id_anagrafica is read from obj.
    ''' Returns True when exactly one row is updated, and False on a closed connection, an unknown
    ''' key or an error.
    ''' </summary>
    Public Function elimina_record_tabella_anagrafica(ByVal obj As model_anagrafica) As Boolean
        Dim ris As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                ' Only the disattivaanag flag changes; every other column keeps its value.
                Dim sqlstr As String = "UPDATE anagrafica SET disattivaanag=true WHERE id_anagrafica=@id_anagrafica"
                Dim cmd As New OleDbCommand(sqlstr, objcn)
                aggiungi_parametro(cmd, "@id_anagrafica", OleDbType.Integer, obj.id_anagrafica)
                ' When a transaction is open, the flag is written inside objTr and follows that
                ' transaction's commit or rollback.
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                Dim ritorno As Integer = cmd.ExecuteNonQuery
                cmd = Nothing
                ' A key that matches no row leaves ris False, and no message is shown.
                If ritorno = 1 Then
                    ris = True
                End If
            Else
                ' With the connection closed, no update is attempted and a message is shown.
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ris = False
            ' Errors are shown with the method name appended and returned as False, as in the
            ' other two methods.
            MsgBox(ex.Message & " - elimina_record_tabella_anagrafica", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return ris
    End Function
#End Region

End Class
