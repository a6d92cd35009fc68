' Loads one stored tabella_movimenti_magazzino record, chosen by id, into this form and shows it
' for viewing rather than creating a new entry. It does this by first locking the numbering, line
' and button controls and then branching on the form's idnomeclatore value. Each branch uses
' manager_tabella_movimenti_magazzino to read the main record and, for -8 and -30, the record
' named by its id_operazione_precedente. It then fills the header text boxes and one grid row per
' record returned by elenco_record_produttori_molitura. The loaded records are kept in the form
' fields infscarolive, infscarolio and infcarolio, and nuovo is cleared, for the rest of the form
' to use.
Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports ixtelio

Partial Public Class view_molitura_olive
    Inherits Form


    ''' <summary>
    ''' Shows the operation whose id_magazzino is id, within the current fiscal year
    ''' (My.Settings.anno_esercizio_incorso). The reset steps run before any lookup, so every early
    ''' exit below leaves an empty grid and locked controls behind. An idnomeclatore other than -8,
    ''' -30 or -31 matches no Case, and the form keeps only that reset state.
    ''' </summary>
    Private Sub carica_ultima_operazione(ByVal id As Integer)
        Try

            ' The grid is emptied first so that rows from an earlier call do not mix with the rows
            ' added below.
            Dtgrid.Rows.Clear()
            Timer1.Enabled = False
            Me.Txtnum.ReadOnly = True
            Me.txtnmanno.ReadOnly = True

            ' Column 1 receives the constant True in each row added below and is hidden here, so
            ' the user never sees or toggles it in this mode.
            cmblinea.Enabled = False
            Dtgrid.Columns(1).Visible = False

            ' These buttons stay disabled for the whole time this operation is shown, since this
            ' method never enables them again.
            Button3.Enabled = False
            Button4.Enabled = False
            Button5.Enabled = False
            Button6.Enabled = False

            ' Clearing nuovo tells the rest of the form that the shown data is an existing
            ' operation and not a new entry.
            nuovo = False

            ' Each Case repeats the same load pattern but differs in which form field keeps the
            ' main record, which quantity fills txtqtaolio and whether the previous operation is
            ' read.
            Select Case idnomeclatore
                Case -8

                    Dim sansa_giacente As Double
                    Dim acqua_giacente As Double

                    ' A new manager is built for each call from the shared connection string.
                    ' dettagli_record finds the record by the id_magazzino and anno keys set on
                    ' the object passed in.
                    Dim man As New manager_tabella_movimenti_magazzino(Module1.stringa_di_connesione)

                    Dim oggetto As New tabella_movimenti_magazzino
                    oggetto.id_magazzino = id
                    oggetto.anno = My.Settings.anno_esercizio_incorso
                    oggetto = man.dettagli_record(oggetto)

                    ' If no record matches, the method fills nothing further and the form stays in
                    ' its reset state.
                    If IsNothing(oggetto) = False Then

                        ' A record with a positive carico is rejected in this branch, and the
                        ' method exits before any field is filled.
                        If oggetto.carico > 0 Then
                            MsgBox("Attenzione selezionare l'operazione dallo scarico delle olive", MsgBoxStyle.Exclamation, "DrateZo")
                            Exit Sub
                        End If

                        ' This block and the ones after it refuse the same fixed set of
                        ' fk_nomeclatore values: -4, -5, -6 and -9 through -19. Each one shows the
                        ' same message, restores the default cursor and exits. Any other value,
                        ' including -7 and -8, goes on to the display code.
                        If oggetto.fk_nomeclatore = -4 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -5 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -6 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -9 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -10 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -11 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -12 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -13 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -14 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -15 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -16 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -17 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -18 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If


                        If oggetto.fk_nomeclatore = -19 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If



                        ' The line name and its two linked output names are copied from the main
                        ' record before the other header fields are filled.
                        cmblinea.Text = oggetto.denominazione_line

                        txtsansa.Text = oggetto.denominazione_sansa_linea
                        txtacqua.Text = oggetto.denominazione_acqua_linea

                        Dim oggetto_totale As New tabella_movimenti_magazzino

                        ' The main record is kept in infscarolive, where other parts of the form
                        ' can reach it after this method returns.
                        infscarolive = oggetto

                        With infscarolive
                            txtnmanno.Text = .numero_operazione
                            txtnum.Text = .cod_operazione_causale

                            ' One data_operazione value is split into two boxes, for example 14/11
                            ' at 09:05 shows as "14/11/yyyy" with the full year and "09:05".
                            txtdtop.Text = .data_operazione.ToString("dd/MM/yyyy")
                            txtora.Text = .data_operazione.ToString("HH:mm")

                            txtresa.Text = .resa_olio
                            txtresasansa.Text = .resa_sansa
                            txtresaacqua.Text = .resa_acqua
                            ' Numeric properties are assigned straight to Text, which relies on
                            ' Visual Basic's implicit conversion to String. For -8 the olive
                            ' quantity comes from the record's own scarico.
                            txtqtaolive.Text = .scarico

                        End With

                        ' The previous operation is looked up by its id, using the main record's
                        ' anno and not the settings year, so both records are read from the same
                        ' year.
                        oggetto_totale.id_magazzino = oggetto.id_operazione_precedente
                        oggetto_totale.anno = oggetto.anno

                        oggetto_totale = man.dettagli_record(oggetto_totale)

                        ' The record read through id_operazione_precedente becomes infcarolio. Its
                        ' carico fills txtqtaolio, so in this branch the oil quantity comes from
                        ' the linked record and not the main one.
                        infcarolio = oggetto_totale

                        With infcarolio
                            txtrec.Text = .descrizione_recipiente
                            txtolio.Text = .descrizione_articolo
                            txtqtaolio.Text = .carico
                        End With


                        Dim lista_dettagli As New List(Of tabella_movimenti_magazzino)


                        ' elenco_record_produttori_molitura returns the per-producer records
                        ' linked to the main record. Each one becomes one grid row and adds to the
                        ' two totals below.
                        lista_dettagli = man.elenco_record_produttori_molitura(oggetto)


                        ' An empty list adds no rows, and both totals stay at their Double default
                        ' of 0.
                        For i = 0 To lista_dettagli.Count - 1
                            Dim descrizione As String
                            Dim data_raccolta As Date

                            descrizione = lista_dettagli(i).denominazione_anagrafica

                            ' The description cell is built as several lines: the anagrafica name
                            ' first, then "Fondo:" and "Particella:" lines only when those strings
                            ' are not empty.
                            If lista_dettagli(i).descrizione_fondo <> "" Then
                                descrizione = descrizione & vbCrLf & "Fondo: " & lista_dettagli(i).descrizione_fondo
                            End If

                            If lista_dettagli(i).particella <> "" Then
                                descrizione = descrizione & vbCrLf & "Particella: " & lista_dettagli(i).particella
                            End If

                            ' The harvest line is added only when IsDate accepts data_raccolta,
                            ' and it shows the value as day/month/two-digit year followed by hours
                            ' and minutes.
                            If IsDate(lista_dettagli(i).data_raccolta) Then
                                If IsDate(lista_dettagli(i).data_raccolta) Then

                                    data_raccolta = lista_dettagli(i).data_raccolta
                                End If

                                descrizione = descrizione & vbCrLf & "Data raccolta: " & data_raccolta.ToString("dd/MM/yy") & " - " & data_raccolta.ToString("HH:mm")

                            End If

                            ' The 14 values line up with the grid columns by position: 0
                            ' id_magazzino, 1 the hidden True flag, 6 carico, 7 and 8 fixed zeros,
                            ' 9 to 11 the oil, sansa and acqua quantities, 12 anno and 13
                            ' fk_anagrafica. Changing the column order breaks this mapping and the
                            ' column 6 sums below.
                            Dtgrid.Rows.Add(lista_dettagli(i).id_magazzino, True, lista_dettagli(i).cod_operazione_causale, lista_dettagli(i).data_operazione, lista_dettagli(i).numero_bilancia, descrizione, lista_dettagli(i).carico, 0, 0, lista_dettagli(i).qta_olio, lista_dettagli(i).qta_sansa, lista_dettagli(i).qta_acqua, lista_dettagli(i).anno, lista_dettagli(i).fk_anagrafica)

                            ' Running totals over all rows: for example, qta_sansa values of 120.5
                            ' and 80 give 200.5 in txtqtasansa.
                            sansa_giacente = sansa_giacente + lista_dettagli(i).qta_sansa

                            acqua_giacente = acqua_giacente + lista_dettagli(i).qta_acqua
                        Next

                        txtqtaacqua.Text = acqua_giacente
                        txtqtasansa.Text = sansa_giacente

                    End If

                ' Same load and checks as -8, but the main record is kept in infscarolio, and the
                ' olive quantity is summed from the grid rows instead of read from the record.
                Case -30

                    Dim sansa_giacente As Double
                    Dim acqua_giacente As Double
                    Dim qta_olive_carocalo As Double

                    Dim man As New manager_tabella_movimenti_magazzino(Module1.stringa_di_connesione)

                    Dim oggetto As New tabella_movimenti_magazzino
                    oggetto.id_magazzino = id
                    oggetto.anno = My.Settings.anno_esercizio_incorso
                    oggetto = man.dettagli_record(oggetto)

                    If IsNothing(oggetto) = False Then

                        ' As in -8, a main record with a positive carico is rejected before any
                        ' field is filled.
                        If oggetto.carico > 0 Then
                            MsgBox("Attenzione selezionare l'operazione dallo scarico delle olive", MsgBoxStyle.Exclamation, "DrateZo")
                            Exit Sub
                        End If

                        ' Same fixed list of refused fk_nomeclatore values as in the -8 branch,
                        ' with the same message and cursor reset.
                        If oggetto.fk_nomeclatore = -4 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -5 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -6 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -9 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -10 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -11 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -12 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -13 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -14 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -15 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -16 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -17 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -18 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If


                        If oggetto.fk_nomeclatore = -19 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        cmblinea.Text = oggetto.denominazione_line

                        txtsansa.Text = oggetto.denominazione_sansa_linea
                        txtacqua.Text = oggetto.denominazione_acqua_linea

                        Dim oggetto_totale As New tabella_movimenti_magazzino

                        ' In this branch the main record goes to infscarolio. infcarolio is filled
                        ' below from the previous operation.
                        infscarolio = oggetto

                        With infscarolio
                            txtnmanno.Text = .numero_operazione
                            txtnum.Text = .cod_operazione_causale

                            txtdtop.Text = .data_operazione.ToString("dd/MM/yyyy")
                            txtora.Text = .data_operazione.ToString("HH:mm")

                            txtresa.Text = .resa_olio
                            txtresasansa.Text = .resa_sansa
                            txtresaacqua.Text = .resa_acqua
                            ' Here txtqtaolio takes the main record's scarico, and
                            ' txtcostomolitura is also filled from prezzo_netto, which the -8
                            ' branch leaves alone.
                            txtqtaolio.Text = .scarico
                            txtcostomolitura.Text = .prezzo_netto
                        End With

                        ' The previous operation is read here only for its container and article
                        ' descriptions. Its quantities are not shown.
                        oggetto_totale.id_magazzino = oggetto.id_operazione_precedente

                        oggetto_totale.anno = oggetto.anno
                        oggetto_totale = man.dettagli_record(oggetto_totale)

                        infcarolio = oggetto_totale

                        With infcarolio
                            txtrec.Text = .descrizione_recipiente
                            txtolio.Text = .descrizione_articolo

                        End With

                        Dim lista_dettagli As New List(Of tabella_movimenti_magazzino)

                        ' Rows are built exactly as in -8, so the column positions, and column 6
                        ' as carico, stay the same for the sum below.
                        lista_dettagli = man.elenco_record_produttori_molitura(oggetto)

                        For i = 0 To lista_dettagli.Count - 1

                            Dim data_raccolta As Date
                            Dim descrizione As String

                            descrizione = lista_dettagli(i).denominazione_anagrafica

                            If lista_dettagli(i).descrizione_fondo <> "" Then
                                descrizione = descrizione & vbCrLf & "Fondo: " & lista_dettagli(i).descrizione_fondo
                            End If

                            If lista_dettagli(i).particella <> "" Then
                                descrizione = descrizione & vbCrLf & "Particella: " & lista_dettagli(i).particella
                            End If

                            If IsDate(lista_dettagli(i).data_raccolta) Then
                                If IsDate(lista_dettagli(i).data_raccolta) Then

                                    data_raccolta = lista_dettagli(i).data_raccolta
                                End If

                                descrizione = descrizione & vbCrLf & "Data raccolta: " & data_raccolta.ToString("dd/MM/yy") & " - " & data_raccolta.ToString("HH:mm")

                            End If

                            ' Same column layout as the -8 branch. Column 6 receives carico, which
                            ' is the value summed into the olive quantity.
                            Dtgrid.Rows.Add(lista_dettagli(i).id_magazzino, True, lista_dettagli(i).cod_operazione_causale, lista_dettagli(i).data_operazione, lista_dettagli(i).numero_bilancia, descrizione, lista_dettagli(i).carico, 0, 0, lista_dettagli(i).qta_olio, lista_dettagli(i).qta_sansa, lista_dettagli(i).qta_acqua, lista_dettagli(i).anno, lista_dettagli(i).fk_anagrafica)

                            sansa_giacente = sansa_giacente + lista_dettagli(i).qta_sansa

                            acqua_giacente = acqua_giacente + lista_dettagli(i).qta_acqua
                        Next

                        txtqtaacqua.Text = acqua_giacente
                        txtqtasansa.Text = sansa_giacente


                        ' Dtgrid and DtGrid are the same control, since Visual Basic names are not
                        ' case-sensitive. The loop adds up column 6 over every grid row, for
                        ' example carico values of 300 and 450 give 750.
                        For i = 0 To DtGrid.RowCount - 1

                            qta_olive_carocalo = qta_olive_carocalo + DtGrid.Item(6, i).Value

                        Next

                        ' The olive quantity is the sum of the producers' carico values. With no
                        ' rows it shows 0.
                        txtqtaolive.Text = qta_olive_carocalo

                    End If

                ' In the -31 branch the record loaded by id is itself the one shown in infcarolio.
                ' The carico check is skipped, and no previous operation is read.
                Case -31

                    Dim sansa_giacente As Double
                    Dim acqua_giacente As Double
                    Dim qta_olive_carocalo As Double

                    Dim man As New manager_tabella_movimenti_magazzino(Module1.stringa_di_connesione)

                    Dim oggetto As New tabella_movimenti_magazzino
                    oggetto.id_magazzino = id
                    oggetto.anno = My.Settings.anno_esercizio_incorso
                    oggetto = man.dettagli_record(oggetto)

                    ' When no record is found, nothing below runs, just as in the other branches.
                    If IsNothing(oggetto) = False Then

                        ' The same fixed list of refused fk_nomeclatore values applies here as in
                        ' the other two branches.
                        If oggetto.fk_nomeclatore = -4 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -5 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -6 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -9 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -10 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -11 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -12 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -13 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -14 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -15 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -16 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -17 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If

                        If oggetto.fk_nomeclatore = -18 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If


                        If oggetto.fk_nomeclatore = -19 Then
                            MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If


                        cmblinea.Text = oggetto.denominazione_line

                        txtsansa.Text = oggetto.denominazione_sansa_linea
                        txtacqua.Text = oggetto.denominazione_acqua_linea

                        Dim oggetto_totale As New tabella_movimenti_magazzino
                        ' The main record goes straight into infcarolio, and container and article
                        ' descriptions come from it and not from a linked record.
                        infcarolio = oggetto

                        With infcarolio
                            txtnmanno.Text = .numero_operazione
                            txtnum.Text = .cod_operazione_causale

                            txtdtop.Text = .data_operazione.ToString("dd/MM/yyyy")
                            txtora.Text = .data_operazione.ToString("HH:mm")

                            txtrec.Text = .descrizione_recipiente
                            txtolio.Text = .descrizione_articolo

                            txtresa.Text = .resa_olio
                            txtresasansa.Text = .resa_sansa
                            txtresaacqua.Text = .resa_acqua
                            ' Here txtqtaolio shows the main record's own carico, where -30 uses
                            ' scarico and -8 uses the linked record's carico.
                            txtqtaolio.Text = .carico
                            txtcostomolitura.Text = .prezzo_netto

                        End With

                        Dim lista_dettagli As New List(Of tabella_movimenti_magazzino)

                        ' Producer rows come from the same query and column layout used in the
                        ' other branches.
                        lista_dettagli = man.elenco_record_produttori_molitura(oggetto)

                        For i = 0 To lista_dettagli.Count - 1

                            Dim data_raccolta As Date
                            Dim descrizione As String

                            descrizione = lista_dettagli(i).denominazione_anagrafica

                            If lista_dettagli(i).descrizione_fondo <> "" Then
                                descrizione = descrizione & vbCrLf & "Fondo: " & lista_dettagli(i).descrizione_fondo
                            End If

                            If lista_dettagli(i).particella <> "" Then
                                descrizione = descrizione & vbCrLf & "Particella: " & lista_dettagli(i).particella
                            End If

                            If IsDate(lista_dettagli(i).data_raccolta) Then

                                If IsDate(lista_dettagli(i).data_raccolta) Then

                                    data_raccolta = lista_dettagli(i).data_raccolta

                                End If

                                descrizione = descrizione & vbCrLf & "Data raccolta: " & data_raccolta.ToString("dd/MM/yy") & " - " & data_raccolta.ToString("HH:mm")

                            End If

                            ' Same 14-column row layout as the other branches. Column 6 holds
                            ' carico for the olive total below.
                            Dtgrid.Rows.Add(lista_dettagli(i).id_magazzino, True, lista_dettagli(i).cod_operazione_causale, lista_dettagli(i).data_operazione, lista_dettagli(i).numero_bilancia, descrizione, lista_dettagli(i).carico, 0, 0, lista_dettagli(i).qta_olio, lista_dettagli(i).qta_sansa, lista_dettagli(i).qta_acqua, lista_dettagli(i).anno, lista_dettagli(i).fk_anagrafica)


                            sansa_giacente = sansa_giacente + lista_dettagli(i).qta_sansa

                            acqua_giacente = acqua_giacente + lista_dettagli(i).qta_acqua
                        Next

                        txtqtaacqua.Text = acqua_giacente
                        txtqtasansa.Text = sansa_giacente


                        ' As in -30, the olive total is the sum of column 6 over all grid rows, so
                        ' it matches the carico values just added.
                        For i = 0 To DtGrid.RowCount - 1

                            qta_olive_carocalo = qta_olive_carocalo + DtGrid.Item(6, i).Value

                        Next

                        ' With an empty producer list the loop does not run, and this shows 0.
                        txtqtaolive.Text = qta_olive_carocalo


                    End If




            End Select


        Catch ex As Exception

            ' Any exception from the lookups, the conversions or the grid is shown to the user as
            ' a critical message.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

            ' After the message the form is disposed, so an operation that fails to load is not
            ' left half-shown.
            Dispose()

        End Try


    End Sub


End Class
