' A Windows Forms window lists the holdings linked to a registry subject in a grid, and edits one
' holding in a detail panel that shares the same area. Each database operation opens the manager's
' connection, calls one manager method and closes the connection again. The shared field info
' carries either the record being edited or the search filter between these paths, and it is set
' to Nothing after each use. The subject chosen in a registry lookup is remembered in two fields,
' so new entries can start with that subject filled in. When attivadoppoclick is set, the grid
' acts as a picker and closes the form with OK.
Imports ixtelio.manager_bancadati
Imports ixtelio.function_dll
Imports ixtelio.model_global
Imports Newtonsoft.Json
Imports System.Xml
Imports System.Linq.Expressions
Imports System.IO
Imports System.Runtime.Serialization.Json

Public Class view_fondi_soggetto

#Region "Proprieta"

    ''' <summary>
    ''' Record shared across operations. carica reads it as a filter, dettagli loads it,
    ''' setta_oggetto fills it from the text boxes, and the lookups set its fkanagrafica. Between
    ''' operations it is normally Nothing.
    ''' </summary>
    Dim info As model_fondi_soggetti
    ''' <summary>
    ''' A single manager instance is used for the whole form. Each operation opens and closes its
    ''' connection, and FormClosed closes it one last time and releases it.
    ''' </summary>
    Dim mng As New manager_bancadati
    ''' <summary>
    ''' When True, a double-click or Enter on a non-empty grid sets DialogResult to OK, so a caller
    ''' can read the selected row.
    ''' </summary>
    Public attivadoppoclick As Boolean
    ''' <summary>
    ''' A caller sets this before showing the form, together with stringadacercare. Load then runs a
    ''' filtered search at once, and carica sets it back to 0 after one use.
    ''' </summary>
    Public idsoggettodacercare As String
    Public stringadacercare As String
    ''' <summary>
    ''' Key and display name of the last subject picked in a lookup. aggiungi and inserisci copy
    ''' them back into a new entry, and azzera_campocercasoggetto clears them.
    ''' </summary>
    Dim ultimoidisoggetto As Integer
    Dim ultimodssoggetto As String

#End Region

#Region "Metodi e Funzioni"


    ''' <summary>
    ''' Asks the geocoding XML service for the address and returns a postal code, or an empty string
    ''' if none is found. If the download fails, the WebClient exception is not caught here and
    ''' reaches the caller.
    ''' </summary>
    Public Function Getzipcode(ByVal address1 As String, ByVal city As String, ByVal state As String) As String
        Dim sServerResponse As String = String.Empty
        Dim zipcode As String = String.Empty
        Dim objclient As System.Net.WebClient = New System.Net.WebClient()
        Dim strOptionalParameters As String = "?address={0},+{1},+{2}&sensor=false"
        Dim url As String = "http://maps.googleapis.com/maps/api/geocode/xml" + strOptionalParameters
        ' The three escaped values fill {0}, {1} and {2}, joined by ",+". For example, street "Via
        ' Roma 1", city "Bari" and state "BA" become address=Via%20Roma%201,+Bari,+BA.
        url = String.Format(url, System.Uri.EscapeDataString(address1), System.Uri.EscapeDataString(city), System.Uri.EscapeDataString(state))
        sServerResponse = objclient.DownloadString(url)

        ' Plain substring tests run before any parsing. If the response lacks either text, the XML
        ' is never loaded and the empty string is returned.
        If sServerResponse.Contains("OK") Then
            If sServerResponse.Contains("postal_code") Then
                Dim xmlDoc As System.Xml.XmlDocument = New System.Xml.XmlDocument()
                xmlDoc.LoadXml(sServerResponse)
                Dim elemenList As System.Xml.XmlNodeList = xmlDoc.SelectNodes("/GeocodeResponse/result/address_component")

                ' Each address_component is read by child position: the first child is taken as
                ' the value, and the third child as its type. If several components have the type
                ' postal_code, the last one read overwrites the earlier ones.
                For Each node In elemenList
                    Dim value1 = node.ChildNodes.Item(0).InnerText
                    Dim value2 = node.ChildNodes.Item(1).InnerText
                    Dim field = node.ChildNodes.Item(2).InnerText

                    If field = "postal_code" Then
                        zipcode = CStr(value1)
                    End If
                Next
            End If
        End If

        Return zipcode
    End Function

    ''' <summary>
    ''' Builds a geocoding query from the address, the city, a fixed country and the postal code,
    ''' then reads the location element of the first result. Commas in the address become spaces and
    ''' the address is lowercased, so its own commas cannot split the comma-separated query.
    ''' </summary>
    Private Sub carica_maps(ByVal indirizzo As String, ByVal citta As String, ByVal cap As String)
        Dim geocodeQuery As String = System.Uri.EscapeDataString(indirizzo.ToLower.Replace(",", " ")) & "," & citta & ",Italia," & cap
        Dim geocodeRequest As String = "http://maps.google.com/maps/api/geocode/xml?address={0}&sensor=false&key=YOUR_API_KEY"
        geocodeRequest = String.Format(geocodeRequest, geocodeQuery)
        Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(geocodeRequest)
        Using response As System.Net.WebResponse = request.GetResponse()
            ' Element returns only the first matching child. If the response has no result
            ' element, nodoResult is Nothing, and the next line throws an exception that reaches
            ' the caller.
            Dim xdoc As XDocument = XDocument.Load(response.GetResponseStream())
            Dim nodoResult As XElement = xdoc.Element("GeocodeResponse").Element("result")
            Dim nodoPosizione As XElement = nodoResult.Element("geometry").Element("location")
        End Using
    End Sub


    ''' <summary>
    ''' Both panels are docked to Fill, so they occupy the same area, and only their Visible flags
    ''' decide which one the user sees.
    ''' </summary>
    Private Sub imposta_form()

        Try
            Me.Width = 650
            Me.Height = 650
            TableLayoutPanel1.Dock = DockStyle.Fill
            Panel1.Dock = DockStyle.Fill
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Reloads the grid from the manager, filtered by whatever info holds at call time, which can
    ''' be Nothing. Any failure disposes the form.
    ''' </summary>
    Private Sub carica()

        Try
            Me.Cursor = Cursors.WaitCursor
            Dim elenco As List(Of model_fondi_soggetti)


            ' The grid is cleared before connecting, so a failed load leaves it empty rather than
            ' showing stale rows.
            dtgrid.Rows.Clear()

            If mng.apri_connessione Then

                elenco = New List(Of model_fondi_soggetti)

                ' A key passed by the caller overrides any subject already in info, creating the
                ' record first if needed.
                If idsoggettodacercare <> 0 Then
                    If IsNothing(info) Then
                        info = New model_fondi_soggetti

                    End If
                    info.fkanagrafica = idsoggettodacercare
                End If


                elenco = mng.elenco_record_tabella_fondisoggetto(info)
                ' Clearing the filter and the caller's key after one use means later reloads
                ' depend only on what info holds at that later time.
                distruggi_oggetto_info()
                idsoggettodacercare = 0


                mng.chiudi_connessione()

                If Not IsNothing(elenco) Then

                    ' Column order is id, subject, holding, parcel, subject key. dettagli, elimina
                    ' and apriview_fondiarticoli read column 0, and aggiorna_griglia writes
                    ' columns 1 to 4.
                    For i As Integer = 0 To elenco.Count - 1


                        dtgrid.Rows.Add(elenco(i).id_terreno,
                                        elenco(i).soggetto,
                                        elenco(i).descrizione_fondo,
                                        elenco(i).particella,
                                        elenco(i).fkanagrafica)
                    Next

                    elenco = Nothing

                Else
                    ' A Nothing list from the manager is treated as a failure, and the window is
                    ' disposed.
                    Me.Dispose()
                    Exit Sub
                End If
            Else
                msg_Errore_connesione_database()
                Me.Dispose()
                Exit Sub
            End If

            dtgrid.Focus()
            ' The default cursor is restored only on the success path. The other paths dispose the
            ' form instead.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Switches to the detail panel in insert mode, with Inserisci shown and Modifica hidden, and
    ''' empty fields. The fields are cleared before the last subject is restored, otherwise
    ''' azzera_campi would wipe it.
    ''' </summary>
    Private Sub aggiungi()

        Try
            distruggi_oggetto_info()
            nascondi_form_griglia()
            visualizza_form_dettagli()
            visualizza_bottone_inserisci()
            nascondi_bottone_modifica()
            azzera_campi()

            If ultimoidisoggetto <> 0 Then
                riporta_ultimo_soggettocercato()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Validates the fields, takes a new key and writes the row inside one transaction. On success
    ''' it appends the row to the grid and prepares the panel for another entry with the same
    ''' subject.
    ''' </summary>
    Private Sub inserisci()

        Try

            ' If the user typed without using a lookup, info may be Nothing. Creating it here lets
            ' setta_oggetto reject the zero subject key instead of throwing.
            If IsNothing(info) Then
                info = New model_fondi_soggetti
            End If


            If setta_oggetto() Then
                If mng.apri_connessione Then

                    mng.inizia_transazione()

                    ' The new key comes from the manager's counter with identifier 20.
                    ' conferma_ultimo_contatore_record must accept that same value before the
                    ' insert runs.
                    info.id_terreno = mng.recupera_ultimo_contatore_record(20)

                    ' On failure the connection is closed without a commit, and the window is
                    ' disposed.
                    If mng.conferma_ultimo_contatore_record(20, info.id_terreno) = False Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If


                    If mng.inserimento_record_tabella_fondisoggetto(info) Then
                        ProceduraOk()
                        ' inserisci_griglia reads info, so it must run before
                        ' distruggi_oggetto_info.
                        inserisci_griglia()
                        azzera_campi()
                        distruggi_oggetto_info()
                        ' After info is cleared, riporta_ultimo_soggettocercato creates a fresh
                        ' record that carries only the remembered subject key.
                        If ultimoidisoggetto <> 0 Then
                            riporta_ultimo_soggettocercato()
                        End If
                        ' The commit comes after the grid and field updates. An exception in them
                        ' reaches the Catch block without committing.
                        mng.conferma_transazione()
                        mng.chiudi_connessione()
                    Else
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If
                Else
                    distruggi_oggetto_info()
                    msg_Errore_connesione_database()
                    Me.Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' Closing the connection also rolls back a transaction still pending.
            mng.chiudi_connessione()
            Me.Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Saves the record opened by dettagli. info must already hold it, because setta_oggetto reads
    ''' info.fkanagrafica directly and the manager uses the loaded record. On success the view
    ''' returns to the grid.
    ''' </summary>
    Private Sub aggiorna()

        Try

            If setta_oggetto() Then

                If mng.apri_connessione Then

                    If mng.aggiornamento_record_tabella_fondisoggetto(info) Then

                        ProceduraOk()
                        nascondi_form_dettagli()
                        visualizza_form_griglia()
                        ' aggiorna_griglia reads info.fkanagrafica, so it must run before info is
                        ' cleared.
                        aggiorna_griglia()
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If

                Else
                    msg_Errore_connesione_database()
                    Me.Dispose()
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Writes the edited values into the row that was current when dettagli ran. The grid stays
    ''' hidden during the edit, so its current cell is expected not to move. Column 0, the id, is
    ''' left unchanged.
    ''' </summary>
    Private Sub aggiorna_griglia()

        Try

            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtsoggetto.Text
            dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value = txtfondo.Text
            dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value = txtparticella.Text
            dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value = info.fkanagrafica


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Appends the new record in the same column order that carica uses, so later reads of column 0
    ''' find its id.
    ''' </summary>
    Private Sub inserisci_griglia()

        Try

            dtgrid.Rows.Add(info.id_terreno,
                            info.soggetto,
                            info.descrizione_fondo,
                            info.particella,
                            info.fkanagrafica)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Takes the id from column 0 of the current row and replaces info with the full record
    ''' returned by the manager. If the manager returns Nothing, the window is disposed. Otherwise
    ''' the panel opens in edit mode.
    ''' </summary>
    Private Sub dettagli()

        Try

            If dtgrid.RowCount > 0 Then

                If mng.apri_connessione Then

                    info = New model_fondi_soggetti
                    info.id_terreno = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                    info = mng.dettagli_record_tabella_fondisoggetto(info)

                    If Not IsNothing(info) Then
                        visualizza_form_dettagli()
                        nascondi_form_griglia()
                        nascondi_bottone_inserisci()
                        visualizza_bottone_modifica()
                        setta_campi()


                        mng.chiudi_connessione()

                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                        Me.Dispose()
                        Exit Sub
                    End If
                Else
                    msg_Errore_connesione_database()
                    Me.Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then deletes the record whose id is in column 0 of the current row.
    ''' Unlike other failures, a rejected delete keeps the window open.
    ''' </summary>
    Private Sub elimina()

        Try

            If dtgrid.RowCount > 0 Then


                Dim res As DialogResult = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)

                If res = DialogResult.No Then
                    Exit Sub
                End If

                info = New model_fondi_soggetti
                info.id_terreno = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value

                If mng.apri_connessione Then
                    If mng.elimina_record_tabella_fondisoggetto(info) Then
                        ProceduraOk()
                        ' The grid row is removed only after the manager reports that the delete
                        ' succeeded, so the grid never drops a row that still exists.
                        dtgrid.Rows.Remove(dtgrid.CurrentRow)
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()

                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                        ProceduraKO()
                        Exit Sub
                    End If
                Else
                    msg_Errore_connesione_database()
                    Me.Dispose()
                    Exit Sub
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Clears only the seven text boxes. The subject key lives in info.fkanagrafica and is reset
    ''' separately.
    ''' </summary>
    Private Sub azzera_campi()

        Try

            txtfondo.Text = ""
            txtsoggetto.Text = ""
            txtindirizzo.Text = ""
            txtparticella.Text = ""
            txtcap.Text = ""
            txtcitta.Text = ""
            txtprov.Text = ""

            txtsoggetto.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Copies the loaded record into the text boxes. info must not be Nothing here, and dettagli
    ''' checks this before calling.
    ''' </summary>
    Private Sub setta_campi()

        Try

            txtsoggetto.Text = info.soggetto
            txtfondo.Text = info.descrizione_fondo
            txtparticella.Text = info.particella
            txtindirizzo.Text = info.indirizzo
            txtcap.Text = info.cap
            txtcitta.Text = info.citta
            txtprov.Text = info.provincia

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Checks the mandatory fields and then copies the text boxes into info. If an exception
    ''' occurs, Exit Function returns the default False, so callers skip the database step.
    ''' </summary>
    Private Function setta_oggetto() As Boolean

        Try

            ' The subject is judged by the key set through a lookup, not by the text box. A name
            ' typed without Enter or the link therefore fails this check.
            If info.fkanagrafica = 0 Then
                MsgBox("Soggetto obbligatorio", MsgBoxStyle.Critical, "DrateZo")
                txtsoggetto.Focus()
                Return False
            End If

            If txtfondo.Text = "" Then
                MsgBox("Descrizione fondo obbligatorio", MsgBoxStyle.Critical, "DrateZo")
                txtfondo.Focus()
                Return False
            End If


            info.soggetto = txtsoggetto.Text
            info.descrizione_fondo = txtfondo.Text
            info.particella = txtparticella.Text
            info.indirizzo = txtindirizzo.Text
            info.cap = txtcap.Text
            info.citta = txtcitta.Text
            info.provincia = txtprov.Text

            Return True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' The grid panel and the detail panel share one area, so callers pair each show with a hide of
    ''' the other panel.
    ''' </summary>
    Private Sub visualizza_form_griglia()
        Panel1.Visible = True
    End Sub
    Private Sub nascondi_form_griglia()
        Panel1.Visible = False
    End Sub
    Private Sub visualizza_form_dettagli()
        TableLayoutPanel1.Visible = True
    End Sub

    Private Sub nascondi_form_dettagli()
        TableLayoutPanel1.Visible = False
    End Sub

    ''' <summary>
    ''' The visible button tells which mode the detail panel is in: Inserisci for a new record,
    ''' Modifica for an existing one.
    ''' </summary>
    Private Sub visualizza_bottone_inserisci()
        tlsinserisci.Visible = True
    End Sub
    Private Sub nascondi_bottone_inserisci()
        tlsinserisci.Visible = False
    End Sub

    Private Sub visualizza_bottone_modifica()
        tlsmodifica.Visible = True
    End Sub

    Private Sub nascondi_bottone_modifica()
        tlsmodifica.Visible = False
    End Sub

    ''' <summary>
    ''' Drops the shared record. The next operation that needs it creates a fresh one.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If Not IsNothing(info) Then
            info = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Opens the registry window as a picker. Any typed text is passed as its search string and
    ''' cleared from the box. On OK, column 0 becomes the subject key and column 2 the displayed
    ''' name, and both are also remembered for later insertions.
    ''' </summary>
    Private Sub carica_anagrafica()

        Try

            Dim view As viewanagrafica = New viewanagrafica
            view.attivadoppoclick = True

            If txtsoggetto.Text <> "" Then
                view.stringadacercare = txtsoggetto.Text
                txtsoggetto.Text = ""
            End If


            ' info is created before the dialog opens, so the key can be stored in it after OK. A
            ' cancel leaves this empty record in place.
            If IsNothing(info) Then
                info = New model_fondi_soggetti
            End If

            If view.ShowDialog <> DialogResult.OK Then
                view.Dispose()
                view = Nothing
                Exit Sub
            End If

            info.fkanagrafica = view.dtgrid.Item(0, view.dtgrid.CurrentCell.RowIndex).Value
            txtsoggetto.Text = view.dtgrid.Item(2, view.dtgrid.CurrentCell.RowIndex).Value

            ultimoidisoggetto = view.dtgrid.Item(0, view.dtgrid.CurrentCell.RowIndex).Value

            ultimodssoggetto = view.dtgrid.Item(2, view.dtgrid.CurrentCell.RowIndex).Value

            txtfondo.Focus()
            view.Dispose()
            view = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same registry lookup, but for filtering. The chosen key goes into info, and carica
    ''' then uses info as its filter, so the grid shows only that subject's holdings. A cancel
    ''' discards info.
    ''' </summary>
    Private Sub carica_elenco_per_anagrafica()

        Try

            Dim view As viewanagrafica = New viewanagrafica
            view.attivadoppoclick = True

            If txtcercasoggetto.Text <> "" Then
                view.stringadacercare = txtcercasoggetto.Text
                txtcercasoggetto.Text = ""

            End If


            If IsNothing(info) Then
                info = New model_fondi_soggetti
            End If

            If view.ShowDialog <> DialogResult.OK Then

                distruggi_oggetto_info()
                view.Dispose()
                view = Nothing
                Exit Sub
            End If

            info.fkanagrafica = view.dtgrid.Item(0, view.dtgrid.CurrentCell.RowIndex).Value
            txtcercasoggetto.Text = view.dtgrid.Item(2, view.dtgrid.CurrentCell.RowIndex).Value

            ultimoidisoggetto = view.dtgrid.Item(0, view.dtgrid.CurrentCell.RowIndex).Value

            ultimodssoggetto = view.dtgrid.Item(2, view.dtgrid.CurrentCell.RowIndex).Value

            carica()

            distruggi_oggetto_info()

            view.Dispose()
            view = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Fills the postal code, city and province from columns 1, 2 and 3 of the chosen row. City and
    ''' province are uppercased.
    ''' </summary>
    Private Sub carica_citta_comuni()

        Try

            Dim view As view_lista_citta_comuni = New view_lista_citta_comuni


            If IsNothing(info) Then
                info = New model_fondi_soggetti
            End If

            If view.ShowDialog <> DialogResult.OK Then

                view.Dispose()
                view = Nothing
                Exit Sub
            End If

            txtcap.Text = view.dtgrid.Item(1, view.dtgrid.CurrentCell.RowIndex).Value
            txtcitta.Text = view.dtgrid.Item(2, view.dtgrid.CurrentCell.RowIndex).Value.ToString.ToUpper
            txtprov.Text = view.dtgrid.Item(3, view.dtgrid.CurrentCell.RowIndex).Value.ToString.ToUpper


            view.Dispose()
            view = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Opens the related window for the id in column 0 of the current row, modally, and disposes it
    ''' after it closes. Nothing happens when the grid is empty.
    ''' </summary>
    Private Sub apriview_fondiarticoli()

        Try

            If dtgrid.RowCount > 0 Then
                Dim view As New view_fondiarticoli(CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value))
                view.ShowDialog()
                view.Dispose()
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Forgets the remembered subject, so aggiungi and inserisci stop filling it in.
    ''' </summary>
    Private Sub azzera_campocercasoggetto()
        txtcercasoggetto.Text = ""
        ultimoidisoggetto = 0
        ultimodssoggetto = ""
    End Sub

    ''' <summary>
    ''' Puts the remembered subject back into a new or existing info and into the subject text box.
    ''' </summary>
    Private Sub riporta_ultimo_soggettocercato()
        Try
            If IsNothing(info) Then
                info = New model_fondi_soggetti
            End If

            info.fkanagrafica = ultimoidisoggetto
            txtsoggetto.Text = ultimodssoggetto

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Sub
        End Try
    End Sub
