' Assigns lot codes to warehouse movements and exports the ticked movements in the grid to an XML
' file. The lot routine reads every container id and walks that container's movements in nop
' order, keeping a running stock balance. It writes back a code made of the container id followed
' by a counter, which advances whenever the balance was zero before a movement. The export handler
' collects the id and year of each ticked grid row and loads the matching movements through a
' connection it opens itself. It then writes them with DataSet.WriteXml into a folder the user
' picks.
Imports System.Data.OleDb
Imports System.IO
Partial Public Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form

#Region "Metodi"

    ''' <summary>
    ''' La routine di updata del database generera' un lotto di riferimento inziale
    ''' per tutti i recipienti. Questa routine viene eseguita solo una volta
    ''' <remarks>Il formato del lotto parziale e' cosi' composto:codicerecipiente+nop</remarks>
    ''' </summary>
    ''' <param name="cn">Connessione al DB</param>
    Private Sub genera_lotto_parziale_recipente(ByVal cn As OleDbConnection)

        Dim query As String

        Dim cmd As OleDbCommand
        Dim da As OleDbDataAdapter
        Dim dt As DataTable

        query = "SELECT idrecipiente FROM recipienti"
        cmd = New OleDbCommand
        cmd.CommandText = query
        cmd.Connection = cn

        da = New OleDbDataAdapter(cmd)
        dt = New DataTable
        da.Fill(dt)

        cmd = Nothing
        da = Nothing

        'con la tabella popolata effettuo un for e per ognuno reciperiente faccio una query
        For j As Integer = 0 To dt.Rows.Count - 1

            ' Ordering by nop makes the running balance follow the sequence in which the movements
            ' happened.
            query = "SELECT id_magazzino,anno,carico,scarico FROM magazzino WHERE fk_recipiente=? ORDER BY nop"
            cmd = New OleDbCommand
            cmd.CommandText = query
            cmd.Connection = cn
            cmd.Parameters.AddWithValue("@fk_recipiente", dt(j).Item("idrecipiente"))

            ' recupero gli id
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            If dr.HasRows Then

                Dim quantita As Double = 0
                Dim lotto_recipiente As String = ""
                Dim counter As Integer = 0

                While dr.Read

                    ' A zero balance before this movement means the previous lot has been used up,
                    ' so a new lot starts. The first row always opens lot 1 because the balance
                    ' starts at 0.
                    If quantita = 0 Then

                        counter = counter + 1

                    End If

                    quantita = quantita + dr("carico")
                    quantita = quantita - dr("scarico")

                    ' Example for container 7: carico 10 gives lot 71 and balance 10, scarico 10
                    ' keeps lot 71 and brings the balance to 0, then carico 5 opens lot 72. The id
                    ' and the counter are joined with no separator.
                    lotto_recipiente = dt(j).Item("idrecipiente") & counter.ToString

                    ' A movement is identified by id_magazzino together with anno, so the update
                    ' needs both to hit a single row.
                    query = "UPDATE magazzino SET lotto_carico=? WHERE id_magazzino=? AND anno=?"

                    Dim can As OleDbCommand = New OleDbCommand
                    can.CommandText = query
                    can.Connection = cn
                    can.Parameters.AddWithValue("@lotto_carico", lotto_recipiente)
                    can.Parameters.AddWithValue("@id_magazzino", dr("id_magazzino"))
                    can.Parameters.AddWithValue("@anno", dr("anno"))
                    can.ExecuteNonQuery()
                    can = Nothing

                End While
            End If

            dr.Close()
            dr = Nothing

        Next

        dt = Nothing

    End Sub


