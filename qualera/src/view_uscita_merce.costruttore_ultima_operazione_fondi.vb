' Loads existing warehouse movements into this form for a fixed set of operation codes, and
' attaches a field to the movement being entered. The constructor receives the code, stores it in
' info_magazzino.fk_nomeclatore and idnomcl, enables or shows controls for that code, and reads
' the code's configuration record to prefill article, notes and document type. btncerca,
' ToolStripButton1 and ToolStripButton2 each fetch one record through
' manager_tabella_movimenti_magazzino.dettagli_record and copy it into the text boxes, replacing
' info_magazzino with the returned object. ulnm and uanno carry the last loaded movement from one
' load to the next for codes -9, -32 and -34. carica_fondi links a field to info_magazzino after
' checking the quantity and, for codes -27 and -18, that the field matches the article.
Imports ixtelio

Partial Public Class view_uscita_merce
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The movement shown in the form. Each load replaces the whole object with what
    ''' dettagli_record returns, so after a load fk_nomeclatore holds the loaded record's code, not
    ''' necessarily the constructor's.
    ''' </summary>
    Private WithEvents info_magazzino As New tabella_movimenti_magazzino
    ''' <summary>
    ''' In this file it only receives fk_tipodocumento, in carica_tipodocumento, alongside
    ''' info_magazzino.
    ''' </summary>
    Private WithEvents info_magazzino_carico As New tabella_movimenti_magazzino
    ''' <summary>
    ''' Set to False when btncerca or carica_ultima_operazione loads an existing record, and to True
    ''' when ToolStripButton1 turns the remembered movement into a template for a new entry.
    ''' </summary>
    Public nuovo As Boolean = True
    ''' <summary>
    ''' Created once per form, so the same list dialog is reused by every search; this file only
    ''' ever sets its filter boxes to True.
    ''' </summary>
    Private view_lst_1 As New view_lista_movimenti_magazzino

    ''' <summary>
    ''' This file only sets disattiva_numerazione (in ToolStripButton1) and resets id_tipodocumento
    ''' to 0 (in carica_tipodocumento).
    ''' </summary>
    Private infotpdc As New tabella_tipo_documenti
    ''' <summary>
    ''' Lets the user pick a movement of the current operation code from view_lst_1 and loads it for
    ''' editing, after checking that the row and the loaded record's code can be handled by this
    ''' form.
    ''' </summary>
    Private Sub btncerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncerca.Click
        Try
            ' A code of 0 means the form has no operation, so the search is not opened.
            If info_magazzino.fk_nomeclatore = 0 Then
                MsgBox("Specificare il tipo di operazione", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If

            ' Each code ticks one filter box on the list before it opens; for example code -25
            ' ticks chksololive. A code outside this set opens the list without any box ticked by
            ' this handler.
            If info_magazzino.fk_nomeclatore = -9 Then
                view_lst_1.chksolovendite.Checked = True
            End If
            If info_magazzino.fk_nomeclatore = -18 Then
                view_lst_1.chksoloacquaveg.Checked = True
            End If
            If info_magazzino.fk_nomeclatore = -10 Then
                view_lst_1.chksoloscarichisansa.Checked = True
            End If
            If info_magazzino.fk_nomeclatore = -24 Then
                view_lst_1.chcksolonocciolino.Checked = True
            End If
            If info_magazzino.fk_nomeclatore = -25 Then
                view_lst_1.chksololive.Checked = True
            End If
            If info_magazzino.fk_nomeclatore = -27 Then
                view_lst_1.chcksoloespandimentosansa.Checked = True
            End If

            If info_magazzino.fk_nomeclatore = -33 Then
                view_lst_1.chksansacontodep.Checked = True
            End If
            If info_magazzino.fk_nomeclatore = -34 Then
                view_lst_1.chkoldepcttz.Checked = True
            End If

            If info_magazzino.fk_nomeclatore = -35 Then
                view_lst_1.chksolosansapressoterzi.Checked = True
            End If

            If info_magazzino.fk_nomeclatore = -32 Then
                view_lst_1.chksolorestct.Checked = True
            End If

            If info_magazzino.fk_nomeclatore = -36 Then
                view_lst_1.chksoloacqita.Checked = True
            End If


            If view_lst_1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' Column 0 of the chosen row holds the movement id; a row whose id is 0 is refused
                ' before anything on the form is cleared.
                If view_lst_1.dtgrid.Item(0, view_lst_1.dtgrid.CurrentCell.RowIndex).Value = 0 Then
                    MsgBox("Attenzione non puoi modificare i dati di un documento da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit Sub
                End If

                ' Column 5 must be non-empty for the row to be editable here.
                If view_lst_1.dtgrid.Item(5, view_lst_1.dtgrid.CurrentCell.RowIndex).Value = "" Then
                    MsgBox("Attenzione non puoi modificare questo tipo di movimento da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit Sub
                End If

                ' Fields are cleared before loading, so nothing from the previously shown record
                ' survives if the load stops early.
                azzera_campi()
                nuovo = False

                Dim man1 As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                ' A movement is identified by the pair id and year; the year comes from column 23
                ' of the same row.
                info_magazzino.id_magazzino = view_lst_1.dtgrid.Item(0, view_lst_1.dtgrid.CurrentCell.RowIndex).Value
                info_magazzino.anno = view_lst_1.dtgrid.Item(23, view_lst_1.dtgrid.CurrentCell.RowIndex).Value
                info_magazzino = man1.dettagli_record(info_magazzino)

                ' The grid is emptied here, before the code check, so a refused record still
                ' leaves the grid blank.
                dtgrid.Rows().Clear()
                If IsNothing(info_magazzino) = False Then

                    ' Accepted codes are -9, -10, -18, -24, -25, -27, -32, -33, -34, -35 and -36;
                    ' any other code shows a message and stops with the fields already cleared.
                    If info_magazzino.fk_nomeclatore = -9 Or info_magazzino.fk_nomeclatore = -10 Or info_magazzino.fk_nomeclatore = -18 _
                    Or info_magazzino.fk_nomeclatore = -24 Or info_magazzino.fk_nomeclatore = -25 Or info_magazzino.fk_nomeclatore = -27 _
                    Or info_magazzino.fk_nomeclatore = -33 _
                    Or info_magazzino.fk_nomeclatore = -34 Or info_magazzino.fk_nomeclatore = -35 Or info_magazzino.fk_nomeclatore = -32 Or info_magazzino.fk_nomeclatore = -36 Then
                    Else
                        MsgBox("Attenzione non puoi modificare i dati da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                        Exit Sub
                    End If

                    With info_magazzino
                        ' Only these three codes remember the loaded id and year, which
                        ' ToolStripButton1 later reloads as a template.
                        If info_magazzino.fk_nomeclatore = -9 Or info_magazzino.fk_nomeclatore = -34 Or info_magazzino.fk_nomeclatore = -32 Then
                            ulnm = .id_magazzino
                            uanno = .anno
                        End If

                        txtidmag.Text = .fk_magazzino

                        txtidsoggetto.Text = .fk_anagrafica
                        txtidart.Text = .fk_articolo
                        txtnmanno.Text = .numero_operazione
                        txtnum.Text = .cod_operazione_causale
                        ' The date and the time of data_operazione go into separate boxes, as
                        ' day/month/year and 24-hour hours:minutes.
                        txtdtopz.Text = .data_operazione.ToString("dd/MM/yyyy")
                        txtora.Text = .data_operazione.ToString("HH:mm")

                        txtgc.Text = ""
                        txtfondo.Text = .descrizione_fondo
                        ' When a particella is set it is added on a second line of the field text,
                        ' after the field description.
                        If .particella <> "" Then txtfondo.Text = txtfondo.Text & vbNewLine & "Foglio/Particella " & .particella

                        cmbmagazzino.Text = .descrizione_magazzino
                        txtmagdest.Text = .descrizione_magazzino_destinazione

                        txtidmagcarico.Text = .fk_idmagazzino_destinazione

                        txtrecscarico.Text = .descrizione_recipiente

                        ' txtdtdoc gets the document date only if it parses as a date; otherwise
                        ' the box is emptied.
                        If IsDate(.data_documento) = True Then
                            txtdtdoc.Text = .data_documento
                        Else
                            txtdtdoc.Text = ""
                        End If

                        txtndoc.Text = .numero_documento
                        txtsoggetto.Text = .denominazione_anagrafica


                        ' The cultivar is appended to the article description on the record
                        ' itself, so a description "A" with cultivar "B" becomes "A - B" and stays
                        ' so in info_magazzino.
                        If .descrizione_cultivar <> "" Then .descrizione_articolo = .descrizione_articolo & " - " & .descrizione_cultivar
                        txtarticolo.Text = .descrizione_articolo
                        txtannata.Text = .annata

                        ' carico decides which quantity is shown: scarico when False, carico when
                        ' True.
                        If carico = False Then
                            txtqta.Text = .scarico
                        Else
                            txtqta.Text = .carico
                        End If

                        txtnote.Text = .annotazioni
                        txttipodoc.Text = .descrizione_tipodocumento
                        txtprezzo.Text = .prezzo_netto
                        chkivato.Checked = .prezzo_ivato

                        ' For code -25 the quantity box and the article search button are locked
                        ' after loading.
                        If info_magazzino.fk_nomeclatore = -25 Then
                            txtqta.Enabled = False
                            btncercaart.Enabled = False
                        End If
                    End With
                    nuovo = False

                End If


            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the form for one operation code: idnm is stored in both idnomcl and
    ''' info_magazzino.fk_nomeclatore, and dsop is shown in Label10.
    ''' </summary>
    Public Sub New(ByVal idnm As Integer, ByVal dsop As String)

        ' This call is required by the designer.
        InitializeComponent()
        Me.Label10.Text = dsop
        idnomcl = idnm
        Dim info_nomeclatore_magazzino As New tabella_nomeclatore_magazzino
        info_nomeclatore_magazzino.id_nomeclatore = idnm

        ' Seeding the code here is what lets btncerca, ToolStripButton1 and ToolStripButton2
        ' choose their filters and queries before any record is loaded.
        info_magazzino.fk_nomeclatore = idnm

        ' Codes -9, -32, -34 and -36 enable btncercarecscar; for other codes this file leaves it
        ' as the designer set it.
        If idnm = -9 Then
            Me.btncercarecscar.Enabled = True
        End If

        If idnm = -32 Then
            Me.btncercarecscar.Enabled = True
        End If

        If idnm = -34 Then
            Me.btncercarecscar.Enabled = True
        End If

        If idnm = -36 Then
            Me.btncercarecscar.Enabled = True
        End If


        ' Codes -27 and -18 show the field label, box and panel; these are also the two codes for
        ' which carica_fondi checks the field against the article.
        If idnm = -27 Then
            Me.Label15.Visible = True
            Me.txtfondo.Visible = True
            Me.Panel1.Visible = True
        End If

        If idnm = -18 Then
            Me.Label15.Visible = True
            Me.txtfondo.Visible = True
            Me.Panel1.Visible = True
        End If

        Dim man_nomeclatore_magazzino As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
        ' The configuration of the code is read by id_nomeclatore; if it returns Nothing, no
        ' article, notes or document type is prefilled and no document number is suggested.
        info_nomeclatore_magazzino = man_nomeclatore_magazzino.dettagli_record(info_nomeclatore_magazzino)
        man_nomeclatore_magazzino = Nothing

        If IsNothing(info_nomeclatore_magazzino) = False Then

            ' An article is loaded only when the configuration names one, that is when
            ' fk_articolo_destinazione is greater than 0.
            If info_nomeclatore_magazzino.fk_articolo_destinazione > 0 Then
                dettaglio_articolo(info_nomeclatore_magazzino.fk_articolo_destinazione)
            End If

            Me.txtnote.Text = info_nomeclatore_magazzino.annotazioni
            ' The document type goes into info_magazzino before
            ' suggerisci_contatore_numero_documento runs, so the suggestion is made with the
            ' configured type in place.
            info_magazzino.fk_tipodocumento = info_nomeclatore_magazzino.fktipodoc

            txttipodoc.Text = info_nomeclatore_magazzino.descrizionetipodocumento

            suggerisci_contatore_numero_documento()

            info_nomeclatore_magazzino = Nothing

        End If


    End Sub

    ''' <summary>
    ''' Rereads the configuration of idnomcl and applies only its document type, to info_magazzino
    ''' and to txttipodoc, without touching article or notes.
    ''' </summary>
    Private Sub carica_configurazione_nomeclatore()
        Dim info_nomeclatore_magazzino As New tabella_nomeclatore_magazzino
        info_nomeclatore_magazzino.id_nomeclatore = idnomcl
        Dim man_nomeclatore_magazzino As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
        info_nomeclatore_magazzino = man_nomeclatore_magazzino.dettagli_record(info_nomeclatore_magazzino)
        man_nomeclatore_magazzino = Nothing
        If IsNothing(info_nomeclatore_magazzino) = False Then


            info_magazzino.fk_tipodocumento = info_nomeclatore_magazzino.fktipodoc


            txttipodoc.Text = info_nomeclatore_magazzino.descrizionetipodocumento



            info_nomeclatore_magazzino = Nothing

        End If
    End Sub
    ''' <summary>
    ''' Reloads the movement remembered in ulnm and uanno and turns it into a new entry: header data
    ''' is kept while article, container, cultivar, vintage and quantity are zeroed.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            If info_magazzino.fk_nomeclatore = -9 Or info_magazzino.fk_nomeclatore = -34 Or info_magazzino.fk_nomeclatore = -32 Then

                ' The handler stops only when both the id and the year are 0, that is when no
                ' movement has been remembered.
                If ulnm = 0 And uanno = 0 Then
                    Exit Sub
                End If

                azzera_campi()
                nuovo = True

                Dim man1 As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                info_magazzino.id_magazzino = ulnm
                info_magazzino.anno = uanno
                info_magazzino = man1.dettagli_record(info_magazzino)

                If IsNothing(info_magazzino) = False Then

                    ' Movements linked to a pending field or to a document header are refused; at
                    ' that point the form has already been cleared by azzera_campi.
                    If info_magazzino.fk_fondo_pendente > 0 Then
                        MsgBox("Attenzione non puoi modificare i dati di un fondo pendente da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                        Exit Sub
                    End If

                    If info_magazzino.fk_testata_documento > 0 Then
                        MsgBox("Attenzione non puoi modificare i dati di un documento", MsgBoxStyle.Exclamation, "DrateZo")
                        Exit Sub
                    End If

                    With info_magazzino
                        ' The loaded movement goes into the grid with 0 in the first column,
                        ' before its article and quantity are zeroed below, so the grid shows the
                        ' values as loaded.
                        Me.dtgrid.Rows().Add(0, .data_documento, .numero_documento, .descrizione_recipiente, .descrizione_articolo, .scarico)

                        txtidsoggetto.Text = .fk_anagrafica
                        txtidmag.Text = .fk_magazzino
                        txtidmagcarico.Text = .fk_idmagazzino_destinazione
                        cmbmagazzino.Text = .descrizione_magazzino
                        txtmagdest.Text = .descrizione_magazzino_destinazione
                        txtnmanno.Text = .numero_operazione
                        txtnum.Text = .cod_operazione_causale
                        txtdtopz.Text = .data_operazione.ToString("dd/MM/yyyy")
                        txtora.Text = .data_operazione.ToString("HH:mm")

                        ' Zeroing these fields on the record keeps warehouse, subject, operation
                        ' number, dates, document and price, so the next entry reuses them but
                        ' needs a new article and quantity.
                        txtarticolo.Text = ""
                        txtidart.Text = 0
                        .descrizione_recipiente = ""
                        .fk_recipiente = 0
                        .descrizione_articolo = ""
                        .fk_articolo = 0
                        .descrizione_cultivar = ""
                        .fk_cultivar = 0
                        .annata = ""
                        .scarico = 0

                        If IsDate(.data_documento) = True Then
                            txtdtdoc.Text = .data_documento
                        Else
                            txtdtdoc.Text = ""
                        End If

                        txtndoc.Text = .numero_documento
                        txtsoggetto.Text = .denominazione_anagrafica
                        txttipodoc.Text = .descrizione_tipodocumento
                        txtprezzo.Text = .prezzo_netto
                        chkivato.Checked = .prezzo_ivato


                    End With
                    nuovo = True
                End If
            End If
            ' Set after the load completes or when the code is not one of the three; an early Exit
            ' Sub above skips it.
            infotpdc.disattiva_numerazione = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

    End Sub

    ''' <summary>
    ''' Selecting the whole text on focus lets typing replace the date at once.
    ''' </summary>
    Private Sub txtdtopz_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdtopz.GotFocus
        txtdtopz.SelectionStart = 0
        txtdtopz.SelectionLength = txtdtopz.TextLength
        txtdtopz.BackColor = Color.Bisque
    End Sub


    ''' <summary>
    ''' Enter moves on to the time box.
    ''' </summary>
    Private Sub txtdtopz_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdtopz.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtora.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Every time the operation date loses focus it is copied into the document date, overwriting
    ''' what was typed there.
    ''' </summary>
    Private Sub txtdtopz_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdtopz.LostFocus
        txtdtopz.BackColor = Color.White
        txtdtdoc.Text = txtdtopz.Text

    End Sub

    ''' <summary>
    ''' Finds the highest movement id for the current year and operation code and loads it; a result
    ''' of 0 or less means there is none and nothing is loaded.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            Dim ult_num As Integer
            Dim man As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            ult_num = man.ultimo_numero_id_da_magazzino1_e_nomeclatore(My.Settings.anno_esercizio_incorso, info_magazzino.fk_nomeclatore)
            If ult_num > 0 Then
                carica_ultima_operazione(ult_num)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads the movement with the given id in the current year for editing, using the same code
    ''' check and field filling as btncerca.
    ''' </summary>
    Private Sub carica_ultima_operazione(ByVal id As Integer)
        Try
            azzera_campi()
            nuovo = False

            Dim man1 As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            info_magazzino.id_magazzino = id
            ' The year comes from the same setting ToolStripButton2 uses to find the id, so the
            ' two refer to the same year.
            info_magazzino.anno = My.Settings.anno_esercizio_incorso
            info_magazzino = man1.dettagli_record(info_magazzino)
            ' For code -33 the record shown is the one named by id_operazione_precedente, read
            ' with the same year, not the one found by id.
            If info_magazzino.fk_nomeclatore = -33 Then
                info_magazzino.id_magazzino = info_magazzino.id_operazione_precedente
                info_magazzino = man1.dettagli_record(info_magazzino)
            End If

            If IsNothing(info_magazzino) = False Then
                If info_magazzino.fk_nomeclatore = -9 Or info_magazzino.fk_nomeclatore = -10 Or info_magazzino.fk_nomeclatore = -18 _
                Or info_magazzino.fk_nomeclatore = -24 Or info_magazzino.fk_nomeclatore = -25 Or info_magazzino.fk_nomeclatore = -27 _
                Or info_magazzino.fk_nomeclatore = -33 Or info_magazzino.fk_nomeclatore = -34 Or info_magazzino.fk_nomeclatore = -35 Or info_magazzino.fk_nomeclatore = -32 Or info_magazzino.fk_nomeclatore = -36 Then
                Else
                    MsgBox("Attenzione non puoi modificare i dati da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit Sub
                End If

                ' Unlike btncerca, the grid is cleared only after the code check has passed.
                dtgrid.Rows().Clear()
                With info_magazzino
                    ' Only codes -9, -34 and -32 update the remembered id and year used by
                    ' ToolStripButton1.
                    If info_magazzino.fk_nomeclatore = -9 Or info_magazzino.fk_nomeclatore = -34 Or info_magazzino.fk_nomeclatore = -32 Then
                        ulnm = .id_magazzino
                        uanno = .anno
                    End If

                    txtidmag.Text = .fk_magazzino
                    txtidmagcarico.Text = .fk_idmagazzino_destinazione
                    cmbmagazzino.Text = .descrizione_magazzino
                    txtmagdest.Text = .descrizione_magazzino_destinazione
                    txtidsoggetto.Text = .fk_anagrafica
                    txtidart.Text = .fk_articolo
                    txtnmanno.Text = .numero_operazione
                    txtnum.Text = .cod_operazione_causale
                    txtdtopz.Text = .data_operazione.ToString("dd/MM/yyyy")
                    txtora.Text = .data_operazione.ToString("HH:mm")

                    txtgc.Text = ""
                    txtfondo.Text = .descrizione_fondo
                    If .particella <> "" Then txtfondo.Text = txtfondo.Text & vbNewLine & "Foglio/Particella " & .particella
                    txtrecscarico.Text = .descrizione_recipiente

                    If IsDate(.data_documento) = True Then
                        txtdtdoc.Text = .data_documento
                    Else
                        txtdtdoc.Text = ""
                    End If

                    txtndoc.Text = .numero_documento
                    txtsoggetto.Text = .denominazione_anagrafica


                    If .descrizione_cultivar <> "" Then .descrizione_articolo = .descrizione_articolo & " - " & .descrizione_cultivar
                    txtarticolo.Text = .descrizione_articolo
                    txtannata.Text = .annata

                    ' As in btncerca, carico selects whether the unloaded or the loaded quantity
                    ' is shown.
                    If carico = False Then
                        txtqta.Text = .scarico
                    Else
                        txtqta.Text = .carico
                    End If


                    txtnote.Text = .annotazioni
                    txttipodoc.Text = .descrizione_tipodocumento
                    txtprezzo.Text = .prezzo_netto
                    chkivato.Checked = .prezzo_ivato

                    ' For code -25 only the quantity box is locked here; the article search button
                    ' stays as it was.
                    If info_magazzino.fk_nomeclatore = -25 Then
                        txtqta.Enabled = False

                    End If

                End With

            End If


        Catch ex As Exception
            ' Any failure shows the message and disposes of the whole form.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Highlights the box and selects all its text, as for the operation date.
    ''' </summary>
    Private Sub txtdtdoc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdtdoc.GotFocus
        txtdtdoc.BackColor = Color.Bisque
        txtdtdoc.SelectionStart = 0
        txtdtdoc.SelectionLength = txtdtdoc.TextLength
    End Sub

    ''' <summary>
    ''' Enter moves on to the document number.
    ''' </summary>
    Private Sub txtdtdoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtdtdoc.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtndoc.Focus()
        End If
    End Sub
    Private Sub txtdtdoc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdtdoc.LostFocus
        txtdtdoc.BackColor = Color.White
    End Sub

    Private Sub txtdtdoc_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtdtdoc.MaskInputRejected

    End Sub

    Private Sub txtdtopz_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtdtopz.MaskInputRejected

    End Sub

    Private Sub txtarticolo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtarticolo.TextChanged

    End Sub

    Private Sub cmbmagazzino_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmagazzino.TextChanged

    End Sub

    Private Sub txtrecscarico_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrecscarico.TextChanged

    End Sub

    ''' <summary>
    ''' Removes the field link from the movement and clears its text; particella is left as it was
    ''' on the record.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        info_magazzino.fkfondo = 0
        txtfondo.Text = ""
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        carica_fondi()
    End Sub
    ''' <summary>
    ''' Lets the user pick a field of the current subject and links it to the movement, after
    ''' requiring a quantity and checking compatibility and availability.
    ''' </summary>
    Private Sub carica_fondi()
        Try

            ' A non-numeric quantity is turned into 0, which the next check then refuses; for
            ' example "abc" becomes 0 and the user is asked to enter a quantity first.
            If IsNumeric(txtqta.Text) = False Then
                txtqta.Text = 0
            End If

            If CDbl(txtqta.Text) = 0 Then
                MsgBox("Attenzione specificare prima la quantità da scaricare", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If

            ' Without a subject (fk_anagrafica 0 or less) nothing happens and no message is shown.
            If info_magazzino.fk_anagrafica > 0 Then
                Dim parametro_dfe As New view_fondi(info_magazzino.fk_anagrafica)
                If parametro_dfe.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim man_fondi As New manager_tabella_fondi(stringa_di_connesione)
                    Dim infofo As New tabella_fondi
                    ' Column 0 of the chosen row holds the field id; the field is read by that id
                    ' together with the current subject.
                    infofo.id_terreno = parametro_dfe.dtgrid.Item(0, parametro_dfe.dtgrid.CurrentCell.RowIndex).Value
                    infofo.fkanagrafica = info_magazzino.fk_anagrafica
                    infofo = man_fondi.dettagli_record(infofo)
                    If IsNothing(infofo) = False Then

                        ' The check uses idnomcl, the code given to the constructor, not the code
                        ' of a loaded record: code -27 needs the field's fkacqua and code -18 its
                        ' fkbio to equal the movement's article.
                        If idnomcl = -27 Then
                            If infofo.fkacqua <> info_magazzino.fk_articolo Then
                                MsgBox("Attenzione incompatibilità fondo di scarico", MsgBoxStyle.Critical, "Dratezo")
                                Exit Sub
                            End If
                        End If

                        If idnomcl = -18 Then
                            If infofo.fkbio <> info_magazzino.fk_articolo Then
                                MsgBox("Attenzione incompatibilità fondo di scarico", MsgBoxStyle.Critical, "Dratezo")
                                Exit Sub
                            End If
                        End If

                        ' Column 8 of the chosen row is compared with the quantity; when the
                        ' quantity is larger the user may still go on by answering Yes.
                        If Me.txtqta.Text > parametro_dfe.dtgrid.Item(8, parametro_dfe.dtgrid.CurrentCell.RowIndex).Value Then
                            Dim risp2 As Integer
                            risp2 = MsgBox("Attenzione la quantità supera la disponibilità vuoi proseguire?", MsgBoxStyle.YesNo, "Dratezo")
                            If risp2 = vbNo Then
                                Exit Sub
                            End If
                        End If
                        ' Only the field id and the particella are written to the movement.
                        With info_magazzino
                            .fkfondo = infofo.id_terreno
                            .particella = infofo.particella
                        End With

                        txtfondo.Text = infofo.descrizione_fondo

                        ' This path labels the second line "Foglio/Particella: " with a colon,
                        ' while the load paths write it without one.
                        If infofo.particella <> "" Then txtfondo.Text = txtfondo.Text & vbNewLine & "Foglio/Particella: " & infofo.particella

                    End If

                End If
                ' The dialog is closed whether or not a field was chosen.
                parametro_dfe.Close()
                parametro_dfe = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub txtannata_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtannata.TextChanged

    End Sub

    Private Sub txtqta_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqta.TextChanged

    End Sub

    Private Sub txtfondo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfondo.GotFocus
        txtfondo.BackColor = Color.Bisque
    End Sub

    ''' <summary>
    ''' F1 opens the field choice, the same as Button3.
    ''' </summary>
    Private Sub txtfondo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtfondo.KeyDown
        If e.KeyCode = Keys.F1 Then
            carica_fondi()
        End If
    End Sub

    Private Sub txtfondo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtfondo.KeyPress

    End Sub

    ''' <summary>
    ''' Leaving the box restores WhiteSmoke, not the White used by the date boxes.
    ''' </summary>
    Private Sub txtfondo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfondo.LostFocus
        txtfondo.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub btnmagdest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnmagdest.Click
        carica_magazzini_dest()
    End Sub
    Private Sub txtmagdest_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmagdest.GotFocus
        txtmagdest.BackColor = Color.Bisque
    End Sub

    ''' <summary>
    ''' F1 opens the destination warehouse choice, the same as btnmagdest.
    ''' </summary>
    Private Sub txtmagdest_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtmagdest.KeyDown
        If e.KeyCode = Keys.F1 Then
            carica_magazzini_dest()
        End If
    End Sub
    Private Sub txtmagdest_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmagdest.LostFocus
        txtmagdest.BackColor = Color.WhiteSmoke
    End Sub
    Private Sub txtmagdest_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmagdest.TextChanged

    End Sub
    ''' <summary>
    ''' Lets the user pick a document type: column 1 gives the description shown, column 0 the id
    ''' written to both info_magazzino and info_magazzino_carico.
    ''' </summary>
    Private Sub carica_tipodocumento()
        Try
            Dim parametro As New view_lista_tipodoc

            If parametro.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txttipodoc.Text = parametro.dtgrid.Item(1, parametro.dtgrid.CurrentCell.RowIndex).Value
                info_magazzino.fk_tipodocumento = parametro.dtgrid.Item(0, parametro.dtgrid.CurrentCell.RowIndex).Value
                info_magazzino_carico.fk_tipodocumento = parametro.dtgrid.Item(0, parametro.dtgrid.CurrentCell.RowIndex).Value
                ' infotpdc.id_tipodocumento is reset to 0 whenever a new type is chosen.
                infotpdc.id_tipodocumento = 0
            End If
            parametro.Close()
            parametro = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txttipodoc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttipodoc.GotFocus
        txttipodoc.BackColor = Color.Bisque
    End Sub


End Class
