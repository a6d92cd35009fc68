' Persists electronic-invoice status, cross-document references and document lines through the
' shared OleDb connection objcn and the optional transaction objTr held by the class. Every method
' follows the same path: it checks that objcn is open, builds a parameterised command, enlists the
' command in objTr when one is active, executes it and reports the outcome as a Boolean. Headers
' in testata_documenti are keyed by id_testata plus anno, and lines in righe_documenti by id_riga
' plus anno. Lines point to their header through fk_testata plus anno. Failures never propagate as
' exceptions: they show a message box and return False, so a caller holding objTr decides whether
' to commit or roll back.
Imports System.Data.OleDb

Partial Public Class manager_bancadati
    Inherits Database

#Region "testata_documenti"


    ''' <summary>
    ''' Writes the four electronic-invoice fields of one header, identified by id_testata and anno.
    ''' It returns True only when exactly one row changed, so a key that matches nothing yields
    ''' False without any message.
    ''' </summary>
    Public Function aggiornamento_record_tabella_testataDocumentoDopoInvioSdi(ByVal obj As model_testata_documento) As Boolean
        aggiornamento_record_tabella_testataDocumentoDopoInvioSdi = False

        Try

            ' A closed connection skips the statement entirely and goes to the error message,
            ' which leaves the result False.
            If objcn.State = ConnectionState.Open Then
                Dim strSQL As String = "UPDATE testata_documenti SET statofe=@statofe,idfe=@idfe,inviatasdi=@inviatasdi,notfe=@notfe WHERE id_testata=@id_testata AND anno=@anno"

                Dim objCMD As New OleDbCommand(strSQL, objcn)
                ' Appending an empty string turns a Nothing string into "", so these columns
                ' receive empty text rather than a null value.
                aggiungi_parametro(objCMD, "@statofe", OleDbType.VarChar, obj.stato_fattura_elettronica & "")
                aggiungi_parametro(objCMD, "@idfe", OleDbType.VarChar, obj.id_nome_fattura_elettronica_sdi & "")
                aggiungi_parametro(objCMD, "@inviatasdi", OleDbType.Boolean, obj.inviata_sdi)
                aggiungi_parametro(objCMD, "@notfe", OleDbType.VarChar, obj.notfiche_fattura_elettronica & "")

                ' OleDb binds parameters by position, not by name. The WHERE values must therefore
                ' be added after the SET values, in the same order as their placeholders in
                ' strSQL.
                aggiungi_parametro(objCMD, "@id_testata", OleDbType.Integer, obj.id_testata)
                aggiungi_parametro(objCMD, "@anno", OleDbType.Integer, obj.anno)
                ' When the class has an active transaction, the command must be enlisted in it.
                ' ADO.NET refuses to execute a command on a connection with a pending local
                ' transaction unless the command's Transaction is set.
                If Not IsNothing(objTr) Then
                    objCMD.Transaction = objTr
                End If
                Dim rowEffected As Integer = objCMD.ExecuteNonQuery()
                objCMD = Nothing
                ' Exactly one row is the only success case. Zero means no header has that
                ' id_testata and anno. More than one means the pair was not unique, and those rows
                ' have already been changed.
                If rowEffected = 1 Then
                    aggiornamento_record_tabella_testataDocumentoDopoInvioSdi = True
                End If
            Else
                Call msg_Errore_connesione_database()
            End If

        Catch ex As System.Exception
            ' Any provider or conversion error is shown to the user and swallowed. The caller sees
            ' only False and must handle objTr itself.
            aggiornamento_record_tabella_testataDocumentoDopoInvioSdi = False
            MsgBox(ex.Message + " - aggiornamento_record_tabella_testataDocumentoDopoInvioSdi", MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Function
    ''' <summary>
    ''' Links a header to another document through fktestatarifdoc and annorifdoc, which mirror the
    ''' id_testata plus anno key, and sets the allega flag. The same single-row success rule
    ''' applies.
    ''' </summary>
    Public Function aggiornamento_record_tabella_riferimentiDocumenti(ByVal obj As model_testata_documento) As Boolean

        aggiornamento_record_tabella_riferimentiDocumenti = False

        Try

            If objcn.State = ConnectionState.Open Then



                ' Only the reference fields and allega are written, so the invoice fields set by
                ' the previous method stay untouched.
                Dim strSQL As String = "UPDATE testata_documenti SET fktestatarifdoc=@fktestatarifdoc,annorifdoc=@annorifdoc,allega=@allega WHERE id_testata=@id_testata AND anno=@anno"


                Dim objCMD As New OleDbCommand(strSQL, objcn)
                aggiungi_parametro(objCMD, "@fktestatarifdoc", OleDbType.Integer, obj.fkrifdoc)
                aggiungi_parametro(objCMD, "@annorifdoc", OleDbType.Integer, obj.annorifdoc)
                aggiungi_parametro(objCMD, "@allega", OleDbType.Boolean, obj.allega)
                ' The key parameters come last because their placeholders close the statement.
                ' Moving them earlier would shift every value into the wrong column.
                aggiungi_parametro(objCMD, "@id_testata", OleDbType.Integer, obj.id_testata)
                aggiungi_parametro(objCMD, "@anno", OleDbType.Integer, obj.anno)


                If Not IsNothing(objTr) Then
                    objCMD.Transaction = objTr
                End If

                Dim rowEffected As Integer = objCMD.ExecuteNonQuery()
                objCMD = Nothing
                If rowEffected = 1 Then
                    aggiornamento_record_tabella_riferimentiDocumenti = True
                End If
            Else
                Call msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            aggiornamento_record_tabella_riferimentiDocumenti = False
            MsgBox(ex.Message + " - aggiornamento_record_tabella_riferimentiDocumenti", MsgBoxStyle.Critical, "DrateZo")
        End Try
        ' The explicit Return gives the same value that the function-name variable already holds.
        Return aggiornamento_record_tabella_riferimentiDocumenti
    End Function
