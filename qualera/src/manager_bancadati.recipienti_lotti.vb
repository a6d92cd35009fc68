' Runs the insert, update, delete, list and detail database commands for the recipienti and lotti
' tables through OLE DB. Each command uses the shared connection objcn and, when it is set, the
' shared transaction objTr. Insert, update and delete return True only when exactly one row is
' affected. The list and detail methods turn reader rows into model_recipienti objects, adding
' warehouse and unit descriptions from LEFT JOINs. Every method checks first that objcn is open,
' and any exception is shown in a message box and turned into False or Nothing, so callers see
' only the return value.
Partial Public Class manager_bancadati
	Inherits Database

#Region "RECIPIENTI"
	Public Function inserimento_record_tabella_recipienti(ByVal obj As model_recipienti) As Boolean
		Dim valore_di_ritorno As Boolean = False
		Try
			' An id of -1 stops the insert before any database work, and Exit Function returns the
			' Boolean default, False, to the caller.
			If obj.id_recipiente = -1 Then function_dll.msg_Errore_contatore() : Exit Function
			If objcn.State = ConnectionState.Open Then
				' verifica_indice gets the table, the key column and the id; when it returns False
				' an error message is shown and the insert ends with False, and nothing is
				' written.
				If verifica_indice("recipienti", "idrecipiente", "", obj.id_recipiente, 0, objcn, objTr) = False Then function_dll.msg_Errore_indice() : Exit Function
				Dim sql As String = "INSERT INTO recipienti (idrecipiente,dataregistrazione,fkmagazzino,codice,capacita,affitto,cfpiloc,datafinecontratto,espsian,fkregistro,posizione,fkums,idltrec1,nascrec) VALUES (@idrecipiente,@dataregistrazione,@fkmagazzino,@codice,@capacita,@affitto,@cfpiloc,@datafinecontratto,@espsian,@fkregistro,@posizione,@fkums,@idltrec1,@nascrec)"
				Dim cmd As Data.OleDb.OleDbCommand = New Data.OleDb.OleDbCommand(sql, objcn)
				' OLE DB binds parameters by position, not by name, so they must be added in the
				' same order as the placeholders in the VALUES list.
				aggiungi_parametro(cmd, "@idrecipiente", Data.OleDb.OleDbType.Integer, obj.id_recipiente)
				aggiungi_parametro(cmd, "@dataregistrazione", Data.OleDb.OleDbType.Date, obj.data_registrazione)
				aggiungi_parametro(cmd, "@fkmagazzino", Data.OleDb.OleDbType.Integer, obj.fk_magazzino)
				' Concatenating with "" turns a Nothing string into an empty string, so the
				' VarChar column gets "" rather than NULL.
				aggiungi_parametro(cmd, "@codice", Data.OleDb.OleDbType.VarChar, obj.codice_recipiente & "")
				aggiungi_parametro(cmd, "@capacita", Data.OleDb.OleDbType.Double, obj.capacita)
				aggiungi_parametro(cmd, "@affitto", Data.OleDb.OleDbType.Boolean, obj.affitto)
				aggiungi_parametro(cmd, "@cfpiloc", Data.OleDb.OleDbType.VarChar, obj.codfisc_locatore & "")
				' Only a value that IsDate accepts is bound as a date; anything else goes in as
				' DBNull, so the contract end date is stored as NULL.
				If IsDate(obj.data_fine_contratto) = True Then
					aggiungi_parametro(cmd, "@datafinecontratto", Data.OleDb.OleDbType.Date, obj.data_fine_contratto)
				Else
					cmd.Parameters.AddWithValue("@data_di_nascita", DBNull.Value)
				End If
				aggiungi_parametro(cmd, "@espsian", Data.OleDb.OleDbType.Boolean, obj.esporta_sian)
				aggiungi_parametro(cmd, "@fkregistro", Data.OleDb.OleDbType.Integer, obj.fkregistro)
				aggiungi_parametro(cmd, "@posizione", Data.OleDb.OleDbType.Integer, obj.posizione)
				aggiungi_parametro(cmd, "@fkums", Data.OleDb.OleDbType.Integer, obj.fkum)
				aggiungi_parametro(cmd, "@idltrec1", Data.OleDb.OleDbType.VarChar, obj.idlottorec & "")
				aggiungi_parametro(cmd, "@nascrec", Data.OleDb.OleDbType.Boolean, obj.nascondi_recipiente)
				' A command on a connection with an open OLE DB transaction must carry that
				' transaction or it fails, so objTr is attached whenever the caller has started
				' one.
				If IsNothing(objTr) = False Then cmd.Transaction = objTr
				Dim i As Integer = cmd.ExecuteNonQuery()
				cmd = Nothing
				' Any count other than one, such as 0 when nothing was written, leaves the result
				' False.
				If i = 1 Then valore_di_ritorno = True
			Else
				function_dll.msg_Errore_connesione_database()
			End If
		Catch ex As Exception
			' The exception does not reach the caller: a message box names this method and the
			' caller just gets False.
			valore_di_ritorno = False
			MsgBox(ex.Message & " - inserimento_record_tabella_recipienti", MsgBoxStyle.Critical, "DrateZo")
		End Try
		Return valore_di_ritorno
	End Function

	Public Function aggiornamento_record_tabella_recipienti(ByVal obj As model_recipienti) As Boolean
		Dim valore_di_ritorno As Boolean = False
		Try
			If Me.objcn.State = ConnectionState.Open Then
				' The key goes last in the WHERE clause, so @idrecipiente must be the last
				' parameter added for the positional binding to match.
				Dim sql As String = "UPDATE recipienti SET dataregistrazione=@dataregistrazione,fkmagazzino=@fkmagazzino,codice=@codice,capacita=@capacita,affitto=@affitto,cfpiloc=@cfpiloc,datafinecontratto=@datafinecontratto,espsian=@espsian,fkregistro=@fkregistro,posizione=@posizione,fkums=@fkums,idltrec1=@idltrec1,nascrec=@nascrec WHERE idrecipiente=@idrecipiente"
				Dim cmd As Data.OleDb.OleDbCommand = New Data.OleDb.OleDbCommand(sql, Me.objcn)
				aggiungi_parametro(cmd, "@dataregistrazione", Data.OleDb.OleDbType.Date, obj.data_registrazione)
				aggiungi_parametro(cmd, "@fkmagazzino", Data.OleDb.OleDbType.Integer, obj.fk_magazzino)
				aggiungi_parametro(cmd, "@codice", Data.OleDb.OleDbType.VarChar, obj.codice_recipiente & "")
				aggiungi_parametro(cmd, "@capacita", Data.OleDb.OleDbType.Double, obj.capacita)
				aggiungi_parametro(cmd, "@affitto", Data.OleDb.OleDbType.Boolean, obj.affitto)
				aggiungi_parametro(cmd, "@cfpiloc", Data.OleDb.OleDbType.VarChar, obj.codfisc_locatore & "")
				If IsDate(obj.data_fine_contratto) = True Then
					aggiungi_parametro(cmd, "@datafinecontratto", Data.OleDb.OleDbType.Date, obj.data_fine_contratto)
				Else
					' A contract end date that IsDate rejects is written as NULL, which clears any
					' date already stored.
					cmd.Parameters.AddWithValue("@datafinecontratto", DBNull.Value)
				End If
				aggiungi_parametro(cmd, "@espsian", Data.OleDb.OleDbType.Boolean, obj.esporta_sian)
				aggiungi_parametro(cmd, "@fkregistro", Data.OleDb.OleDbType.Integer, obj.fkregistro)
				aggiungi_parametro(cmd, "@posizione", Data.OleDb.OleDbType.Integer, obj.posizione)
				aggiungi_parametro(cmd, "@fkums", Data.OleDb.OleDbType.Integer, obj.fkum)
				aggiungi_parametro(cmd, "@idltrec1", Data.OleDb.OleDbType.VarChar, obj.idlottorec & "")
				aggiungi_parametro(cmd, "@nascrec", Data.OleDb.OleDbType.Boolean, obj.nascondi_recipiente)
				aggiungi_parametro(cmd, "@idrecipiente", Data.OleDb.OleDbType.Integer, obj.id_recipiente)
				If IsNothing(objTr) = False Then cmd.Transaction = objTr
				Dim i As Integer = cmd.ExecuteNonQuery()
				cmd = Nothing
				' If no row has this idrecipiente, zero rows change and the method returns False
				' without an error message.
				If i = 1 Then valore_di_ritorno = True
			Else
				function_dll.msg_Errore_connesione_database()
			End If
		Catch ex As Exception
			valore_di_ritorno = False
			MsgBox(ex.Message & " - aggiornamento_record_tabella_recipienti", MsgBoxStyle.Critical, "DrateZo")
		End Try
		Return valore_di_ritorno
	End Function

	Public Function elimina_record_tabella_recipienti(ByVal obj As model_recipienti) As Boolean
		Dim valore_di_ritorno As Boolean = False
		Try
			If Me.objcn.State = ConnectionState.Open Then
				' The row is found by idrecipiente only; other fields of obj are ignored.
				Dim sql As String = "DELETE FROM recipienti  WHERE idrecipiente=@idrecipiente"
				Dim cmd As Data.OleDb.OleDbCommand = New Data.OleDb.OleDbCommand(sql, Me.objcn)
				aggiungi_parametro(cmd, "@idrecipiente", Data.OleDb.OleDbType.Integer, obj.id_recipiente)
				If IsNothing(objTr) = False Then cmd.Transaction = objTr
				Dim i As Integer = cmd.ExecuteNonQuery()
				cmd = Nothing
				' Deleting an id that does not exist affects zero rows and returns False.
				If i = 1 Then valore_di_ritorno = True
			Else
				function_dll.msg_Errore_connesione_database()
			End If
		Catch ex As Exception
			valore_di_ritorno = False
			MsgBox(ex.Message & " - elimina_record_tabella_recipienti", MsgBoxStyle.Critical, "DrateZo")
		End Try
		Return valore_di_ritorno
	End Function

	''' <summary>
	''' obj may be Nothing, and then all recipients are listed; it is used only as a filter on
	''' fk_magazzino.
	''' </summary>
	Public Function elenco_record_tabella_recipienti(ByVal obj As model_recipienti) As List(Of model_recipienti)
		' The result stays Nothing when the connection is closed or an error occurs. A query with
		' no rows gives an empty list instead.
		Dim valore_di_ritorno As List(Of model_recipienti) = Nothing
		Dim dr As Data.OleDb.OleDbDataReader = Nothing
		Try
			If Me.objcn.State = ConnectionState.Open Then
				' The list query leaves out fkregistro, idltrec1 and nascrec, so those fields keep
				' the model's defaults in listed items; dettagli_record_tabella_recipienti reads
				' them.
				Dim sql As String = "SELECT idrecipiente,dataregistrazione,fkmagazzino,magazzini.descrizione_magazzino AS dsmag,codice,capacita,affitto,cfpiloc,datafinecontratto,espsian,posizione,fkums,blocco,unita_misura.descrizione_um AS dsum FROM (recipienti " & _
					 " LEFT JOIN unita_misura ON unita_misura.id_um=recipienti.fkums) LEFT JOIN magazzini ON magazzini.id_magazzino=recipienti.fkmagazzino"
				Dim cmd As New Data.OleDb.OleDbCommand
				If IsNothing(obj) = False Then
					' Comparing with Nothing tests against the type's default value, so a numeric
					' fk_magazzino of 0 adds no WHERE clause and every warehouse is listed.
					If obj.fk_magazzino <> Nothing Then
						sql &= " WHERE fkmagazzino=@fkmagazzino"
						aggiungi_parametro(cmd, "@fkmagazzino", Data.OleDb.OleDbType.Integer, obj.fk_magazzino)
					End If
				End If
				' Rows come back sorted by posizione. This follows the optional WHERE so the
				' clauses stay in valid SQL order.
				sql &= " ORDER BY posizione"
				cmd.CommandText = sql
				If IsNothing(objTr) = False Then cmd.Transaction = objTr
				' The command is built piece by piece here: text, transaction and connection are
				' all set before ExecuteReader, which needs an open connection.
				cmd.Connection = Me.objcn
				dr = cmd.ExecuteReader
				' Dropping the command reference does not close the reader, which keeps reading
				' from objcn until it is closed.
				cmd = Nothing
				Dim lista As New List(Of model_recipienti)
				If dr.HasRows Then
					Do While dr.Read
						Dim ogg As New model_recipienti
						With ogg
							' Columns read without checks, such as the key, date, capacity and
							' flags, must not be NULL; a DBNull there raises an error, the catch
							' block runs and the whole list is lost as Nothing.
							.id_recipiente = dr("idrecipiente")
							.data_registrazione = dr("dataregistrazione")
							.fk_magazzino = dr("fkmagazzino")
							' With a LEFT JOIN, a recipient whose warehouse or unit has no match
							' gets DBNull for dsmag or dsum, and ToString turns that into "".
							.denominazione_magazzino = dr("dsmag").ToString
							.codice_recipiente = dr("codice").ToString
							.capacita = dr("capacita")
							.affitto = dr("affitto")
							.codfisc_locatore = dr("cfpiloc").ToString
							' A NULL contract end date fails IsDate, so the model field is set to
							' Nothing rather than getting a DBNull.
							If IsDate(dr("datafinecontratto")) Then
								.data_fine_contratto = dr("datafinecontratto")
							Else
								.data_fine_contratto = Nothing
							End If
							.esporta_sian = dr("espsian")
							.posizione = dr("posizione")
							' fkums can be NULL; IsNumeric rejects DBNull, so the unit key becomes
							' 0 in that case.
							If IsNumeric(dr("fkums")) Then
								.fkum = dr("fkums")
							Else
								.fkum = 0
							End If
							.um = dr("dsum").ToString
						End With
						lista.Add(ogg) : ogg = Nothing
					Loop
				End If
				' The reader must be closed before any other command runs on objcn, since it holds
				' the connection while open.
				dr.Close() : dr = Nothing
				valore_di_ritorno = lista
			Else
				function_dll.msg_Errore_connesione_database()
			End If
		Catch ex As Exception
			' On an error the reader may still be open, so it is closed here to free the
			' connection for later calls.
			If dr IsNot Nothing Then dr.Close()
			MsgBox(ex.Message & " - elenco_record_tabella_recipienti", MsgBoxStyle.Critical, "DrateZo")
			valore_di_ritorno = Nothing
		End Try
		Return valore_di_ritorno
	End Function

	''' <summary>
	''' Only obj.id_recipiente is used, and the result is a new model object, not obj filled in.
	''' </summary>
	Public Function dettagli_record_tabella_recipienti(ByVal obj As model_recipienti) As model_recipienti
		Dim valore_di_ritorno As model_recipienti = Nothing
		Dim dr As Data.OleDb.OleDbDataReader = Nothing
		Try
			If Me.objcn.State = ConnectionState.Open Then
				Dim sql As String = "SELECT idrecipiente,dataregistrazione,fkmagazzino,magazzini.descrizione_magazzino AS dsmag,codice,capacita,affitto,cfpiloc,datafinecontratto,espsian,fkregistro,posizione,fkums,idltrec1,nascrec,unita_misura.descrizione_um AS dsum FROM (recipienti " & _
						" LEFT JOIN unita_misura ON unita_misura.id_um=recipienti.fkums) LEFT JOIN magazzini ON magazzini.id_magazzino=recipienti.fkmagazzino WHERE idrecipiente=@idrecipiente"
				Dim cmd As New Data.OleDb.OleDbCommand
				aggiungi_parametro(cmd, "@idrecipiente", Data.OleDb.OleDbType.Integer, obj.id_recipiente)
				cmd.CommandText = sql
				cmd.Connection = Me.objcn
				If IsNothing(objTr) = False Then cmd.Transaction = objTr
				dr = cmd.ExecuteReader
				cmd = Nothing
				' With no matching row the method returns Nothing, the same value as after an
				' error, so callers cannot tell the two apart.
				If dr.HasRows Then
					' Only the first row is read; since idrecipiente is the lookup key, at most
					' one row is expected.
					dr.Read()
					Dim ogg As New model_recipienti
					With ogg
						.id_recipiente = dr("idrecipiente")
						.data_registrazione = dr("dataregistrazione")
						.fk_magazzino = dr("fkmagazzino")
						.denominazione_magazzino = dr("dsmag").ToString
						.codice_recipiente = dr("codice").ToString
						.capacita = dr("capacita")
						.affitto = dr("affitto")
						.codfisc_locatore = dr("cfpiloc").ToString
						If IsDate(dr("datafinecontratto")) Then
							.data_fine_contratto = dr("datafinecontratto")
						Else
							.data_fine_contratto = Nothing
						End If
						.esporta_sian = dr("espsian")
						' Unlike the list query, this one reads fkregistro, idltrec1 and nascrec,
						' so it is the way to get a fully populated recipient.
						.fkregistro = dr("fkregistro")
						.posizione = dr("posizione")
						If IsNumeric(dr("fkums")) Then
							.fkum = dr("fkums")
						Else
							.fkum = 0
						End If
						.um = dr("dsum").ToString
						' idltrec1 goes through ToString, so a NULL becomes ""; nascrec is
						' assigned directly and must not be NULL.
						.idlottorec = dr("idltrec1").ToString
						.nascondi_recipiente = dr("nascrec")
					End With
					valore_di_ritorno = ogg : ogg = Nothing
				End If
				dr.Close() : dr = Nothing
			Else
				function_dll.msg_Errore_connesione_database()
			End If
		Catch ex As Exception
			' Closing the reader in the catch block keeps a failed lookup from leaving objcn busy
			' for later commands.
			If dr IsNot Nothing Then dr.Close()
			MsgBox(ex.Message & " - dettagli_record_tabella_recipienti", MsgBoxStyle.Critical, "DrateZo")
			valore_di_ritorno = Nothing
		End Try
		Return valore_di_ritorno
	End Function
#End Region

#Region "LOTTI"
	''' <summary>
	''' Lotti rows have two ids: id_lotto is only written on insert, while idlotto (from
	''' id_lotto_indice) is the key that the index check, update and delete use.
	''' </summary>
	Public Function inserimento_record_tabella_lotti(ByVal obj As model_lotti) As Boolean
		Dim valore_di_ritorno As Boolean = False
		Try
			' An id_lotto_indice of -1 ends the insert with False before the connection is even
			' checked.
			If obj.id_lotto_indice = -1 Then function_dll.msg_Errore_contatore() : Exit Function
			If objcn.State = ConnectionState.Open Then
				' The index check runs on idlotto with id_lotto_indice, not on id_lotto.
				If verifica_indice("lotti", "idlotto", "", obj.id_lotto_indice, 0, objcn, objTr) = False Then function_dll.msg_Errore_indice() : Exit Function
				Dim sql As String = "INSERT INTO lotti (id_lotto,idlotto,codice_lotto,data_creazione,fk_articolo,fk_anagrafica,anno,dtscad,annata1,fkumsl,fkfondo_1,dtdoclt,ndoclt,fkmg,fkrc) VALUES (@id_lotto,@idlotto,@codice_lotto,@data_creazione,@fk_articolo,@fk_anagrafica,@anno,@dtscad,@annata1,@fkumsl,@fkfondo_1,@dtdoclt,@ndoclt,@fkmg,@fkrc)"
				Dim cmd As Data.OleDb.OleDbCommand = New Data.OleDb.OleDbCommand(sql, objcn)
				aggiungi_parametro(cmd, "@id_lotto", Data.OleDb.OleDbType.Integer, obj.id_lotto)
				aggiungi_parametro(cmd, "@idlotto", Data.OleDb.OleDbType.Integer, obj.id_lotto_indice)
				aggiungi_parametro(cmd, "@codice_lotto", Data.OleDb.OleDbType.VarChar, obj.codice_lotto & "")
				aggiungi_parametro(cmd, "@data_creazione", Data.OleDb.OleDbType.Date, obj.data_creazione)
				aggiungi_parametro(cmd, "@fk_articolo", Data.OleDb.OleDbType.Integer, obj.fk_articolo)
				' The model field fk_fornitore goes into the column fk_anagrafica.
				aggiungi_parametro(cmd, "@fk_anagrafica", Data.OleDb.OleDbType.Integer, obj.fk_fornitore)
				aggiungi_parametro(cmd, "@anno", Data.OleDb.OleDbType.Integer, obj.anno)
				' The expiry date and the document date each go in as NULL when IsDate rejects
				' them, so both are optional in the table.
				If IsDate(obj.data_scadenza) = True Then
					aggiungi_parametro(cmd, "@dtscad", Data.OleDb.OleDbType.Date, obj.data_scadenza)
				Else
					cmd.Parameters.AddWithValue("@dtscad", DBNull.Value)
				End If
				aggiungi_parametro(cmd, "@annata1", Data.OleDb.OleDbType.VarChar, obj.annata & "")
				aggiungi_parametro(cmd, "@fkumsl", Data.OleDb.OleDbType.Integer, obj.fkum)
				aggiungi_parametro(cmd, "@fkfondo_1", Data.OleDb.OleDbType.Integer, obj.fkfondo_1)
				If IsDate(obj.data_documento) = True Then
					aggiungi_parametro(cmd, "@dtdoclt", Data.OleDb.OleDbType.Date, obj.data_documento)
				Else
					cmd.Parameters.AddWithValue("@dtdoclt", DBNull.Value)
				End If
				' The document number is stored as text; a Nothing value becomes "" instead of
				' NULL.
				aggiungi_parametro(cmd, "@ndoclt", Data.OleDb.OleDbType.VarChar, obj.numero_documento & "")
				aggiungi_parametro(cmd, "@fkmg", Data.OleDb.OleDbType.Integer, obj.fk_magazzino)
				aggiungi_parametro(cmd, "@fkrc", Data.OleDb.OleDbType.Integer, obj.fk_recipiente)
				If IsNothing(objTr) = False Then cmd.Transaction = objTr
				Dim i As Integer = cmd.ExecuteNonQuery()
				cmd = Nothing
				If i = 1 Then valore_di_ritorno = True
			Else
				function_dll.msg_Errore_connesione_database()
			End If
		Catch ex As Exception
			valore_di_ritorno = False
			MsgBox(ex.Message & " - inserimento_record_tabella_lotti", MsgBoxStyle.Critical, "DrateZo")
		End Try
		Return valore_di_ritorno
	End Function

	Public Function aggiornamento_record_tabella_lotti(ByVal obj As model_lotti) As Boolean
		Dim valore_di_ritorno As Boolean = False
		Try
			If Me.objcn.State = ConnectionState.Open Then
				' id_lotto is not in the SET list, so an update never changes it; rows are matched
				' only on idlotto.
				Dim sql As String = "UPDATE lotti SET codice_lotto=@codice_lotto,data_creazione=@data_creazione,fk_articolo=@fk_articolo,fk_anagrafica=@fk_anagrafica,anno=@anno,dtscad=@dtscad,annata1=@annata1,fkumsl=@fkumsl,fkfondo_1=@fkfondo_1,dtdoclt=@dtdoclt,ndoclt=@ndoclt,fkmg=@fkmg,fkrc=@fkrc WHERE idlotto=@idlotto"
				Dim cmd As Data.OleDb.OleDbCommand = New Data.OleDb.OleDbCommand(sql, Me.objcn)
				aggiungi_parametro(cmd, "@codice_lotto", Data.OleDb.OleDbType.VarChar, obj.codice_lotto & "")
				aggiungi_parametro(cmd, "@data_creazione", Data.OleDb.OleDbType.Date, obj.data_creazione)
				aggiungi_parametro(cmd, "@fk_articolo", Data.OleDb.OleDbType.Integer, obj.fk_articolo)
				aggiungi_parametro(cmd, "@fk_anagrafica", Data.OleDb.OleDbType.Integer, obj.fk_fornitore)
				aggiungi_parametro(cmd, "@anno", Data.OleDb.OleDbType.Integer, obj.anno)
				If IsDate(obj.data_scadenza) = True Then
					aggiungi_parametro(cmd, "@dtscad", Data.OleDb.OleDbType.Date, obj.data_scadenza)
				Else
					cmd.Parameters.AddWithValue("@dtscad", DBNull.Value)
				End If
				aggiungi_parametro(cmd, "@annata1", Data.OleDb.OleDbType.VarChar, obj.annata & "")
				aggiungi_parametro(cmd, "@fkumsl", Data.OleDb.OleDbType.Integer, obj.fkum)
				aggiungi_parametro(cmd, "@fkfondo_1", Data.OleDb.OleDbType.Integer, obj.fkfondo_1)
				If IsDate(obj.data_documento) = True Then
					aggiungi_parametro(cmd, "@dtdoclt", Data.OleDb.OleDbType.Date, obj.data_documento)
				Else
					cmd.Parameters.AddWithValue("@dtdoclt", DBNull.Value)
				End If
				aggiungi_parametro(cmd, "@ndoclt", Data.OleDb.OleDbType.VarChar, obj.numero_documento & "")
				aggiungi_parametro(cmd, "@fkmg", Data.OleDb.OleDbType.Integer, obj.fk_magazzino)
				aggiungi_parametro(cmd, "@fkrc", Data.OleDb.OleDbType.Integer, obj.fk_recipiente)
				' The key parameter comes last to match the WHERE placeholder, since OLE DB binds
				' parameters in the order they are added.
				aggiungi_parametro(cmd, "@idlotto", Data.OleDb.OleDbType.Integer, obj.id_lotto_indice)
				If IsNothing(objTr) = False Then cmd.Transaction = objTr
				Dim i As Integer = cmd.ExecuteNonQuery()
				cmd = Nothing
				' An id_lotto_indice that matches no row changes nothing and returns False without
				' an error message.
				If i = 1 Then valore_di_ritorno = True
			Else
				function_dll.msg_Errore_connesione_database()
			End If
		Catch ex As Exception
			valore_di_ritorno = False
			MsgBox(ex.Message & " - aggiornamento_record_tabella_lotti", MsgBoxStyle.Critical, "DrateZo")
		End Try
		Return valore_di_ritorno
	End Function

	Public Function elimina_record_tabella_lotti(ByVal obj As model_lotti) As Boolean
		Dim valore_di_ritorno As Boolean = False
		Try
			If Me.objcn.State = ConnectionState.Open Then
				' The delete matches on idlotto, so obj only needs id_lotto_indice set.
				Dim sql As String = "DELETE FROM lotti  WHERE idlotto=@idlotto"
				Dim cmd As Data.OleDb.OleDbCommand = New Data.OleDb.OleDbCommand(sql, Me.objcn)
				aggiungi_parametro(cmd, "@idlotto", Data.OleDb.OleDbType.Integer, obj.id_lotto_indice)
				If IsNothing(objTr) = False Then cmd.Transaction = objTr
				Dim i As Integer = cmd.ExecuteNonQuery()
				cmd = Nothing
				' True means exactly one lot was removed; a missing id gives False.
				If i = 1 Then valore_di_ritorno = True
			Else
				function_dll.msg_Errore_connesione_database()
			End If
		Catch ex As Exception
			valore_di_ritorno = False
			MsgBox(ex.Message & " - elimina_record_tabella_lotti", MsgBoxStyle.Critical, "DrateZo")
		End Try
		Return valore_di_ritorno
	End Function
#End Region

End Class
