' Manages the olive-loading form's subject selection, grove grid, operation counters and keyboard
' save. A subject, picked in a list dialog or passed by id, is fetched and checked for required
' fiscal codes. Its billing flags, plafond data and nomenclature id are then copied into the
' shared info_magazzino record and the form, and its groves are loaded into dtgrid. The load
' handler creates info_magazzino first, then resets fields, sets times, loads the default
' warehouse, suggests counters and sets dates. Counters and validations read shared state
' (info_magazzino, nuovo), so this order matters.
Imports System.Data.SqlClient
Partial Public Class view_carico_olive
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Suggests the yearly operation number for the fiscal year in
    ''' My.Settings.anno_esercizio_incorso.
    ''' </summary>
    Private Sub suggerisci_contatore_anno()
        Dim manager As New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)
        txtnanno.Text = manager.contatore_numero_operazione(My.Settings.anno_esercizio_incorso)
        manager = Nothing
    End Sub
    ''' <summary>
    ''' Reads the company record with id 1 and mirrors its VAT-inclusive price flag into CheckBox1.
    ''' </summary>
    Private Sub usa_prezzo_ivato()
        Dim azienda As New ixtelio.tabella_azienda
        Dim manager As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
        azienda.id_azienda = 1
        azienda = manager.dettagli_record(azienda)
        CheckBox1.Checked = azienda.usa_prezzo_ivato
    End Sub
    Private Sub suggerisci_contatore_generale()
        ' All three conditions must hold: a negative nomenclature id, an empty number box and
        ' new-record mode. An existing or typed number is therefore never overwritten. And does
        ' not short-circuit, so every operand is evaluated.
        If info_magazzino.fk_nomeclatore < 0 And txtnum.Text = "" And nuovo = True Then
            Dim manager As New ixtelio.manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
            txtnum.Text = manager.contatore_numero_operazione(info_magazzino.fk_nomeclatore)
        End If
    End Sub

    Private Sub suggerisci_contatore_bilancia()
        Dim manager As New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)
        Dim DAT As Date
        ' The year comes from txtdtop only when it parses as a date; otherwise DAT keeps Date's
        ' default value (year 1). The scale number is passed as the raw text of txtbilancia.
        If IsDate(txtdtop.Text) Then
            DAT = txtdtop.Text
        End If
        txtscontrino.Text = manager.contatore_numero_operazione_bilancia(DAT.Year, txtbilancia.Text)
        manager = Nothing
    End Sub

    ''' <summary>
    ''' Both dates start as today; Form1_Load later replaces the harvest date with the date of one
    ''' hour earlier.
    ''' </summary>
    Private Sub assegna_data_operazione()
        txtdtop.Text = Date.Today
        txtdataraccolta.Text = Date.Today
    End Sub
    Private Sub carica_anagrafica()
        Dim visualizzatore As view_lista_anagrafica = Nothing
        ' Validation runs in a fixed order and stops at the first failure: the subject code is
        ' always required, the VAT number only for self-invoicing and the fiscal code only for
        ' receipts. An early Exit Sub skips Close, focus and the counter suggestion, but Finally
        ' still disposes the dialog.
        Try

            visualizzatore = New view_lista_anagrafica
            If visualizzatore.ShowDialog = DialogResult.OK Then
                Dim manager As New ixtelio.manager_tabella_anagrafica(stringa_di_connesione)
                Dim anagrafica As New ixtelio.tabella_anagrafica
                ' The subject id is the first-column value of the dialog's current row; an error
                ' here, as with any failure in the block, is shown by the Catch message box.
                anagrafica.id_anagrafica = visualizzatore.dtgrid.Item(0, visualizzatore.dtgrid.CurrentCell.RowIndex).Value
                anagrafica = manager.dettagli_record(anagrafica)
                manager = Nothing
                If anagrafica.codice = "" Then
                    MsgBox("Attenzione non puoi procedere perchè manca il codice del soggetto", MsgBoxStyle.Critical, "DrateZo")
                    Exit Sub
                End If
                If anagrafica.autofattura = True Then
                    If anagrafica.partita_iva = "" Then
                        MsgBox("Attenzione non puoi procedere perchè manca la partita iva", MsgBoxStyle.Critical, "DrateZo")
                        Exit Sub
                    End If
                End If
                If anagrafica.ricevuta_fiscale = True Then
                    If anagrafica.codice_fiscale = "" Then
                        MsgBox("Attenzione non puoi procedere perchè manca il codice fiscale", MsgBoxStyle.Critical, "DrateZo")
                        Exit Sub
                    End If
                End If
                info_magazzino.fk_anagrafica = anagrafica.id_anagrafica
                ' The grove is reset to 0 so one chosen for a previous subject no longer applies;
                ' the Ctrl+S handler checks fkfondo to decide whether saving is allowed.
                info_magazzino.fkfondo = 0
                info_magazzino.autofattura = anagrafica.autofattura
                info_magazzino.fattura = anagrafica.emette_fattura
                info_magazzino.emette_ricevuta = anagrafica.ricevuta_fiscale
                chkautoft.Checked = anagrafica.autofattura
                chkfatt.Checked = anagrafica.emette_fattura
                chkric.Checked = anagrafica.ricevuta_fiscale
                ' Plafond data applies only when both the plafond article id and the certificate
                ' plafond are positive. Otherwise the values are cleared so a previous subject's
                ' availability and expiry are not kept.
                If anagrafica.fk_articoloplafon > 0 And anagrafica.plafoncert > 0 Then
                    dispprod = anagrafica.dispcert
                    soggaplafon = True
                    datascadcert = anagrafica.scadenza_cert
                Else
                    dispprod = 0
                    soggaplafon = False
                    datascadcert = Nothing
                End If
                txtsoggetto.Text = anagrafica.denominazione
                ' Builds a four-line summary: SIAN id, VAT and fiscal codes, address, then
                ' postcode, city and province.
                txtinfoden.Text = "Id.Sian: " & anagrafica.codice
                txtinfoden.Text = txtinfoden.Text & vbCrLf & "P.Iva: " & anagrafica.partita_iva & " C.Fisc.: " & anagrafica.codice_fiscale
                txtinfoden.Text = txtinfoden.Text & vbCrLf & "Indirizzo: " & anagrafica.indirizzo
                txtinfoden.Text = txtinfoden.Text & vbCrLf & "Località: " & anagrafica.cap & "  " & anagrafica.citta & " " & anagrafica.prov
                ' An empty country code is treated as "IT", so Italian and blank subjects get
                ' idnomclatore. "CE" and "NE" get 0 with a warning; any other code gets 0
                ' silently.
                If anagrafica.stato_ditta = "" Then anagrafica.stato_ditta = "IT"
                Select Case anagrafica.stato_ditta

                    Case ""
                        info_magazzino.fk_nomeclatore = idnomclatore
                    Case "IT"
                        info_magazzino.fk_nomeclatore = idnomclatore
                    Case "CE"
                        info_magazzino.fk_nomeclatore = 0

                        MsgBox("Soggetto incompatibile", MsgBoxStyle.Exclamation, "DrateZo")
                    Case "NE"
                        info_magazzino.fk_nomeclatore = 0
                        MsgBox("Soggetto incompatibile", MsgBoxStyle.Exclamation, "DrateZo")
                    Case Else

                        info_magazzino.fk_nomeclatore = 0

                End Select
                carica_fondi(info_magazzino.fk_anagrafica, 0)
                anagrafica = Nothing
            End If
            visualizzatore.Close()
            txtsoggetto.Focus()
            ' The counter is suggested after the nomenclature id has been set above, since
            ' suggerisci_contatore_generale depends on it.
            If nuovo = True Then
                suggerisci_contatore_generale()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        Finally
            ' Runs on every path, including the validation exits, so the dialog is always
            ' released.
            If visualizzatore IsNot Nothing Then visualizzatore.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Same loading and checks as carica_anagrafica, but for a known subject id and without the
    ''' dialog; a change to one should be mirrored in the other.
    ''' </summary>
    Private Sub carica_anagrafica_da_bins(ByVal idsoggetto As Integer)
        Try

            Dim manager As New ixtelio.manager_tabella_anagrafica(stringa_di_connesione)
            Dim anagrafica As New ixtelio.tabella_anagrafica
            anagrafica.id_anagrafica = idsoggetto
            anagrafica = manager.dettagli_record(anagrafica)
            manager = Nothing
            If anagrafica.codice = "" Then
                MsgBox("Attenzione non puoi procedere perchè manca il codice del soggetto", MsgBoxStyle.Critical, "DrateZo")
                Exit Sub
            End If
            If anagrafica.autofattura = True Then
                If anagrafica.partita_iva = "" Then
                    MsgBox("Attenzione non puoi procedere perchè manca la partita iva", MsgBoxStyle.Critical, "DrateZo")
                    Exit Sub
                End If
            End If
            If anagrafica.ricevuta_fiscale = True Then
                If anagrafica.codice_fiscale = "" Then
                    MsgBox("Attenzione non puoi procedere perchè manca il codice fiscale", MsgBoxStyle.Critical, "DrateZo")
                    Exit Sub
                End If
            End If
            info_magazzino.fk_anagrafica = anagrafica.id_anagrafica
            info_magazzino.fkfondo = 0
            info_magazzino.autofattura = anagrafica.autofattura
            info_magazzino.fattura = anagrafica.emette_fattura
            info_magazzino.emette_ricevuta = anagrafica.ricevuta_fiscale
            chkautoft.Checked = anagrafica.autofattura
            chkfatt.Checked = anagrafica.emette_fattura
            chkric.Checked = anagrafica.ricevuta_fiscale
            If anagrafica.fk_articoloplafon > 0 And anagrafica.plafoncert > 0 Then
                dispprod = anagrafica.dispcert
                soggaplafon = True
                datascadcert = anagrafica.scadenza_cert
            Else
                dispprod = 0
                soggaplafon = False
                datascadcert = Nothing
            End If
            txtsoggetto.Text = anagrafica.denominazione
            txtinfoden.Text = "Id.Sian: " & anagrafica.codice
            txtinfoden.Text = txtinfoden.Text & vbCrLf & "P.Iva: " & anagrafica.partita_iva & " C.Fisc.: " & anagrafica.codice_fiscale
            txtinfoden.Text = txtinfoden.Text & vbCrLf & "Indirizzo: " & anagrafica.indirizzo
            txtinfoden.Text = txtinfoden.Text & vbCrLf & "Località: " & anagrafica.cap & "  " & anagrafica.citta & " " & anagrafica.prov
            If anagrafica.stato_ditta = "" Then anagrafica.stato_ditta = "IT"
            Select Case anagrafica.stato_ditta

                Case ""
                    info_magazzino.fk_nomeclatore = idnomclatore
                Case "IT"
                    info_magazzino.fk_nomeclatore = idnomclatore
                Case "CE"
                    info_magazzino.fk_nomeclatore = 0

                    MsgBox("Soggetto incompatibile", MsgBoxStyle.Exclamation, "DrateZo")
                Case "NE"
                    info_magazzino.fk_nomeclatore = 0
                    MsgBox("Soggetto incompatibile", MsgBoxStyle.Exclamation, "DrateZo")
                Case Else

                    info_magazzino.fk_nomeclatore = 0

            End Select
            carica_fondi(info_magazzino.fk_anagrafica, 0)
            anagrafica = Nothing

            txtsoggetto.Focus()
            If nuovo = True Then
                suggerisci_contatore_generale()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' Lists the subject's groves in dtgrid. Each grove adds one row per linked product: a DOP row
    ''' if fkdop &gt; 0 and an organic row if fkbio &gt; 0. A grove with both gives two rows sharing
    ''' id_terreno. Columns are grove id, subject id, description, parcel, plafond, available, load
    ''' (blank) and product id.
    ''' </summary>
    Private Sub carica_fondi(ByVal idsoggetto As Integer, ByVal idorigine As Integer)

        Dim listafondi As New List(Of ixtelio.tabella_fondi)

        Dim fondo As New ixtelio.tabella_fondi
        fondo.fkanagrafica = idsoggetto
        Dim manager As New ixtelio.manager_tabella_fondi(stringa_di_connesione)
        listafondi = manager.elenco_record(fondo)
        ' The grid is cleared before checking the result, so the previous subject's rows disappear
        ' even when no list comes back.
        dtgrid.Rows.Clear()
        If IsNothing(listafondi) = False Then
            Dim MOVMAG As New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)
            For i As Integer = 0 To listafondi.Count - 1
                If listafondi(i).fkdop > 0 Then
                    Dim descrizione As String = listafondi(i).descrizione_fondo & vbCrLf & "Prodotto: " & listafondi(i).dsdop
                    dtgrid.Rows.Add(listafondi(i).id_terreno, listafondi(i).fkanagrafica, descrizione, listafondi(i).particella, listafondi(i).plafon_dop, listafondi(i).disp_dop, "", listafondi(i).fkdop)
                End If
                If listafondi(i).fkbio > 0 Then
                    Dim descrizione As String = listafondi(i).descrizione_fondo & vbCrLf & "Prodotto: " & listafondi(i).dsbio
                    dtgrid.Rows.Add(listafondi(i).id_terreno, listafondi(i).fkanagrafica, descrizione, listafondi(i).particella, listafondi(i).plafon_bio, listafondi(i).disp_bio, "", listafondi(i).fkbio)
                End If
            Next
            ' When editing, every row whose grove id matches info_magazzino.fkfondo shows the
            ' saved load in column 6 and is highlighted. txtqta is emptied because the quantity
            ' then belongs to the grove row; a grove with both products marks both rows.
            If nuovo = False Then
                For c As Integer = 0 To dtgrid.Rows.Count - 1
                    If dtgrid.Item(0, c).Value = info_magazzino.fkfondo Then
                        dtgrid.Item(6, c).Value = info_magazzino.carico
                        txtqta.Text = ""
                        dtgrid.Rows(c).DefaultCellStyle.BackColor = Color.Bisque
                    End If
                Next
            End If
        End If

    End Sub
    Private Sub view_carico_olive_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Drops the reference held in view_lst_1 once this form has closed.
        view_lst_1 = Nothing
    End Sub

    Private Sub view_carico_olive_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    Private Sub view_carico_olive_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control = True And e.KeyCode = Keys.S Then
            ' Ctrl+S is refused once a grove is selected, because that load must be saved with the
            ' grove's own save button.
            If info_magazzino.fkfondo > 0 Then
                MsgBox("Attenzione l'operazione va salvata premendo il bottone salva del fondo", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            ' A non-numeric quantity becomes 0, e.g. "abc" saves a load of 0. The same value is
            ' stored as both the load and the quantity to mill, and the harvest date is cleared
            ' before salva runs.
            If IsNumeric(txtqta.Text) = False Then txtqta.Text = 0
            info_magazzino.data_raccolta = Nothing
            info_magazzino.carico = txtqta.Text
            info_magazzino.qta_da_molire = txtqta.Text
            salva()
            eseguiop = True
        End If
    End Sub
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A fresh record must exist before azzera_campi and the counter helpers, which read and
        ' write info_magazzino.
        info_magazzino = New ixtelio.tabella_movimenti_magazzino
        azzera_campi()
        Dim adesso As Date = Date.Now
        ' Formats the current time as HH:mm, e.g. 9:05 becomes "09:05".
        txtora.Text = adesso.Hour.ToString("00") & ":" & adesso.Minute.ToString("00")
        ' The harvest time defaults to one hour before now. For example, 10:20 gives "09:20", and
        ' 00:30 gives "23:30" of the day before (the harvest date is set below).
        Dim data_raccolta As Date = DateAdd("h", -1, Date.Now)
        txtoraraccolta.Text = data_raccolta.Hour.ToString("00") & ":" & data_raccolta.Minute.ToString("00")
        Me.Font = New Font("Arial", My.Settings.dimensione_font)
        ' The default warehouse is loaded before the counters are suggested, and the counters
        ' before the dates are assigned.
        carica_magazzino_predefinito()
        suggerisci_contatore_generale()
        suggerisci_contatore_bilancia()
        suggerisci_contatore_anno()
        assegna_data_operazione()
        ' Overwrites the today value set by assegna_data_operazione with the date of one hour ago,
        ' so it stays consistent with the harvest time.
        txtdataraccolta.Text = data_raccolta.ToString("dd/MM/yyyy")
        usa_prezzo_ivato()
    End Sub
    ''' <summary>
    ''' Opens the subject picker.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        carica_anagrafica()
    End Sub
    ''' <summary>
    ''' Opens the article search.
    ''' </summary>
    Private Sub btncercaart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncercaart.Click
        carica_articolo()
    End Sub

End Class
