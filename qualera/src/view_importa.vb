''' <summary>
''' A form that imports contacts from an Access database into ixtelio records and links each
''' contact's land plots to a product picked by the user. btncercaprodotto_Click fills TextBox1 with
''' the chosen product id, and Button2_Click resets it to 0. Button1_Click reads every anagCF row
''' and fills its address from the cap table. It inserts the row through manager_tabella_anagrafica
''' and then copies the matching DestDiv rows as fondi records. Each fondo's fkdop comes from
''' TextBox1 at import time, so the product must be chosen before starting the import.
''' </summary>
Public Class view_importa

    Private Sub btncercaprodotto_Click(sender As Object, e As EventArgs) Handles btncercaprodotto.Click
        Try
            Dim obj_dialog As New view_lista_prodotti_sian
            Dim tabella As New ixtelio.tabella_articoli
            Dim manager_tabella As New ixtelio.manager_tabella_articoli(stringa_di_connesione)

            If obj_dialog.ShowDialog() = DialogResult.OK Then
                ' The product id is read from the first column of whichever grid row is current in
                ' the dialog. dettagli_record then returns the full record used to fill the two
                ' controls.
                tabella.id_prodotto = obj_dialog.dtgrid.Item(0, obj_dialog.dtgrid.CurrentCell.RowIndex).Value

                tabella = manager_tabella.dettagli_record(tabella)
                ' TextBox1 is the value Button1_Click later copies into every imported fondo's
                ' fkdop.
                TextBox1.Text = tabella.id_prodotto
                cmbprodotti.Text = tabella.descrizione
                obj_dialog.Close()
                obj_dialog = Nothing

            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "DrateZo")
        End Try

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        cmbprodotti.Text = ""
        ' The Integer 0 is converted to the text "0", so imports run after a reset get fkdop "0".
        TextBox1.Text = 0
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim my_connection As OleDb.OleDbConnection = Nothing
        Try
            Dim result As Integer = MsgBox("Sei sicuro di voler procedere", MsgBoxStyle.YesNo, "DrateZo")
            ' Only an explicit No cancels; the import proceeds otherwise.
            If result = MsgBoxResult.No Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim comando As OleDb.OleDbCommand
            Dim connString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=C:\dratezo_basedati\anagrafica_olio.mdb"
            Dim sqlString As String
            ' One connection serves the outer anagCF reader and the nested cap and DestDiv queries
            ' opened while it is still reading.
            my_connection = New OleDb.OleDbConnection(connString)
            my_connection.Open()

            sqlString = "SELECT * FROM anagCF"
            comando = New OleDb.OleDbCommand
            comando.CommandText = sqlString
            comando.Connection = my_connection

            Dim lettore As OleDb.OleDbDataReader
            lettore = comando.ExecuteReader

            While lettore.Read
                Dim obj_tabella As New ixtelio.tabella_anagrafica
                ' A fresh record object and manager are created for each source row, so no field
                ' values carry over between contacts.
                Dim manager_tabella As New ixtelio.manager_tabella_anagrafica(stringa_di_connesione)
                Dim codice_dop As Integer
                With obj_tabella
                    ' The locality lookup runs only for a numeric idlocalita; otherwise the
                    ' address fields keep the new object's defaults.
                    If IsNumeric(lettore("idlocalita")) Then
                        sqlString = "SELECT * FROM cap WHERE id=?"
                        Dim comando_cap As OleDb.OleDbCommand
                        comando_cap = New OleDb.OleDbCommand(sqlString, my_connection)
                        comando_cap.Parameters.AddWithValue("@id", lettore("idlocalita"))
                        Dim rdr As OleDb.OleDbDataReader

                        rdr = comando_cap.ExecuteReader
                        If rdr.HasRows Then
                            ' When several cap rows share the id, each pass overwrites the fields,
                            ' so the last row read wins.
                            Do While rdr.Read()
                                With obj_tabella
                                    .cap = rdr("Codice").ToString
                                    .citta = rdr("descrizione").ToString
                                    .prov = rdr("Prov").ToString
                                    Dim variabile_appoggio As String = rdr("codIstat").ToString

                                    If variabile_appoggio <> "" Then
                                        ' The last three characters of codIstat become the comune
                                        ' code and the leading digits the provincia, padded to
                                        ' three. For example, "58091" gives comune "091" and
                                        ' provincia "58" → 58 → "058". A code of three characters
                                        ' or fewer, such as "91", becomes the comune whole and
                                        ' leaves the provincia empty.
                                        .codice_comune = variabile_appoggio.Substring(Math.Max(0, variabile_appoggio.Length - 3))
                                        If variabile_appoggio.Length > 3 Then
                                            Dim appoggio_byte As Byte = variabile_appoggio.Length
                                            appoggio_byte = appoggio_byte - 3
                                            Dim codice_provincia As Integer = variabile_appoggio.Substring(0, appoggio_byte)
                                            .codice_provincia = codice_provincia.ToString("000")
                                        Else
                                            .codice_provincia = ""
                                        End If
                                        ' id_paese is taken from idStato only when codIstat is
                                        ' present. An empty codIstat clears the address and
                                        ' defaults the country to "IT", while a missing cap row
                                        ' leaves the country empty.
                                        .id_paese = rdr("idStato").ToString

                                    Else
                                        .cap = ""
                                        .citta = ""
                                        .prov = ""
                                        .codice_comune = ""
                                        .codice_provincia = ""
                                        .id_paese = "IT"
                                    End If
                                End With
                            Loop
                        Else
                            obj_tabella.cap = ""
                            obj_tabella.citta = ""
                            obj_tabella.prov = ""
                            obj_tabella.codice_comune = ""
                            obj_tabella.codice_provincia = ""
                            obj_tabella.id_paese = ""
                        End If
                        rdr.Close()
                        rdr = Nothing
                        comando_cap = Nothing
                    End If
                    ' The source code value is kept so the DestDiv rows of this contact can be
                    ' fetched after the insert.
                    codice_dop = lettore("codice")
                    ' The new id comes from contatore_record, queried once per row just before the
                    ' insert.
                    obj_tabella.id_anagrafica = manager_tabella.contatore_record()

                    If lettore("idSian").ToString <> "" Then
                        obj_tabella.codice = lettore("idSian").ToString
                    Else
                        obj_tabella.codice = ""
                    End If
                    obj_tabella.denominazione = lettore("denominazione").ToString
                    obj_tabella.indirizzo = lettore("indirizzo").ToString
                    obj_tabella.partita_iva = lettore("partitaIva").ToString
                    obj_tabella.codice_fiscale = lettore("codiceFiscale").ToString
                    obj_tabella.telefono = lettore("telefono1").ToString
                    obj_tabella.cciaa = lettore("Accise").ToString
                    obj_tabella.stato_ditta = lettore("idSigleStati").ToString
                    obj_tabella.email = lettore("pec").ToString

                    ' Only a row that is both Esonerato and flProduttore issues its own invoices;
                    ' every other row is marked for autofattura.
                    If lettore("Esonerato") = True And lettore("flProduttore") = True Then
                        obj_tabella.autofattura = False
                        obj_tabella.emette_fattura = True
                    Else
                        obj_tabella.autofattura = True
                        obj_tabella.emette_fattura = False
                    End If

                    ' tipo maps as follows: C sets cliente, F and E set fornitore, and D sets
                    ' both. Any other value leaves both flags at their defaults.
                    If lettore("tipo") = "C" Then
                        obj_tabella.cliente = True

                    End If
                    If lettore("tipo") = "F" Then
                        obj_tabella.fornitore = True

                    End If
                    If lettore("tipo") = "E" Then
                        obj_tabella.fornitore = True

                    End If
                    If lettore("tipo") = "D" Then
                        obj_tabella.fornitore = True
                        obj_tabella.cliente = True
                    End If
                End With
                ' Plots are copied only when the contact insert reports success, so a failed
                ' insert leaves its DestDiv rows unimported.
                If manager_tabella.inserimento_record(obj_tabella) Then

                    sqlString = "SELECT * FROM DestDiv WHERE Codice=" & codice_dop

                    Dim comando_fondo As OleDb.OleDbCommand
                    comando_fondo = New OleDb.OleDbCommand(sqlString, my_connection)
                    Dim rdr_fondo As OleDb.OleDbDataReader
                    rdr_fondo = comando_fondo.ExecuteReader
                    While rdr_fondo.Read
                        ' DestDiv rows with an empty Descrizione are skipped.
                        If rdr_fondo("Descrizione").ToString <> "" Then
                            Dim obj_tabella_fondo As New ixtelio.tabella_fondi
                            Dim manager_tabella_fondo As New ixtelio.manager_tabella_fondi(stringa_di_connesione)
                            With obj_tabella_fondo
                                ' Each plot gets its own id from contatore_record and is tied to
                                ' the contact just inserted through id_anagrafica.
                                .id_terreno = manager_tabella_fondo.contatore_record()
                                .fkanagrafica = obj_tabella.id_anagrafica
                                .descrizione_fondo = rdr_fondo("Descrizione").ToString
                                .particella = rdr_fondo("Descrizione2").ToString
                                .fkdop = TextBox1.Text

                                ' A null or non-numeric totDOP is stored as a plafon of 0.
                                If IsNumeric(rdr_fondo("totDOP")) Then
                                    .plafon_dop = rdr_fondo("totDOP")
                                Else
                                    .plafon_dop = 0
                                End If


                            End With
                            ' The result of this insert is not checked, so the remaining plots are
                            ' processed either way.
                            manager_tabella_fondo.inserimento_record(obj_tabella_fondo)
                            obj_tabella_fondo = Nothing

                        End If

                    End While

                    rdr_fondo.Close()
                    rdr_fondo = Nothing
                    comando_fondo = Nothing


                End If

                obj_tabella = Nothing
                manager_tabella = Nothing
            End While
            comando = Nothing
            ' The outer reader is closed before the connection it runs on.
            lettore.Close()
            lettore = Nothing
            my_connection.Close()
            my_connection = Nothing
            Me.Cursor = Cursors.Default


        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "DrateZo")
            ' The cursor is restored on the error path too, after the message is shown.
            Me.Cursor = Cursors.Default
        Finally
            ' On success the connection was already closed and set to Nothing, so this only closes
            ' it when an exception cut the import short.
            If my_connection IsNot Nothing Then
                my_connection.Close()
            End If
        End Try


    End Sub
End Class
