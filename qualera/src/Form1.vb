''' <summary>
''' On load, fills the grid dtgrid with stock movement rows read through the OleDb connection string
''' held in Module1, each row joined to its lookup descriptions; closing the form disposes it.
''' </summary>
Public Class Form1
    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Inner joins keep only movements whose four foreign keys all match a lookup row; codusc
        ' '0' is excluded and results come sorted by codusc.
        Dim sqlquery As String = "SELECT codusc,nomeclatore_sian.descrizione_mov,recipienti.codice AS dsrec,magazzini.descrizione_magazzino AS dsmag,articoli.descrizione AS dsart,scarico,carico,data,ndoc FROM (((magazzino  INNER JOIN nomeclatore_sian ON nomeclatore_sian.id_nomeclatore=magazzino.fk_nomeclatore) INNER JOIN recipienti ON recipienti.idrecipiente=magazzino.fk_recipiente) INNER JOIN magazzini ON magazzini.id_magazzino=magazzino.fk_magazzino) INNER JOIN articoli ON articoli.id_prodotto=magazzino.fk_articolo WHERE codusc <> '0' ORDER BY codusc"
        Dim conn As New OleDb.OleDbConnection(Module1.stringa_di_connesione)
        conn.Open()
        Dim cmdconn As New OleDb.OleDbCommand(sqlquery, conn)
        Dim dr As OleDb.OleDbDataReader
        dr = cmdconn.ExecuteReader
        If dr.HasRows = True Then
            Do While dr.Read
                If dr("codusc") <> "" Then
                    ' Values go in by position, so they must follow the grid's column order;
                    ' carico precedes scarico here, unlike the SELECT.
                    dtgrid.Rows.Add(dr("codusc"), dr("descrizione_mov"), dr("dsrec"), dr("dsmag"), dr("dsart"), dr("carico"), dr("scarico"), dr("data"), dr("ndoc"))
                End If
            Loop
        End If
        ' The reader is closed before its connection.
        dr.Close()
        dr = Nothing
        conn.Close()
        conn = Nothing
    End Sub

End Class
