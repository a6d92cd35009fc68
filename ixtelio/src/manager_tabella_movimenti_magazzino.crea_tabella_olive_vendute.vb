' Defines the warehouse movement table and maintains the per-load sold quantity (qtavendita) on
' olive load rows. configura_datatable gives the in-memory table dtgcrc its columns, and
' crea_tabella creates the magazzino table in the database. aggiorna_qta_olive_vendute runs inside
' a connection and transaction owned by the caller: it spreads one movement's scarico over the
' earlier matching loads in proportion to their carico, and adds to or subtracts from each load's
' stored qtavendita. aggiorna_qta_olive_vendute_per_produttore instead writes a given value to one
' row on its own connection. Every method reuses the shared query field and stringa_di_connesione.
Imports System.Data.OleDb
Partial Public Class manager_tabella_movimenti_magazzino

    ''' <summary>
    ''' Builds the in-memory schema of dtgcrc. A second call throws, because the column names are
    ''' already present.
    ''' </summary>
    Private Sub configura_datatable()
        query = ""
        Dim dcidrec As New DataColumn
        Dim dcidlottoconf As New DataColumn
        Dim dcidregistro As New DataColumn
        Dim dcidarticolo As New DataColumn
        Dim dcannata As New DataColumn
        Dim dcgiacenza As New DataColumn
        ' Column order and types are fixed here, so any row added later must supply an Integer,
        ' String or Double value that matches each column.
        dcidrec.ColumnName = "idrec"
        dcidrec.DataType = GetType(Integer)
        dtgcrc.Columns.Add(dcidrec)
        dcidlottoconf.ColumnName = "idlottoconf"
        dcidlottoconf.DataType = GetType(Integer)
        dtgcrc.Columns.Add(dcidlottoconf)
        dcidregistro.ColumnName = "idregistro"
        dcidregistro.DataType = GetType(Integer)
        dtgcrc.Columns.Add(dcidregistro)
        dcidarticolo.ColumnName = "idarticolo"
        dcidarticolo.DataType = GetType(Integer)
        dtgcrc.Columns.Add(dcidarticolo)
        dcannata.ColumnName = "annata"
        dcannata.DataType = GetType(String)
        dtgcrc.Columns.Add(dcannata)
        dcgiacenza.ColumnName = "giacenza"
        dcgiacenza.DataType = GetType(Double)
        dtgcrc.Columns.Add(dcgiacenza)
    End Sub

    Public Function crea_tabella() As Boolean
        query = ""
        Dim outbool As Boolean = False
        Try
            ' The statement is Access/Jet DDL, with types such as YESNO and MEMO.
            query = "CREATE TABLE magazzino (id_magazzino INTEGER,fk_anagrafica INTEGER,denominazione_anagrafica VARCHAR(250),codice_anagrafica VARCHAR(50),fk_articolo INTEGER,codice_articolo VARCHAR(50),descrizione_articolo VARCHAR(250),um VARCHAR(50),carico DOUBLE,scarico DOUBLE,prezzo_netto DOUBLE,iva DOUBLE,causale_documento VARCHAR(250),fk_testata_documento INTEGER,fk_rigo_documento INTEGER,anno INTEGER,data DATETIME,fk_listino INTEGER,annotazione VARCHAR(250),fk_magazzino INTEGER,cod_lotto VARCHAR(50),fk_catsian INTEGER,fk_orsian INTEGER,fk_orspecsian VARCHAR(250),ps YESNO,ef YESNO,bio YESNO,fk_cultivar INTEGER,fk_registro INTEGER,fk_recipiente INTEGER,annata VARCHAR(50),lotto_carico VARCHAR(50),data_operazione DATETIME,fk_recdest INTEGER,fk_magdest INTEGER,fk_nomeclatore INTEGER,id_operazione_precedente INTEGER,fk_lotto_confezionato INTEGER,nop INTEGER,fkcommittente INTEGER,ndoc VARCHAR(50),composizione MEMO,composizione_prima MEMO,esportasian YESNO,fk_lotto_confezionamento_dest INTEGER,nopsian INTEGER,ctz YESNO,incvz YESNO,fktipodoc INTEGER,fkdestmerci INTEGER,codice_committente VARCHAR(50),denominazione_committente VARCHAR(250),ivato YESNO,pagato YESNO,fatturato YESNO,fkfd INTEGER ,molite YESNO,idltrec VARCHAR(50),idltrecdest VARCHAR(50),fkimballo INTEGER,collic DOUBLE,collis DOUBLE,pdne DOUBLE,collitot DOUBLE,fkivart INTEGER,poszn VARCHAR(50),targa VARCHAR(50),orariocarico VARCHAR(50),orarioraccolta VARCHAR(50),bilancia VARCHAR(50),contatorebilancia INTEGER,autofattura1 YESNO,fattura1 YESNO,dataraccolta DATETIME,qtamol DOUBLE,qtadamol DOUBLE,qtaolio DOUBLE,qtasansa DOUBLE,qtaacqua DOUBLE,fklinea INTEGER,fkfondipendenti INTEGER,fkrgfdpend INTEGER)"
            Dim cn2 As OleDb.OleDbConnection = New OleDb.OleDbConnection
            cn2.ConnectionString = stringa_di_connesione
            cn2.Open()
            Dim cm1 As OleDb.OleDbCommand = New OleDb.OleDbCommand(query, cn2)
            cm1.ExecuteNonQuery()
            cm1 = Nothing
            cn2.Close()
            cn2 = Nothing
            outbool = True
        Catch ex As Exception
            outbool = False
        End Try
        Return outbool
    End Function

    ''' <summary>
    ''' When proceduraelimina is True, the movement's share is taken back from each load. Otherwise
    ''' it is added. tr1 must belong to cn11, or the commands cannot run in that transaction.
    ''' </summary>
    Private Sub aggiorna_qta_olive_vendute(ByVal cn11 As OleDbConnection, ByVal tr1 As OleDbTransaction, ByVal obj As tabella_movimenti_magazzino, ByVal proceduraelimina As Boolean)
        Dim cm11 As OleDbCommand
        Dim da11 As OleDbDataAdapter
        Dim dt11 As DataTable
        ' Only rows with fk_nomeclatore equal to -4, molite false, and the same store and article
        ' are selected, dated up to the movement. The date is written as a US-format #...# literal
        ' without seconds, so rows from the movement's own minute are included.
        query = "SELECT id_magazzino,anno,carico,qtavendita FROM magazzino WHERE fk_nomeclatore=-4 AND molite=false AND fk_magazzino=" & obj.fk_magazzino & " AND fk_articolo=" & obj.fk_articolo & " AND data_operazione <= #" & obj.data_operazione.ToString("MM/dd/yyyy HH:mm") & "#"
        cm11 = New OleDbCommand(query, cn11)
        cm11.Transaction = tr1
        da11 = New OleDbDataAdapter(cm11)
        dt11 = New DataTable
        da11.Fill(dt11)
        da11 = Nothing
        cm11 = Nothing
        If dt11.Rows.Count > 0 Then
            ' The total carico of all selected loads is the denominator for each load's share.
            Dim totcarichi As Object = dt11.Compute("SUM(carico)", "")
            Dim qtaperc, qtaolidadt As Integer
            Dim qtapercsottr As Double
            For i = 0 To dt11.Rows.Count - 1
                ' Each load gets a share in proportion to its carico. For example, loads of 60 and
                ' 40 with scarico 25 give 60*25/100=15 and 40*25/100=10. The result goes into an
                ' Integer, so fractional shares are rounded.
                qtaperc = (dt11.Rows(i).Item("carico") * obj.scarico) / totcarichi
                If proceduraelimina = False Then
                    qtapercsottr = 0
                    If IsNumeric(dt11.Rows(i).Item("qtavendita")) Then
                        qtapercsottr = dt11.Rows(i).Item("qtavendita")
                    End If
                    qtaolidadt = qtaperc + qtapercsottr
                Else
                    Dim appo As Double = 0
                    If IsNumeric(dt11.Rows(i).Item("qtavendita")) Then
                        appo = dt11.Rows(i).Item("qtavendita")
                    End If
                    If appo > 0 Then
                        qtaolidadt = appo - qtaperc
                    Else
                        qtaolidadt = 0
                    End If

                End If
                ' Each row is updated by its own id_magazzino and anno pair, taken from the rows
                ' read above.
                query = "UPDATE magazzino SET qtavendita=@qtavendita WHERE id_magazzino=" & dt11.Rows(i).Item("id_magazzino") & " AND anno=" & dt11.Rows(i).Item("anno")
                cm11 = New OleDbCommand(query, cn11)
                cm11.Transaction = tr1
                aggiungi_parametro(cm11, "@qtavendita", OleDbType.Integer, qtaolidadt)
                cm11.ExecuteNonQuery()
                cm11 = Nothing
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes obj.qtavendita exactly as given, with no proportional calculation and no transaction.
    ''' It returns True only if the UPDATE ran. Open sits outside the Try, so a failure to connect
    ''' reaches the caller as an exception instead of False.
    ''' </summary>
    Public Function aggiorna_qta_olive_vendute_per_produttore(ByVal obj As tabella_movimenti_magazzino) As Boolean
        Dim result As Boolean = False
        Dim cn11 As OleDbConnection = New OleDbConnection(stringa_di_connesione)
        cn11.Open()
        Try
            Dim cm11 As OleDbCommand
            query = "UPDATE magazzino SET qtavendita=@qtavendita WHERE id_magazzino=" & obj.id_magazzino & " AND anno=" & obj.anno
            cm11 = New OleDbCommand(query, cn11)
            aggiungi_parametro(cm11, "@qtavendita", OleDbType.Integer, obj.qtavendita)
            cm11.ExecuteNonQuery()
            cm11 = Nothing
            result = True
            cn11.Close()
            cn11 = Nothing
        Catch ex As Exception
            cn11.Close()
            cn11 = Nothing
        End Try
        Return result
    End Function

End Class
