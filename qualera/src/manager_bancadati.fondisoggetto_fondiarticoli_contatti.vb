' Reads and writes three tables (fondi joined to anagrafica, fondiarticoli, and contatti) through
' the shared connection objcn, and every command also joins the shared transaction objTr when one
' is set. Each method first checks that objcn is open; if it is not, it shows the connection error
' message and returns its default result of Nothing or False. List methods build a SELECT,
' optionally add a WHERE on a foreign key, and map each row into a new model object. Insert,
' update and delete methods bind the model's fields in placeholder order and report success only
' when exactly one row changed. Exceptions are shown in a message box and swallowed, so callers
' only ever see Nothing or False.
Imports System.Data.OleDb
Partial Public Class manager_bancadati
    Inherits Database

#Region "TABELLA FONDISOGGETTI"
    ''' <summary>
    ''' Returns every fondi row with its owner's denominazione, or only one owner's rows when obj
    ''' carries a non-zero fkanagrafica; the result is an empty list when nothing matches and
    ''' Nothing when the connection is closed or an exception is caught.
    ''' </summary>
    Public Function elenco_record_tabella_fondisoggetto(ByVal obj As model_fondi_soggetti) As List(Of model_fondi_soggetti)
        Dim myReturn As List(Of model_fondi_soggetti) = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                ' The INNER JOIN leaves out any fondi row whose fk_anagrafica has no matching
                ' anagrafica record, and the aliases fkanga1 and dnanag are the names the mapping
                ' loop below reads back.
                Dim sqlSelect As String = "SELECT id_terreno,fondi.fk_anagrafica AS fkanga1,descrizione_fondo,particella,indirizzofd,capfd,cittafd,provfd,anagrafica.denominazione AS dnanag FROM fondi  INNER JOIN anagrafica ON anagrafica.id_anagrafica=fondi.fk_anagrafica"

                ' Passing Nothing or an object whose fkanagrafica is 0 skips the filter, so 0 acts
                ' as "all owners"; for example, fkanagrafica = 12 appends " WHERE
                ' fondi.fk_anagrafica=12".
                If Not IsNothing(obj) Then
                    If obj.fkanagrafica <> 0 Then
                        sqlSelect = sqlSelect + " WHERE fondi.fk_anagrafica=" & obj.fkanagrafica
                    End If
                End If

                Dim myCommand As New OleDbCommand()
                myCommand.CommandText = sqlSelect
                ' A command run on a connection with a pending local transaction must be enrolled
                ' in it, or ADO.NET throws when the command executes; with objTr set, the read
                ' also sees rows written earlier in the same transaction.
                If Not IsNothing(objTr) Then myCommand.Transaction = objTr

                myCommand.Connection = objcn
                Dim myReader As OleDbDataReader = myCommand.ExecuteReader()
                ' Only the variable is cleared here; the reader stays open and in use until it is
                ' closed after the loop.
                myCommand = Nothing

                Dim lista_contatti As New List(Of model_fondi_soggetti)
                ' When there are no rows, the loop is skipped and the empty list is still
                ' returned, which is how callers tell "no rows" apart from a failure (Nothing).
                If myReader.HasRows Then
                    While myReader.Read()
                        Dim risultato As New model_fondi_soggetti
                        With risultato
                            ' CInt on the key columns throws if a value is DBNull, and the outer
                            ' Catch turns that into a message and a Nothing result; text columns
                            ' go through ToString, so a DBNull becomes an empty string.
                            .id_terreno = CInt(myReader("id_terreno"))
                            .fkanagrafica = CInt(myReader("fkanga1"))
                            .descrizione_fondo = myReader("descrizione_fondo").ToString
                            .particella = myReader("particella").ToString
                            .soggetto = myReader("dnanag").ToString
                            .indirizzo = myReader("indirizzofd").ToString
                            .cap = myReader("capfd").ToString
                            .citta = myReader("cittafd").ToString
                            .provincia = myReader("provfd").ToString
                        End With
                        lista_contatti.Add(risultato)
                        risultato = Nothing
                    End While
                End If
                myReader.Close()
                myReader = Nothing

                ' The list is only published after the reader is closed, so a failure part-way
                ' through never returns a partial list.
                myReturn = lista_contatti
            Else
                ' A closed connection leaves myReturn as Nothing, the same result the Catch
                ' produces.
                Call function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' The method name is appended to the exception text so the message box shows which
            ' query failed.
            MsgBox(ex.Message + " - elenco_record_tabella_fondisoggetto", MsgBoxStyle.Critical, "DrateZo")
            myReturn = Nothing
        End Try
        Return myReturn
    End Function
    ''' <summary>
    ''' Looks up a single fondi row by obj.id_terreno with the same join and column mapping as the
    ''' list method, returning Nothing when no row matches, when obj is Nothing (the property access
    ''' throws and is caught), or on any error.
    ''' </summary>
    Public Function dettagli_record_tabella_fondisoggetto(ByVal obj As model_fondi_soggetti) As model_fondi_soggetti
        Dim myReturn As model_fondi_soggetti = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                ' The id is concatenated into the WHERE clause, so the row is selected by
                ' obj.id_terreno even though the SQL text has no placeholder.
                Dim sqlSelect As String = "SELECT id_terreno,fondi.fk_anagrafica AS fkanga1,descrizione_fondo,particella,indirizzofd,capfd,cittafd,provfd,anagrafica.denominazione AS dnanag FROM fondi  INNER JOIN anagrafica ON anagrafica.id_anagrafica=fondi.fk_anagrafica WHERE id_terreno=" & obj.id_terreno
                Dim myCommand As OleDbCommand = New OleDbCommand(sqlSelect, objcn)
                Call aggiungi_parametro(myCommand, "@id_terreno", OleDbType.Integer, obj.id_terreno)

                myCommand.Connection = objcn
                If Not IsNothing(objTr) Then myCommand.Transaction = objTr
                Dim myReader As OleDbDataReader = myCommand.ExecuteReader()
                myCommand = Nothing

                ' Only the first row is read; because id_terreno is matched for equality, at most
                ' one row is expected.
                If myReader.HasRows = True Then
                    myReader.Read()
                    Dim risultato As New model_fondi_soggetti
                    With risultato
                        .id_terreno = CInt(myReader("id_terreno"))
                        .fkanagrafica = CInt(myReader("fkanga1"))
                        .descrizione_fondo = myReader("descrizione_fondo").ToString
                        .particella = myReader("particella").ToString
                        .soggetto = myReader("dnanag").ToString
                        .indirizzo = myReader("indirizzofd").ToString
                        .cap = myReader("capfd").ToString
                        .citta = myReader("cittafd").ToString
                        .provincia = myReader("provfd").ToString
                    End With
                    myReturn = risultato
                    risultato = Nothing
                End If
                myReader.Close()
                myReader = Nothing
            Else
                Call function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message + " - dettagli_record_tabella_fondisoggetto", MsgBoxStyle.Critical, "DrateZo")
            myReturn = Nothing
        End Try
        Return myReturn
    End Function


