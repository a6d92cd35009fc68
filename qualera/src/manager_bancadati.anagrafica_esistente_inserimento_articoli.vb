' Checks whether a value already belongs to another anagrafica record, and inserts one articoli
' row. All of this runs on the shared connection objcn, and inside objTr when that transaction is
' set. The three lookup functions use the same pattern: a parameterized SELECT on one column, then
' a comparison of the first matching id_anagrafica with the caller's id. This means a record is
' not reported as a duplicate of itself. The insert checks the product id, the connection state
' and verifica_indice before it binds every column positionally. Errors are shown in a message box
' and turned into return values, not rethrown.
Imports System.Data.OleDb

Partial Public Class manager_bancadati : Inherits Database

    ''' <summary>
    ''' Returns 0 when no row has this partita_iva or the first match has this id, 1 when the first
    ''' match has another id, and 3 when any step throws. For example, with id 12, a match on
    ''' id_anagrafica 12 gives 0 and a match on 15 gives 1.
    ''' </summary>
    Public Function partitaIva_esistente(ByVal id As Integer, ByVal partitaIva As String) As Byte
        Dim m As Byte = 0
        Try

            Dim SQL As String = "SELECT id_anagrafica,partita_iva FROM anagrafica WHERE partita_iva=@partita_iva"
            Dim objCommand As New OleDbCommand
            aggiungi_parametro(objCommand, "@partita_iva", OleDbType.VarChar, partitaIva)
            objCommand.Connection = objcn
            objCommand.CommandText = SQL
            ' A command run on a connection that has a pending transaction must be enlisted in it,
            ' or ADO.NET refuses to execute it.
            If Not IsNothing(objTr) Then objCommand.Transaction = objTr
            Dim objReader As OleDbDataReader = objCommand.ExecuteReader()

            If objReader.HasRows Then
                ' Only the first row is read. If several rows share the value, the result depends
                ' on which row the provider returns first.
                objReader.Read()

                ' This is a late-bound comparison of the column's Object value with the Integer
                ' id.
                If objReader("id_anagrafica") = id Then
                    m = 0
                Else
                    m = 1
                End If

            End If
            objReader.Close()
            objReader = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' 3 lets callers tell a failed query apart from both real answers. The message box has
            ' already been shown at this point.
            m = 3
        End Try
        Return m
    End Function

    ''' <summary>
    ''' Same contract as partitaIva_esistente, applied to the codice_fiscale column: 0 means free or
    ''' own, 1 means used by another id, 3 means error.
    ''' </summary>
    Public Function codiceFiscale_esistente(ByVal id As Integer, ByVal codiceFiscale As String) As Byte
        Dim m As Byte = 0
        Try

            Dim SQL As String = "SELECT id_anagrafica,codice_fiscale FROM anagrafica WHERE codice_fiscale=@codice_fiscale"
            Dim objCommand As New OleDbCommand
            aggiungi_parametro(objCommand, "@codice_fiscale", OleDbType.VarChar, codiceFiscale)
            objCommand.Connection = objcn
            objCommand.CommandText = SQL
            If Not IsNothing(objTr) Then objCommand.Transaction = objTr

            Dim objReader As OleDbDataReader = objCommand.ExecuteReader()

            If objReader.HasRows Then
                objReader.Read()

                If objReader("id_anagrafica") = id Then
                    m = 0
                Else
                    m = 1
                End If

            End If
            objReader.Close()
            objReader = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            m = 3
        End Try
        Return m
    End Function

    ''' <summary>
    ''' Same contract again, but the value passed as codiceFiscale is matched against the codice
    ''' column, not codice_fiscale.
    ''' </summary>
    Public Function codiceAnagrafica_esistente(ByVal id As Integer, ByVal codiceFiscale As String) As Byte
        Dim m As Byte = 0
        Try

            Dim SQL As String = "SELECT id_anagrafica,codice FROM anagrafica WHERE codice=@codice"
            Dim objCommand As New OleDbCommand
            aggiungi_parametro(objCommand, "@codice", OleDbType.VarChar, codiceFiscale)
            objCommand.Connection = objcn
            objCommand.CommandText = SQL
            If Not IsNothing(objTr) Then objCommand.Transaction = objTr
            Dim objReader As OleDbDataReader = objCommand.ExecuteReader()

            If objReader.HasRows Then
                objReader.Read()

                If objReader("id_anagrafica") = id Then
                    m = 0
                Else
                    m = 1
                End If

            End If
            objReader.Close()
            objReader = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            m = 3
        End Try
        Return m
    End Function


    ''' <summary>
    ''' Returns True only when the INSERT reports exactly one affected row. Every failure path shows
    ''' a message and returns False.
    ''' </summary>
    Public Function inserimento_record_tabella_articoli(ByVal obj As model_articoli) As Boolean
        Dim m As Boolean = False

        Try
            ' An id_prodotto of -1 stops the insert with the counter error message, before the
            ' connection is touched.
            If obj.id_prodotto = -1 Then
                function_dll.msg_Errore_contatore()
                Exit Try
            End If
            ' A connection that is not open gets the connection error message instead of a command
            ' attempt.
            If objcn.State = ConnectionState.Open Then

                ' A False result from verifica_indice for this id_prodotto on articoli aborts the
                ' insert with the index error message.
                If verifica_indice("articoli", "id_prodotto", "", obj.id_prodotto, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Exit Try
                End If

                ' The column list and the VALUES list must stay in the same order, because the
                ' parameters below are bound to them in that order.
                Dim SQL As String = "INSERT INTO articoli (id_prodotto,codice,descrizione,fk_categoria,fk_sottocategoria,fk_um,prezzo_acquisto_netto,prezzo_acquisto_ivato,fk_iva,fk_anagrafica,codice_fornitore,scorta_minima,riordino,barcode,annotazioni,blocca_prezzo,prezzo_netto_vendita,fk_idcatsian,dscatsian,fk_idorsian,dsorsian,dsorsp,psp,ef,bio,fkcultivar,fkregistro,codlottoconf,ct,incv,artsian,pz1,pz2,pz3,pz4,pz5,pz6,pz7,pz8,pz9,iv1,iv2,iv3,iv4,iv5,iv6,iv7,iv8,iv9,dscmr,nmcl,peso,predacqua,preddop,predbio,pcolore,pscalarino,tiplst,f2,f3,f4,f5,pathart) VALUES (@id_prodotto,@codice,@descrizione,@fk_categoria,@fk_sottocategoria,@fk_um,@prezzo_acquisto_netto,@prezzo_acquisto_ivato,@fk_iva,@fk_anagrafica,@codice_fornitore,@scorta_minima,@riordino,@barcode,@annotazioni,@blocca_prezzo,@prezzo_netto_vendita,@fk_idcatsian,@dscatsian,@fk_idorsian,@dsorsian,@dsorsp,@psp,@ef,@bio,@fkcultivar,@fkregistro,@codlottoconf,@ct,@incv,@artsian,@pz1,@pz2,@pz3,@pz4,@pz5,@pz6,@pz7,@pz8,@pz9,@iv1,@iv2,@iv3,@iv4,@iv5,@iv6,@iv7,@iv8,@iv9,@dscmr,@nmcl,@peso,@predacqua,@preddop,@predbio,@pcolore,@pscalarino,@tiplst,@f2,@f3,@f4,@f5,@pathart)"
                Dim objCommand As New OleDbCommand(SQL, objcn)

                ' OleDb ignores parameter names and binds by position. Each aggiungi_parametro
                ' call must therefore appear in exactly the order of the placeholders in SQL, or
                ' values land in the wrong columns.
                aggiungi_parametro(objCommand, "@id_prodotto", OleDbType.Integer, obj.id_prodotto)
                ' Concatenating with "" turns a Nothing string into an empty string, so text
                ' columns receive "" instead of Nothing. The same is done for every text field
                ' below.
                aggiungi_parametro(objCommand, "@codice", OleDbType.VarChar, obj.codice & "")
                aggiungi_parametro(objCommand, "@descrizione", OleDbType.VarChar, obj.descrizione & "")
                aggiungi_parametro(objCommand, "@fk_categoria", OleDbType.Integer, obj.fk_idcategoria)
                aggiungi_parametro(objCommand, "@fk_sottocategoria", OleDbType.Integer, obj.fk_idsottocategoria)
                aggiungi_parametro(objCommand, "@fk_um", OleDbType.Integer, obj.fk_idum)
                aggiungi_parametro(objCommand, "@prezzo_acquisto_netto", OleDbType.Double, obj.prezzo_acquistonetto)
                aggiungi_parametro(objCommand, "@prezzo_acquisto_ivato", OleDbType.Double, obj.prezzo_acquistoivato)
                aggiungi_parametro(objCommand, "@fk_iva", OleDbType.Integer, obj.fk_idiva)
                aggiungi_parametro(objCommand, "@fk_anagrafica", OleDbType.Integer, obj.fk_idanagrafica)
                aggiungi_parametro(objCommand, "@codice_fornitore", OleDbType.VarChar, obj.codice_fornitore & "")
                aggiungi_parametro(objCommand, "@scorta_minima", OleDbType.Double, obj.scorta_minima)
                aggiungi_parametro(objCommand, "@riordino", OleDbType.Integer, obj.riordino)
                aggiungi_parametro(objCommand, "@barcode", OleDbType.VarChar, obj.barcode & "")
                ' annotazioni is bound as LongVarChar rather than VarChar. The same applies to
                ' dsorsp, pcolore, pscalarino and pathart further down.
                aggiungi_parametro(objCommand, "@annotazioni", OleDbType.LongVarChar, obj.annotazione & "")
                aggiungi_parametro(objCommand, "@blocca_prezzo", OleDbType.Boolean, obj.blocca_prezzo)
                aggiungi_parametro(objCommand, "@prezzo_netto_vendita", OleDbType.Double, obj.prezzo_vendita_netto)
                aggiungi_parametro(objCommand, "@fk_idcatsian", OleDbType.Integer, obj.fk_categoria_sian)
                aggiungi_parametro(objCommand, "@dscatsian", OleDbType.VarChar, obj.descrizione_categoria_sian & "")
                aggiungi_parametro(objCommand, "@fk_idorsian", OleDbType.Integer, obj.fk_origine_sian)
                aggiungi_parametro(objCommand, "@dsorsian", OleDbType.VarChar, obj.descrizione_origine_sian & "")
                aggiungi_parametro(objCommand, "@dsorsp", OleDbType.LongVarChar, obj.descrizione_origine_specifica_sian & "")
                aggiungi_parametro(objCommand, "@psp", OleDbType.Boolean, obj.prima_spremitura)
                aggiungi_parametro(objCommand, "@ef", OleDbType.Boolean, obj.estratto_a_freddo)
                aggiungi_parametro(objCommand, "@bio", OleDbType.Boolean, obj.biologico)
                aggiungi_parametro(objCommand, "@fkcultivar", OleDbType.Integer, obj.fk_cultivar)
                aggiungi_parametro(objCommand, "@fkregistro", OleDbType.Integer, obj.fkregistro)
                aggiungi_parametro(objCommand, "@codlottoconf", OleDbType.VarChar, obj.codice_lotto & "")
                aggiungi_parametro(objCommand, "@ct", OleDbType.Boolean, obj.conto_terzi)
                aggiungi_parametro(objCommand, "@incv", OleDbType.Boolean, obj.in_conversione)
                aggiungi_parametro(objCommand, "@artsian", OleDbType.Boolean, obj.sian)
                ' The nine price values pz1 to pz9 and the nine flags iv1 to iv9 come from
                ' numbered model properties. Adding one means editing the column list, the VALUES
                ' list and this block together.
                aggiungi_parametro(objCommand, "@pz1", OleDbType.Double, obj.prezzo1)
                aggiungi_parametro(objCommand, "@pz2", OleDbType.Double, obj.prezzo2)
                aggiungi_parametro(objCommand, "@pz3", OleDbType.Double, obj.prezzo3)
                aggiungi_parametro(objCommand, "@pz4", OleDbType.Double, obj.prezzo4)
                aggiungi_parametro(objCommand, "@pz5", OleDbType.Double, obj.prezzo5)
                aggiungi_parametro(objCommand, "@pz6", OleDbType.Double, obj.prezzo6)
                aggiungi_parametro(objCommand, "@pz7", OleDbType.Double, obj.prezzo7)
                aggiungi_parametro(objCommand, "@pz8", OleDbType.Double, obj.prezzo8)
                aggiungi_parametro(objCommand, "@pz9", OleDbType.Double, obj.prezzo9)
                aggiungi_parametro(objCommand, "@iv1", OleDbType.Boolean, obj.ivato_1)
                aggiungi_parametro(objCommand, "@iv2", OleDbType.Boolean, obj.ivato_2)
                aggiungi_parametro(objCommand, "@iv3", OleDbType.Boolean, obj.ivato_3)
                aggiungi_parametro(objCommand, "@iv4", OleDbType.Boolean, obj.ivato_4)
                aggiungi_parametro(objCommand, "@iv5", OleDbType.Boolean, obj.ivato_5)
                aggiungi_parametro(objCommand, "@iv6", OleDbType.Boolean, obj.ivato_6)
                aggiungi_parametro(objCommand, "@iv7", OleDbType.Boolean, obj.ivato_7)
                aggiungi_parametro(objCommand, "@iv8", OleDbType.Boolean, obj.ivato_8)
                aggiungi_parametro(objCommand, "@iv9", OleDbType.Boolean, obj.ivato_9)
                aggiungi_parametro(objCommand, "@dscmr", OleDbType.VarChar, obj.descrizione_cmr & "")
                aggiungi_parametro(objCommand, "@nmcl", OleDbType.VarChar, obj.nomeclatura & "")
                aggiungi_parametro(objCommand, "@peso", OleDbType.Double, obj.peso)
                aggiungi_parametro(objCommand, "@predacqua", OleDbType.Boolean, obj.pred_acqua)
                aggiungi_parametro(objCommand, "@preddop", OleDbType.Boolean, obj.pred_dop)
                aggiungi_parametro(objCommand, "@predbio", OleDbType.Boolean, obj.pred_bio)
                aggiungi_parametro(objCommand, "@pcolore", OleDbType.LongVarChar, obj.colore & "")
                aggiungi_parametro(objCommand, "@pscalarino", OleDbType.LongVarChar, obj.scalarino & "")
                aggiungi_parametro(objCommand, "@tiplst", OleDbType.VarChar, obj.tipo_listino & "")
                ' f2 to f5 are passed as Booleans, in the same positions they hold in the column
                ' list.
                aggiungi_parametro(objCommand, "@f2", OleDbType.Boolean, obj.f2)
                aggiungi_parametro(objCommand, "@f3", OleDbType.Boolean, obj.f3)
                aggiungi_parametro(objCommand, "@f4", OleDbType.Boolean, obj.f4)
                aggiungi_parametro(objCommand, "@f5", OleDbType.Boolean, obj.f5)
                aggiungi_parametro(objCommand, "@pathart", OleDbType.LongVarChar, obj.path_articolo & "")


                ' The transaction is attached only after all parameters are added. Any point
                ' before ExecuteNonQuery works, as long as it is before execution.
                If Not IsNothing(objTr) Then objCommand.Transaction = objTr
                Dim righe As Integer = objCommand.ExecuteNonQuery()
                objCommand = Nothing
                ' Any count other than 1 leaves m False without a message.
                If righe = 1 Then m = True

            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' Any exception, including one from verifica_indice or the provider, is shown with the
            ' function name appended and yields False.
            m = False
            MsgBox(ex.Message & " - inserimento_record_tabella_articoli", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return m

    End Function

End Class
