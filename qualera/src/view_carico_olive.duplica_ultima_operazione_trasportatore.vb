' Loads a stored warehouse movement into the olive-intake form, either to edit it or to copy it as
' a new intake. The form also lets the user pick a transporter, harvest year, document type,
' packaging and dates. Three loaders share one pattern: they set id_magazzino and anno on the
' shared info_magazzino record and fetch it through manager_tabella_movimenti_magazzino. They stop
' on milled records or records with fk_fondo_pendente after warnings, then copy fields into
' controls, read the registry record for the subject block and call carica_fondi. The nuovo flag
' tells whether the loaded data is an existing record being edited (False) or a copy (True).
' Picker dialogs write their choice into info_magazzino or straight into text boxes, and several
' handlers ignore errors silently.
Imports ixtelio
Imports Microsoft.Reporting.WinForms
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class view_carico_olive
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set False when an existing movement is loaded for editing and True when a movement is copied
    ''' as a new intake. A loader that exits before assigning it leaves the previous value.
    ''' </summary>
    Dim nuovo As Boolean = True
    Public eseguiop As Boolean = False
    Dim view_lst_1 As New view_lista_movimenti_magazzino


    ''' <summary>
    ''' Loads the movement picked in the lower grid for editing. Column 0 holds id_magazzino and
    ''' column 1 the anno, which together form the record key. Fields are cleared and nuovo is set
    ''' to False before any check, so a refusal further down leaves an empty form with nuovo False.
    ''' </summary>
    Private Sub dtgrid2_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid2.CellDoubleClick
        Try
            
            Call azzera_campi()
            nuovo = False
            Dim mmag As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            info_magazzino.id_magazzino = dtgrid2.Item(0, e.RowIndex).Value
            info_magazzino.anno = dtgrid2.Item(1, e.RowIndex).Value
            ' The result goes into a local first, so when no record is found info_magazzino keeps
            ' only the key written above and nothing is shown.
            Dim letto As tabella_movimenti_magazzino = mmag.dettagli_record(info_magazzino)
            If Not IsNothing(letto) Then
                info_magazzino = letto

                ' Records already exported (esportasian) are closed to non-administrators. An
                ' administrator gets a warning and may continue by answering Yes; answering No
                ' returns before any field is filled.
                If info_magazzino.esportasian = True And info_account.amministratore = False Then
                    MsgBox("Attenzione non sei abilitato ad eseguire questa operazione" & vbCrLf & "perchè non hai i privilegi di amministratore", vbCritical, "DrateZo")
                    Exit Sub
                ElseIf info_magazzino.esportasian = True And info_account.amministratore = True Then
                    MsgBox("Attenzione non puoi modificare i dati perchè il prodotto è stato inviato al sian", vbExclamation, "DrateZo")
                    Dim vris As Integer = MsgBox("Vuoi procedere?", vbYesNo, "DrateZo")
                    If vris = vbNo Then
                        Exit Sub
                    End If
                End If

                ' Milled records follow the same rule: non-administrators stop, and administrators
                ' must confirm.
                If info_magazzino.molite = True Then
                    If info_account.amministratore = False Then
                        MsgBox("Attenzione non sei abilitato ad eseguire questa operazione" & vbCrLf & "perchè non hai i privilegi di amministratore", vbCritical, "DrateZo")
                        Exit Sub
                    Else
                        MsgBox("Attenzione non puoi modificare i dati perchè il prodotto è stato molito", vbExclamation, "DrateZo")
                        Dim vris As Integer = MsgBox("Vuoi procedere?", vbYesNo, "DrateZo")
                        If vris = vbNo Then
                            Exit Sub
                        End If
                    End If
                End If

                ' A movement with fk_fondo_pendente above zero is never opened here, whatever the
                ' user's rights.
                If info_magazzino.fk_fondo_pendente > 0 Then
                    MsgBox("Attenzione non puoi modificare i dati di un fondo pendente da questa videata", vbExclamation, "DrateZo")
                    Exit Sub
                End If

                With info_magazzino
                    txtidmag.Text = .fk_magazzino
                    txtidart.Text = .fk_articolo
                    txttrasp.Text = .descrizione_trasportatore
                    txtnanno.Text = .numero_operazione
                    txtnum.Text = .cod_operazione_causale
                    txtdtop.Text = .data_operazione.ToString("dd/MM/yyyy")
                    txtora.Text = .data_operazione.ToString("HH:mm")
                    txtbilancia.Text = .bilancia
                    txtscontrino.Text = .numero_bilancia
                    cmbmagazzino.Text = .descrizione_magazzino
                    ' The cultivar is appended to the record's own descrizione_articolo, not just
                    ' to the text box, so the in-memory record keeps the combined text "article -
                    ' cultivar".
                    If .descrizione_cultivar <> "" Then
                        .descrizione_articolo = .descrizione_articolo & " - " & .descrizione_cultivar
                    End If

                    txtarticolo.Text = .descrizione_articolo
                    txtsoggetto.Text = .denominazione_anagrafica
                    txttipodoc.Text = .descrizione_tipodocumento
                    ' IsDate makes an empty or non-date value show as a blank box instead of raw
                    ' text.
                    If IsDate(.data_documento) Then
                        txtdatadoc.Text = .data_documento
                    Else
                        txtdatadoc.Text = ""
                    End If

                    txtnumdoc.Text = .numero_documento
                    txtprezzo.Text = .prezzo_netto
                    CheckBox1.Checked = .prezzo_ivato
                    txtqta.Text = .carico

                    ' Harvest date and time are stored as one value. They are split into two boxes
                    ' using a day/month/year format and a 24-hour format.
                    If IsDate(.data_raccolta) Then
                        Dim dataraccolta As DateTime = CDate(.data_raccolta)
                        txtdataraccolta.Text = dataraccolta.ToString("dd/MM/yyyy")
                        txtoraraccolta.Text = dataraccolta.ToString("HH:mm")

                    Else
                        txtdataraccolta.Text = ""
                        txtoraraccolta.Text = ""
                    End If


                    ' Reads the subject's registry record by fk_anagrafica. Its denominazione
                    ' overwrites the name copied from the movement above, and its codes and
                    ' address build the multi-line info box.
                    Dim manag_anagrafica As New manager_tabella_anagrafica(stringa_di_connesione)
                    Dim ele As New tabella_anagrafica
                    ele.id_anagrafica = info_magazzino.fk_anagrafica
                    ele = manag_anagrafica.dettagli_record(ele)
                    manag_anagrafica = Nothing

                    ' Rows left in the detail grid by a previous load are removed.
                    dtgrid.Rows.Clear()

                    chkautoft.Checked = info_magazzino.autofattura
                    chkfatt.Checked = info_magazzino.fattura
                    chkric.Checked = info_magazzino.emette_ricevuta
                    txtsoggetto.Text = ele.denominazione
                    txtinfoden.Text = "Id.Sian: " & ele.codice
                    txtinfoden.Text = txtinfoden.Text & vbCrLf & "P.Iva: " & ele.partita_iva & " C.Fisc.: " & ele.codice_fiscale
                    txtinfoden.Text = txtinfoden.Text & vbCrLf & "Indirizzo: " & ele.indirizzo
                    txtinfoden.Text = txtinfoden.Text & vbCrLf & "Località: " & ele.cap & "  " & ele.citta & " " & ele.prov
                    ' The plot line is added only when the movement has a plot, that is, fkfondo
                    ' is above zero.
                    If info_magazzino.fkfondo > 0 Then
                        txtinfoden.Text = txtinfoden.Text & vbCrLf & "Fondo: " & info_magazzino.descrizione_fondo & " " & info_magazzino.particella
                    End If
                    ' Needs both ids from the record just read, so it must run after the movement
                    ' and registry lookups.
                    Call carica_fondi(info_magazzino.fk_anagrafica, info_magazzino.fk_articolo)
                    ele = Nothing
                End With
            End If

            ' Switches to the first tab so the loaded data is visible.
            TabControl1.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "DrateZo")
        End Try

    End Sub

    ''' <summary>
    ''' Lifts read-only on the operation number box so it can be typed over; nothing in this code
    ''' sets it back.
    ''' </summary>
    Private Sub AbilitaCampoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AbilitaCampoToolStripMenuItem.Click
        txtnanno.ReadOnly = False
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Call carica_tipodocumento()
    End Sub

    ''' <summary>
    ''' Copies the movement keyed by ulnm and uanno into the form as a new intake. Header, subject,
    ''' document, price, notes and harvest data are kept, the quantity is blanked and nuovo becomes
    ''' True.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Try
            ' Returns only when both key parts are zero; if just one is zero the lookup still
            ' runs.
            If ulnm = 0 And uanno = 0 Then Exit Sub
            Call azzera_campi()
            Dim mmag As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            info_magazzino.id_magazzino = ulnm
            info_magazzino.anno = uanno
            ' The fetched record replaces info_magazzino directly, so when it is Nothing the If
            ' below skips all filling.
            info_magazzino = mmag.dettagli_record(info_magazzino)
            If Not IsNothing(info_magazzino) Then
                ' On this path any user can pass a milled warning by answering Yes; user rights
                ' and the exported flag are not checked.
                If info_magazzino.molite = True Then
                    MsgBox("Attenzione non puoi modificare i dati perchè il prodotto è stato molito", vbExclamation, "DrateZo")
                    Dim vris As Integer = MsgBox("Vuoi procedere?", vbYesNo, "DrateZo")
                    If vris = vbNo Then
                        Exit Sub
                    End If
                End If

                If info_magazzino.fk_fondo_pendente > 0 Then
                    MsgBox("Attenzione non puoi modificare i dati di un fondo pendente da questa videata", vbExclamation, "DrateZo")
                    Exit Sub
                End If

                ' Set only after both checks pass; an earlier exit keeps the old value while the
                ' fields are already cleared.
                nuovo = True
                With info_magazzino
                    txtidmag.Text = .fk_magazzino
                    txtidart.Text = .fk_articolo
                    txtnanno.Text = .numero_operazione
                    txtnum.Text = .cod_operazione_causale
                    txtdtop.Text = .data_operazione.ToString("dd/MM/yyyy")
                    txtora.Text = .data_operazione.ToString("HH:mm")
                    txtbilancia.Text = .bilancia
                    txtscontrino.Text = .numero_bilancia
                    cmbmagazzino.Text = .descrizione_magazzino
                    If .descrizione_cultivar <> "" Then
                        .descrizione_articolo = .descrizione_articolo & " - " & .descrizione_cultivar
                    End If

                    txtarticolo.Text = .descrizione_articolo
                    txtsoggetto.Text = .denominazione_anagrafica
                    txtannata.Text = .annata
                    txttipodoc.Text = .descrizione_tipodocumento
                    If IsDate(.data_documento) Then
                        txtdatadoc.Text = .data_documento
                    Else
                        txtdatadoc.Text = ""
                    End If
                    txtnumdoc.Text = .numero_documento
                    txtprezzo.Text = .prezzo_netto
                    CheckBox1.Checked = .prezzo_ivato
                    txtqta.Text = "" 'VIENE AZZERATO PERCHE E UN NUOVO INGRESSO DI PRODOTTO
                    txtnote.Text = .annotazioni
                    ' With no stored harvest date the two harvest boxes are not written here.
                    If IsDate(.data_raccolta) Then
                        Dim dataraccolta As DateTime = CDate(.data_raccolta)
                        txtdataraccolta.Text = dataraccolta.ToString("dd/MM/yyyy")
                        txtoraraccolta.Text = dataraccolta.ToString("HH:mm")
                    End If

                    Dim manag_anagrafica As New manager_tabella_anagrafica(stringa_di_connesione)
                    Dim ele As New tabella_anagrafica
                    ele.id_anagrafica = info_magazzino.fk_anagrafica
                    ele = manag_anagrafica.dettagli_record(ele)
                    manag_anagrafica = Nothing

                    ' A subject linked to a plafond article (fk_articoloplafon above zero) passes
                    ' its available quantity and certificate expiry into dispprod and datascadcert
                    ' and sets soggaplafon. Otherwise all three are reset to zero, False and
                    ' Nothing.
                    If ele.fk_articoloplafon > 0 Then
                        dispprod = ele.dispcert
                        soggaplafon = True
                        datascadcert = ele.scadenza_cert
                    Else
                        dispprod = 0
                        soggaplafon = False
                        datascadcert = Nothing
                    End If

                    dtgrid.Rows.Clear()

                    chkautoft.Checked = info_magazzino.autofattura
                    chkfatt.Checked = info_magazzino.fattura
                    chkric.Checked = info_magazzino.emette_ricevuta
                    txtsoggetto.Text = ele.denominazione
                    txtinfoden.Text = "Id.Sian: " & ele.codice
                    txtinfoden.Text = txtinfoden.Text & vbCrLf & "P.Iva: " & ele.partita_iva & " C.Fisc.: " & ele.codice_fiscale
                    txtinfoden.Text = txtinfoden.Text & vbCrLf & "Indirizzo: " & ele.indirizzo
                    txtinfoden.Text = txtinfoden.Text & vbCrLf & "Località: " & ele.cap & "  " & ele.citta & " " & ele.prov
                    If info_magazzino.fkfondo > 0 Then
                        txtinfoden.Text = txtinfoden.Text & vbCrLf & "Fondo: " & info_magazzino.descrizione_fondo & " " & info_magazzino.particella
                    End If
                    Call carica_fondi(info_magazzino.fk_anagrafica, info_magazzino.fk_articolo)
                    ele = Nothing
                End With
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "DrateZo")
        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Call carica_trasportatore()
    End Sub

    ''' <summary>
    ''' Shows the registry list as a modal dialog. On OK it takes the id in column 0 of the current
    ''' row, reads that registry record, and stores its id in fk_trasportatore and its name in
    ''' txttrasp. Errors, such as having no current cell, are swallowed without a message; the Using
    ''' block disposes the dialog either way.
    ''' </summary>
    Private Sub carica_trasportatore()
        Try
            Using view_lst_art As New view_lista_anagrafica
            If view_lst_art.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim manager_articolo As New manager_tabella_anagrafica(stringa_di_connesione)
                Dim ele As New tabella_anagrafica
                ele.id_anagrafica = view_lst_art.dtgrid.Item(0, view_lst_art.dtgrid.CurrentCell.RowIndex).Value
                ele = manager_articolo.dettagli_record(ele)
                manager_articolo = Nothing
                info_magazzino.fk_trasportatore = ele.id_anagrafica
                txttrasp.Text = ele.denominazione
                ele = Nothing
            End If
            view_lst_art.Close()
            End Using
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Focus colouring: the box turns Bisque while it has focus and WhiteSmoke when focus leaves.
    ''' </summary>
    Private Sub txttrasp_GotFocus(sender As Object, e As EventArgs) Handles txttrasp.GotFocus
        txttrasp.BackColor = Color.Bisque
    End Sub
    ''' <summary>
    ''' Enter moves on to txtnum, and F1 opens the same transporter picker as the link.
    ''' </summary>
    Private Sub txttrasp_KeyDown(sender As Object, e As KeyEventArgs) Handles txttrasp.KeyDown
        If e.KeyCode = Keys.Enter Then txtnum.Focus()
        If e.KeyCode = Keys.F1 Then
            Call carica_trasportatore()
        End If
    End Sub

    Private Sub txttrasp_LostFocus(sender As Object, e As EventArgs) Handles txttrasp.LostFocus
        txttrasp.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txttrasp_TextChanged(sender As Object, e As EventArgs) Handles txttrasp.TextChanged

    End Sub

    ''' <summary>
    ''' Removes the transporter: zero in fk_trasportatore means none, and the box is emptied to
    ''' match.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        info_magazzino.fk_trasportatore = 0
        txttrasp.Text = ""
    End Sub


    Private Sub txtnanno_GotFocus(sender As Object, e As EventArgs) Handles txtnanno.GotFocus
        txtnanno.BackColor = Color.Bisque
    End Sub

    ''' <summary>
    ''' Enter jumps to txtnum, skipping the boxes in between.
    ''' </summary>
    Private Sub txtnanno_KeyDown(sender As Object, e As KeyEventArgs) Handles txtnanno.KeyDown
        If e.KeyCode = Keys.Enter Then txtnum.Focus()
    End Sub

    Private Sub txtnanno_LostFocus(sender As Object, e As EventArgs) Handles txtnanno.LostFocus
        txtnanno.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtnanno_TextChanged(sender As Object, e As EventArgs) Handles txtnanno.TextChanged

    End Sub

    ''' <summary>
    ''' Reloads, for editing, the newest movement of the current fiscal year for nomenclature
    ''' idnomclatore. The plafond fields are reset first because this path never sets them again. An
    ''' id of 0 means nothing was found and nothing is loaded; errors are ignored.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Try

            'azzero i dati
            soggaplafon = False
            dispprod = 0
            datascadcert = Nothing
            Dim ulm As Integer = 0
            Dim mmag_5 As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            ulm = mmag_5.ultimo_numero_id_da_magazzino1_e_nomeclatore(My.Settings.anno_esercizio_incorso, idnomclatore)
            If ulm > 0 Then
                Call carica_ultima_operazione(ulm)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads movement id of the current fiscal year into the form for editing. Unlike the grid
    ''' loader it also fills harvest year, notes and packaging, and it does not call azzera_campi
    ''' first.
    ''' </summary>
    Private Sub carica_ultima_operazione(ByVal id As Integer)
        Try
            Dim mmag As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            info_magazzino.id_magazzino = id
            info_magazzino.anno = My.Settings.anno_esercizio_incorso
            info_magazzino = mmag.dettagli_record(info_magazzino)
            If Not IsNothing(info_magazzino) Then
                ' As on the copy path, any user can pass the milled warning by answering Yes.
                If info_magazzino.molite = True Then
                    MsgBox("Attenzione non puoi modificare i dati perchè il prodotto è stato molito", vbExclamation, "DrateZo")
                    Dim vris As Integer = MsgBox("Vuoi procedere?", vbYesNo, "DrateZo")
                    If vris = vbNo Then
                        Exit Sub
                    End If
                End If

                If info_magazzino.fk_fondo_pendente > 0 Then
                    MsgBox("Attenzione non puoi modificare i dati di un fondo pendente da questa videata", vbExclamation, "DrateZo")
                    Exit Sub
                End If

                ' Assigned only after both checks, so a refused record leaves the flag unchanged.
                nuovo = False
                With info_magazzino
                    txtidmag.Text = .fk_magazzino
                    txtidart.Text = .fk_articolo
                    txtnanno.Text = .numero_operazione
                    txtnum.Text = .cod_operazione_causale
                    txtdtop.Text = .data_operazione.ToString("dd/MM/yyyy")
                    txtora.Text = .data_operazione.ToString("HH:mm")
                    txtannata.Text = .annata
                    txtbilancia.Text = .bilancia
                    txtscontrino.Text = .numero_bilancia
                    cmbmagazzino.Text = .descrizione_magazzino
                    If .descrizione_cultivar <> "" Then
                        .descrizione_articolo = .descrizione_articolo & " - " & .descrizione_cultivar
                    End If

                    txtarticolo.Text = .descrizione_articolo
                    txtsoggetto.Text = .denominazione_anagrafica
                    txttipodoc.Text = .descrizione_tipodocumento
                    If IsDate(.data_documento) Then
                        txtdatadoc.Text = .data_documento
                    Else
                        txtdatadoc.Text = ""
                    End If

                    txtnumdoc.Text = .numero_documento
                    txtprezzo.Text = .prezzo_netto
                    CheckBox1.Checked = .prezzo_ivato
                    txtqta.Text = .carico
                    txtnote.Text = .annotazioni
                    If IsDate(.data_raccolta) Then
                        Dim dataraccolta As DateTime = CDate(.data_raccolta)
                        txtdataraccolta.Text = dataraccolta.ToString("dd/MM/yyyy")
                        txtoraraccolta.Text = dataraccolta.ToString("HH:mm")
                    Else
                        txtdataraccolta.Text = ""
                        txtoraraccolta.Text = ""
                    End If

                    Dim manag_anagrafica As New manager_tabella_anagrafica(stringa_di_connesione)
                    Dim ele As New tabella_anagrafica
                    ele.id_anagrafica = info_magazzino.fk_anagrafica
                    ele = manag_anagrafica.dettagli_record(ele)
                    manag_anagrafica = Nothing

                    dtgrid.Rows.Clear()

                    chkautoft.Checked = info_magazzino.autofattura
                    chkfatt.Checked = info_magazzino.fattura
                    chkric.Checked = info_magazzino.emette_ricevuta
                    txtsoggetto.Text = ele.denominazione
                    txtinfoden.Text = "Id.Sian: " & ele.codice
                    txtinfoden.Text = txtinfoden.Text & vbCrLf & "P.Iva: " & ele.partita_iva & " C.Fisc.: " & ele.codice_fiscale
                    txtinfoden.Text = txtinfoden.Text & vbCrLf & "Indirizzo: " & ele.indirizzo
                    txtinfoden.Text = txtinfoden.Text & vbCrLf & "Località: " & ele.cap & "  " & ele.citta & " " & ele.prov
                    ' Of the three loaders, only this one fills the packaging box.
                    txtimballo.Text = info_magazzino.descrizione_imballo
                    If info_magazzino.fkfondo > 0 Then
                        txtinfoden.Text = txtinfoden.Text & vbCrLf & "Fondo: " & info_magazzino.descrizione_fondo & " " & info_magazzino.particella
                    End If
                    Call carica_fondi(info_magazzino.fk_anagrafica, info_magazzino.fk_articolo)
                    ele = Nothing
                End With
            End If
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "DrateZo")
            ' On any failure the message is shown and the form itself is disposed, which closes
            ' it.
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Only builds the designer controls; data arrives later through the handlers.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Derives the harvest time and date from the operation date and time boxes.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try

            ' Joins the date and time text and parses the result with CDate, which follows the
            ' current culture. Text that cannot be parsed throws, and the empty catch leaves the
            ' harvest boxes as they were.
            Dim dataop As DateTime = CDate(txtdtop.Text & " " & txtora.Text)
            ' Harvest is set one hour before the operation, so 07:30 becomes 06:30. The shifted
            ' value gives both the harvest time and the harvest date.
            dataop = DateAdd("h", -1, dataop)
            ' Each part is padded to two digits, so hour 6 and minute 5 give "06:05".
            Dim orariotrasf As String = dataop.Hour.ToString("00") & ":" & dataop.Minute.ToString("00")

            txtoraraccolta.Text = orariotrasf
            ' The harvest date is taken from the shifted value, so it moves back a day with the
            ' hour.
            txtdataraccolta.Text = dataop.ToString("dd/MM/yyyy")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtnote_GotFocus(sender As Object, e As EventArgs) Handles txtnote.GotFocus
        txtnote.BackColor = Color.Bisque
    End Sub

    Private Sub txtnote_LostFocus(sender As Object, e As EventArgs) Handles txtnote.LostFocus
        txtnote.BackColor = Color.White
    End Sub

    Private Sub txtnote_TextChanged(sender As Object, e As EventArgs) Handles txtnote.TextChanged

    End Sub

    ''' <summary>
    ''' Choosing an operation date also copies it into the harvest date, so both start equal.
    ''' LinkLabel4 changes only the harvest date.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            Dim gta As New view_calendario
            If gta.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtdtop.Text = gta.dataselezionata
                txtdataraccolta.Text = txtdtop.Text
            End If
            gta.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Try
            Dim gta As New view_calendario
            If gta.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtdataraccolta.Text = gta.dataselezionata
            End If
            gta.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a harvest year from a list: column 0 of the current row gives id_annata,
    ''' and the record read with it supplies the text shown. Only the description reaches the form;
    ''' no id is stored in info_magazzino here.
    ''' </summary>
    Private Sub btnannacaricocar_Click(sender As Object, e As EventArgs) Handles btnannacaricocar.Click
        Try
            Dim view_lst_annata As New view_lista_annate
            If view_lst_annata.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim ele As New tabella_annata
                Dim manager1 As New manager_tabella_annata(stringa_di_connesione)
                ele.id_annata = view_lst_annata.dtgrid.Item(0, view_lst_annata.dtgrid.CurrentCell.RowIndex).Value
                ele = manager1.dettagli_record(ele)
                txtannata.Text = ele.descrizione_annata
            End If
            view_lst_annata.Close()
            view_lst_annata = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears only the text box; info_magazzino is not touched.
    ''' </summary>
    Private Sub btnannullanncar_Click(sender As Object, e As EventArgs) Handles btnannullanncar.Click
        txtannata.Text = ""
    End Sub

    Private Sub btnimballo_Click(sender As Object, e As EventArgs) Handles btnimballo.Click
        Call imballo()
    End Sub

End Class
