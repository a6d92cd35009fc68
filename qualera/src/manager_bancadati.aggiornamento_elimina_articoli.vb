' Saves changes to product rows in the articoli table and deactivates them, using the shared OleDb
' connection objcn and, when one is pending, the transaction objTr. Both methods follow the same
' path: they check that the connection is open, build a parameterised command from a
' model_articoli, execute it, and return True only when exactly one row was affected. Deletion is
' logical: the row stays in the table and is flagged through disattivaart. Errors are never
' rethrown; they are shown in a message box and become a False result, so callers learn of a
' failure only from the return value.
Partial Public Class manager_bancadati
    Inherits Database


#Region "tabella prodotti"
    ''' <summary>
    ''' Overwrites every editable column of the product identified by obj.id_prodotto with the
    ''' values in obj, so any property left unset in obj overwrites the stored column too. It
    ''' returns False when the connection is closed, when no row or more than one row matches, or on
    ''' any exception.
    ''' </summary>
    Public Function aggiornamento_record_tabella_articoli(ByVal obj As model_articoli) As Boolean
        Dim ritorno As Boolean = False
        Try

            ' On a closed connection nothing is executed and no exception is raised; the user is
            ' notified and the method returns its initial False.
            If Me.objcn.State = ConnectionState.Open Then

                ' OleDb binds parameters by position, not by name, so the aggiungi_parametro calls
                ' below must add them in exactly the order their placeholders appear in this text.
                ' Inserting a column here without adding its parameter at the same point shifts
                ' every later value into the wrong column.
                Dim query_update As String = "UPDATE articoli SET codice=@codice,descrizione=@descrizione," &
                                                                 "fk_categoria=@fk_categoria,fk_sottocategoria=@fk_sottocategoria,fk_um=@fk_um," &
                                                                 "prezzo_acquisto_netto=@prezzo_acquisto_netto,prezzo_acquisto_ivato=@prezzo_acquisto_ivato," &
                                                                 "fk_iva=@fk_iva,fk_anagrafica=@fk_anagrafica,codice_fornitore=@codice_fornitore," &
                                                                 "scorta_minima=@scorta_minima,riordino=@riordino,barcode=@barcode," &
                                                                 "annotazioni=@annotazioni,blocca_prezzo=@blocca_prezzo,prezzo_netto_vendita=@prezzo_netto_vendita," &
                                                                 "fk_idcatsian=@fk_idcatsian,dscatsian=@dscatsian,fk_idorsian=@fk_idorsian,dsorsian=@dsorsian," &
                                                                 "dsorsp=@dsorsp,psp=@psp,ef=@ef,bio=@bio,fkcultivar=@fkcultivar,fkregistro=@fkregistro,codlottoconf=@codlottoconf,ct=@ct,incv=@incv," &
                                                                 "artsian=@artsian,pz1=@pz1,pz2=@pz2,pz3=@pz3,pz4=@pz4,pz5=@pz5,pz6=@pz6,pz7=@pz7,pz8=@pz8,pz9=@pz9," &
                                                                 "iv1=@iv1,iv2=@iv2,iv3=@iv3,iv4=@iv4,iv5=@iv5,iv6=@iv6,iv7=@iv7,iv8=@iv8,iv9=@iv9,dscmr=@dscmr," &
                                                                 "nmcl=@nmcl,peso=@peso,predacqua=@predacqua,preddop=@preddop,predbio=@predbio,pcolore=@pcolore," &
                                                                 "pscalarino=@pscalarino,tiplst=@tiplst,f2=@f2,f3=@f3,f4=@f4,f5=@f5,pathart=@pathart " &
                                                                 "WHERE id_prodotto=@id_prodotto"

                Dim comando_update As New OleDb.OleDbCommand(query_update, Me.objcn)

                ' Concatenating with "" turns a Nothing string property into an empty string, so
                ' text columns receive "" rather than a null parameter value.
                aggiungi_parametro(comando_update, "@codice", OleDb.OleDbType.VarChar, obj.codice & "")
                aggiungi_parametro(comando_update, "@descrizione", OleDb.OleDbType.VarChar, obj.descrizione & "")
                aggiungi_parametro(comando_update, "@fk_categoria", OleDb.OleDbType.Integer, obj.fk_idcategoria)
                aggiungi_parametro(comando_update, "@fk_sottocategoria", OleDb.OleDbType.Integer, obj.fk_idsottocategoria)
                aggiungi_parametro(comando_update, "@fk_um", OleDb.OleDbType.Integer, obj.fk_idum)
                aggiungi_parametro(comando_update, "@prezzo_acquisto_netto", OleDb.OleDbType.Double, obj.prezzo_acquistonetto)
                aggiungi_parametro(comando_update, "@prezzo_acquisto_ivato", OleDb.OleDbType.Double, obj.prezzo_acquistoivato)
                aggiungi_parametro(comando_update, "@fk_iva", OleDb.OleDbType.Integer, obj.fk_idiva)
                aggiungi_parametro(comando_update, "@fk_anagrafica", OleDb.OleDbType.Integer, obj.fk_idanagrafica)
                aggiungi_parametro(comando_update, "@codice_fornitore", OleDb.OleDbType.VarChar, obj.codice_fornitore & "")
                aggiungi_parametro(comando_update, "@scorta_minima", OleDb.OleDbType.Double, obj.scorta_minima)
                aggiungi_parametro(comando_update, "@riordino", OleDb.OleDbType.Integer, obj.riordino)
                aggiungi_parametro(comando_update, "@barcode", OleDb.OleDbType.VarChar, obj.barcode & "")
                ' Free-text fields such as annotazioni, dsorsp, pcolore, pscalarino and pathart
                ' are bound as LongVarChar, while short codes and descriptions use VarChar.
                aggiungi_parametro(comando_update, "@annotazioni", OleDb.OleDbType.LongVarChar, obj.annotazione & "")
                aggiungi_parametro(comando_update, "@blocca_prezzo", OleDb.OleDbType.Boolean, obj.blocca_prezzo)
                aggiungi_parametro(comando_update, "@prezzo_netto_vendita", OleDb.OleDbType.Double, obj.prezzo_vendita_netto)
                aggiungi_parametro(comando_update, "@fk_idcatsian", OleDb.OleDbType.Integer, obj.fk_categoria_sian)
                aggiungi_parametro(comando_update, "@dscatsian", OleDb.OleDbType.VarChar, obj.descrizione_categoria_sian & "")
                aggiungi_parametro(comando_update, "@fk_idorsian", OleDb.OleDbType.Integer, obj.fk_origine_sian)
                aggiungi_parametro(comando_update, "@dsorsian", OleDb.OleDbType.VarChar, obj.descrizione_origine_sian & "")
                aggiungi_parametro(comando_update, "@dsorsp", OleDb.OleDbType.LongVarChar, obj.descrizione_origine_specifica_sian & "")
                aggiungi_parametro(comando_update, "@psp", OleDb.OleDbType.Boolean, obj.prima_spremitura)
                aggiungi_parametro(comando_update, "@ef", OleDb.OleDbType.Boolean, obj.estratto_a_freddo)
                aggiungi_parametro(comando_update, "@bio", OleDb.OleDbType.Boolean, obj.biologico)
                aggiungi_parametro(comando_update, "@fkcultivar", OleDb.OleDbType.Integer, obj.fk_cultivar)
                aggiungi_parametro(comando_update, "@fkregistro", OleDb.OleDbType.Integer, obj.fkregistro)
                aggiungi_parametro(comando_update, "@codlottoconf", OleDb.OleDbType.VarChar, obj.codice_lotto & "")
                aggiungi_parametro(comando_update, "@ct", OleDb.OleDbType.Boolean, obj.conto_terzi)
                aggiungi_parametro(comando_update, "@incv", OleDb.OleDbType.Boolean, obj.in_conversione)
                aggiungi_parametro(comando_update, "@artsian", OleDb.OleDbType.Boolean, obj.sian)
                ' The nine pz values and the nine iv flags below follow the pz1..pz9 and iv1..iv9
                ' order of the SET list; keep both sequences in that order.
                aggiungi_parametro(comando_update, "@pz1", OleDb.OleDbType.Double, obj.prezzo1)
                aggiungi_parametro(comando_update, "@pz2", OleDb.OleDbType.Double, obj.prezzo2)
                aggiungi_parametro(comando_update, "@pz3", OleDb.OleDbType.Double, obj.prezzo3)
                aggiungi_parametro(comando_update, "@pz4", OleDb.OleDbType.Double, obj.prezzo4)
                aggiungi_parametro(comando_update, "@pz5", OleDb.OleDbType.Double, obj.prezzo5)
                aggiungi_parametro(comando_update, "@pz6", OleDb.OleDbType.Double, obj.prezzo6)
                aggiungi_parametro(comando_update, "@pz7", OleDb.OleDbType.Double, obj.prezzo7)
                aggiungi_parametro(comando_update, "@pz8", OleDb.OleDbType.Double, obj.prezzo8)
                aggiungi_parametro(comando_update, "@pz9", OleDb.OleDbType.Double, obj.prezzo9)
                aggiungi_parametro(comando_update, "@iv1", OleDb.OleDbType.Boolean, obj.ivato_1)
                aggiungi_parametro(comando_update, "@iv2", OleDb.OleDbType.Boolean, obj.ivato_2)
                aggiungi_parametro(comando_update, "@iv3", OleDb.OleDbType.Boolean, obj.ivato_3)
                aggiungi_parametro(comando_update, "@iv4", OleDb.OleDbType.Boolean, obj.ivato_4)
                aggiungi_parametro(comando_update, "@iv5", OleDb.OleDbType.Boolean, obj.ivato_5)
                aggiungi_parametro(comando_update, "@iv6", OleDb.OleDbType.Boolean, obj.ivato_6)
                aggiungi_parametro(comando_update, "@iv7", OleDb.OleDbType.Boolean, obj.ivato_7)
                aggiungi_parametro(comando_update, "@iv8", OleDb.OleDbType.Boolean, obj.ivato_8)
                aggiungi_parametro(comando_update, "@iv9", OleDb.OleDbType.Boolean, obj.ivato_9)
                aggiungi_parametro(comando_update, "@dscmr", OleDb.OleDbType.VarChar, obj.descrizione_cmr & "")
                aggiungi_parametro(comando_update, "@nmcl", OleDb.OleDbType.VarChar, obj.nomeclatura & "")
                aggiungi_parametro(comando_update, "@peso", OleDb.OleDbType.Double, obj.peso)
                aggiungi_parametro(comando_update, "@predacqua", OleDb.OleDbType.Boolean, obj.pred_acqua)
                aggiungi_parametro(comando_update, "@preddop", OleDb.OleDbType.Boolean, obj.pred_dop)
                aggiungi_parametro(comando_update, "@predbio", OleDb.OleDbType.Boolean, obj.pred_bio)
                aggiungi_parametro(comando_update, "@pcolore", OleDb.OleDbType.LongVarChar, obj.colore & "")
                aggiungi_parametro(comando_update, "@pscalarino", OleDb.OleDbType.LongVarChar, obj.scalarino & "")
                aggiungi_parametro(comando_update, "@tiplst", OleDb.OleDbType.VarChar, obj.tipo_listino & "")
                aggiungi_parametro(comando_update, "@f2", OleDb.OleDbType.Boolean, obj.f2)
                aggiungi_parametro(comando_update, "@f3", OleDb.OleDbType.Boolean, obj.f3)
                aggiungi_parametro(comando_update, "@f4", OleDb.OleDbType.Boolean, obj.f4)
                aggiungi_parametro(comando_update, "@f5", OleDb.OleDbType.Boolean, obj.f5)
                aggiungi_parametro(comando_update, "@pathart", OleDb.OleDbType.LongVarChar, obj.path_articolo & "")

                ' The key is added last because its placeholder is the last one in the text,
                ' inside the WHERE clause.
                aggiungi_parametro(comando_update, "@id_prodotto", OleDb.OleDbType.Integer, obj.id_prodotto)

                ' When a transaction is open on objcn, the OleDb provider rejects a command that
                ' is not enlisted in it, so the command must join objTr. This also ties the write
                ' to that transaction's commit or rollback.
                If Not IsNothing(Me.objTr) Then
                    comando_update.Transaction = Me.objTr
                End If

                ' ExecuteNonQuery returns the number of rows the UPDATE affected, which is the
                ' only success signal used.
                Dim numero_record As Integer = comando_update.ExecuteNonQuery()
                comando_update = Nothing

                ' A result of 0, for example an id_prodotto that does not exist, leaves ritorno
                ' False just as an error would, so a missing record and a failed write look the
                ' same to the caller.
                If numero_record = 1 Then
                    ritorno = True
                End If

            Else
                ' Reports the closed connection to the user; the method then returns False.
                function_dll.msg_Errore_connesione_database()
            End If

        Catch ex As Exception
            ' Every exception, including a provider error from a value that does not fit its
            ' column, ends here: the user sees the message tagged with the method name, and the
            ' caller gets False.
            ritorno = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_articoli", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return ritorno
    End Function
    ''' <summary>
    ''' Marks a product as deactivated instead of removing its row. Only obj.id_prodotto is read,
    ''' and the return rules are the same as for the update: True only for exactly one affected row.
    ''' </summary>
    Public Function elimina_record_tabella_articoli(ByVal obj As model_articoli) As Boolean
        Dim ritorno As Boolean = False
        Try

            If Me.objcn.State = ConnectionState.Open Then
                ' Keeping the row leaves any other data that refers to this id_prodotto pointing
                ' at an existing record. The update method's SET list does not include
                ' disattivaart, so saving the product again does not reactivate it.
                Dim query_delete As String = "UPDATE articoli SET disattivaart=true WHERE id_prodotto=@id_prodotto"
                Dim comando_delete As New OleDb.OleDbCommand(query_delete, Me.objcn)

                ' This is the only parameter, so there is no ordering concern here.
                aggiungi_parametro(comando_delete, "@id_prodotto", OleDb.OleDbType.Integer, obj.id_prodotto)

                ' Same enlistment as in the update: required when objTr is pending, and it lets a
                ' rollback undo the deactivation.
                If Not IsNothing(Me.objTr) Then
                    comando_delete.Transaction = Me.objTr
                End If

                Dim numero_record As Integer = comando_delete.ExecuteNonQuery()
                comando_delete = Nothing

                ' Zero affected rows, for example an unknown id, yields False.
                If numero_record = 1 Then
                    ritorno = True
                End If

            Else
                ' Reports the closed connection to the user; no command is run, and the method
                ' returns False.
                function_dll.msg_Errore_connesione_database()
            End If

        Catch ex As Exception
            ritorno = False
            ' Shows the exception message tagged with this method's name; the caller sees only the
            ' False result.
            MsgBox(ex.Message & " - elimina_record_tabella_articoli", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return ritorno
    End Function
#End Region

End Class
