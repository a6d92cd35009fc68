' Writes fund headers, fund rows and warehouse movements to an OLE DB database, with every write
' inside a single transaction shared by the whole instance. The caller calls apri_connessione
' first, which opens the connection and begins the transaction. It then calls one or more
' esegui_transazione_* methods, each of which runs one INSERT or UPDATE, or two for the header
' update, on that connection and transaction. Finally the caller calls conferma_transazione or
' annulla_transazione, then chiudi_connessione. No write method commits or rolls back on its own:
' on error it shows a message box and returns False, and the caller decides what happens to the
' pending work.
Imports System.Data.OleDb
Public Class manager_tabella_righefondi_magazzino
    ''' <summary>
    ''' Set only by apri_connessione. It is cleared by chiudi_connessione, by a failed open and by
    ''' the duplicate-id branches of the two insert methods, so every write method needs a
    ''' successful apri_connessione before it runs.
    ''' </summary>
    Private cn As OleDbConnection
    ''' <summary>
    ''' Every command is given this transaction before it runs, because OLE DB does not allow a
    ''' command to execute on a connection with a pending transaction unless that command is
    ''' enlisted in it.
    ''' </summary>
    Private tr As OleDbTransaction
    ''' <summary>
    ''' Only stored here; no connection exists until apri_connessione builds one from this string.
    ''' </summary>
    Private stringa_di_connesione As String
    ''' <summary>
    ''' Does no database work, so building the manager cannot fail on a bad connection string; any
    ''' error surfaces later in apri_connessione.
    ''' </summary>
    Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Returns True only when both the open and BeginTransaction succeed. Each call creates a new
    ''' connection and transaction and replaces the references held in cn and tr.
    ''' </summary>
    Public Function apri_connessione() As Boolean
        Try
            cn = New OleDbConnection(stringa_di_connesione)
            cn.Open()
            ' The transaction starts at once, so every later write stays pending until
            ' conferma_transazione or annulla_transazione is called.
            tr = cn.BeginTransaction()
            Return True
        Catch ex As Exception
            ' On failure cn is cleared, and the caller only gets False after the message box is
            ' dismissed.
            cn = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Updates one fund header in testata_fondi1, keyed by idtestata and anno. It then copies the
    ''' header's subject and its media value onto every magazzino movement whose fkfondipendenti
    ''' equals the same fund id in that year. Both statements share tr, so if the second one throws,
    ''' the first stays pending and the method returns False. The caller must then roll back to keep
    ''' the two tables in step.
    ''' </summary>
    Public Function esegui_transazione_aggiorna_testata_fondi(obj As tabella_testata_fondi) As Boolean
        Dim cm As OleDbCommand
        Dim cm1 As OleDbCommand
        Dim sql_str As String
        Dim res As Boolean = False
        Try
            cm = New OleDbCommand
            cm.Connection = cn
            ' OLE DB binds parameters by position, not by name, so the parameters below must be
            ' added in exactly the order the placeholders appear here, with the two WHERE values
            ' last.
            sql_str = "UPDATE testata_fondi1 SET data_acquisto=@data_acquisto,fk_soggetto=@fk_soggetto,fk_prodotto=@fk_prodotto,stima=@stima,valore=@valore,data_fattura=@data_fattura,numero_fattura=@numero_fattura,fk_tipopagamento=@fk_tipopagamento,fk_banca=@fk_banca,fk_lotto=@fk_lotto,particella=@particella,qta_totale=@qta_totale,media=@media,pagato=@pagato,fatturato=@fatturato,nome_fondo=@nome_fondo,annota=@annota,fkfondo=@fkfondo,contatore=@contatore,fkmag1=@fkmag1,fkcul=@fkcul WHERE idtestata=@idtestata AND anno=@anno"
            ' Any value IsDate rejects, for example an empty string, is stored as NULL instead of
            ' raising a conversion error.
            If IsDate(obj.data_acquisto) Then ' data acquisto
                aggiungi_parametro(cm, "@data_acquisto", OleDbType.Date, obj.data_acquisto)
            Else
                cm.Parameters.AddWithValue("@data_acquisto", DBNull.Value)
            End If
            aggiungi_parametro(cm, "@fk_soggetto", OleDbType.Integer, obj.fksoggetto)
            aggiungi_parametro(cm, "@fk_prodotto", OleDbType.Integer, obj.fkarticolo)
            aggiungi_parametro(cm, "@stima", OleDbType.Double, obj.stima)
            aggiungi_parametro(cm, "@valore", OleDbType.Double, obj.valore)
            If IsDate(obj.data_documento) Then
                aggiungi_parametro(cm, "@data_fattura", OleDbType.Date, obj.data_documento)
            Else
                cm.Parameters.AddWithValue("@data_fattura", DBNull.Value)
            End If


            ' Concatenating with "" turns Nothing into an empty string, so a missing document
            ' number is stored as "" rather than NULL.
            aggiungi_parametro(cm, "@numero_fattura", OleDbType.VarChar, obj.numero_documento & "")
            aggiungi_parametro(cm, "@fk_tipopagamento", OleDbType.Integer, obj.fktipopagamento)
            aggiungi_parametro(cm, "@fk_banca", OleDbType.Integer, obj.fkbanca)
            aggiungi_parametro(cm, "@fk_lotto", OleDbType.Integer, obj.fklotto & "")
            aggiungi_parametro(cm, "@particella", OleDbType.VarChar, obj.particella & "")
            aggiungi_parametro(cm, "@qta_totale", OleDbType.Double, obj.qtatotale)
            aggiungi_parametro(cm, "@media", OleDbType.Double, obj.media)
            aggiungi_parametro(cm, "@pagato", OleDbType.Boolean, obj.pagato)
            aggiungi_parametro(cm, "@fatturato", OleDbType.Boolean, obj.evaso)
            aggiungi_parametro(cm, "@nome_fondo", OleDbType.VarChar, obj.nome_fondo & "")
            aggiungi_parametro(cm, "@annota", OleDbType.LongVarChar, obj.annotazioni & "")
            aggiungi_parametro(cm, "@fkfondo", OleDbType.Integer, obj.fkfondo)
            aggiungi_parametro(cm, "@contatore", OleDbType.VarChar, obj.contatore & "")
            aggiungi_parametro(cm, "@fkmag1", OleDbType.Integer, obj.fk_magazzino)
            aggiungi_parametro(cm, "@fkcul", OleDbType.Integer, obj.fk_cultivar)
            ' Because binding is positional, this value fills the idtestata placeholder, which
            ' comes second to last in the statement.
            aggiungi_parametro(cm, "@idtetstata", OleDbType.Integer, obj.idfondo)
            aggiungi_parametro(cm, "@anno", OleDbType.Integer, obj.anno)
            cm.CommandText = sql_str
            cm.Transaction = tr
            ' The affected row count is ignored, so an id/year pair that matches no header still
            ' returns True.
            cm.ExecuteNonQuery()
            cm1 = New OleDbCommand
            cm1.Connection = cn
            ' Every movement row for this fund and year is rewritten. For example, with media 4.5
            ' each matching row gets prezzo_netto 4.5 and the header's subject as fk_anagrafica.
            sql_str = "UPDATE magazzino SET fk_anagrafica=@fk_anagrafica,prezzo_netto=@prezzo_netto WHERE fkfondipendenti=@fkfondipendenti AND anno=@anno"
            aggiungi_parametro(cm1, "@fk_anagrafica", OleDbType.Integer, obj.fksoggetto)
            aggiungi_parametro(cm1, "@prezzo_netto", OleDbType.Double, obj.media)
            ' The link column fkfondipendenti is compared with the header's idfondo, the same
            ' value used as the header key above.
            aggiungi_parametro(cm1, "@fkfondipendenti", OleDbType.Integer, obj.idfondo)
            aggiungi_parametro(cm1, "@anno", OleDbType.Integer, obj.anno)
            cm1.CommandText = sql_str
            cm1.Transaction = tr
            cm1.ExecuteNonQuery()
            cm1.Dispose()
            cm1 = Nothing
            cm.Dispose()
            cm = Nothing
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Inserts one fund row into righe_fondi1 under the caller-supplied id and year. Before
    ''' building any parameters it rejects the id -1 and asks verifica_id whether the id/year pair
    ''' may be used.
    ''' </summary>
    Public Function esegui_transazione_inserisci_rigo(obj As tabella_righe_fondi) As Boolean
        Dim cm As OleDbCommand
        Dim sql_str As String
        Dim res As Boolean = False
        Try
            cm = New OleDbCommand
            cm.Connection = cn
            sql_str = "INSERT INTO righe_fondi1 (idrighe,anno,data,numero,fk_prodotto,casse,qta,prezzo,fktestata,pag,ft,l1,fklottoe,dslottoe,fkmag,fkimbf,annataf)VALUES(@idrighe,@anno,@data,@numero,@fk_prodotto,@casse,@qta,@prezzo,@fktestata,@pag,@ft,@l1,@fklottoe,@dslottoe,@fkmag,@fkimbf,@annataf)"
            ' The value -1 is treated as a failed counter. Exit Function returns the default
            ' Boolean, False, and leaves the connection and transaction open.
            If obj.id_righe = -1 Then
                res = False
                MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
                Exit Function
            End If
            ' cn and tr are passed on so the check runs inside the same pending transaction and
            ' sees rows already inserted by it.
            If verifica_id("righe_fondi1", "idrighe", "anno", obj.id_righe, obj.anno, cn, tr) = False Then
                MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                ' On this branch the references to the transaction and the connection are dropped.
                ' conferma_transazione and annulla_transazione cannot be used afterwards until
                ' apri_connessione runs again.
                tr = Nothing
                cn.Close()
                cn = Nothing
                res = False : Exit Function
            End If
            ' The parameter order follows the INSERT column list exactly, because OLE DB binds by
            ' position.
            aggiungi_parametro(cm, "@idrighe", OleDbType.Integer, obj.id_righe)
            aggiungi_parametro(cm, "@anno", OleDbType.Integer, obj.anno)
            ' A row date IsDate rejects is stored as NULL.
            If IsDate(obj.data_documento) Then
                aggiungi_parametro(cm, "@data", OleDbType.Date, obj.data_documento)
            Else
                cm.Parameters.AddWithValue("@data", DBNull.Value)
            End If
            aggiungi_parametro(cm, "@numero", OleDbType.VarChar, obj.numero_documento & "")
            aggiungi_parametro(cm, "@fk_prodotto", OleDbType.Integer, obj.fk_articolo)
            aggiungi_parametro(cm, "@casse", OleDbType.Double, obj.casse)
            aggiungi_parametro(cm, "@qta", OleDbType.Double, obj.qta)
            aggiungi_parametro(cm, "@prezzo", OleDbType.Double, obj.prezzo)
            aggiungi_parametro(cm, "@fktestata", OleDbType.Integer, obj.fktestata)
            aggiungi_parametro(cm, "@pag", OleDbType.Boolean, obj.pagato)
            aggiungi_parametro(cm, "@ft", OleDbType.Boolean, obj.fatturato)
            aggiungi_parametro(cm, "@l1", OleDbType.VarChar, obj.lettera & "")
            ' The lot key and the lot description are written side by side, so the row keeps the
            ' description even if the lot is later changed elsewhere.
            aggiungi_parametro(cm, "@fklottoe", OleDbType.Integer, obj.fk_lotto)
            aggiungi_parametro(cm, "@dslottoe", OleDbType.VarChar, obj.descrizione_lotto & "")
            aggiungi_parametro(cm, "@fkmag", OleDbType.Integer, obj.fk_magazzino)
            aggiungi_parametro(cm, "@fkimbf", OleDbType.Integer, obj.fk_imballo)
            aggiungi_parametro(cm, "@annataf", OleDbType.VarChar, obj.annata & "")
            cm.CommandText = sql_str
            cm.Transaction = tr
            ' Success here only means the row is pending in tr; it becomes permanent only after
            ' conferma_transazione.
            cm.ExecuteNonQuery()

            cm = Nothing
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo 1")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Updates one fund row keyed by idrighe and anno. The key columns and fkmag are not in the SET
    ''' list, so this method never changes them.
    ''' </summary>
    Public Function esegui_transazione_aggiorna_rigo(obj As tabella_righe_fondi) As Boolean
        Dim cm As OleDbCommand
        Dim sql_str As String
        Dim res As Boolean = False
        Try
            cm = New OleDbCommand
            cm.Connection = cn
            ' The SET placeholders come first and the WHERE placeholders last, and the parameters
            ' below are added in that same order.
            sql_str = "UPDATE righe_fondi1 SET data=@data,numero=@numero,fk_prodotto=@fk_prodotto,casse=@casse,qta=@qta,prezzo=@prezzo,fktestata=@fktestata,pag=@pag,ft=@ft,l1=@l1,fklottoe=@fklottoe,dslottoe=@dslottoe,fkimbf=@fkimbf,annataf=@annataf WHERE idrighe=@idrighe AND anno=@anno"
            If IsDate(obj.data_documento) Then
                aggiungi_parametro(cm, "@data", OleDbType.Date, obj.data_documento)
            Else
                cm.Parameters.AddWithValue("@data", DBNull.Value)
            End If
            aggiungi_parametro(cm, "@numero", OleDbType.VarChar, obj.numero_documento & "")
            aggiungi_parametro(cm, "@fk_prodotto", OleDbType.Integer, obj.fk_articolo)
            aggiungi_parametro(cm, "@casse", OleDbType.Double, obj.casse)
            aggiungi_parametro(cm, "@qta", OleDbType.Double, obj.qta)
            aggiungi_parametro(cm, "@prezzo", OleDbType.Double, obj.prezzo)
            aggiungi_parametro(cm, "@fktestata", OleDbType.Integer, obj.fktestata)
            aggiungi_parametro(cm, "@pag", OleDbType.Boolean, obj.pagato)
            aggiungi_parametro(cm, "@ft", OleDbType.Boolean, obj.fatturato)
            aggiungi_parametro(cm, "@l1", OleDbType.VarChar, obj.lettera & "")
            aggiungi_parametro(cm, "@fklottoe", OleDbType.Integer, obj.fk_lotto)
            aggiungi_parametro(cm, "@dslottoe", OleDbType.VarChar, obj.descrizione_lotto & "")
            aggiungi_parametro(cm, "@fkimbf", OleDbType.Integer, obj.fk_imballo)
            aggiungi_parametro(cm, "@annataf", OleDbType.VarChar, obj.annata & "")
            ' The key parameters are added last because they bind to the WHERE placeholders, which
            ' follow all the SET values.
            aggiungi_parametro(cm, "@idrighe", OleDbType.Integer, obj.id_righe)
            aggiungi_parametro(cm, "@anno", OleDbType.Integer, obj.anno)
            cm.CommandText = sql_str
            cm.Transaction = tr
            ' The number of matched rows is not checked, so a row that does not exist still
            ' produces True.
            cm.ExecuteNonQuery()

            cm = Nothing
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Inserts one warehouse movement into magazzino with the same guards as the row insert: the id
    ''' -1 is rejected, and the id/year pair is checked through verifica_id within the shared
    ''' transaction.
    ''' </summary>
    Public Function esegui_transazione_inserisci_magazzino(objmag As tabella_movimenti_magazzino) As Boolean
        Dim cm As OleDbCommand
        Dim sql_str As String
        Dim res As Boolean = False
        Try
            cm = New OleDbCommand
            cm.Connection = cn
            sql_str = "INSERT INTO magazzino (id_magazzino,data,data_operazione,ndoc,fk_anagrafica,fk_articolo,um,carico,scarico,anno,fk_magazzino,fk_cultivar,fk_registro,fk_nomeclatore,fk_lotto_confezionato,nop,fkfondipendenti,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,ctz,incvz,fk_testata_documento,fk_rigo_documento,id_operazione_precedente,cod_lotto,annata,fkrgfdpend,annotazione,prezzo_netto,ivato,fkimballo,dataop1,fktracciaimb) VALUES (@id_magazzino,@data,@data_operazione,@ndoc,@fk_anagrafica,@fk_articolo,@um,@carico,@scarico,@anno,@fk_magazzino,@fk_cultivar,@fk_registro,@fk_nomeclatore,@fk_lotto_confezionato,@nop,@fkfondipendenti,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@ctz,@incvz,@fk_testata_documento,@fk_rigo_documento,@id_operazione_precedente,@cod_lotto,@annata,@fkrgfdpend,@annotazione,@prezzo_netto,@ivato,@fkimballo,dataop1,@fktracciaimb)"
            ' As in the row insert, Exit Function returns False and keeps the connection and
            ' transaction open.
            If objmag.id_magazzino = -1 Then ' verifica contatore
                res = False
                MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
                Exit Function
            End If
            If verifica_id("magazzino", "id_magazzino", "anno", objmag.id_magazzino, objmag.anno, cn, tr) = False Then ' verifica indice
                MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                ' Both references are cleared, so the caller has to reopen before committing,
                ' rolling back or writing again.
                tr = Nothing
                cn.Close()
                cn = Nothing
                res = False : Exit Function
            End If

            aggiungi_parametro(cm, "@id_magazzino", OleDbType.Integer, objmag.id_magazzino)
            ' Only the document date gets the IsDate-to-NULL fallback. The operation date below is
            ' always passed as given.
            If IsDate(objmag.data_documento) Then
                aggiungi_parametro(cm, "@data", OleDbType.Date, objmag.data_documento)
            Else
                cm.Parameters.AddWithValue("@data", DBNull.Value)
            End If
            aggiungi_parametro(cm, "@data_operazione", OleDbType.Date, objmag.data_operazione)

            aggiungi_parametro(cm, "@ndoc", OleDbType.VarChar, objmag.numero_documento & "")
            aggiungi_parametro(cm, "@fk_anagrafica", OleDbType.Integer, objmag.fk_anagrafica)
            aggiungi_parametro(cm, "@fk_articolo", OleDbType.Integer, objmag.fk_articolo)
            aggiungi_parametro(cm, "@um", OleDbType.VarChar, objmag.um & "")
            aggiungi_parametro(cm, "@carico", OleDbType.Double, objmag.carico)
            aggiungi_parametro(cm, "@scarico", OleDbType.Double, objmag.scarico)
            aggiungi_parametro(cm, "@anno", OleDbType.Integer, objmag.anno)
            aggiungi_parametro(cm, "@fk_magazzino", OleDbType.Integer, objmag.fk_magazzino)
            aggiungi_parametro(cm, "@fk_cultivar", OleDbType.Integer, objmag.fk_cultivar)
            aggiungi_parametro(cm, "@fk_registro", OleDbType.Integer, objmag.fk_registro)
            aggiungi_parametro(cm, "@fk_nomeclatore", OleDbType.Integer, objmag.fk_nomeclatore)
            aggiungi_parametro(cm, "@fk_lotto_confezionato", OleDbType.Integer, objmag.fk_lotto_confezionato)
            aggiungi_parametro(cm, "@nop", OleDbType.Integer, objmag.numero_operazione)
            aggiungi_parametro(cm, "@fkfondipendenti", OleDbType.Integer, objmag.fk_fondo_pendente)
            aggiungi_parametro(cm, "@fk_catsian", OleDbType.Integer, objmag.fk_categoria_sian)
            aggiungi_parametro(cm, "@fk_orsian", OleDbType.Integer, objmag.fk_origine_sian)
            ' Even though its name starts with fk_, this column receives a text description, hence
            ' the VarChar type and the "" guard.
            aggiungi_parametro(cm, "@fk_orspecsian", OleDbType.VarChar, objmag.descrizione_origine_specifica_sian & "")
            ' These five flags are written as OLE DB Booleans straight from the object's
            ' properties.
            aggiungi_parametro(cm, "@ps", OleDbType.Boolean, objmag.prima_spremitura)
            aggiungi_parametro(cm, "@ef", OleDbType.Boolean, objmag.estratto_freddo)
            aggiungi_parametro(cm, "@bio", OleDbType.Boolean, objmag.biologico)
            aggiungi_parametro(cm, "@ctz", OleDbType.Boolean, objmag.conto_terzi)
            aggiungi_parametro(cm, "@incvz", OleDbType.Boolean, objmag.in_conversione)
            aggiungi_parametro(cm, "@fk_testata_documento", OleDbType.Integer, objmag.fk_testata_documento)
            aggiungi_parametro(cm, "@fk_rigo_documento", OleDbType.Integer, objmag.fk_rigo_documento)
            ' The previous-operation id lets one movement refer to an earlier movement in the same
            ' table.
            aggiungi_parametro(cm, "@id_operazione_precedente", OleDbType.Integer, objmag.id_operazione_precedente)
            aggiungi_parametro(cm, "@cod_lotto", OleDbType.VarChar, objmag.codice_lotto & "")
            aggiungi_parametro(cm, "@annata", OleDbType.VarChar, objmag.annata & "")
            aggiungi_parametro(cm, "@fkrgfdpend", OleDbType.Integer, objmag.fk_rigo_fondo_pendente)
            aggiungi_parametro(cm, "@annotazione", OleDbType.VarChar, objmag.annotazioni & "")
            aggiungi_parametro(cm, "@prezzo_netto", OleDbType.Double, objmag.prezzo_netto)
            aggiungi_parametro(cm, "@ivato", OleDbType.Boolean, objmag.prezzo_ivato)
            aggiungi_parametro(cm, "@fkimballo", OleDbType.Integer, objmag.fkimballo)
            aggiungi_parametro(cm, "@data_operazione", OleDbType.Date, objmag.data_operazione.ToString("dd/MM/yyyy"))
            ' Every movement inserted here gets fktracciaimb 0. The update method does not include
            ' this column, so the value stays 0 unless something else changes it.
            aggiungi_parametro(cm, "@fktracciaimb", OleDbType.Integer, 0)
            cm.CommandText = sql_str
            cm.Transaction = tr
            ' The insert stays pending in tr; the caller finishes it with conferma_transazione or
            ' discards it with annulla_transazione.
            cm.ExecuteNonQuery()

            cm = Nothing
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Rewrites every column of one movement, keyed by id_magazzino and anno, except the key pair,
    ''' nop and fktracciaimb, which keep their stored values.
    ''' </summary>
    Public Function esegui_transazione_aggiorna_magazzino(objmag As tabella_movimenti_magazzino) As Boolean
        Dim cm As OleDbCommand
        Dim sql_str As String
        Dim res As Boolean = False
        Try
            cm = New OleDbCommand
            cm.Connection = cn
            sql_str = "UPDATE magazzino SET data=@data,data_operazione=@data_operazione,ndoc=@ndoc,fk_anagrafica=@fk_anagrafica,fk_articolo=@fk_articolo,um=@um,carico=@carico,scarico=@scarico,fk_magazzino=@fk_magazzino,fk_cultivar=@fk_cultivar,fk_registro=@fk_registro,fk_nomeclatore=@fk_nomeclatore,fk_lotto_confezionato=@fk_lotto_confezionato,fkfondipendenti=@fkfondipendenti,fk_catsian=@fk_catsian,fk_orsian=@fk_orsian,fk_orspecsian=@fk_orspecsian,ps=@ps,ef=@ef,bio=@bio,ctz=@ctz,incvz=@incvz,fk_testata_documento=@fk_testata_documento,fk_rigo_documento=@fk_rigo_documento,id_operazione_precedente=@id_operazione_precedente,cod_lotto=@cod_lotto,annata=@annata,fkrgfdpend=@fkrgfdpend,annotazione=@annotazione,prezzo_netto=@prezzo_netto,ivato=@ivato,fkimballo=@fkimballo,dataop1=@dataop1 WHERE id_magazzino=@id_magazzino AND anno=@anno"
            ' A document date IsDate rejects becomes NULL, the same as in the insert.
            If IsDate(objmag.data_documento) Then
                aggiungi_parametro(cm, "@data", OleDbType.Date, objmag.data_documento)
            Else
                cm.Parameters.AddWithValue("@data", DBNull.Value)
            End If
            ' The operation date is written twice: once here as a Date value, and again into
            ' dataop1 further down.
            aggiungi_parametro(cm, "@data_operazione", OleDbType.Date, objmag.data_operazione)

            aggiungi_parametro(cm, "@ndoc", OleDbType.VarChar, objmag.numero_documento & "")
            aggiungi_parametro(cm, "@fk_anagrafica", OleDbType.Integer, objmag.fk_anagrafica)
            aggiungi_parametro(cm, "@fk_articolo", OleDbType.Integer, objmag.fk_articolo)
            aggiungi_parametro(cm, "@um", OleDbType.VarChar, objmag.um & "")
            aggiungi_parametro(cm, "@carico", OleDbType.Double, objmag.carico)
            aggiungi_parametro(cm, "@scarico", OleDbType.Double, objmag.scarico)
            aggiungi_parametro(cm, "@fk_magazzino", OleDbType.Integer, objmag.fk_magazzino)
            aggiungi_parametro(cm, "@fk_cultivar", OleDbType.Integer, objmag.fk_cultivar)
            aggiungi_parametro(cm, "@fk_registro", OleDbType.Integer, objmag.fk_registro)
            aggiungi_parametro(cm, "@fk_nomeclatore", OleDbType.Integer, objmag.fk_nomeclatore)
            aggiungi_parametro(cm, "@fk_lotto_confezionato", OleDbType.Integer, objmag.fk_lotto_confezionato)
            aggiungi_parametro(cm, "@fkfondipendenti", OleDbType.Integer, objmag.fk_fondo_pendente)
            aggiungi_parametro(cm, "@fk_catsian", OleDbType.Integer, objmag.fk_categoria_sian)
            aggiungi_parametro(cm, "@fk_orsian", OleDbType.Integer, objmag.fk_origine_sian)
            aggiungi_parametro(cm, "@fk_orspecsian", OleDbType.VarChar, objmag.descrizione_origine_specifica_sian & "")
            aggiungi_parametro(cm, "@ps", OleDbType.Boolean, objmag.prima_spremitura)
            aggiungi_parametro(cm, "@ef", OleDbType.Boolean, objmag.estratto_freddo)
            aggiungi_parametro(cm, "@bio", OleDbType.Boolean, objmag.biologico)
            aggiungi_parametro(cm, "@ctz", OleDbType.Boolean, objmag.conto_terzi)
            aggiungi_parametro(cm, "@incvz", OleDbType.Boolean, objmag.in_conversione)
            aggiungi_parametro(cm, "@fk_testata_documento", OleDbType.Integer, objmag.fk_testata_documento)
            aggiungi_parametro(cm, "@fk_rigo_documento", OleDbType.Integer, objmag.fk_rigo_documento)
            aggiungi_parametro(cm, "@id_operazione_precedente", OleDbType.Integer, objmag.id_operazione_precedente)
            aggiungi_parametro(cm, "@cod_lotto", OleDbType.VarChar, objmag.codice_lotto & "")
            aggiungi_parametro(cm, "@annata", OleDbType.VarChar, objmag.annata & "")
            aggiungi_parametro(cm, "@fkrgfdpend", OleDbType.Integer, objmag.fk_rigo_fondo_pendente)
            aggiungi_parametro(cm, "@annotazione", OleDbType.VarChar, objmag.annotazioni & "")
            aggiungi_parametro(cm, "@prezzo_netto", OleDbType.Double, objmag.prezzo_netto)
            aggiungi_parametro(cm, "@ivato", OleDbType.Boolean, objmag.prezzo_ivato)
            aggiungi_parametro(cm, "@fkimballo", OleDbType.Integer, objmag.fkimballo)
            ' dataop1 gets the operation date formatted as day/month/year text, so the provider
            ' must convert that string back into a date.
            aggiungi_parametro(cm, "@dataop1", OleDbType.Date, objmag.data_operazione.ToString("dd/MM/yyyy"))
            ' The WHERE parameters are added last so that positional binding lines them up with
            ' id_magazzino and anno.
            aggiungi_parametro(cm, "@id_magazzino", OleDbType.Integer, objmag.id_magazzino)
            aggiungi_parametro(cm, "@anno", OleDbType.Integer, objmag.anno)
            cm.CommandText = sql_str
            cm.Transaction = tr
            ' An id/year pair with no matching movement changes nothing and still returns True.
            cm.ExecuteNonQuery()

            cm = Nothing
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Makes permanent every write since apri_connessione. Once committed, the transaction cannot
    ''' be reused, so further writes need a new one, and only apri_connessione begins one.
    ''' </summary>
    Public Sub conferma_transazione()
        tr.Commit()
    End Sub
    ''' <summary>
    ''' Discards every write since apri_connessione, including the first statement of a header
    ''' update whose second statement failed.
    ''' </summary>
    Public Sub annulla_transazione()
        tr.Rollback()
    End Sub
    ''' <summary>
    ''' Closing while the transaction is still pending discards its changes, so conferma_transazione
    ''' must run first for the writes to be kept.
    ''' </summary>
    Public Function chiudi_connessione() As Boolean
        Try
            cn.Close()
            cn = Nothing
            Return True
        Catch ex As Exception
            ' cn is cleared even when Close throws, so a later call never reuses a connection in
            ' an unknown state.
            cn = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return False
        End Try
    End Function
End Class