#End Region

#Region "Eventi"

    ''' <summary>
    ''' Clears info, closes the connection and releases the manager.
    ''' </summary>
    Private Sub view_fondi_soggetto_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub

    ''' <summary>
    ''' Arranges the layout and shows the grid. A search runs on load only if a caller supplied a
    ''' subject key, and the caller's text is shown in the search box.
    ''' </summary>
    Private Sub view_fondi_soggetto_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        imposta_form()
        visualizza_form_griglia()
        nascondi_form_dettagli()

        If idsoggettodacercare <> 0 Then
            txtcercasoggetto.Text = stringadacercare
            carica()
        End If
        txtcercasoggetto.Select()
    End Sub

    Private Sub tlsnuovo_Click(sender As System.Object, e As System.EventArgs) Handles tlsnuovo.Click
        aggiungi()
    End Sub

    Private Sub tlsmodifica_Click(sender As System.Object, e As System.EventArgs) Handles tlsmodifica.Click
        aggiorna()
    End Sub

    Private Sub tlsdettagli_Click(sender As System.Object, e As System.EventArgs) Handles tlsdettagli.Click
        dettagli()
    End Sub

    Private Sub tlselimina_Click(sender As System.Object, e As System.EventArgs) Handles tlselimina.Click
        elimina()
    End Sub

    ''' <summary>
    ''' Reloads with whatever filter info holds, then clears the search box and the remembered
    ''' subject.
    ''' </summary>
    Private Sub tlsricarica_Click(sender As System.Object, e As System.EventArgs) Handles tlsricarica.Click
        carica()
        azzera_campocercasoggetto()
    End Sub

    ''' <summary>
    ''' Leaves the detail panel without saving. The text boxes keep their values until the next
    ''' azzera_campi or setta_campi.
    ''' </summary>
    Private Sub tlsindietro_Click(sender As System.Object, e As System.EventArgs) Handles tlsindietro.Click
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub

    Private Sub tlsinserisci_Click(sender As System.Object, e As System.EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub

    ''' <summary>
    ''' Enter in the subject box starts the registry lookup, using the typed text as the search.
    ''' </summary>
    Private Sub txtsoggetto_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtsoggetto.KeyDown
        If e.KeyCode = Keys.Enter Then
            carica_anagrafica()
        End If
    End Sub

    Private Sub txtcercasoggetto_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtcercasoggetto.KeyDown
        If e.KeyCode = Keys.Enter Then
            carica_elenco_per_anagrafica()
        End If
    End Sub


    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        apriview_fondiarticoli()
    End Sub

    Private Sub lnksoggetto_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnksoggetto.LinkClicked
        carica_anagrafica()
    End Sub

    Private Sub lnkcitta_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkcitta.LinkClicked
        carica_citta_comuni()
    End Sub

    Private Sub lnkcaricasoggetti_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkcaricasoggetti.LinkClicked
        carica_elenco_per_anagrafica()
    End Sub

    Private Sub dtgrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    ''' <summary>
    ''' In picker mode, setting DialogResult on a modal form closes it, and the caller reads the
    ''' current row of dtgrid.
    ''' </summary>
    Private Sub dtgrid_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick Then
                Me.DialogResult = DialogResult.OK
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same picker close as a double-click, triggered by Enter. The key is marked handled before
    ''' the result is set.
    ''' </summary>
    Private Sub dtgrid_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick Then
                If e.KeyCode = Keys.Enter Then
                    e.Handled = True
                    Me.DialogResult = DialogResult.OK

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties only the grid display. No database call is made, and the filter state is left
    ''' unchanged.
    ''' </summary>
    Private Sub tlspulisci_Click(sender As System.Object, e As System.EventArgs) Handles tlspulisci.Click
        dtgrid.Rows.Clear()
    End Sub

#End Region


End Class
