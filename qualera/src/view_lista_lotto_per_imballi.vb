''' <summary>
''' Lists and edits the warehouse movements linked to one parent movement through fktracciaimballi,
''' one grid row per packaging entry. The constructor stores the parent movement in infomag and then
''' loads the rows whose fktracciaimballi equals its id_magazzino for the same year. Grid columns
''' are used by position: 0 movement id, 1 packaging id, 2 description, 3 picker button, 4 quantity,
''' 5 packed flag. The save and delete buttons act on the current row: save copies fields from
''' infomag and the row into a new record, and the row's id decides between insert and update.
''' </summary>
Public Class view_lista_lotto_per_imballi
    ''' <summary>
    ''' Empties the grid, then fills it from elenco_record, which is given today's date as both date
    ''' arguments plus the filter record; any error leaves the grid empty.
    ''' </summary>
    Private Sub carica_movimenti(ByVal idrif As Integer)
        Try
            Me.dtgrid.Rows.Clear()
            Dim objric As New ixtelio.tabella_movimenti_magazzino
            Dim objman As New ixtelio.manager_tabella_movimenti_magazzino(Module1.stringa_di_connesione)


            'criterio principale su rottura imballo
            objric.fktracciaimballi = idrif

            ' Reads infomag, so infomag must be assigned before this runs.
            objric.anno = infomag.anno

            Dim elenco_movimenti As New List(Of ixtelio.tabella_movimenti_magazzino)

            elenco_movimenti = objman.elenco_record(Date.Today, Date.Today, objric, ixtelio.manager_tabella_movimenti_magazzino.stato.SENZASCARTIALMAXRACCOLTA, False)
            objman = Nothing
            objric = Nothing
            If Not IsNothing(elenco_movimenti) Then
                'la riga verrà aggiunta nella lista dei movimenti
                For i = 0 To elenco_movimenti.Count - 1
                    ' Column 3 stays blank for the picker. Column 4 shows carico_imballi for
                    ' packed movements and colli_carico otherwise: with confezionato True,
                    ' carico_imballi 12 and colli_carico 0, the row shows 12.
                    Me.dtgrid.Rows.Add(elenco_movimenti.Item(i).id_magazzino, elenco_movimenti.Item(i).fkimballo, elenco_movimenti.Item(i).descrizione_imballo, "", If(elenco_movimenti.Item(i).confezionato, elenco_movimenti.Item(i).carico_imballi, elenco_movimenti.Item(i).colli_carico), elenco_movimenti.Item(i).confezionato)
                Next
                elenco_movimenti = Nothing
            End If

        Catch ex As Exception
            Me.dtgrid.Rows.Clear()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Parent movement passed to the constructor. It supplies the year, the link id and the fields
    ''' copied into every saved row.
    ''' </summary>
    Dim infomag As New ixtelio.tabella_movimenti_magazzino
    Public Sub New(ByVal objmag As ixtelio.tabella_movimenti_magazzino)

        ' Assigned before carica_movimenti, because that method filters on infomag.anno.
        infomag = objmag
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        carica_movimenti(objmag.id_magazzino)
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick
        ' Only the button column opens the packaging picker.
        If e.ColumnIndex = 3 Then
            Try
                Dim fm As view_lista_imballi = New view_lista_imballi(False)
                If fm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Copies the picker's current row (id, description) into columns 1 and 2 of
                    ' this grid's current row.
                    Me.dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = fm.dtgrid.Item(0, fm.dtgrid.CurrentCell.RowIndex).Value
                    Me.dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value = fm.dtgrid.Item(1, fm.dtgrid.CurrentCell.RowIndex).Value

                    ' The picker's checkbox becomes the packed flag, which decides how the
                    ' quantity is stored on save.
                    If fm.chkgiacvend.Checked Then
                        Me.dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value = True
                    Else
                        Me.dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value = False
                    End If
                    fm.Close()
                End If
                fm.Dispose()
                fm = Nothing

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            End Try
        End If
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Me.Validate()
        'salvo il lotto distribuito per imballo

        Try
            ' A blank or non-numeric quantity is saved as 0.
            If Not IsNumeric(dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value) Then
                dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value = 0
            End If

            Dim objric As New ixtelio.tabella_movimenti_magazzino
            With objric
                .anno = infomag.anno
                ' The parent's id becomes the link value that carica_movimenti filters on.
                .fktracciaimballi = infomag.id_magazzino
                .fk_magazzino = infomag.fk_magazzino
                .fk_articolo = infomag.fk_articolo
                .fk_cultivar = infomag.fk_cultivar
                .fk_registro = infomag.fk_registro
                .annata = infomag.annata
                .fk_lotto_confezionato = infomag.fk_lotto_confezionato
                .fkimballo = CInt(Me.dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value)
                ' For a packed row, quantity 5 gives carico_imballi 5 and colli_scarico 5, with
                ' the other two quantities at 0. For an unpacked row it gives colli_carico 5 only.
                If dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value = True Then
                    .carico_imballi = Me.dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value
                    .scarico_imballi = 0
                    .colli_scarico = Me.dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value
                    .colli_carico = 0

                Else
                    .colli_carico = Me.dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value
                    .colli_scarico = 0
                    .carico_imballi = 0
                    .scarico_imballi = 0
                End If
                .confezionato = Me.dtgrid.Item(5, dtgrid.CurrentCell.RowIndex).Value
                ' Set on every record this form builds, packed or not.
                .disattiva_controllo_giacenza_articoli = True

            End With
            ' A non-numeric id in column 0 means the row has not been stored yet, so it is
            ' inserted. Otherwise the stored movement with that id is updated.
            Dim objman As New ixtelio.manager_tabella_movimenti_magazzino(Module1.stringa_di_connesione)
            'valuto se si tratta di inserimento o aggiornamento
            If Not IsNumeric(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value) Then
                'inserimento
                objric.id_magazzino = objman.contatore_record(infomag.anno)
                objric.anno = infomag.anno
                ' On success the new id is written into column 0, so a later save of the same row
                ' updates it instead of inserting it again.
                If objman.inserimento_record(Nothing, objric) Then
                    'la riga riceve l'id del movimento inserito
                    dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value = objric.id_magazzino
                    MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                End If
            Else
                'aggiornamento
                objric.id_magazzino = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                ' The update targets the id already held in column 0, together with the parent's
                ' year.
                If objman.aggiornamento_record(Nothing, objric) Then


                    MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")

                End If


            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

    End Sub


    ''' <summary>
    ''' Deletes the current row only after the user confirms.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        'elimina il singolo imballo
        If dtgrid.CurrentCell Is Nothing OrElse dtgrid.CurrentRow.IsNewRow Then
            Exit Sub
        End If
        ' Only an explicit No cancels the delete.
        Dim risp As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, "DrateZo")
        If risp = vbNo Then
            Exit Sub
        End If



        ' A row with a numeric id is removed from the grid only if elimina_record returns True. A
        ' row without an id exists only in the grid and is just removed.
        If IsNumeric(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value) Then
            Dim inforec As New ixtelio.tabella_movimenti_magazzino
            'carico l'id del singolo imballo da eliminare
            inforec.id_magazzino = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
            ' The record to delete is identified by its id and the parent's year.
            inforec.anno = infomag.anno

            Dim objman As New ixtelio.manager_tabella_movimenti_magazzino(Module1.stringa_di_connesione)
            If objman.elimina_record(inforec) Then
                dtgrid.Rows.Remove(dtgrid.CurrentRow)
            End If
        Else
            dtgrid.Rows.Remove(dtgrid.CurrentRow)
        End If

    End Sub
End Class
