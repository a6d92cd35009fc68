' Event handlers for the olive milling form: they cover the operation date, the container lot, the
' vintage and the bins still to be milled for a chosen registry subject. Picking a date through
' LinkLabel3 fills txtal and txtora1. Button10 later joins those two fields into the cutoff it
' passes to elencobinsdamolire, which loads the bins grid for the subject in txtidanaga. Button10
' also stores the subject id in infmagacerca, and a double click on a bins row adds that row's
' imballo key before calling filtra_movimenti and conteggio_totale. Lot generation and manual lot
' entry write to infcarolio.lottorecipiente only when idnomeclatore is -8.
Imports ixtelio

Partial Public Class view_molitura_olive
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts True; the bins double click acts only while it stays True.
    ''' </summary>
    Private nuovo As Boolean = True
    Private info_magazzino As New tabella_magazzini
    ''' <summary>
    ''' Shared search record: Button10 sets its fk_anagrafica, and the bins double click sets
    ''' fkimballo only while filtra_movimenti and conteggio_totale run.
    ''' </summary>
    Private infmagacerca As New tabella_movimenti_magazzino

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Any failure, such as date text that CDate cannot parse, is swallowed and leaves the
        ' fields filled only as far as the code got.
        Try

            Dim view_cal As New view_calendario
            If view_cal.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtdtop.Text = view_cal.dataselezionata
                Dim vardata1 As Date = CDate(Me.txtdtop.Text)
                ' The cutoff defaults to the end of the day before the chosen date: picking the
                ' 15th gives txtal the 14th and txtora1 23:59.
                Me.txtal.Text = vardata1.AddDays(-1)
                Me.txtora1.Text = "23:59"

                ' For idnomeclatore -30 or -31 the cutoff becomes the chosen date itself, at the
                ' time already in txtora.
                If idnomeclatore = -30 Or idnomeclatore = -31 Then
                    Me.txtal.Text = Me.txtdtop.Text
                    Me.txtora1.Text = Me.txtora.Text
                End If
            End If
            view_cal.Dispose()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub tlsgeneralottorec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsgeneralottorec.Click
        If idnomeclatore = -8 Then
            ' With no container set (fk_recipiente is 0) the click does nothing and shows no
            ' message.
            If Me.infcarolio.fk_recipiente <> 0 Then
                Dim inforecipiente As New tabella_recipienti
                inforecipiente.id_recipiente = Me.infcarolio.fk_recipiente
                Dim manrecip As New manager_tabella_recipienti(stringa_di_connesione)
                inforecipiente = manrecip.dettagli_record(inforecipiente)
                manrecip = Nothing
                Dim manmag As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                ' The value from contatore_lottorecipiente becomes the lot number.
                Dim numerolottotn As Integer = manmag.contatore_lottorecipiente
                manmag = Nothing

                ' For example, a counter of 42 gives L00042; values above 99999 simply produce
                ' more digits.
                Me.infcarolio.lottorecipiente = "L" + numerolottotn.ToString("00000")
                ' The text box shows the container code, then " : ", then the lot.
                Me.txtrec.Text = inforecipiente.codice_recipiente + " : " + Me.infcarolio.lottorecipiente

                inforecipiente = Nothing
            End If
        Else
            MsgBox("Impossibile eseguire l'operazione richiesta", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
    End Sub

    Private view_lst_1 As New view_lista_movimenti_magazzino

    Private Sub AssegnaLottoManualeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AssegnaLottoManualeToolStripMenuItem.Click
        If Me.idnomeclatore = -8 Then
            If Me.infcarolio.fk_recipiente <> 0 Then
                Dim lotto As String
                lotto = InputBox("Scrivi lotto", "Lotto", "")
                ' An empty answer, which is also what InputBox returns on Cancel, leaves the
                ' current lot untouched.
                If lotto <> "" Then
                    Dim inforecipiente As New tabella_recipienti
                    inforecipiente.id_recipiente = Me.infcarolio.fk_recipiente
                    Dim manrecip As New manager_tabella_recipienti(stringa_di_connesione)
                    inforecipiente = manrecip.dettagli_record(inforecipiente)
                    manrecip = Nothing
                    ' The text is stored exactly as typed; unlike the generated lot, it need not
                    ' follow the L-plus-digits pattern.
                    Me.infcarolio.lottorecipiente = lotto
                    Me.txtrec.Text = inforecipiente.codice_recipiente + " : " + Me.infcarolio.lottorecipiente

                    inforecipiente = Nothing
                End If
            End If
        Else
            MsgBox("Impossibile eseguire l'operazione richiesta", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim lst_anna As view_lista_annate = Nothing
        Try
            lst_anna = New view_lista_annate
            If lst_anna.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim infanna As New tabella_annata
                Dim manannata As New manager_tabella_annata(stringa_di_connesione)
                ' The annata id is read from column 0 of the row selected in the list dialog.
                infanna.id_annata = lst_anna.dtgrid.Item(0, lst_anna.dtgrid.CurrentCell.RowIndex).Value
                infanna = manannata.dettagli_record(infanna)
                Me.txtannatacar.Text = infanna.descrizione_annata
            End If
        Catch ex As Exception

        Finally
            ' Disposing in Finally releases the dialog even when the lookup throws.
            If lst_anna IsNot Nothing Then lst_anna.Dispose()
        End Try
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Me.txtannatacar.Text = ""
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        Me.Panel4.Visible = True
    End Sub

    Private Sub txtcostomolitura_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcostomolitura.KeyPress
        ' A typed period is turned into a comma, so the cost is entered with a comma as decimal
        ' separator.
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub

    Private Sub dtgridbins_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgridbins.CellContentClick

    End Sub

    Private Sub dtgridbins_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgridbins.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        ' Column 4 holds the carico value loaded by Button10; a value above zero means the bin has
        ' not yet been used here.
        If Me.dtgridbins.Item(4, e.RowIndex).Value > 0 Then
            If nuovo = True Then
                'fkanagrafica prima di DDT
                Me.infmagacerca.fkimballo = Me.dtgridbins.Item(0, e.RowIndex).Value
                Me.filtra_movimenti()
                Me.conteggio_totale()
                ' Resetting fkimballo to 0 leaves infmagacerca holding only the subject key again.
                Me.infmagacerca.fkimballo = 0
                ' Zeroing column 4 marks the bin as unloaded, so a second double click on the same
                ' row shows the warning instead of repeating the load.
                Me.dtgridbins.Item(4, e.RowIndex).Value = 0
            End If
        Else
            MsgBox("Attenzione bins già scaricato", MsgBoxStyle.Exclamation, "DrateZo")
        End If
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Try

            If IsNumeric(Me.txtidanaga.Text) Then

                ' After the IsNumeric check the text is compared to 0 as a number, so 0 or a
                ' negative id skips the lookup.
                If Me.txtidanaga.Text > 0 Then
                    Dim infanag As New tabella_anagrafica
                    Dim mananag As New manager_tabella_anagrafica(stringa_di_connesione)
                    infanag.id_anagrafica = Me.txtidanaga.Text
                    infanag = mananag.dettagli_record(infanag)
                    Me.infmagacerca.fk_anagrafica = infanag.id_anagrafica
                    Me.txtsoggetto.Text = "Codice Sian: " + infanag.codice + vbCrLf + infanag.denominazione + vbCrLf + infanag.indirizzo + vbCrLf + "CF/P.iva " + infanag.codice_fiscale + " " + infanag.partita_iva
                    ' Writes back the id returned by dettagli_record in place of the typed text.
                    Me.txtidanaga.Text = infanag.id_anagrafica


                    ' The grid is cleared before the new subject's bins are loaded, so rows from a
                    ' previous subject never remain.
                    dtgridbins.Rows.Clear()
                    'carico bins scarico annata
                    If infanag.id_anagrafica > 0 Then

                        Dim manbins As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                        ' The cutoff comes from txtal and txtora1, which the date picker fills. If
                        ' they are empty or invalid, CDate throws and the Catch below ends the
                        ' handler silently with the grid empty.
                        Dim data1 As Date = CDate(txtal.Text + " " + txtora1.Text)
                        Dim lsbins As New List(Of tabella_movimenti_magazzino)
                        lsbins = manbins.elencobinsdamolire(data1, txtidanaga.Text)
                        If Not IsNothing(lsbins) Then
                            For la As Integer = 0 To lsbins.Count - 1
                                ' This column order fixes the indices used by the double click: 0
                                ' is fkimballo and 4 is carico.
                                Me.dtgridbins.Rows.Add(lsbins.Item(la).fkimballo, lsbins.Item(la).fk_anagrafica, lsbins.Item(la).descrizione_imballo, lsbins.Item(la).denominazione_anagrafica, lsbins.Item(la).carico)
                            Next
                            ' Panel4 stays visible only when at least one bin row was added; a
                            ' Nothing list or an empty one hides it.
                            Me.Panel4.Visible = True
                            If Me.dtgridbins.RowCount = 0 Then
                                Me.Panel4.Visible = False
                            End If
                        Else
                            Me.Panel4.Visible = False
                        End If
                    End If



                    infanag = Nothing
                    mananag = Nothing
                End If

            End If


        Catch ex As Exception

        End Try
    End Sub
End Class