#End Region

#Region "TABELLA fondiarticoli"
    ''' <summary>
    ''' Inserts one fondiarticoli row using the id the caller already holds, and returns True only
    ''' when exactly one row was written; a -1 id, a failed verifica_indice check, a closed
    ''' connection or an exception all end in False.
    ''' </summary>
    Public Function inserimento_record_tabella_fondiarticoli(ByVal obj As model_fondiarticoli) As Boolean
        Dim myReturn As Boolean = False
        Try
            ' This check runs before the connection is used, so a -1 id is rejected even when the
            ' database is unreachable; Exit Function returns the Boolean default, False.
            If obj.id = -1 Then
                Call function_dll.msg_Errore_contatore()
                Exit Function
            End If
            If objcn.State = ConnectionState.Open Then
                ' The insert goes ahead only when verifica_indice returns True for obj.id in
                ' fondiarticoli.idfondo_art, and it runs on the same connection and transaction as
                ' the insert, so both see the same data.
                If verifica_indice("fondiarticoli", "idfondo_art", "", obj.id, 0, objcn, objTr) = False Then
                    Call function_dll.msg_Errore_indice()
                    Exit Function
                End If
                ' The placeholder order here must match the order in which the parameters are
                ' added below, because OleDb binds parameters by position rather than by name.
                Dim sqlInsert As String = "INSERT INTO fondiarticoli (idfondo_art,fkfondosog,fkfondo_art,plafon_art,plafonscarico) VALUES (@idfondo_art,@fkfondosog,@fkfondo_art,@plafon_art,@plafonscarico)"
                Dim myCommand As New OleDbCommand(sqlInsert, objcn)
                Call aggiungi_parametro(myCommand, "@idfondo_art", OleDbType.Integer, obj.id)
                Call aggiungi_parametro(myCommand, "@fkfondosog", OleDbType.Integer, obj.fkfondosoggetto)
                Call aggiungi_parametro(myCommand, "@fkfondo_art", OleDbType.Integer, obj.fkarticolo)
                ' Both plafon values are bound as Double, matching the CDbl conversion used when
                ' they are read back.
                Call aggiungi_parametro(myCommand, "@plafon_art", OleDbType.Double, obj.plafon)
                Call aggiungi_parametro(myCommand, "@plafonscarico", OleDbType.Double, obj.plafon_scarico)
                If Not IsNothing(objTr) Then myCommand.Transaction = objTr
                Dim result As Integer = myCommand.ExecuteNonQuery()
                myCommand = Nothing

                ' ExecuteNonQuery returns the affected row count; any count other than 1 leaves
                ' the result False without a message.
                If result = 1 Then
                    myReturn = True
                End If
            Else
                Call function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            myReturn = False
            MsgBox(ex.Message + " - inserimento_record_tabella_fondiarticoli", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return myReturn
    End Function
    ''' <summary>
    ''' Overwrites the foreign keys and both plafon values of the fondiarticoli row whose
    ''' idfondo_art equals obj.id, returning True only if exactly one row was changed.
    ''' </summary>
    Public Function aggiornamento_record_tabella_fondiarticoli(ByVal obj As model_fondiarticoli) As Boolean
        Dim myReturn As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim sqlUpdate As String = "UPDATE fondiarticoli SET fkfondosog=@fkfondosog,fkfondo_art=@fkfondo_art,plafon_art=@plafon_art,plafonscarico=@plafonscarico WHERE idfondo_art=@idfondo_art"
                Dim myCommand As New OleDbCommand(sqlUpdate, objcn)
                Call aggiungi_parametro(myCommand, "@fkfondosog", OleDbType.Integer, obj.fkfondosoggetto)
                Call aggiungi_parametro(myCommand, "@fkfondo_art", OleDbType.Integer, obj.fkarticolo)
                Call aggiungi_parametro(myCommand, "@plafon_art", OleDbType.Double, obj.plafon)
                Call aggiungi_parametro(myCommand, "@plafonscarico", OleDbType.Double, obj.plafon_scarico)
                ' The id is added last because its placeholder is the last one in the SQL text (in
                ' the WHERE clause), and OleDb matches parameters by position.
                Call aggiungi_parametro(myCommand, "@idfondo_art", OleDbType.Integer, obj.id)
                If Not IsNothing(objTr) Then myCommand.Transaction = objTr
                Dim result As Integer = myCommand.ExecuteNonQuery()
                myCommand = Nothing
                ' An id that matches no row gives a count of 0, so the method returns False
                ' silently, with no message box.
                If result = 1 Then
                    myReturn = True
                End If
            Else
                Call function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            myReturn = False
            MsgBox(ex.Message + " - aggiornamento_record_tabella_fondiarticoli", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return myReturn
    End Function
    ''' <summary>
    ''' Deletes the fondiarticoli row with idfondo_art = obj.id; False means no row matched, the
    ''' connection was closed, or an exception was caught and shown.
    ''' </summary>
    Public Function elimina_record_tabella_fondiarticoli(ByVal obj As model_fondiarticoli) As Boolean
        Dim myReturn As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim StrDelete As String = "DELETE FROM fondiarticoli  WHERE idfondo_art=@idfondo_art"
                Dim myCommand As New OleDbCommand(StrDelete, objcn)
                Call aggiungi_parametro(myCommand, "@idfondo_art", OleDbType.Integer, obj.id)
                If Not IsNothing(objTr) Then myCommand.Transaction = objTr
                Dim result As Integer = myCommand.ExecuteNonQuery()
                myCommand = Nothing
                If result = 1 Then
                    myReturn = True
                End If
            Else
                Call function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            myReturn = False
            MsgBox(ex.Message + " - elimina_record_tabella_fondiarticoli", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return myReturn
    End Function
    ''' <summary>
    ''' Lists fondiarticoli rows together with the fondo description and the article description,
    ''' optionally limited to one fondo by obj.fkfondosoggetto; it returns an empty list when
    ''' nothing matches and Nothing on failure.
    ''' </summary>
    Public Function elenco_record_tabella_fondiarticoli(ByVal obj As model_fondiarticoli) As List(Of model_fondiarticoli)
        Dim myReturn As List(Of model_fondiarticoli) = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                ' The parentheses nest the joins one step at a time; the three INNER JOINs drop
                ' rows whose fondo, owner or article is missing, while the LEFT JOIN keeps
                ' articles that have no cultivar and returns a DBNull dscult for them.
                Dim sqlSelect As String = "SELECT idfondo_art,fkfondosog,fkfondo_art,plafon_art,plafonscarico,fondi.descrizione_fondo AS dsfondo,anagrafica.denominazione AS dnanag,articoli.descrizione AS dsart,cultivar.descrizione_cultivar AS dscult FROM ((( fondiarticoli  INNER JOIN fondi ON fondi.id_terreno=fondiarticoli.fkfondosog) INNER JOIN anagrafica ON anagrafica.id_anagrafica=fondi.fk_anagrafica) INNER JOIN articoli ON articoli.id_prodotto=fondiarticoli.fkfondo_art) LEFT JOIN cultivar ON cultivar.id_cultivar=articoli.fkcultivar"

                If Not IsNothing(obj) Then
                    ' A value of 0 or a Nothing obj returns rows for every fondo; for example,
                    ' fkfondosoggetto = 5 appends " WHERE fkfondosog=5".
                    If obj.fkfondosoggetto <> 0 Then
                        sqlSelect = sqlSelect + " WHERE fkfondosog=" & obj.fkfondosoggetto
                    End If
                End If

                Dim myCommand As New OleDbCommand()
                myCommand.CommandText = sqlSelect
                If Not IsNothing(objTr) Then myCommand.Transaction = objTr

                myCommand.Connection = objcn
                Dim myReader As OleDbDataReader = myCommand.ExecuteReader()
                myCommand = Nothing

                Dim lista_contatti As New List(Of model_fondiarticoli)
                ' The Finally closes the reader even if a conversion fails part-way through the
                ' loop, before the outer Catch shows the message and returns Nothing.
                Try
                If myReader.HasRows Then
                    While myReader.Read()
                        Dim risultato As New model_fondiarticoli
                        With risultato
                            .id = CInt(myReader("idfondo_art"))
                            .fkfondosoggetto = CInt(myReader("fkfondosog"))
                            .fkarticolo = CInt(myReader("fkfondo_art"))
                            .plafon = CDbl(myReader("plafon_art"))
                            ' A DBNull plafonscarico fails IsNumeric and is stored as 0, so rows
                            ' without a discharge amount still load; plafon_art has no such guard
                            ' and goes straight through CDbl.
                            If IsNumeric(myReader("plafonscarico")) = True Then
                                .plafon_scarico = CDbl(myReader("plafonscarico"))
                            Else
                                .plafon_scarico = 0
                            End If
                            .descrizionefondosoggetto = myReader("dsfondo").ToString
                            .descrizionearticolo = myReader("dsart").ToString
                            ' The cultivar name is appended only when present; for example, dsart
                            ' "A" with dscult "B" gives "A - B", while a DBNull dscult becomes ""
                            ' and leaves "A" unchanged.
                            If myReader("dscult").ToString <> "" Then
                                .descrizionearticolo = .descrizionearticolo + " - " + myReader("dscult").ToString
                            End If

                        End With
                        lista_contatti.Add(risultato)
                        risultato = Nothing
                    End While
                End If
                Finally
                myReader.Close()
                End Try
                myReader = Nothing

                ' The list is assigned only after the reader has closed, so any exception during
                ' mapping leaves the result as Nothing.
                myReturn = lista_contatti
            Else
                Call function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message + " - elenco_record_tabella_fondiarticoli", MsgBoxStyle.Critical, "DrateZo")
            myReturn = Nothing
        End Try
        Return myReturn
    End Function
    ''' <summary>
    ''' Fetches one fondiarticoli row by obj.id, using the same joins, zero default for
    ''' plafonscarico and cultivar suffix as the list method; it returns Nothing when no row matches
    ''' or on any error.
    ''' </summary>
    Public Function dettagli_record_tabella_fondiarticoli(ByVal obj As model_fondiarticoli) As model_fondiarticoli
        Dim myReturn As model_fondiarticoli = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim sqlSelect As String = "SELECT idfondo_art,fkfondosog,fkfondo_art,plafon_art,plafonscarico,fondi.descrizione_fondo AS dsfondo,anagrafica.denominazione AS dnanag,articoli.descrizione AS dsart,cultivar.descrizione_cultivar AS dscult FROM ((( fondiarticoli  INNER JOIN fondi ON fondi.id_terreno=fondiarticoli.fkfondosog) INNER JOIN anagrafica ON anagrafica.id_anagrafica=fondi.fk_anagrafica) INNER JOIN articoli ON articoli.id_prodotto=fondiarticoli.fkfondo_art) LEFT JOIN cultivar ON cultivar.id_cultivar=articoli.fkcultivar WHERE idfondo_art=" & obj.id
                Dim myCommand As OleDbCommand = New OleDbCommand(sqlSelect, objcn)
                Call aggiungi_parametro(myCommand, "@idfondo_art", OleDbType.Integer, obj.id)

                myCommand.Connection = objcn
                If Not IsNothing(objTr) Then myCommand.Transaction = objTr
                Dim myReader As OleDbDataReader = myCommand.ExecuteReader()
                myCommand = Nothing

                Try
                ' Only the first row is mapped; idfondo_art is matched for equality, so at most
                ' one row is expected.
                If myReader.HasRows = True Then
                    myReader.Read()
                    Dim risultato As New model_fondiarticoli
                    With risultato
                        .id = CInt(myReader("idfondo_art"))
                        .fkfondosoggetto = CInt(myReader("fkfondosog"))
                        .fkarticolo = CInt(myReader("fkfondo_art"))
                        .plafon = CDbl(myReader("plafon_art"))
                        If IsNumeric(myReader("plafonscarico")) = True Then
                            .plafon_scarico = CDbl(myReader("plafonscarico"))
                        Else
                            .plafon_scarico = 0
                        End If
                        .descrizionefondosoggetto = myReader("dsfondo").ToString
                        .descrizionearticolo = myReader("dsart").ToString
                        If myReader("dscult").ToString <> "" Then
                            .descrizionearticolo = .descrizionearticolo + " - " + myReader("dscult").ToString
                        End If
                    End With
                    myReturn = risultato
                    risultato = Nothing
                End If
                Finally
                myReader.Close()
                End Try
                myReader = Nothing
            Else
                Call function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message + " - dettagli_record_tabella_fondiarticoli", MsgBoxStyle.Critical, "DrateZo")
            myReturn = Nothing
        End Try
        Return myReturn
    End Function

#End Region

#Region "TABELLA CONTATTI"
    ''' <summary>
    ''' Inserts one contatti row under the id the caller supplies, after the same -1 and
    ''' verifica_indice checks used for fondiarticoli, and returns True only when exactly one row
    ''' was written.
    ''' </summary>
    Public Function inserimento_record_tabella_contatti(ByVal obj As model_contatti) As Boolean
        Dim myReturn As Boolean = False
        Try
            If obj.id_contatto = -1 Then
                Call function_dll.msg_Errore_contatore()
                Exit Function
            End If
            If objcn.State = ConnectionState.Open Then
                ' verifica_indice is checked against contatti.id_contatto inside the current
                ' transaction; a False result shows the index error and returns False before
                ' anything is written.
                If verifica_indice("contatti", "id_contatto", "", obj.id_contatto, 0, objcn, objTr) = False Then
                    Call function_dll.msg_Errore_indice()
                    Exit Function
                End If
                Dim sqlInsert As String = "INSERT INTO contatti (id_contatto,fk_anagrafica,referente,telefono,cellulare,fax,email,annotazione,seleziona ) VALUES (@id_contatto,@fk_anagrafica,@referente,@telefono,@cellulare,@fax,@email,@annotazione,@seleziona)"
                Dim myCommand As New OleDbCommand(sqlInsert, objcn)

                Call aggiungi_parametro(myCommand, "@id_contatto", OleDbType.Integer, obj.id_contatto)
                Call aggiungi_parametro(myCommand, "@fk_anagrafica", OleDbType.Integer, obj.fk_anagrafica)
                ' Concatenating with "" turns a Nothing string into an empty string, so these text
                ' columns receive "" rather than a null value.
                Call aggiungi_parametro(myCommand, "@referente", OleDbType.VarChar, obj.referente & "")
                Call aggiungi_parametro(myCommand, "@telefono", OleDbType.VarChar, obj.telefono & "")
                Call aggiungi_parametro(myCommand, "@cellulare", OleDbType.VarChar, obj.cellulare & "")
                Call aggiungi_parametro(myCommand, "@fax", OleDbType.VarChar, obj.fax & "")
                Call aggiungi_parametro(myCommand, "@email", OleDbType.VarChar, obj.email & "")
                Call aggiungi_parametro(myCommand, "@annotazione", OleDbType.VarChar, obj.annotazioni & "")
                ' seleziona is bound as an OleDb Boolean; it is read back with CBool in the list
                ' method.
                Call aggiungi_parametro(myCommand, "@seleziona", OleDbType.Boolean, obj.seleziona)

                If Not IsNothing(objTr) Then myCommand.Transaction = objTr
                Dim result As Integer = myCommand.ExecuteNonQuery()
                myCommand = Nothing
                If result = 1 Then
                    myReturn = True
                End If
            Else
                Call function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            myReturn = False
            MsgBox(ex.Message + " - inserimento_record_tabella_contatti", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return myReturn
    End Function
    ''' <summary>
    ''' Rewrites every editable column of the contatti row whose id_contatto equals obj.id_contatto,
    ''' with Nothing strings stored as empty text as on insert; it returns True only when exactly
    ''' one row changed.
    ''' </summary>
    Public Function aggiornamento_record_tabella_contatti(ByVal obj As model_contatti) As Boolean
        Dim myReturn As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim sqlUpdate As String = "UPDATE contatti SET fk_anagrafica=@fk_anagrafica,referente=@referente,telefono=@telefono,cellulare=@cellulare,fax=@fax,email=@email,annotazione=@annotazione,seleziona=@seleziona WHERE id_contatto=@id_contatto"
                Dim myCommand As New OleDbCommand(sqlUpdate, objcn)

                Call aggiungi_parametro(myCommand, "@fk_anagrafica", OleDbType.Integer, obj.fk_anagrafica)
                Call aggiungi_parametro(myCommand, "@referente", OleDbType.VarChar, obj.referente & "")
                Call aggiungi_parametro(myCommand, "@telefono", OleDbType.VarChar, obj.telefono & "")
                Call aggiungi_parametro(myCommand, "@cellulare", OleDbType.VarChar, obj.cellulare & "")
                Call aggiungi_parametro(myCommand, "@fax", OleDbType.VarChar, obj.fax & "")
                Call aggiungi_parametro(myCommand, "@email", OleDbType.VarChar, obj.email & "")
                Call aggiungi_parametro(myCommand, "@annotazione", OleDbType.VarChar, obj.annotazioni & "")
                Call aggiungi_parametro(myCommand, "@seleziona", OleDbType.Boolean, obj.seleziona)
                ' id_contatto is bound last to line up with the final placeholder in the WHERE
                ' clause, since OleDb matches parameters by position.
                Call aggiungi_parametro(myCommand, "@id_contatto", OleDbType.Integer, obj.id_contatto)
                If Not IsNothing(objTr) Then myCommand.Transaction = objTr
                Dim result As Integer = myCommand.ExecuteNonQuery()
                myCommand = Nothing
                If result = 1 Then
                    myReturn = True
                End If
            Else
                Call function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            myReturn = False
            MsgBox(ex.Message + " - aggiornamento_record_tabella_contatti", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return myReturn
    End Function
    ''' <summary>
    ''' Deletes the contatti row with id_contatto = obj.id_contatto; a missing row, a closed
    ''' connection or an exception all give False.
    ''' </summary>
    Public Function elimina_record_tabella_contatti(ByVal obj As model_contatti) As Boolean
        Dim myReturn As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim StrDelete As String = "DELETE FROM contatti  WHERE id_contatto=@id_contatto"
                Dim myCommand As New OleDbCommand(StrDelete, objcn)
                Call aggiungi_parametro(myCommand, "@id_contatto", OleDbType.Integer, obj.id_contatto)
                If Not IsNothing(objTr) Then myCommand.Transaction = objTr

                Dim result As Integer = myCommand.ExecuteNonQuery()
                myCommand = Nothing

                If result = 1 Then
                    myReturn = True
                End If
            Else
                Call function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            myReturn = False
            MsgBox(ex.Message + " - elimina_record_tabella_contatti", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return myReturn
    End Function
    ''' <summary>
    ''' Lists contatti rows with their owner's denominazione, filtered to one anagrafica when
    ''' obj.fk_anagrafica is non-zero; it returns an empty list when nothing matches and Nothing on
    ''' failure.
    ''' </summary>
    Public Function elenco_record_tabella_contatti(ByVal obj As model_contatti) As List(Of model_contatti)
        Dim myReturn As List(Of model_contatti) = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                ' The short aliases (ref, tel, cel, fx, eml, ant, dssg) are the exact names the
                ' mapping loop reads, so renaming one here means renaming it below as well.
                Dim sqlSelect As String = "SELECT id_contatto,fk_anagrafica,contatti.referente AS ref,contatti.telefono AS tel,contatti.cellulare AS cel,contatti.fax AS fx,contatti.email AS eml,contatti.annotazione AS ant,seleziona,anagrafica.denominazione AS dssg FROM contatti  INNER JOIN anagrafica ON anagrafica.id_anagrafica=contatti.fk_anagrafica"

                If Not IsNothing(obj) Then
                    ' 0 or a Nothing obj means no filter; for example, fk_anagrafica = 7 appends "
                    ' WHERE fk_anagrafica=7".
                    If obj.fk_anagrafica <> 0 Then
                        sqlSelect = sqlSelect + " WHERE fk_anagrafica=" & obj.fk_anagrafica
                    End If
                End If

                Dim myCommand As New OleDbCommand()
                myCommand.CommandText = sqlSelect
                If Not IsNothing(objTr) Then myCommand.Transaction = objTr

                myCommand.Connection = objcn
                Dim myReader As OleDbDataReader = myCommand.ExecuteReader()
                myCommand = Nothing

                Dim lista_contatti As New List(Of model_contatti)
                Try
                If myReader.HasRows Then
                    While myReader.Read()
                        Dim risultato As New model_contatti
                        With risultato
                            .id_contatto = CInt(myReader("id_contatto"))
                            ' The key is converted to text first and then to an Integer, so the
                            ' value must read as a whole number, for example "7" gives 7.
                            .fk_anagrafica = CInt(myReader("fk_anagrafica").ToString)
                            .telefono = myReader("tel").ToString
                            .fax = myReader("fx").ToString
                            .email = myReader("eml").ToString
                            .cellulare = myReader("cel").ToString
                            .referente = myReader("ref").ToString
                            .annotazioni = myReader("ant").ToString
                            ' The column name annotazione is mapped to the model's annotazioni
                            ' property, matching the name used on insert and update.
                            .seleziona = CBool(myReader("seleziona"))
                            .denominazionesoggetto = myReader("dssg").ToString
                        End With
                        lista_contatti.Add(risultato)
                        risultato = Nothing
                    End While
                End If
                Finally
                myReader.Close()
                End Try
                myReader = Nothing

                ' The list is returned only after the reader's Finally has run, so callers never
                ' receive a list built from a half-read result.
                myReturn = lista_contatti
            Else
                Call function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message + " - elenco_record_tabella_contatti", MsgBoxStyle.Critical, "DrateZo")
            myReturn = Nothing
        End Try
        Return myReturn
    End Function
#End Region

End Class
