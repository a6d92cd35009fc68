' Shows and edits, in one grid, the primary-packaging register rows of a single lot, chosen by the
' lot id the form is built with. The constructor stores that id and fills the grid through
' carica_imballaggi. Each grid row keeps its record id in column 0, the id/description pairs of
' subject, packaging and flavour in columns 1 to 6, and the lot text in column 7. The three picker
' buttons fill one of those pairs in the current row from a modal list. The save and delete
' buttons act on the current row only and treat an id of 0 as a row not yet stored.
Imports ixtelio

Public Class view_registro_imballi_primari
    ''' <summary>
    ''' Used by load, save and delete; the constructor declares a local manager with the same name,
    ''' which hides this field there.
    ''' </summary>
    Private mng As New manager_tabella_registro_imballaggi_primari(stringa_di_connesione)
    ''' <summary>
    ''' Set once in the constructor before the first load; every query, insert and delete passes it
    ''' as the lot key.
    ''' </summary>
    Private idlt As Integer 'id del lotto 

    ''' <summary>
    ''' Rebuilds the grid from scratch: a record carrying only fk_lotto acts as the filter for
    ''' elenco_record, and the grid is cleared first so repeated calls never duplicate rows. A
    ''' Nothing result leaves the grid empty.
    ''' </summary>
    Private Sub carica_imballaggi()
        Dim dbs As New List(Of tabella_imballaggi_primari)
        Dim db As New tabella_imballaggi_primari

        db.fk_lotto = idlt

        dbs = mng.elenco_record(db)

        dtgrid.Rows.Clear()
        If Not (IsNothing(dbs)) Then
            For c = 0 To dbs.Count - 1
                ' Value order must match the grid column order, because save and the pickers read
                ' and write these cells by index 0 to 7.
                dtgrid.Rows.Add(dbs(c).idregistro, dbs(c).fk_soggetto, dbs(c).descrizione_soggetto, dbs(c).fk_imballaggio, dbs(c).descrizione_imballaggio, dbs(c).fk_aroma, dbs(c).descrizione_aroma, dbs(c).lotto)
            Next
        End If


    End Sub

    Private Sub view_registro_imballi_primari_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Rescales the form font to the size stored in the user settings, keeping the current font
        ' family.
        Me.Font = New System.Drawing.Font(Me.Font.FontFamily, My.Settings.dimensione_font)
    End Sub

    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        ' Id 0 in column 0 marks the row as unsaved, so the save button will insert it; the cursor
        ' then moves to the subject description cell.
        dtgrid.Rows.Add(0, "")
        dtgrid.Rows(dtgrid.Rows.Count - 1).Selected = True
        dtgrid.CurrentCell = dtgrid.Rows(dtgrid.Rows.Count - 1).Cells(2)
        dtgrid.Focus()

    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        ' Commits any cell still being edited, so the values read below are the ones shown on
        ' screen.
        Me.Validate()

        If dtgrid.CurrentCell Is Nothing Then Exit Sub

        Dim db As New tabella_imballaggi_primari

        db.idregistro = dtgrid(0, dtgrid.CurrentCell.RowIndex).Value
        db.fk_lotto = idlt

        If db.idregistro = 0 Then 'nuovo
            ' A new id is requested from the manager for this lot and written back into column 0,
            ' so saving the same row again takes the update branch instead of inserting a second
            ' record.
            db.idregistro = mng.contatore_record(idlt)
            dtgrid(0, dtgrid.CurrentCell.RowIndex).Value = db.idregistro

            With db
                ' Blank or non-numeric key cells are set to 0 in the grid before being copied, so
                ' the assignments below always receive a number; for example, an untouched new row
                ' stores 0 as subject, packaging and flavour.
                If IsNumeric(dtgrid(1, dtgrid.CurrentCell.RowIndex).Value) = False Then
                    dtgrid(1, dtgrid.CurrentCell.RowIndex).Value = 0
                End If

                If IsNumeric(dtgrid(3, dtgrid.CurrentCell.RowIndex).Value) = False Then
                    dtgrid(3, dtgrid.CurrentCell.RowIndex).Value = 0
                End If

                If IsNumeric(dtgrid(5, dtgrid.CurrentCell.RowIndex).Value) = False Then
                    dtgrid(5, dtgrid.CurrentCell.RowIndex).Value = 0
                End If

                .fk_soggetto = dtgrid(1, dtgrid.CurrentCell.RowIndex).Value
                .fk_imballaggio = dtgrid(3, dtgrid.CurrentCell.RowIndex).Value
                .fk_aroma = dtgrid(5, dtgrid.CurrentCell.RowIndex).Value
                .lotto = dtgrid(7, dtgrid.CurrentCell.RowIndex).Value

            End With

            ' The grid is not reloaded after saving; it already shows the values that were sent.
            mng.inserimento_record(db)

        Else
            db.idregistro = dtgrid(0, dtgrid.CurrentCell.RowIndex).Value
            'aggiornamento
            With db
                If IsNumeric(dtgrid(1, dtgrid.CurrentCell.RowIndex).Value) = False Then
                    dtgrid(1, dtgrid.CurrentCell.RowIndex).Value = 0
                End If

                If IsNumeric(dtgrid(3, dtgrid.CurrentCell.RowIndex).Value) = False Then
                    dtgrid(3, dtgrid.CurrentCell.RowIndex).Value = 0
                End If

                If IsNumeric(dtgrid(5, dtgrid.CurrentCell.RowIndex).Value) = False Then
                    dtgrid(5, dtgrid.CurrentCell.RowIndex).Value = 0
                End If

                .fk_soggetto = dtgrid(1, dtgrid.CurrentCell.RowIndex).Value
                .fk_imballaggio = dtgrid(3, dtgrid.CurrentCell.RowIndex).Value
                .fk_aroma = dtgrid(5, dtgrid.CurrentCell.RowIndex).Value
                .lotto = dtgrid(7, dtgrid.CurrentCell.RowIndex).Value

            End With

            mng.aggiornamento_record(db)


        End If

    End Sub

    ''' <summary>
    ''' Picks a registry entry for the current row: the id in column 0 of the chosen dialog row is
    ''' looked up with dettagli_record, then its id and denominazione fill columns 1 and 2. Nothing
    ''' changes when the grid is empty or the dialog is not closed with OK, and any exception is
    ''' swallowed.
    ''' </summary>
    Private Sub btnlotti_Click(sender As Object, e As EventArgs) Handles btnlotti.Click
        If dtgrid.RowCount > 0 Then
            Try
                Me.Validate()

                'selezione fornitore
                Using view As New view_lista_anagrafica

                If view.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim db As New tabella_anagrafica
                    Dim mngt As New manager_tabella_anagrafica(stringa_di_connesione)
                    db.id_anagrafica = view.dtgrid(0, view.dtgrid.CurrentCell.RowIndex).Value

                    db = mngt.dettagli_record(db)
                    dtgrid(1, dtgrid.CurrentCell.RowIndex).Value = db.id_anagrafica
                    dtgrid(2, dtgrid.CurrentCell.RowIndex).Value = db.denominazione

                End If
                End Using

            Catch ex As Exception

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Same flow for packaging: the picked id and description go into columns 3 and 4 of the
    ''' current row; the list dialog is opened with False.
    ''' </summary>
    Private Sub btnarticoli_Click(sender As Object, e As EventArgs) Handles btnarticoli.Click
        If dtgrid.RowCount > 0 Then
            Try
                Me.Validate()

                'selezione imballo
                Using view As New view_lista_imballi(False)

                If view.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim db As New tabella_imballi
                    Dim mngt As New manager_tabella_imballi(stringa_di_connesione)
                    db.id_imballo = view.dtgrid(0, view.dtgrid.CurrentCell.RowIndex).Value

                    db = mngt.dettagli_record(db)
                    dtgrid(3, dtgrid.CurrentCell.RowIndex).Value = db.id_imballo
                    dtgrid(4, dtgrid.CurrentCell.RowIndex).Value = db.descrizione_imballo

                End If
                End Using

            Catch ex As Exception

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Same flow for flavours, writing columns 5 and 6 of the current row.
    ''' </summary>
    Private Sub btnimballo_Click(sender As Object, e As EventArgs) Handles btnimballo.Click
        If dtgrid.RowCount > 0 Then
            Try
                Me.Validate()

                'selezione aroma
                Using view As New view_lista_aromi

                If view.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim db As New tabella_aromi
                    Dim mngt As New manager_tabella_aromi(stringa_di_connesione)
                    db.id_aroma = view.dtgrid(0, view.dtgrid.CurrentCell.RowIndex).Value

                    db = mngt.dettagli_record(db)
                    dtgrid(5, dtgrid.CurrentCell.RowIndex).Value = db.id_aroma
                    dtgrid(6, dtgrid.CurrentCell.RowIndex).Value = db.descrizione_aroma

                End If
                End Using

            Catch ex As Exception

            End Try

        End If
    End Sub

    Public Sub New(idlotto As Integer)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Dim db As New tabella_lotti
        ' Local lot manager, distinct from the register manager field of the same name, used only
        ' to read the lot code.
        Dim mng As New manager_tabella_lotti(stringa_di_connesione)
        db.id_lotto_indice = idlotto
        db = mng.dettagli_record(db)
        ' idlt must be set before carica_imballaggi runs, because the load filters on it.
        idlt = idlotto
        carica_imballaggi()

        TextBox1.Text = db.codice_lotto

    End Sub

    ''' <summary>
    ''' Deletes the current row's record and reloads the grid only when elimina_record reports
    ''' success; rows whose id is still 0 were never stored, so nothing is deleted for them.
    ''' </summary>
    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        If dtgrid.CurrentCell Is Nothing Then Exit Sub

        Dim db As New tabella_imballaggi_primari
        db.idregistro = dtgrid(0, dtgrid.CurrentCell.RowIndex).Value
        db.fk_lotto = idlt

        If db.idregistro > 0 Then
            If mng.elimina_record(db) Then
                carica_imballaggi()
            End If
        End If
    End Sub
End Class