#End Region


    Private Sub EsportaInXmlToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsportaInXmlToolStripMenuItem.Click
        ' Validate commits the pending cell edit, so a tick the user has just clicked is seen in
        ' column 1.
        Me.Validate()

        Dim cn As OleDbConnection

        'controllo che sia spuntato almeno una riga
        Dim spuntato As Boolean = False

        ' Column 1 holds the tick box, column 0 the movement id and column 23 its year.
        For I As Integer = 0 To Me.dtgrid.RowCount - 1

            If Me.dtgrid.Item(1, I).Value = True Then
                spuntato = True
            End If

        Next

        If spuntato = False Then

            MsgBox("Attenzione non è stato spuntato nessun movimento", MsgBoxStyle.Exclamation, "DrateZo")

            Exit Sub
        End If

        ' The connection is opened before Try, and each path below closes it: after the load, on
        ' cancel, or in Catch.
        cn = New OleDbConnection(stringa_di_connesione)

        cn.Open()

        Try

            Dim selezione_cartella As FolderBrowserDialog

            selezione_cartella = New FolderBrowserDialog

            If selezione_cartella.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim query As String = "SELECT *  FROM magazzino WHERE id_magazzino IN ("
                Dim ID_selezionati As String = ""
                Dim anni_selezionati As String = ""
                Dim coppie_selezionate As New List(Of String)

                Dim counter As Integer = 0

                For I As Integer = 0 To Me.dtgrid.RowCount - 1

                    If Me.dtgrid.Item(1, I).Value = True Then

                        If counter = 0 Then

                            ID_selezionati = Me.dtgrid.Item(0, I).Value
                            anni_selezionati = Me.dtgrid.Item(23, I).Value

                        Else

                            ID_selezionati = ID_selezionati & "," & Me.dtgrid.Item(0, I).Value
                            anni_selezionati = anni_selezionati & "," & Me.dtgrid.Item(23, I).Value

                        End If
                        ' Each ticked row is also stored as an id/year key, which the pair filter
                        ' uses after the load.
                        coppie_selezionate.Add(Me.dtgrid.Item(0, I).Value & "/" & Me.dtgrid.Item(23, I).Value)

                        counter = counter + 1

                    End If

                Next

                'procedo

                query = query & " " & ID_selezionati & ") AND anno IN(" & anni_selezionati & ")"

                Dim cmd As OleDbCommand
                Dim da As OleDbDataAdapter
                Dim ds As DataSet

                cmd = New OleDbCommand
                cmd.CommandText = query
                cmd.Connection = cn

                da = New OleDbDataAdapter(cmd)

                ds = New DataSet("dtsetmagazzino")
                da.Fill(ds, "magazzino")
                ' The two IN lists also match an unticked movement that has one ticked row's id and
                ' another ticked row's year: only the ticked id/year pairs are kept.
                For Each riga As DataRow In ds.Tables("magazzino").Select()
                    ' Select() returns an array of the rows, so rows can be marked deleted while
                    ' the loop runs.
                    If Not coppie_selezionate.Contains(riga("id_magazzino") & "/" & riga("anno")) Then riga.Delete()
                Next
                ' AcceptChanges removes the rows marked deleted, leaving only the ticked movements
                ' for the export.
                ds.AcceptChanges()

                cmd = Nothing
                da = Nothing
                cn.Close()
                cn = Nothing

                If Not IsNothing(ds) Then

                    Dim nomeDocumento As String = "Movimenti_magazzino"

                    Dim SW As StreamWriter

                    ' The file name is fixed, so a second export to the same folder overwrites the
                    ' earlier file.
                    SW = New StreamWriter(selezione_cartella.SelectedPath & "/" & nomeDocumento & ".xml")

                    ' WriteXml uses the DataSet name as the root element and writes each row as a
                    ' magazzino element.
                    ds.WriteXml(SW)

                    SW.Close()
                    SW = Nothing

                    ds = Nothing

                End If


                MsgBox("Esportazione termintata con successo", MsgBoxStyle.Information, "DrateZo")

            Else

                cn.Close()
                cn = Nothing

            End If

        Catch ex As Exception
            ' cn is already Nothing if the failure comes after the load has closed it, hence this
            ' check.
            If cn IsNot Nothing Then
                cn.Close()
            End If
            cn = Nothing

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try


    End Sub
End Class
