Imports ixtelio
''' <summary>
''' Export of warehouse movements to the SIAN oil register. The movement register
''' (view_lista_movimenti_magazzino, Sian ▸ Invia) fills dtgrid with one row per operation: column 0
''' is the "Invia" tick, columns 1-49 are the fields of the register record in file order (column 4
''' the operation date as ddMMyyyy, column 49 "I" or "C"), and columns 50-52 (movement id, linked
''' previous operation, year) stay hidden and only serve to flag the movements once the file is
''' written. "Crea file Sian" writes the ticked rows as ";"-separated lines to
''' &lt;pathsian&gt;/&lt;VAT&gt;_&lt;yyyyMMdd&gt;_&lt;nnnnn&gt;_OPERREGI.txt, records the file in invio_sian and sets
''' esportasian on the movements.
''' </summary>
Public Class view_esporta_sian

    ''' <summary>
    ''' Width of each file field, by grid column (index 0 unused). A positive width pads text on
    ''' the right with blanks; a negative one pads numbers on the left with zeros; 0 writes the
    ''' value as it is.
    ''' </summary>
    Private ReadOnly larghezza() As Integer = {0,
        16, -10, -10, 8, 20, 8, 10, -10, -10,
        -13, -13, 10, 10, -10, 2, 2, 2, 80, 2, 80,
        -13, -13, -13, -13, -13, -13, -13, 20, 300,
        1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1,
        17, 17, 4, 20, 20, 0, 8, 20, 1}

    ''' <summary>
    ''' Index of the last column written to the file; the columns after it are internal.
    ''' </summary>
    Private Const ultimo_campo As Integer = 49

    Private Sub view_esporta_sian_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, CSng((My.Settings.dimensione_font)))
    End Sub

    ''' <summary>
    ''' Turns one cell into its file field. Booleans become "X" or a blank; numbers are rounded to
    ''' whole units (the quantities arrive already multiplied by 1000).
    ''' </summary>
    Private Function campo(ByVal valore As Object, ByVal colonna As Integer) As String
        Dim testo As String
        If IsNothing(valore) OrElse IsDBNull(valore) Then
            testo = ""
        ElseIf TypeOf valore Is Boolean Then
            If valore = True Then
                testo = "X"
            Else
                testo = " "
            End If
        Else
            testo = valore.ToString
        End If
        ' A ";" or a line break inside a value would split the record. Replace gives Nothing for an
        ' empty value, hence the & "".
        testo = Replace(Replace(Replace(testo, ";", ","), vbCr, " "), vbLf, " ") & ""

        Dim l As Integer = larghezza(colonna)
        If l < 0 Then
            If IsNumeric(testo) Then
                testo = Math.Round(CDbl(testo), 0, MidpointRounding.AwayFromZero).ToString("0").PadLeft(-l, "0"c)
            Else
                testo = testo.PadRight(-l)
            End If
        ElseIf l > 0 Then
            testo = testo.PadRight(l)
        End If
        Return testo
    End Function

    Private Sub tlsesporta_Click(sender As System.Object, e As System.EventArgs) Handles tlsesporta.Click
        Me.Validate()
        Try
            Dim da_inviare As Integer = 0
            For i As Integer = 0 To dtgrid.RowCount - 1
                If dtgrid.Item(0, i).Value = True Then da_inviare += 1
            Next
            If da_inviare = 0 Then
                MsgBox("Attenzione non ci sono operazioni da inviare al sian", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If

            Dim tazienda As New tabella_azienda
            Dim mazienda As New manager_tabella_azienda(stringa_di_connesione)
            tazienda.id_azienda = 1
            tazienda = mazienda.dettagli_record(tazienda)
            If IsNothing(tazienda) OrElse tazienda.pathsian = "" Then
                MsgBox("Attenzione impostare il percorso dei file sian nei dati azienda", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If

            Dim rr As Integer = MsgBox("Sei sicuro di voler procedere", MsgBoxStyle.YesNo, "DrateZo")
            If rr = MsgBoxResult.No Then Exit Sub

            Me.Cursor = Cursors.WaitCursor

            ' One line per ticked row, fields 1-49 separated by ";", in grid order.
            Dim righe As New List(Of String)
            Dim movimenti As New List(Of tabella_movimenti_magazzino)
            For i As Integer = 0 To dtgrid.RowCount - 1
                If dtgrid.Item(0, i).Value = True Then
                    Dim rigo As String = ""
                    For c As Integer = 1 To ultimo_campo
                        rigo &= campo(dtgrid.Item(c, i).Value, c) & ";"
                    Next
                    righe.Add(rigo)

                    If IsNumeric(dtgrid.Item(50, i).Value) Then
                        Dim mov As New tabella_movimenti_magazzino
                        mov.id_magazzino = dtgrid.Item(50, i).Value
                        If IsNumeric(dtgrid.Item(51, i).Value) Then mov.id_operazione_precedente = dtgrid.Item(51, i).Value
                        mov.anno = dtgrid.Item(52, i).Value
                        mov.esportasian = True
                        movimenti.Add(mov)
                    End If
                End If
            Next

            ' Register files are logged with an empty type ("A" is the subjects' file), which is
            ' what view_elenco_invi_sian lists by default; the progressive is counted per day.
            Dim invio_sian As New tabella_invio_sian
            Dim mmanager_invio_sian As New manager_tabella_invio_sian(stringa_di_connesione)
            invio_sian.data = Date.Today
            invio_sian.tipo = ""
            invio_sian.progressivo = mmanager_invio_sian.contatore_numero_operazione(invio_sian.data, invio_sian.tipo)
            If invio_sian.progressivo < 0 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            Dim datastring As String = invio_sian.data.Year & invio_sian.data.Month.ToString("00") & invio_sian.data.Day.ToString("00")
            Dim nome_file As String = tazienda.partita_iva & "_" & datastring & "_" & invio_sian.progressivo.ToString("00000") & "_OPERREGI.txt"
            invio_sian.nome_file = nome_file

            ' Same writing as the subjects' export: lines joined without a trailing line break,
            ' UTF-8 without a byte-order mark.
            Dim fs As IO.FileStream = IO.File.Create(tazienda.pathsian & "/" & nome_file)
            Dim contenuto As Byte() = New System.Text.UTF8Encoding(True).GetBytes(String.Join(vbNewLine, righe.ToArray))
            fs.Write(contenuto, 0, contenuto.Length)
            fs.Close()

            If mmanager_invio_sian.inserimento_record(invio_sian) = False Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            Dim mmag As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            If movimenti.Count > 0 Then
                mmag.aggiornamento_esportazione_sian(movimenti)
            End If

            Me.Cursor = Cursors.Default
            MsgBox("Creato il file " & nome_file & " con " & righe.Count & " operazioni", MsgBoxStyle.Information, "DrateZo")
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub tlsseleziona_Click(sender As System.Object, e As System.EventArgs) Handles tlsseleziona.Click
        For i As Integer = 0 To dtgrid.RowCount - 1
            dtgrid.Item(0, i).Value = True
        Next
    End Sub

    Private Sub tlsdeseleziona_Click(sender As System.Object, e As System.EventArgs) Handles tlsdeseleziona.Click
        For i As Integer = 0 To dtgrid.RowCount - 1
            dtgrid.Item(0, i).Value = False
        Next
    End Sub
End Class