#End Region

#Region "righeDocumenti"
    ''' <summary>
    ''' Adds one line to righe_documenti with its own id_riga and anno. The line is linked to its
    ''' header through fk_testata, which the caller must set to the header's id_testata beforehand.
    ''' </summary>
    Public Function inserimento_record_tabella_righeDocumento(ByVal obj As model_righeDocumenti) As Boolean
        inserimento_record_tabella_righeDocumento = False
        'serve a inserire nella tabella righe_documenti un nuovo rigo.

        Try
            ' An id_riga of -1 marks a counter that could not produce a new number. The insert is
            ' then abandoned with a message, and False is returned.
            If obj.id_riga = -1 Then
                msg_Errore_contatore()
                Exit Function
            End If

            If objcn.State = ConnectionState.Open Then


                ' verifica_indice receives the table, both key column names, their values, and the
                ' current connection and transaction. When it returns False, the insert is skipped
                ' after a message and False is returned.
                If verifica_indice("righe_documenti", "id_riga", "anno", obj.id_riga, obj.anno, objcn, objTr) = False Then
                    msg_Errore_indice()
                    Exit Function
                End If

                ' Several columns have short names that differ from the model properties feeding
                ' them. Examples are fklottoconf from fk_lotto_confezionato, pclr from colore,
                ' ptgl from taglie, colli1 from totcolli, pzacq from prezzo_acquisto and pos1 from
                ' posizione. When adding a field, keep the column list, the VALUES list and the
                ' parameter calls below aligned.
                Dim strSQL As String = "INSERT INTO righe_documenti (fk_testata,anno,id_riga,codice_articolo,barcode,fklottoconf,fk_tipoimballo,fksottoimballo,psntcas,pslrdcas,fkped,fk_recipiente,fk_articolo,descrizione_articolo,annata,um,pclr,ptgl,pedane,colli,colli1,peso_netto,peso_lordo,prezzo_netto,prezzo_ivato,sconto,prezzoscon,note_rigo,pzacq,pzord,differenza,utile_rigo,utileperc_rigo,importo_netto,importo_ivato,imposta,impnettoacq,fk_iva,cod_iva,descrizione_iva,iva,contcolli,pos1,mag,speseac,ritenuta) VALUES (@fk_testata,@anno,@id_riga,@codice_articolo,@barcode,@fklottoconf,@fk_tipoimballo,@fksottoimballo,@psntcas,@pslrdcas,@fkped,@fk_recipiente,@fk_articolo,@descrizione_articolo,@annata,@um,@pclr,@ptgl,@pedane,@colli,@colli1,@peso_netto,@peso_lordo,@prezzo_netto,@prezzo_ivato,@sconto,@prezzoscon,@note_rigo,@pzacq,@pzord,@differenza,@utile_rigo,@utileperc_rigo,@importo_netto,@importo_ivato,@imposta,@impnettoacq,@fk_iva,@cod_iva,@descrizione_iva,@iva,@contcolli,@pos1,@mag,@speseac,@ritenuta)"

                Dim objCMD As New OleDbCommand(strSQL, objcn)
                ' The parameter calls follow the VALUES order exactly, because OleDb matches them
                ' by position. Adding a column to the SQL means adding its parameter call at the
                ' same position.
                aggiungi_parametro(objCMD, "@fk_testata", OleDbType.Integer, obj.fk_testata)
                aggiungi_parametro(objCMD, "@anno", OleDbType.Integer, obj.anno)
                aggiungi_parametro(objCMD, "@id_riga", OleDbType.Integer, obj.id_riga)
                aggiungi_parametro(objCMD, "@codice_articolo", OleDbType.VarChar, obj.codice_articolo & "")
                aggiungi_parametro(objCMD, "@barcode", OleDbType.VarChar, obj.barcode & "")
                aggiungi_parametro(objCMD, "@fklottoconf", OleDbType.Integer, obj.fk_lotto_confezionato)
                aggiungi_parametro(objCMD, "@fk_tipoimballo", OleDbType.Integer, obj.fk_imballo)
                aggiungi_parametro(objCMD, "@fksottoimballo", OleDbType.Integer, obj.fk_sottoimballo)
                aggiungi_parametro(objCMD, "@psntcas", OleDbType.Double, obj.peso_netto_cassetta)
                aggiungi_parametro(objCMD, "@pslrdcas", OleDbType.Double, obj.peso_lordo_cassetta)
                aggiungi_parametro(objCMD, "@fkped", OleDbType.Integer, obj.fk_pedana)
                aggiungi_parametro(objCMD, "@fk_recipiente", OleDbType.Integer, obj.fk_recipiente)
                ' fk_articolo is bound as text, whereas the other fk_ values here are bound as
                ' integers.
                aggiungi_parametro(objCMD, "@fk_articolo", OleDbType.VarChar, obj.fk_articolo)
                aggiungi_parametro(objCMD, "@descrizione_articolo", OleDbType.VarChar, obj.descrizione_articolo & "")
                aggiungi_parametro(objCMD, "@annata", OleDbType.VarChar, obj.annata & "")
                aggiungi_parametro(objCMD, "@um", OleDbType.VarChar, obj.um & "")
                aggiungi_parametro(objCMD, "@pclr", OleDbType.VarChar, obj.colore & "")
                aggiungi_parametro(objCMD, "@ptgl", OleDbType.VarChar, obj.taglie & "")
                aggiungi_parametro(objCMD, "@pedane", OleDbType.Double, obj.pedane)
                aggiungi_parametro(objCMD, "@colli", OleDbType.Double, obj.colli)
                aggiungi_parametro(objCMD, "@colli1", OleDbType.Double, obj.totcolli)
                aggiungi_parametro(objCMD, "@peso_netto", OleDbType.Double, obj.peso_netto)
                aggiungi_parametro(objCMD, "@peso_lordo", OleDbType.Double, obj.peso_lordo)
                aggiungi_parametro(objCMD, "@prezzo_netto", OleDbType.Double, obj.prezzo_netto)
                aggiungi_parametro(objCMD, "@prezzo_ivato", OleDbType.Double, obj.prezzo_ivato)
                ' sconto is bound as text, while the discounted price prezzoscon is a Double. The
                ' text is stored as given and is not converted here.
                aggiungi_parametro(objCMD, "@sconto", OleDbType.VarChar, obj.sconto & "")
                aggiungi_parametro(objCMD, "@prezzoscon", OleDbType.Double, obj.prezzo_scontato)
                aggiungi_parametro(objCMD, "@note_rigo", OleDbType.VarChar, obj.note_rigo & "")
                aggiungi_parametro(objCMD, "@pzacq", OleDbType.Double, obj.prezzo_acquisto)
                aggiungi_parametro(objCMD, "@pzord", OleDbType.Double, obj.prezzo_ordine)
                aggiungi_parametro(objCMD, "@differenza", OleDbType.Double, obj.differenza)
                aggiungi_parametro(objCMD, "@utile_rigo", OleDbType.Double, obj.utile_rigo)
                aggiungi_parametro(objCMD, "@utileperc_rigo", OleDbType.Double, obj.utile_percentuale)
                aggiungi_parametro(objCMD, "@importo_netto", OleDbType.Double, obj.importo_netto)
                aggiungi_parametro(objCMD, "@importo_ivato", OleDbType.Double, obj.importo_ivato)
                aggiungi_parametro(objCMD, "@imposta", OleDbType.Double, obj.imposta)
                aggiungi_parametro(objCMD, "@impnettoacq", OleDbType.Double, obj.importo_netto_acquisto)
                aggiungi_parametro(objCMD, "@fk_iva", OleDbType.Integer, obj.fk_iva)
                aggiungi_parametro(objCMD, "@cod_iva", OleDbType.VarChar, obj.codice_iva & "")
                aggiungi_parametro(objCMD, "@descrizione_iva", OleDbType.VarChar, obj.descrizione_iva & "")
                aggiungi_parametro(objCMD, "@iva", OleDbType.Double, obj.iva)
                aggiungi_parametro(objCMD, "@contcolli", OleDbType.Boolean, obj.conteggio_acolli)
                aggiungi_parametro(objCMD, "@pos1", OleDbType.VarChar, obj.posizione & "")
                aggiungi_parametro(objCMD, "@mag", OleDbType.Boolean, obj.magazzino)
                aggiungi_parametro(objCMD, "@speseac", OleDbType.Boolean, obj.spese_accessorie)
                aggiungi_parametro(objCMD, "@ritenuta", OleDbType.Boolean, obj.ritenuta)

                ' Enlisting is required for the same reason as in the header methods; without it
                ' the insert would fail whenever objTr is active.
                If Not IsNothing(objTr) Then
                    objCMD.Transaction = objTr
                End If

                Dim rowEffected As Integer = objCMD.ExecuteNonQuery()
                objCMD = Nothing
                ' A successful insert affects one row; any other count leaves the result False.
                If rowEffected = 1 Then
                    inserimento_record_tabella_righeDocumento = True
                End If
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As System.Exception
            ' Errors raised by the provider, such as a constraint violation, end here as a message
            ' box and False.
            inserimento_record_tabella_righeDocumento = False
            MsgBox(ex.Message + " - inserimento_record_tabella_righeDocumento", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return inserimento_record_tabella_righeDocumento

    End Function
    ''' <summary>
    ''' Rewrites every editable column of one line found by id_riga and anno. fk_testata and anno
    ''' are not in the SET list, so this method cannot move a line to another header.
    ''' </summary>
    Public Function aggiornamento_record_tabella_rigDocumento(ByVal obj As model_righeDocumenti) As Boolean
        aggiornamento_record_tabella_rigDocumento = False

        Try

            If objcn.State = ConnectionState.Open Then




                Dim strSQL As String = "UPDATE righe_documenti SET codice_articolo=@codice_articolo,barcode=@barcode,fklottoconf=@fklottoconf,fk_tipoimballo=@fk_tipoimballo,fksottoimballo=@fksottoimballo,psntcas=@psntcas,pslrdcas=@pslrdcas,fkped=@fkped,fk_recipiente=@fk_recipiente,fk_articolo=@fk_articolo,descrizione_articolo=@descrizione_articolo,annata=@annata,um=@um,pclr=@pclr,ptgl=@ptgl,pedane=@pedane,colli=@colli,colli1=@colli1,peso_netto=@peso_netto,peso_lordo=@peso_lordo,prezzo_netto=@prezzo_netto,prezzo_ivato=@prezzo_ivato,sconto=@sconto,prezzoscon=@prezzoscon,note_rigo=@note_rigo,pzacq=@pzacq,pzord=@pzord,differenza=@differenza,utile_rigo=@utile_rigo,utileperc_rigo=@utileperc_rigo,importo_netto=@importo_netto,importo_ivato=@importo_ivato,imposta=@imposta,impnettoacq=@impnettoacq,fk_iva=@fk_iva,cod_iva=@cod_iva,descrizione_iva=@descrizione_iva,iva=@iva,contcolli=@contcolli,pos1=@pos1,mag=@mag,speseac=@speseac,ritenuta=@ritenuta WHERE id_riga=@id_riga AND anno=@anno"

                Dim objCMD As New OleDbCommand(strSQL, objcn)

                aggiungi_parametro(objCMD, "@codice_articolo", OleDbType.VarChar, obj.codice_articolo & "")
                aggiungi_parametro(objCMD, "@barcode", OleDbType.VarChar, obj.barcode & "")
                aggiungi_parametro(objCMD, "@fklottoconf", OleDbType.Integer, obj.fk_lotto_confezionato)
                aggiungi_parametro(objCMD, "@fk_tipoimballo", OleDbType.Integer, obj.fk_imballo)
                aggiungi_parametro(objCMD, "@fksottoimballo", OleDbType.Integer, obj.fk_sottoimballo)
                aggiungi_parametro(objCMD, "@psntcas", OleDbType.Double, obj.peso_netto_cassetta)
                aggiungi_parametro(objCMD, "@pslrdcas", OleDbType.Double, obj.peso_lordo_cassetta)
                aggiungi_parametro(objCMD, "@fkped", OleDbType.Integer, obj.fk_pedana)
                aggiungi_parametro(objCMD, "@fk_recipiente", OleDbType.Integer, obj.fk_recipiente)
                aggiungi_parametro(objCMD, "@fk_articolo", OleDbType.VarChar, obj.fk_articolo)
                aggiungi_parametro(objCMD, "@descrizione_articolo", OleDbType.VarChar, obj.descrizione_articolo & "")
                aggiungi_parametro(objCMD, "@annata", OleDbType.VarChar, obj.annata & "")
                aggiungi_parametro(objCMD, "@um", OleDbType.VarChar, obj.um & "")
                aggiungi_parametro(objCMD, "@pclr", OleDbType.VarChar, obj.colore & "")
                aggiungi_parametro(objCMD, "@ptgl", OleDbType.VarChar, obj.taglie & "")
                aggiungi_parametro(objCMD, "@pedane", OleDbType.Double, obj.pedane)
                aggiungi_parametro(objCMD, "@colli", OleDbType.Double, obj.colli)
                aggiungi_parametro(objCMD, "@colli1", OleDbType.Double, obj.totcolli)
                aggiungi_parametro(objCMD, "@peso_netto", OleDbType.Double, obj.peso_netto)
                aggiungi_parametro(objCMD, "@peso_lordo", OleDbType.Double, obj.peso_lordo)
                aggiungi_parametro(objCMD, "@prezzo_netto", OleDbType.Double, obj.prezzo_netto)
                aggiungi_parametro(objCMD, "@prezzo_ivato", OleDbType.Double, obj.prezzo_ivato)
                aggiungi_parametro(objCMD, "@sconto", OleDbType.VarChar, obj.sconto & "")
                aggiungi_parametro(objCMD, "@prezzoscon", OleDbType.Double, obj.prezzo_scontato)
                aggiungi_parametro(objCMD, "@note_rigo", OleDbType.VarChar, obj.note_rigo & "")
                aggiungi_parametro(objCMD, "@pzacq", OleDbType.Double, obj.prezzo_acquisto)
                aggiungi_parametro(objCMD, "@pzord", OleDbType.Double, obj.prezzo_ordine)
                aggiungi_parametro(objCMD, "@differenza", OleDbType.Double, obj.differenza)
                aggiungi_parametro(objCMD, "@utile_rigo", OleDbType.Double, obj.utile_rigo)
                aggiungi_parametro(objCMD, "@utileperc_rigo", OleDbType.Double, obj.utile_percentuale)
                aggiungi_parametro(objCMD, "@importo_netto", OleDbType.Double, obj.importo_netto)
                aggiungi_parametro(objCMD, "@importo_ivato", OleDbType.Double, obj.importo_ivato)
                aggiungi_parametro(objCMD, "@imposta", OleDbType.Double, obj.imposta)
                aggiungi_parametro(objCMD, "@impnettoacq", OleDbType.Double, obj.importo_netto_acquisto)
                aggiungi_parametro(objCMD, "@fk_iva", OleDbType.Integer, obj.fk_iva)
                aggiungi_parametro(objCMD, "@cod_iva", OleDbType.VarChar, obj.codice_iva & "")
                aggiungi_parametro(objCMD, "@descrizione_iva", OleDbType.VarChar, obj.descrizione_iva & "")
                aggiungi_parametro(objCMD, "@iva", OleDbType.Double, obj.iva)
                aggiungi_parametro(objCMD, "@contcolli", OleDbType.Boolean, obj.conteggio_acolli)
                aggiungi_parametro(objCMD, "@pos1", OleDbType.VarChar, obj.posizione & "")
                aggiungi_parametro(objCMD, "@mag", OleDbType.Boolean, obj.magazzino)
                aggiungi_parametro(objCMD, "@speseac", OleDbType.Boolean, obj.spese_accessorie)
                aggiungi_parametro(objCMD, "@ritenuta", OleDbType.Boolean, obj.ritenuta)
                ' id_riga and anno are added last to match the WHERE clause that ends the
                ' statement. With positional binding, they must stay after ritenuta.
                aggiungi_parametro(objCMD, "@id_riga", OleDbType.Integer, obj.id_riga)
                aggiungi_parametro(objCMD, "@anno", OleDbType.Integer, obj.anno)


                If Not IsNothing(objTr) Then
                    objCMD.Transaction = objTr
                End If

                Dim rowEffected As Integer = objCMD.ExecuteNonQuery()
                objCMD = Nothing
                ' Returns True only when exactly one row changed; a stale id_riga or a wrong anno
                ' gives False without a message. The function ends without Return, so the value
                ' set here is what the caller receives.
                If rowEffected = 1 Then
                    aggiornamento_record_tabella_rigDocumento = True
                End If
            Else
                Call msg_Errore_connesione_database()

            End If
        Catch ex As System.Exception
            aggiornamento_record_tabella_rigDocumento = False
            MsgBox(ex.Message + " - aggiornamento_record_tabella_rigDocumento", MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Function
    ''' <summary>
    ''' Physically deletes a single line chosen by id_riga and anno. The header-wide method below
    ''' only flags lines instead.
    ''' </summary>
    Public Function elimina_record_tabella_rigoDocumento(ByVal obj As model_righeDocumenti) As Boolean
        elimina_record_tabella_rigoDocumento = False
        Try

            If objcn.State = ConnectionState.Open Then


                ' Both key columns are required, because the same id_riga under two different anno
                ' values identifies two different lines.
                Dim strSQL As String = "DELETE FROM righe_documenti  WHERE id_riga=@id_riga AND anno=@anno"

                Dim objCMD As New OleDbCommand(strSQL, objcn)
                aggiungi_parametro(objCMD, "@id_riga", OleDbType.Integer, obj.id_riga)
                aggiungi_parametro(objCMD, "@anno", OleDbType.Integer, obj.anno)

                If Not IsNothing(objTr) Then
                    objCMD.Transaction = objTr
                End If

                Dim rowEffected As Integer = objCMD.ExecuteNonQuery()
                objCMD = Nothing
                ' A line that is already gone yields False, so deleting the same line twice
                ' reports failure the second time.
                If rowEffected = 1 Then
                    elimina_record_tabella_rigoDocumento = True
                End If

            Else
                Call msg_Errore_connesione_database()
            End If

        Catch ex As System.Exception
            elimina_record_tabella_rigoDocumento = False
            MsgBox(ex.Message + " - elimina_record_tabella_rigoDocumento", MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Function
    ''' <summary>
    ''' Flags every line of one header by setting disattivarg to true rather than removing rows. It
    ''' matches lines whose fk_testata and anno equal the header's id_testata and anno.
    ''' </summary>
    Public Function elimina_record_tabella_righeDocumentoperTestata(ByVal obj As model_testata_documento) As Boolean
        elimina_record_tabella_righeDocumentoperTestata = False
        Try

            If objcn.State = ConnectionState.Open Then


                ' The true literal is written into the SQL, so only the two key parameters are
                ' bound.
                Dim strSQL As String = "UPDATE righe_documenti SET disattivarg=true WHERE fk_testata=@fk_testata AND anno=@anno"

                Dim objCMD As New OleDbCommand(strSQL, objcn)
                aggiungi_parametro(objCMD, "@fk_testata", OleDbType.Integer, obj.id_testata)
                aggiungi_parametro(objCMD, "@anno", OleDbType.Integer, obj.anno)

                If Not IsNothing(objTr) Then
                    objCMD.Transaction = objTr
                End If

                Dim rowEffected As Integer = objCMD.ExecuteNonQuery()
                objCMD = Nothing
                ' The row count is not checked. A header with no lines, or an id_testata that
                ' matches nothing, still returns True, so this result cannot tell whether any line
                ' was flagged.
                elimina_record_tabella_righeDocumentoperTestata = True

            Else
                Call msg_Errore_connesione_database()
            End If

        Catch ex As System.Exception
            ' Same error path as the other methods: a message box, a False result, and no action
            ' on objTr here.
            elimina_record_tabella_righeDocumentoperTestata = False
            MsgBox(ex.Message + " - elimina_record_tabella_righeDocumentoperTestata", MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Function
#End Region

End Class
