' Form for printing, mailing and exporting one document header (tabella_testata_documenti), chosen
' by id and year. The constructor stores the keys, Load reads the full record into itst, and every
' button handler then works from that loaded record. The print and mail buttons produce a PDF and,
' when mailing, build the recipient list from the selected contacts of the same anagrafica. The
' electronic-invoice buttons either take the next company counter or reuse the name already stored
' on the document, then export, send or preview the XML.
Imports ixtelio
Public Class view_stampa_documento
    ''' <summary>
    ''' Key of the document (id and year), set once by the constructor and read by Load and the
    ''' print calls.
    ''' </summary>
    Dim idtest, an As Integer
    ''' <summary>
    ''' Document header filled by Load. The handlers read its fields and write back
    ''' nome_fattura_elettronica and inviata_sdi.
    ''' </summary>
    Dim itst As New tabella_testata_documenti
    ''' <summary>
    ''' Manager used by Load to read the header and by the invoice handlers to save the file name
    ''' and sent flag.
    ''' </summary>
    Dim mngdc As New manager_tabella_testata_documenti(stringa_di_connesione)
    ''' <summary>
    ''' Passed unchanged as the last argument of every stampa_fattura_elettronica1 call.
    ''' </summary>
    Dim pathallegato As String

    Private Sub view_stampa_documento_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Load copies the constructor keys into itst and replaces it with the record returned by
        ' dettagli_record. The handlers can only be clicked after this, so they always see a
        ' loaded header.
        itst.id_testata = idtest
        itst.anno = an
        itst = mngdc.dettagli_record(itst)
    End Sub

    ''' <summary>
    ''' The keys are stored before InitializeComponent. Load, which needs them, runs only when the
    ''' form is shown.
    ''' </summary>
    Sub New(ByVal idtestata As Integer, ByVal anno As Integer, pth As String)
        idtest = idtestata
        an = anno
        pathallegato = pth
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Prints the document. The False third argument is the form used when nothing is mailed
    ''' afterwards.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        avvia_stampa_documento(idtest, an, False)
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        Dim scelte As Integer = MsgBox("Vuoi inviare tramite Outlook?", MsgBoxStyle.YesNo, "Conferma di carico")
        If scelte = vbYes Then
            Try
                ' The True argument is used on the mailing path, which then attaches and deletes
                ' the PDF at the fixed path. The plain print in Else uses False.
                stampa_conferma_partenza(idtest, an, True)
                Dim lista As New List(Of tabella_contatti)
                Dim mng As New manager_tabella_contatti(stringa_di_connesione)
                Dim r As New tabella_contatti
                r.fk_anagrafica = itst.fk_anagrafica
                lista = mng.elenco_record(r)
                Dim account As String = ""
                If Not IsNothing(lista) Then
                    ' Only contacts with seleziona set are kept, each followed by ";". Two
                    ' selected contacts give "first;second;". A Nothing list leaves account empty.
                    For i As Integer = 0 To lista.Count - 1
                        If lista(i).seleziona = True Then
                            account = account & lista(i).email & ";"
                        End If
                    Next
                End If

                ' With number 15, letter "B" and position "7", the body ends "n. 15/B Posizione n.
                ' 7". An empty letter or position adds nothing.
                Dim corpo As String = "Vi inviamo in allegato conferma di carico del " & itst.data_documento & " n. " & itst.numero_documento
                If itst.lettera <> "" Then
                    corpo = corpo & "/" & itst.lettera
                End If
                If itst.posizione <> "" Then
                    corpo = corpo & " Posizione n. " & itst.posizione
                End If
                Dim vmail As New manager_tabella_email(stringa_di_connesione)
                ' The temporary PDF is deleted right after sending. Any exception from the print,
                ' lookup or send step is shown in the Catch message box.
                vmail.invio_tramite_outlooc(account, corpo, "Conferma di carico", "C:\dratezo_basedati\documento.pdf")
                System.IO.File.Delete("C:\dratezo_basedati\documento.pdf")
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Messaggio")
            End Try
        Else
            stampa_conferma_partenza(idtest, an, False)
        End If
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' The global foglio_stile_1 is set from the checkbox before the export runs.
        foglio_stile_1 = CheckBox1.Checked
        Dim msg As Integer = MsgBox("Sei sicuro di voler creare la fattura elettronica", MsgBoxStyle.YesNo, "Fattura elettronica")
        If msg = vbYes Then
            Dim itc As New tabella_azienda
            itc.id_azienda = 1
            Dim mngt As New manager_tabella_azienda(stringa_di_connesione)
            itc = mngt.dettagli_record(itc)
            Dim nome As String
            ' A new number is taken only when the document has no stored name and is not yet sent.
            ' Otherwise the stored name is reused and the counter is not incremented, so the later
            ' aggiornamento_record writes it back unchanged.
            If itst.nome_fattura_elettronica = "" And itst.inviata_sdi = False Then
                itc.numerazione_fattura_elettronica += 1
                If itc.lettera_numero_fattura_elettronica = "" Then
                    ' With no letter, counter 41 becomes 42 and the name is "IT" & partita_iva &
                    ' "_00042.xml".
                    nome = "IT" & itc.partita_iva & "_" & itc.numerazione_fattura_elettronica.ToString("00000") & ".xml"
                Else
                    ' With letter "A", counter 42 gives "_0042A.xml": four digits followed by the
                    ' letter.
                    nome = "IT" & itc.partita_iva & "_" & itc.numerazione_fattura_elettronica.ToString("0000") & itc.lettera_numero_fattura_elettronica & ".xml"
                End If
            Else
                nome = itst.nome_fattura_elettronica
            End If

            Dim folderDialog1 As System.Windows.Forms.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
            If folderDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The export goes to the folder the user picks. If the dialog is not confirmed,
                ' nothing is exported or saved.
                If stampa_fattura_elettronica1(itst.id_testata, itst.anno, nome, folderDialog1.SelectedPath, numero_fattura_elettronica(itc, nome), pathallegato) = True Then
                    MsgBox("Fattura elettronica esportata", MsgBoxStyle.Information, "Fatture elettroiche")
                    ' Both records are written only after a successful export, and only then does
                    ' the document keep the name. A cancelled folder dialog or a failed export
                    ' leaves the counter and file name unchanged, so the next try advances it again.
                    itst.nome_fattura_elettronica = nome
                    mngdc.aggiornamento_record_file_fattura_elettronica(itst)
                    mngt.aggiornamento_record(itc)
                    Dim r As Integer = MsgBox("Vuoi visualizzare il documento?", MsgBoxStyle.YesNo, "Documenti")
                    If r = vbYes Then
                        System.Diagnostics.Process.Start(folderDialog1.SelectedPath & "\" & nome)
                    End If
                End If

            End If
            mngt = Nothing
            itc = Nothing
        End If
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        ' Produces the PDF with True, then opens view_invio_email prefilled so the user can edit
        ' and send it.
        avvia_stampa_documento(idtest, an, True)
        Dim oggetto As String
        ' The form is shown as an MDI child of view_menu. The recipient field is cleared and then
        ' filled with the selected contacts in the same ";"-terminated form as the direct-send
        ' buttons.
        Dim form As New view_invio_email(True)
        form.MdiParent = view_menu
        form.txtdestinario.Text = ""
        Dim lista As New List(Of tabella_contatti)
        Dim mng As New manager_tabella_contatti(stringa_di_connesione)
        Dim r As New tabella_contatti
        r.fk_anagrafica = itst.fk_anagrafica
        lista = mng.elenco_record(r)
        If Not IsNothing(lista) Then
            For i As Integer = 0 To lista.Count - 1
                If lista(i).seleziona = True Then
                    form.txtdestinario.Text &= lista(i).email & ";"
                End If
            Next
        End If

        Dim dc As New tabella_tipo_documenti
        dc.id_tipodocumento = itst.fk_tipodoc
        ' This local mngdc hides the form's field of the same name for the rest of the method.
        Dim mngdc As New manager_tabella_tipo_documenti(stringa_di_connesione)
        dc = mngdc.dettagli_record(dc)
        form.txtoggetto.Text = dc.descrizione_documento
        oggetto = "Vi inviamo in allegato " & dc.descrizione_documento & " del " & itst.data_documento & " n. " & itst.numero_documento
        If itst.lettera <> "" Then
            oggetto &= "/" & itst.lettera
        End If
        ' These mail buttons use posizioni_per_otlook with the plural label "Posizioni n.". The
        ' confirmation and CMR buttons use posizione instead.
        If itst.posizioni_per_otlook <> "" Then
            oggetto &= " Posizioni n. " & itst.posizioni_per_otlook
        End If
        form.txtcorpo.Text = oggetto
        form.Show()
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Try
            ' Same flow as the confirmation mail, but the subject and body use the document type
            ' description read through fk_tipodoc.
            avvia_stampa_documento(idtest, an, True)
            Dim lista As New List(Of tabella_contatti)
            Dim mng As New manager_tabella_contatti(stringa_di_connesione)
            Dim r As New tabella_contatti
            r.fk_anagrafica = itst.fk_anagrafica
            lista = mng.elenco_record(r)
            Dim account As String = ""
            If Not IsNothing(lista) Then
                For i As Integer = 0 To lista.Count - 1
                    If lista(i).seleziona = True Then
                        account &= lista(i).email & ";"
                    End If
                Next
            End If

            Dim dc As New tabella_tipo_documenti
            dc.id_tipodocumento = itst.fk_tipodoc
            ' The local mngdc hides the field here as well.
            Dim mngdc As New manager_tabella_tipo_documenti(stringa_di_connesione)
            dc = mngdc.dettagli_record(dc)
            Dim corpo As String = "Vi inviamo in allegato " & dc.descrizione_documento & " del " & itst.data_documento & " n. " & itst.numero_documento
            If itst.lettera <> "" Then
                corpo &= "/" & itst.lettera
            End If
            If itst.posizioni_per_otlook <> "" Then
                corpo &= " Posizioni n. " & itst.posizioni_per_otlook
            End If
            Dim mngm As New manager_tabella_email(stringa_di_connesione)
            ' The subject is the type description. The PDF at the fixed path is deleted after
            ' sending, and any exception is shown by Catch.
            mngm.invio_tramite_outlooc(account, corpo, dc.descrizione_documento, "C:\dratezo_basedati\documento.pdf")
            System.IO.File.Delete("C:\dratezo_basedati\documento.pdf")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Messaggio")
        End Try
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        Dim msg As Integer = MsgBox("Sei sicuro di voler inviare la fattura", MsgBoxStyle.YesNo, "Invio Sdi")
        If msg = vbYes Then
            ' A document flagged inviata_sdi is refused before any counter is read, so it is never
            ' renumbered or sent twice.
            If itst.inviata_sdi = True Then
                MsgBox("Attenzione la fattura è stata già inviata", MsgBoxStyle.Exclamation, "Avviso")
            Else
                Dim itc As New tabella_azienda
                itc.id_azienda = 1
                Dim mngt As New manager_tabella_azienda(stringa_di_connesione)
                itc = mngt.dettagli_record(itc)
                Dim nome As String
                ' Unlike the export button, only an empty stored name triggers a new number here,
                ' since the sent flag was already checked above.
                If itst.nome_fattura_elettronica = "" Then
                    itc.numerazione_fattura_elettronica += 1
                    If itc.lettera_numero_fattura_elettronica = "" Then
                        nome = "IT" & itc.partita_iva & "_" & itc.numerazione_fattura_elettronica.ToString("00000") & ".xml"
                    Else
                        nome = "IT" & itc.partita_iva & "_" & itc.numerazione_fattura_elettronica.ToString("0000") & itc.lettera_numero_fattura_elettronica & ".xml"
                    End If
                Else
                    nome = itst.nome_fattura_elettronica
                End If

                Dim path As String = "C:\dratezo_basedati"
                ' Any earlier file with the same name in the fixed folder is removed first, so the
                ' export writes a new copy.
                If System.IO.File.Exists(path & "\" & nome) Then
                    System.IO.File.Delete(path & "\" & nome)
                End If
                If stampa_fattura_elettronica1(itst.id_testata, itst.anno, nome, path, numero_fattura_elettronica(itc, nome), pathallegato) = True Then
                    Dim josn As New json_date
                    ' A token is requested with the company's credentials and then passed to
                    ' invia_fattura together with the exported file path and the document keys.
                    Dim tokenid As String = josn.chiama_token(itc.user_fattura_elettronica, itc.password_fattura_elettronica)
                    Dim path1 As String = path & "\" & nome
                    If josn.invia_fattura(tokenid, path1, itst.id_testata, itst.anno, nome) = True Then
                        MsgBox("Invio avvenuto con successo", MsgBoxStyle.Information, "Invio fatture")
                        ' The file name and the counter are saved, and the document keeps the name, only
                        ' after the service accepts the invoice. On a send error they are not saved and
                        ' the exported file stays in the folder.
                        itst.nome_fattura_elettronica = nome
                        itst.inviata_sdi = True
                        mngdc.aggiornamento_record_file_fattura_elettronica(itst)
                        mngt.aggiornamento_record(itc)
                        ' After a successful send, the local XML is removed.
                        If System.IO.File.Exists(path & "\" & nome) Then
                            System.IO.File.Delete(path & "\" & nome)
                        End If
                    Else
                        MsgBox("Errore invio fattura", MsgBoxStyle.Critical, "Invio fatture")
                    End If
                End If
                mngt = Nothing
                itc = Nothing

            End If
        End If
    End Sub

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        foglio_stile_1 = CheckBox1.Checked
        Dim msg As Integer = MsgBox("Sei sicuro di voler stampare la fattura elettronica di visione", MsgBoxStyle.YesNo, "Fattura elettronica")
        If msg = vbYes Then

            Dim itc As New tabella_azienda
            itc.id_azienda = 1
            Dim mngt As New manager_tabella_azienda(stringa_di_connesione)
            itc = mngt.dettagli_record(itc)
            mngt = Nothing
            ' The preview uses a zero counter, and the company record is never saved (mngt is
            ' already released). Repeating it changes nothing on the document or the company.
            itc.numerazione_fattura_elettronica = "00000"

            Dim nome As String = "IT" & itc.partita_iva & "_" & itc.numerazione_fattura_elettronica.ToString("00000") & ".xml"

            ' The file is written to the fixed folder and opened with Process.Start, which hands
            ' it to the program associated with its extension.
            If stampa_fattura_elettronica1(itst.id_testata, itst.anno, nome, "C:\dratezo_basedati", itc.numerazione_fattura_elettronica, pathallegato) = True Then
                System.Diagnostics.Process.Start("C:\dratezo_basedati\" & nome)
                itc = Nothing
            End If

        End If
    End Sub

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        foglio_stile_1 = CheckBox1.Checked

        Dim msg As Integer = MsgBox("Sei sicuro di scaricare la fattura elettronica ", MsgBoxStyle.YesNo, "Fattura elettronica")
        If msg = vbYes Then
            ' Re-export works only for a document that already has a stored name. No counter is
            ' taken and nothing is saved.
            If itst.nome_fattura_elettronica = "" Then
                MsgBox("Attenzione la fatura non è stata generata", MsgBoxStyle.Exclamation, "Errore")
            Else
                Dim nome As String

                Dim itc As New tabella_azienda
                itc.id_azienda = 1
                Dim mngt As New manager_tabella_azienda(stringa_di_connesione)
                itc = mngt.dettagli_record(itc)
                mngt = Nothing
                nome = itst.nome_fattura_elettronica
                If itc.lettera_numero_fattura_elettronica = "" Then
                    ' The counter is read back from the stored name: the digits start after the
                    ' "_" that follows "IT" and the partita_iva (empty until activation, in demo mode).
                    ' Example: "IT" & 11 digits & "_00042.xml" gives "00042". The four-digit form
                    ' is taken when the company has a letter set, so the current company setting
                    ' decides the form, not the stored name.
                    itc.numerazione_fattura_elettronica = Mid(nome, InStr(nome, "_") + 1, 5)
                    nome = "IT" & itc.partita_iva & "_" & itc.numerazione_fattura_elettronica.ToString("00000") & ".xml"
                Else
                    ' With a letter set, only four characters after the first "_" are read. If the
                    ' name holds no "_", InStr returns 0 and the characters are taken from the
                    ' start of the name.
                    itc.numerazione_fattura_elettronica = Mid(nome, InStr(nome, "_") + 1, 4)
                    nome = "IT" & itc.partita_iva & "_" & itc.numerazione_fattura_elettronica.ToString("0000") & itc.lettera_numero_fattura_elettronica & ".xml"
                End If
                Dim folderDialog1 As System.Windows.Forms.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
                If folderDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    ' The rebuilt name and the recovered counter are exported to the chosen
                    ' folder. The document and company records stay untouched.
                    If stampa_fattura_elettronica1(itst.id_testata, itst.anno, nome, folderDialog1.SelectedPath, itc.numerazione_fattura_elettronica, pathallegato) = True Then
                        MsgBox("Fattura elettronica esportata", MsgBoxStyle.Information, "Fatture elettroniche")
                        itc = Nothing
                        Dim r As Integer = MsgBox("Vuoi visualizzare il documento?", MsgBoxStyle.YesNo, "Documenti")
                        If r = vbYes Then
                            System.Diagnostics.Process.Start(folderDialog1.SelectedPath & "\" & nome)
                        End If

                    End If
                End If
            End If
        End If
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Prints the CMR for the same document key, with no mail step.
        stampa_cmr(idtest, an)
    End Sub

    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        Dim scelte As Integer = MsgBox("Vuoi inviare tramite Outlook?", MsgBoxStyle.YesNo, "Conferma di carico")
        If scelte = vbYes Then
            Try
                ' Same flow as the confirmation mail, using stampa_cmrddt. CheckBox2 is passed as
                ' its fourth argument on both the mail path and the print path.
                stampa_cmrddt(idtest, an, True, CheckBox2.Checked)
                Dim lista As New List(Of tabella_contatti)
                Dim mng As New manager_tabella_contatti(stringa_di_connesione)
                Dim r As New tabella_contatti
                r.fk_anagrafica = itst.fk_anagrafica
                lista = mng.elenco_record(r)
                Dim account As String = ""
                If Not IsNothing(lista) Then
                    For i As Integer = 0 To lista.Count - 1
                        If lista(i).seleziona = True Then
                            account = account & lista(i).email & ";"
                        End If
                    Next
                End If

                ' The body follows the confirmation pattern, with letter and posizione, under
                ' "CMR" as both label and subject.
                Dim corpo As String = "Vi inviamo in allegato CMR del " & itst.data_documento & " n. " & itst.numero_documento
                If itst.lettera <> "" Then
                    corpo = corpo & "/" & itst.lettera
                End If
                If itst.posizione <> "" Then
                    corpo = corpo & " Posizione n. " & itst.posizione
                End If
                Dim vmail As New manager_tabella_email(stringa_di_connesione)
                vmail.invio_tramite_outlooc(account, corpo, "CMR", "C:\dratezo_basedati\documento.pdf")
                System.IO.File.Delete("C:\dratezo_basedati\documento.pdf")
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Messaggio")
            End Try
        Else
            stampa_cmrddt(idtest, an, False, CheckBox2.Checked)
        End If
    End Sub
End Class
