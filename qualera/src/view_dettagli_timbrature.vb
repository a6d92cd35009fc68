Imports ixtelio

''' <summary>
''' Timbratura di un dipendente in un giorno: fino a quattro coppie entrata/uscita (hh:mm), le ore
''' lavorative previste (txtore) e i totali ordinarie/straordinarie/assenza. Con TXTIDOP = 0 crea
''' un nuovo record per txtiddip e txtdata; altrimenti apre il record TXTIDOP/txtanno.
''' </summary>
Public Class view_dettagli_timbrature

    ''' <summary>
    ''' Minuti dalla mezzanotte di un orario hh:mm; -1 se il campo è vuoto o non è un orario.
    ''' </summary>
    Private Function minuti(ByVal orario As String) As Integer
        ' An empty or unparseable field gives -1, which callers treat as "not entered":
        ' calcola_ore skips any pair with a -1 side, and valore_orario stores Nothing for it. Only
        ' hour and minute are kept, so seconds are dropped.
        If orario.Trim = "" Or IsDate(orario) = False Then Return -1
        Dim ora As Date = CDate(orario)
        Return ora.Hour * 60 + ora.Minute
    End Function

    ''' <summary>
    ''' Turns a minute count back into hh:mm using integer division and remainder, e.g. 485 gives
    ''' 08:05. Hours are not capped at 24, so 1500 gives 25:00.
    ''' </summary>
    Private Function orario(ByVal totale_minuti As Integer) As String
        Return (totale_minuti \ 60).ToString("00") & ":" & (totale_minuti Mod 60).ToString("00")
    End Function

    ''' <summary>
    ''' Builds the value stored in the record: Nothing for an empty or invalid time, otherwise the
    ''' Date that CDate parses from the text.
    ''' </summary>
    Private Function valore_orario(ByVal testo As String) As Object
        If minuti(testo) < 0 Then Return Nothing
        Return CDate(testo)
    End Function

    ''' <summary>
    ''' Does the reverse of valore_orario for display: a value that is not a date, such as Nothing
    ''' or DBNull, becomes an empty field, so missing punches show blank.
    ''' </summary>
    Private Function testo_orario(ByVal valore As Object) As String
        If IsDate(valore) Then
            Dim ora As Date = valore
            Return ora.ToString("HH:mm")
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Somma le coppie entrata/uscita complete e divide il lavorato in ordinarie (fino alle ore
    ''' previste), straordinarie (oltre) e assenza (quanto manca alle ore previste). Restituisce
    ''' False se un'uscita precede la sua entrata.
    ''' </summary>
    Private Function calcola_ore() As Boolean
        ' Rows are the four entry/exit pairs in order, so index i + 1 is the pair number shown in
        ' the warning.
        Dim coppie(,) As TextBox = {{txte1, txtu1}, {txte2, txtu2}, {txte3, txtu3}, {txte4, txtu4}}
        Dim lavorato As Integer = 0
        For i As Integer = 0 To 3
            Dim e As Integer = minuti(coppie(i, 0).Text)
            Dim u As Integer = minuti(coppie(i, 1).Text)
            ' A pair counts only when both times are filled; a lone entry or exit is ignored
            ' rather than rejected.
            If e >= 0 And u >= 0 Then
                ' Checking stops at the first reversed pair and leaves the three total fields
                ' unchanged, so a shift that crosses midnight cannot be entered.
                If u < e Then
                    MsgBox("L'uscita " & i + 1 & " precede l'entrata", MsgBoxStyle.Exclamation, "DrateZo")
                    Return False
                End If
                lavorato = lavorato + (u - e)
            End If
        Next
        ' The planned hours are read as a time of day, so 08:00 means 480 minutes; an empty or
        ' invalid value counts as zero, which turns all worked time into overtime. Example:
        ' 08:00-12:00 and 13:00-17:30 give 240 + 270 = 510 minutes; with 08:00 planned this gives
        ' ordinary 08:00, overtime 00:30 and absence 00:00.
        Dim previste As Integer = minuti(txtore.Text)
        If previste < 0 Then previste = 0
        ' Ordinary plus overtime always equals the worked time, and ordinary plus absence equals
        ' the planned time; overtime and absence are never both non-zero.
        txtordinarie.Text = orario(Math.Min(lavorato, previste))
        txtstraordinarie.Text = orario(Math.Max(0, lavorato - previste))
        txtassenza.Text = orario(Math.Max(0, previste - lavorato))
        Return True
    End Function

    Private Sub carica()
        Dim info As New tabella_timbratura_dipendenti
        ' A record is keyed by id and year together, so both hidden fields must be set before the
        ' form loads.
        info.id_timbratura = CInt(TXTIDOP.Text)
        info.anno = CInt(txtanno.Text)
        Dim manager As New manager_tabella_timbratura_dipendenti(stringa_di_connesione)
        ' When the lookup returns Nothing, the fields stay as they were.
        info = manager.dettagli_record(info)
        manager = Nothing
        If IsNothing(info) Then Exit Sub
        txtiddip.Text = info.fk_dipendente
        txtdipendente.Text = info.denominazione_dipendente
        txtdata.Text = info.data.ToString("dd/MM/yyyy")
        txte1.Text = testo_orario(info.entrata_1)
        txtu1.Text = testo_orario(info.uscita_1)
        txte2.Text = testo_orario(info.entrata_2)
        txtu2.Text = testo_orario(info.uscita_2)
        txte3.Text = testo_orario(info.entrata_3)
        txtu3.Text = testo_orario(info.uscita_3)
        txte4.Text = testo_orario(info.entrata_4)
        txtu4.Text = testo_orario(info.uscita_4)
        ' The totals are shown as stored, not recomputed from the punches.
        txtordinarie.Text = testo_orario(info.ordinarie)
        txtstraordinarie.Text = testo_orario(info.straordinarie)
        txtassenza.Text = testo_orario(info.assenza)
        txtore.Text = testo_orario(info.ore_lavorate)
    End Sub

    Private Sub view_dettagli_timbrature_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only a positive numeric id loads a record; any other value leaves the form as a new
        ' entry with delete disabled.
        If IsNumeric(TXTIDOP.Text) AndAlso CInt(TXTIDOP.Text) > 0 Then
            carica()
        End If
        btnelimina.Enabled = IsNumeric(TXTIDOP.Text) AndAlso CInt(TXTIDOP.Text) > 0
    End Sub

    Private Sub btncalcola_Click(sender As Object, e As EventArgs) Handles btncalcola.Click
        calcola_ore()
    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        ' Recomputing before saving keeps the stored totals in line with the punch times, and a
        ' reversed pair stops the save.
        If calcola_ore() = False Then Exit Sub

        Dim info As New tabella_timbratura_dipendenti
        Dim manager As New manager_tabella_timbratura_dipendenti(stringa_di_connesione)
        ' txtiddip and txtdata must hold a valid integer and date, or the conversions raise an
        ' exception.
        info.fk_dipendente = CInt(txtiddip.Text)
        info.data = CDate(txtdata.Text)
        info.entrata_1 = valore_orario(txte1.Text)
        info.uscita_1 = valore_orario(txtu1.Text)
        info.entrata_2 = valore_orario(txte2.Text)
        info.uscita_2 = valore_orario(txtu2.Text)
        info.entrata_3 = valore_orario(txte3.Text)
        info.uscita_3 = valore_orario(txtu3.Text)
        info.entrata_4 = valore_orario(txte4.Text)
        info.uscita_4 = valore_orario(txtu4.Text)
        info.ordinarie = valore_orario(txtordinarie.Text)
        info.straordinarie = valore_orario(txtstraordinarie.Text)
        info.assenza = valore_orario(txtassenza.Text)
        info.ore_lavorate = valore_orario(txtore.Text)

        Dim esito As Boolean
        ' A new record takes its id from the manager's counter and its year from the punch date.
        ' On success both keys are written back to the hidden fields, so the form now points at
        ' the stored record.
        If CInt(TXTIDOP.Text) = 0 Then
            info.id_timbratura = manager.contatore_record()
            info.anno = info.data.Year
            esito = manager.inserimento_record(info)
            If esito Then
                TXTIDOP.Text = info.id_timbratura
                txtanno.Text = info.anno
            End If
        Else
            ' An existing record keeps the keys from the hidden fields, so editing the date does
            ' not change its year key.
            info.id_timbratura = CInt(TXTIDOP.Text)
            info.anno = CInt(txtanno.Text)
            esito = manager.aggiornamento_record(info)
        End If
        manager = Nothing
        info = Nothing
        If esito Then
            ' OK is returned to the caller only on success; on failure the form stays open.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        Dim info As New tabella_timbratura_dipendenti
        info.id_timbratura = CInt(TXTIDOP.Text)
        info.anno = CInt(txtanno.Text)
        Dim manager As New manager_tabella_timbratura_dipendenti(stringa_di_connesione)
        ' Deletes by id and year only, and sets OK only when the manager reports success.
        If manager.elimina_record(info) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        manager = Nothing
    End Sub
End Class
