Imports ixtelio

Partial Public Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports every file of a chosen folder into the magazzino table as new rows. All inserts
    ''' share one connection and one transaction, so the import is all or nothing. An exception
    ''' while reading any file or inserting any row undoes the rows of every file handled before it.
    ''' </summary>
    Private Sub ComeNuovioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComeNuovioToolStripMenuItem.Click
        ' The connection string is a member of the form, not declared in this method. Both manager
        ' objects created later receive the same string, but not this connection object or its
        ' transaction.
        Dim connessione As New OleDb.OleDbConnection(stringa_di_connesione)
        ' Declared before the Try so that the Catch block can reach it. It stays Nothing until
        ' BeginTransaction runs, after the confirmation box and just before the folder dialog.
        Dim transazione As OleDb.OleDbTransaction = Nothing

        ' The connection is opened before the user confirms. The No branch below must therefore
        ' close it itself before leaving.
        connessione.Open()
        ' One handler covers everything from the confirmation box to the success message. Any
        ' exception thrown while reading a file, building parameters or executing an insert ends
        ' up in the single Catch at the end. Open sits above the Try, so this handler does not
        ' catch a failure to open.
        Try
            ' MsgBox returns a MsgBoxResult, stored here as an Integer. The comparison below works
            ' because vbNo is the MsgBoxResult.No constant.
            Dim res As Integer
            ' For a YesNo box MsgBox returns vbYes or vbNo. Only vbNo stops here, and at this
            ' point nothing has been written.
            res = MsgBox("Vuoi procedere?", MsgBoxStyle.YesNo, "DrateZo")
            If res = vbNo Then
                connessione.Close()
                Exit Sub
            End If

            ' Created with default settings. Only SelectedPath is read from it afterwards, once to
            ' list the files and again for each file to build the path handed to the XML reader.
            Dim dialog As New FolderBrowserDialog

            ' The transaction begins before the folder dialog is shown. A cancelled dialog still
            ' leaves an open transaction, which the Else branch rolls back.
            transazione = connessione.BeginTransaction

            ' ShowDialog is modal, so the transaction stays open on the connection while the user
            ' browses. Only OK continues. Every other result goes to the Else branch, where the
            ' transaction is ended without any insert.
            If dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The chosen path is wrapped only to list its files. Each file's path is built
                ' again further down from SelectedPath and the file's name.
                Dim di As New IO.DirectoryInfo(dialog.SelectedPath)
                ' GetFiles with no pattern lists every file in the folder, not only .xml ones, and
                ' does not look into subfolders. Every listed file is parsed as XML. One that
                ' ReadXml cannot load raises an exception and cancels the whole import.
                Dim aryFi As IO.FileInfo() = di.GetFiles()
                ' Holds one entry of the listed array per pass. Only its Name is used, to rebuild
                ' the path for XmlReader.Create.
                Dim fi As IO.FileInfo
                ' The counter is read once, before the first file: it moves on by one a call, while
                ' the rows of a file take their ids by counting on here, so a read per file would
                ' give the next file ids that earlier rows already have.
                Dim manager_magazzino As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                ' Holds the value bound to @id_magazzino for the row being inserted. It carries on
                ' across files, because it is declared outside the file loop.
                Dim id_max As Integer
                ' The counter's value becomes the id of the first imported row. The year passed in
                ' is the same setting that is bound to anno and handed to the counter reset after
                ' the commit, so all three refer to one fiscal year.
                id_max = manager_magazzino.contatore_record(My.Settings.anno_esercizio_incorso)
                ' Files are handled in the order of the array GetFiles returned. Ids are handed
                ' out in that order, so which file receives the lower ids depends on it.
                For Each fi In aryFi
                    ' A fresh DataSet for each file. Tables and columns inferred from one file
                    ' therefore do not carry into the next, and each file's Columns.Contains
                    ' checks reflect only that file's elements.
                    Dim ds As New DataSet
                    Dim xmlFile As System.Xml.XmlReader
                    ' The path joins SelectedPath and fi.Name with a forward slash, which Windows
                    ' file APIs accept as a separator. The reader uses default XmlReaderSettings.
                    xmlFile = System.Xml.XmlReader.Create(dialog.SelectedPath & "/" & fi.Name, New System.Xml.XmlReaderSettings())
                    ' When a file carries no inline schema, ReadXml infers one and every column
                    ' arrives as a string. That is why most numbers and dates below go through
                    ' IsNumeric and IsDate rather than straight to the parameter. A file that
                    ' yields no table makes Tables(0) throw, and the import is rolled back.
                    ds.ReadXml(xmlFile)

                    ' Only the first table of each file is read, and any other tables ReadXml
                    ' builds are ignored. A file whose first table has no rows inserts nothing and
                    ' the loop moves on to the next file.
                    For i = 0 To ds.Tables(0).Rows.Count - 1

                        ' The same literal is assigned for every row. Only the parameter values
                        ' change between executions.
                        Dim stringa_insert As String
                        ' The column list and the placeholder list must keep the same length and
                        ' order. OleDb ignores parameter names in the command text and binds
                        ' parameters by position. So the aggiungi_parametro and AddWithValue calls
                        ' below must be made in the exact order of the placeholders. A column
                        ' added here needs its parameter added at the matching place, in every
                        ' branch of its test.
                        stringa_insert = "INSERT INTO magazzino (id_magazzino,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,data,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,data_operazione,fk_recdest,fk_magdest,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fkcommittente,ndoc,composizione,composizione_prima,esportasian,fk_lotto_confezionamento_dest,nopsian,ctz,incvz,fktipodoc,codice_committente,denominazione_committente,ivato,pagato,fatturato,fkfd,molite,idltrec,idltrecdest,pdne,collitot,fkivart,poszn,targa,fkimballo,collic,collis,orariocarico,orarioraccolta,bilancia,contatorebilancia,autofattura1,fattura1,dataraccolta,qtaolio,qtasansa,qtaacqua,fklinea,qtamol,qtadamol,fkfondipendenti,fkrgfdpend,fkrecmol,moltrac,datamol,rifdoctrac,idop_causale,resa_olio_1,resa_sansa_1,resa_acqua_1,idtracciamol,rifcodmol,emricv,vendittracc,fktrasp11,dataop1,fkartmol,annatamol,colore,taglia,barcode1,confezionato,caricoimb,scaricoimb,fktracciaimb,datacert,numerocert,coldal,colal,capctconf,fksottoimballom,codusc,valoretotale,bloccaeliminazione,lottorecipiente,fkpagproduttori,annopagprod) VALUES (@id_magazzino,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@data,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@data_operazione,@fk_recdest,@fk_magdest,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fkcommittente,@ndoc,@composizione,@composizione_prima,@esportasian,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fktipodoc,@codice_committente,@denominazione_committente,@ivato,@pagato,@fatturato,@fkfd,@molite,@idltrec,@idltrecdest,@pdne,@collitot,@fkivart,@poszn,@targa,@fkimballo,@collic,@collis,@orariocarico,@orarioraccolta,@bilancia,@contatorebilancia,@autofattura1,@fattura1,@dataraccolta,@qtaolio,@qtasansa,@qtaacqua,@fklinea,@qtamol,@qtadamol,@fkfondipendenti,@fkrgfdpend,@fkrecmol,@moltrac,@datamol,@rifdoctrac,@idop_causale,@resa_olio_1,@resa_sansa_1,@resa_acqua_1,@idtracciamol,@rifcodmol,@emricv,@vendittracc,@fktrasp11,@dataop1,@fkartmol,@annatamol,@colore,@taglia,@barcode1,@confezionato,@caricoimb,@scaricoimb,@fktracciaimb,@datacert,@numerocert,@coldal,@colal,@capctconf,@fksottoimballom,@codusc,@valoretotale,@bloccaeliminazione,@lottorecipiente,@fkpagproduttori,@annopagprod)"
                        ' A new command for each row means its Parameters collection starts empty.
                        ' Position one is therefore @id_magazzino again. With one command reused,
                        ' the next row's parameters would be appended after this row's.
                        Dim comando As New OleDb.OleDbCommand
                        ' Every row's command runs on the one connection opened at the top. That
                        ' is what lets all inserts share the single transaction.
                        comando.Connection = connessione
                        ' This is required: while the connection has a pending transaction, OleDb
                        ' refuses to execute a command whose Transaction is not set to it.
                        comando.Transaction = transazione

                        ' The stored id always comes from the running counter, never from the
                        ' cell. The file's column decides only whether the parameter is added. For
                        ' example, a file row carrying id_magazzino 5, imported while id_max is
                        ' 120, is stored with 120.
                        If ds.Tables(0).Columns.Contains("id_magazzino") Then aggiungi_parametro(comando, "@id_magazzino", OleDb.OleDbType.Integer, id_max)
                        ' A column absent from the file gets a default: 0 for integers and
                        ' doubles, "" for text, False for booleans, DBNull for dates. In this
                        ' group the cell itself is passed as read, a decimal with its point made a
                        ' comma as in "Importa" (the file writes "12.5", the culture reads "12,5").
                        ' The default covers an absent column, not an empty or non-numeric cell
                        ' in a column that is present.
                        If ds.Tables(0).Columns.Contains("fk_anagrafica") Then aggiungi_parametro(comando, "@fk_anagrafica", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fk_anagrafica")) Else aggiungi_parametro(comando, "@fk_anagrafica", OleDb.OleDbType.Integer, 0)
                        ' Concatenating with "" turns a DBNull cell into an empty string. A row
                        ' that lacks this element therefore stores "" rather than null.
                        If ds.Tables(0).Columns.Contains("denominazione_anagrafica") Then aggiungi_parametro(comando, "@denominazione_anagrafica", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("denominazione_anagrafica") & "") Else aggiungi_parametro(comando, "@denominazione_anagrafica", OleDb.OleDbType.VarChar, "")
                        ' The text fields in this group all follow the pattern of
                        ' denominazione_anagrafica above: the cell joined with "", bound as
                        ' VarChar, with "" when the column is absent.
                        If ds.Tables(0).Columns.Contains("codice_anagrafica") Then aggiungi_parametro(comando, "@codice_anagrafica", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("codice_anagrafica") & "") Else aggiungi_parametro(comando, "@codice_anagrafica", OleDb.OleDbType.VarChar, "")
                        ' The cell goes straight to an Integer parameter without an IsNumeric
                        ' check. Under an inferred schema it is the element's text, so turning it
                        ' into an integer is left to aggiungi_parametro and OleDb, unlike the
                        ' guarded keys further down.
                        If ds.Tables(0).Columns.Contains("fk_articolo") Then aggiungi_parametro(comando, "@fk_articolo", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fk_articolo")) Else aggiungi_parametro(comando, "@fk_articolo", OleDb.OleDbType.Integer, 0)
                        If ds.Tables(0).Columns.Contains("codice_articolo") Then aggiungi_parametro(comando, "@codice_articolo", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("codice_articolo") & "") Else aggiungi_parametro(comando, "@codice_articolo", OleDb.OleDbType.VarChar, "")
                        If ds.Tables(0).Columns.Contains("descrizione_articolo") Then aggiungi_parametro(comando, "@descrizione_articolo", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("descrizione_articolo") & "") Else aggiungi_parametro(comando, "@descrizione_articolo", OleDb.OleDbType.VarChar, "")
                        If ds.Tables(0).Columns.Contains("um") Then aggiungi_parametro(comando, "@um", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("um") & "") Else aggiungi_parametro(comando, "@um", OleDb.OleDbType.VarChar, "")
                        ' Replace works on text, so the cell is read as a string and the result is
                        ' a string. For example, "12.5" becomes "12,5" and "1000" passes
                        ' unchanged. Here no IsNumeric check runs before the swap, unlike pdne and
                        ' the later quantities.
                        If ds.Tables(0).Columns.Contains("carico") Then aggiungi_parametro(comando, "@carico", OleDb.OleDbType.Double, Replace(ds.Tables(0).Rows(i)("carico"), ".", ",")) Else aggiungi_parametro(comando, "@carico", OleDb.OleDbType.Double, 0)
                        ' scarico uses the same unguarded swap as carico. The two values are read
                        ' independently, so a row may fill either one or both.
                        If ds.Tables(0).Columns.Contains("scarico") Then aggiungi_parametro(comando, "@scarico", OleDb.OleDbType.Double, Replace(ds.Tables(0).Rows(i)("scarico"), ".", ",")) Else aggiungi_parametro(comando, "@scarico", OleDb.OleDbType.Double, 0)
                        If ds.Tables(0).Columns.Contains("prezzo_netto") Then aggiungi_parametro(comando, "@prezzo_netto", OleDb.OleDbType.Double, Replace(ds.Tables(0).Rows(i)("prezzo_netto"), ".", ",")) Else aggiungi_parametro(comando, "@prezzo_netto", OleDb.OleDbType.Double, 0)
                        ' iva is also a Double with the point swapped for a comma. A whole value
                        ' such as "22" has no point and reaches the parameter unchanged.
                        If ds.Tables(0).Columns.Contains("iva") Then aggiungi_parametro(comando, "@iva", OleDb.OleDbType.Double, Replace(ds.Tables(0).Rows(i)("iva"), ".", ",")) Else aggiungi_parametro(comando, "@iva", OleDb.OleDbType.Double, 0)
                        If ds.Tables(0).Columns.Contains("causale_documento") Then aggiungi_parametro(comando, "@causale_documento", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("causale_documento") & "") Else aggiungi_parametro(comando, "@causale_documento", OleDb.OleDbType.VarChar, "")
                        ' fk_testata_documento and fk_rigo_documento are copied as the file holds
                        ' them. Nothing here maps them to keys of the receiving database, so they
                        ' keep the values they had where the file was written.
                        If ds.Tables(0).Columns.Contains("fk_testata_documento") Then aggiungi_parametro(comando, "@fk_testata_documento", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fk_testata_documento")) Else aggiungi_parametro(comando, "@fk_testata_documento", OleDb.OleDbType.Integer, 0)
                        If ds.Tables(0).Columns.Contains("fk_rigo_documento") Then aggiungi_parametro(comando, "@fk_rigo_documento", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fk_rigo_documento")) Else aggiungi_parametro(comando, "@fk_rigo_documento", OleDb.OleDbType.Integer, 0)
                        ' The row's own anno is never read. When the column exists, the current
                        ' fiscal year from settings is bound instead, so rows from any year are
                        ' stored under the year the program is set to.
                        If ds.Tables(0).Columns.Contains("anno") Then aggiungi_parametro(comando, "@anno", OleDb.OleDbType.Integer, My.Settings.anno_esercizio_incorso)
                        ' Blank or unparseable dates are stored as DBNull instead of being handed
                        ' on. IsDate reads strings with the current culture's date formats, so
                        ' whether a given string counts as a date depends on the machine's
                        ' regional settings.
                        If ds.Tables(0).Columns.Contains("data") Then
                            ' IsDate returns False for a DBNull cell, so a row whose element is
                            ' missing takes the DBNull branch, the same as a present but
                            ' unreadable value.
                            If IsDate(ds.Tables(0).Rows(i)("data")) Then
                                ' IsDate only chose the branch and did not convert anything. The
                                ' cell reaches the Date parameter as it was read, and the
                                ' conversion is left to the parameter.
                                aggiungi_parametro(comando, "@data", OleDb.OleDbType.Date, ds.Tables(0).Rows(i)("data"))
                            Else
                                ' AddWithValue still adds a parameter called @data, keeping the
                                ' positional count in step with the placeholders. Its type is
                                ' inferred from DBNull rather than set to Date.
                                comando.Parameters.AddWithValue("@data", DBNull.Value)
                            End If
                        Else
                            ' A column absent from the whole file gives the same DBNull as an
                            ' unreadable cell. The stored row cannot show which case it came from.
                            comando.Parameters.AddWithValue("@data", DBNull.Value)
                        End If
                        ' fk_listino, like the other unguarded keys around it, is copied from the
                        ' file with 0 as the default for an absent column.
                        If ds.Tables(0).Columns.Contains("fk_listino") Then aggiungi_parametro(comando, "@fk_listino", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fk_listino")) Else aggiungi_parametro(comando, "@fk_listino", OleDb.OleDbType.Integer, 0)
                        ' Free text of any length is bound as VarChar here. Only the two
                        ' composizione fields use the long-text type.
                        If ds.Tables(0).Columns.Contains("annotazione") Then aggiungi_parametro(comando, "@annotazione", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("annotazione") & "") Else aggiungi_parametro(comando, "@annotazione", OleDb.OleDbType.VarChar, "")
                        If ds.Tables(0).Columns.Contains("fk_magazzino") Then aggiungi_parametro(comando, "@fk_magazzino", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fk_magazzino")) Else aggiungi_parametro(comando, "@fk_magazzino", OleDb.OleDbType.Integer, 0)
                        If ds.Tables(0).Columns.Contains("cod_lotto") Then aggiungi_parametro(comando, "@cod_lotto", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("cod_lotto") & "") Else aggiungi_parametro(comando, "@cod_lotto", OleDb.OleDbType.VarChar, "")
                        ' fk_catsian and fk_orsian are integer keys copied unchanged from the
                        ' file.
                        If ds.Tables(0).Columns.Contains("fk_catsian") Then aggiungi_parametro(comando, "@fk_catsian", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fk_catsian")) Else aggiungi_parametro(comando, "@fk_catsian", OleDb.OleDbType.Integer, 0)
                        If ds.Tables(0).Columns.Contains("fk_orsian") Then aggiungi_parametro(comando, "@fk_orsian", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fk_orsian")) Else aggiungi_parametro(comando, "@fk_orsian", OleDb.OleDbType.Integer, 0)
                        ' Despite its prefix, fk_orspecsian is bound as VarChar with "" as its
                        ' default. Unlike the neighbouring keys, an absent column gives an empty
                        ' string, not 0.
                        If ds.Tables(0).Columns.Contains("fk_orspecsian") Then aggiungi_parametro(comando, "@fk_orspecsian", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("fk_orspecsian") & "") Else aggiungi_parametro(comando, "@fk_orspecsian", OleDb.OleDbType.VarChar, "")
                        ' Boolean cells are passed as read. With an inferred schema they are the
                        ' text of the XML element, and only an absent column gets False.
                        If ds.Tables(0).Columns.Contains("ps") Then aggiungi_parametro(comando, "@ps", OleDb.OleDbType.Boolean, ds.Tables(0).Rows(i)("ps")) Else aggiungi_parametro(comando, "@ps", OleDb.OleDbType.Boolean, False)
                        If ds.Tables(0).Columns.Contains("ef") Then aggiungi_parametro(comando, "@ef", OleDb.OleDbType.Boolean, ds.Tables(0).Rows(i)("ef")) Else aggiungi_parametro(comando, "@ef", OleDb.OleDbType.Boolean, False)
                        If ds.Tables(0).Columns.Contains("bio") Then aggiungi_parametro(comando, "@bio", OleDb.OleDbType.Boolean, ds.Tables(0).Rows(i)("bio")) Else aggiungi_parametro(comando, "@bio", OleDb.OleDbType.Boolean, False)
                        ' fk_cultivar, fk_registro and fk_recipiente take the unguarded path. The
                        ' cell goes to the Integer parameter as read, and only a missing column
                        ' becomes 0.
                        If ds.Tables(0).Columns.Contains("fk_cultivar") Then aggiungi_parametro(comando, "@fk_cultivar", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fk_cultivar")) Else aggiungi_parametro(comando, "@fk_cultivar", OleDb.OleDbType.Integer, 0)
                        If ds.Tables(0).Columns.Contains("fk_registro") Then aggiungi_parametro(comando, "@fk_registro", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fk_registro")) Else aggiungi_parametro(comando, "@fk_registro", OleDb.OleDbType.Integer, 0)
                        If ds.Tables(0).Columns.Contains("fk_recipiente") Then aggiungi_parametro(comando, "@fk_recipiente", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fk_recipiente")) Else aggiungi_parametro(comando, "@fk_recipiente", OleDb.OleDbType.Integer, 0)
                        ' annata is bound as text, not as a number, so whatever the element
                        ' contains is stored without numeric conversion.
                        If ds.Tables(0).Columns.Contains("annata") Then aggiungi_parametro(comando, "@annata", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("annata") & "") Else aggiungi_parametro(comando, "@annata", OleDb.OleDbType.VarChar, "")
                        If ds.Tables(0).Columns.Contains("lotto_carico") Then aggiungi_parametro(comando, "@lotto_carico", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("lotto_carico") & "") Else aggiungi_parametro(comando, "@lotto_carico", OleDb.OleDbType.VarChar, "")
                        ' data_operazione has no IsDate check. An empty or unparseable cell in a
                        ' present column goes to the parameter unchanged, and only an absent
                        ' column becomes DBNull.
                        If ds.Tables(0).Columns.Contains("data_operazione") Then aggiungi_parametro(comando, "@data_operazione", OleDb.OleDbType.Date, ds.Tables(0).Rows(i)("data_operazione")) Else comando.Parameters.AddWithValue("@data_operazione", DBNull.Value)
                        ' Both destination keys are copied from the file like the source keys. The
                        ' import does not relate them to rows created by this run.
                        If ds.Tables(0).Columns.Contains("fk_recdest") Then aggiungi_parametro(comando, "@fk_recdest", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fk_recdest")) Else aggiungi_parametro(comando, "@fk_recdest", OleDb.OleDbType.Integer, 0)
                        If ds.Tables(0).Columns.Contains("fk_magdest") Then aggiungi_parametro(comando, "@fk_magdest", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fk_magdest")) Else aggiungi_parametro(comando, "@fk_magdest", OleDb.OleDbType.Integer, 0)
                        If ds.Tables(0).Columns.Contains("fk_nomeclatore") Then aggiungi_parametro(comando, "@fk_nomeclatore", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fk_nomeclatore")) Else aggiungi_parametro(comando, "@fk_nomeclatore", OleDb.OleDbType.Integer, 0)
                        ' The reference to a previous operation is copied unchanged. It is not
                        ' moved into the new id range given to imported rows, so it still holds
                        ' the id from the file.
                        If ds.Tables(0).Columns.Contains("id_operazione_precedente") Then aggiungi_parametro(comando, "@id_operazione_precedente", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("id_operazione_precedente")) Else aggiungi_parametro(comando, "@id_operazione_precedente", OleDb.OleDbType.Integer, 0)
                        If ds.Tables(0).Columns.Contains("fk_lotto_confezionato") Then aggiungi_parametro(comando, "@fk_lotto_confezionato", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fk_lotto_confezionato")) Else aggiungi_parametro(comando, "@fk_lotto_confezionato", OleDb.OleDbType.Integer, 0)
                        ' nop is unguarded, while nopsian a few fields down passes through
                        ' IsNumeric. A blank nop reaches the parameter as read, whereas a blank
                        ' nopsian is stored as 0.
                        If ds.Tables(0).Columns.Contains("nop") Then aggiungi_parametro(comando, "@nop", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("nop")) Else aggiungi_parametro(comando, "@nop", OleDb.OleDbType.Integer, 0)
                        If ds.Tables(0).Columns.Contains("fkcommittente") Then aggiungi_parametro(comando, "@fkcommittente", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fkcommittente")) Else aggiungi_parametro(comando, "@fkcommittente", OleDb.OleDbType.Integer, 0)
                        ' ndoc is text. A document number is stored as the file writes it, leading
                        ' zeros included.
                        If ds.Tables(0).Columns.Contains("ndoc") Then aggiungi_parametro(comando, "@ndoc", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("ndoc") & "") Else aggiungi_parametro(comando, "@ndoc", OleDb.OleDbType.VarChar, "")
                        ' composizione and composizione_prima are bound as LongVarChar, the OleDb
                        ' type for long text, while the other strings use VarChar.
                        If ds.Tables(0).Columns.Contains("composizione") Then aggiungi_parametro(comando, "@composizione", OleDb.OleDbType.LongVarChar, ds.Tables(0).Rows(i)("composizione") & "") Else aggiungi_parametro(comando, "@composizione", OleDb.OleDbType.LongVarChar, "")
                        If ds.Tables(0).Columns.Contains("composizione_prima") Then aggiungi_parametro(comando, "@composizione_prima", OleDb.OleDbType.LongVarChar, ds.Tables(0).Rows(i)("composizione_prima") & "") Else aggiungi_parametro(comando, "@composizione_prima", OleDb.OleDbType.LongVarChar, "")
                        ' esportasian is a flag copied from the file. Only an absent column gives
                        ' False.
                        If ds.Tables(0).Columns.Contains("esportasian") Then aggiungi_parametro(comando, "@esportasian", OleDb.OleDbType.Boolean, ds.Tables(0).Rows(i)("esportasian")) Else aggiungi_parametro(comando, "@esportasian", OleDb.OleDbType.Boolean, False)
                        ' This is the nested form used from here on: an outer test for the column
                        ' and an inner test for the cell. Both fallbacks bind the same name and
                        ' type with 0, so the parameter holds the same position in the list
                        ' whichever path runs.
                        If ds.Tables(0).Columns.Contains("fk_lotto_confezionamento_dest") Then
                            ' From this column on, most numeric fields are guarded. IsNumeric is
                            ' False for DBNull and for "", so a row whose element is missing or
                            ' blank stores 0, the same as an absent column.
                            If IsNumeric(ds.Tables(0).Rows(i)("fk_lotto_confezionamento_dest")) Then
                                ' The cell is passed as read once IsNumeric accepts it. The check
                                ' chooses the branch but does not replace the value with a
                                ' converted number.
                                aggiungi_parametro(comando, "@fk_lotto_confezionamento_dest", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fk_lotto_confezionamento_dest"))
                            Else
                                aggiungi_parametro(comando, "@fk_lotto_confezionamento_dest", OleDb.OleDbType.Integer, 0)
                            End If

                        Else
                            aggiungi_parametro(comando, "@fk_lotto_confezionamento_dest", OleDb.OleDbType.Integer, 0)
                        End If
                        ' nopsian follows the same two-level guard. A present but non-numeric
                        ' element and a missing column both end as 0.
                        If ds.Tables(0).Columns.Contains("nopsian") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("nopsian")) Then
                                aggiungi_parametro(comando, "@nopsian", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("nopsian"))
                            Else
                                aggiungi_parametro(comando, "@nopsian", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@nopsian", OleDb.OleDbType.Integer, 0)
                        End If
                        ' ctz and incvz are flags copied as read, with False only when the column
                        ' is absent.
                        If ds.Tables(0).Columns.Contains("ctz") Then aggiungi_parametro(comando, "@ctz", OleDb.OleDbType.Boolean, ds.Tables(0).Rows(i)("ctz")) Else aggiungi_parametro(comando, "@ctz", OleDb.OleDbType.Boolean, False)
                        If ds.Tables(0).Columns.Contains("incvz") Then aggiungi_parametro(comando, "@incvz", OleDb.OleDbType.Boolean, ds.Tables(0).Rows(i)("incvz")) Else aggiungi_parametro(comando, "@incvz", OleDb.OleDbType.Boolean, False)
                        ' fktipodoc uses the guarded form, so a document-type key that is blank or
                        ' textual becomes 0 rather than reaching the Integer parameter.
                        If ds.Tables(0).Columns.Contains("fktipodoc") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("fktipodoc")) Then
                                aggiungi_parametro(comando, "@fktipodoc", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fktipodoc"))
                            Else
                                aggiungi_parametro(comando, "@fktipodoc", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@fktipodoc", OleDb.OleDbType.Integer, 0)
                        End If
                        ' Both committente text fields are stored as the file writes them,
                        ' alongside the numeric fkcommittente copied earlier. Nothing checks that
                        ' they agree with each other.
                        If ds.Tables(0).Columns.Contains("codice_committente") Then aggiungi_parametro(comando, "@codice_committente", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("codice_committente") & "") Else aggiungi_parametro(comando, "@codice_committente", OleDb.OleDbType.VarChar, "")
                        If ds.Tables(0).Columns.Contains("denominazione_committente") Then aggiungi_parametro(comando, "@denominazione_committente", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("denominazione_committente") & "") Else aggiungi_parametro(comando, "@denominazione_committente", OleDb.OleDbType.VarChar, "")
                        ' These three flags are copied from the file, so an imported row keeps
                        ' their source values instead of starting at False. Only an absent column
                        ' gives False.
                        If ds.Tables(0).Columns.Contains("ivato") Then aggiungi_parametro(comando, "@ivato", OleDb.OleDbType.Boolean, ds.Tables(0).Rows(i)("ivato")) Else aggiungi_parametro(comando, "@ivato", OleDb.OleDbType.Boolean, False)
                        If ds.Tables(0).Columns.Contains("pagato") Then aggiungi_parametro(comando, "@pagato", OleDb.OleDbType.Boolean, ds.Tables(0).Rows(i)("pagato")) Else aggiungi_parametro(comando, "@pagato", OleDb.OleDbType.Boolean, False)
                        If ds.Tables(0).Columns.Contains("fatturato") Then aggiungi_parametro(comando, "@fatturato", OleDb.OleDbType.Boolean, ds.Tables(0).Rows(i)("fatturato")) Else aggiungi_parametro(comando, "@fatturato", OleDb.OleDbType.Boolean, False)
                        ' fkfd uses the guarded form. Only a value IsNumeric accepts reaches the
                        ' parameter, and anything else is 0.
                        If ds.Tables(0).Columns.Contains("fkfd") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("fkfd")) Then
                                aggiungi_parametro(comando, "@fkfd", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fkfd"))
                            Else
                                aggiungi_parametro(comando, "@fkfd", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@fkfd", OleDb.OleDbType.Integer, 0)
                        End If
                        ' molite is another flag copied as read.
                        If ds.Tables(0).Columns.Contains("molite") Then aggiungi_parametro(comando, "@molite", OleDb.OleDbType.Boolean, ds.Tables(0).Rows(i)("molite")) Else aggiungi_parametro(comando, "@molite", OleDb.OleDbType.Boolean, False)
                        ' idltrec and idltrecdest are bound as VarChar despite their names. Their
                        ' values are kept as text with "" as the default.
                        If ds.Tables(0).Columns.Contains("idltrec") Then aggiungi_parametro(comando, "@idltrec", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("idltrec") & "") Else aggiungi_parametro(comando, "@idltrec", OleDb.OleDbType.VarChar, "")
                        If ds.Tables(0).Columns.Contains("idltrecdest") Then aggiungi_parametro(comando, "@idltrecdest", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("idltrecdest") & "") Else aggiungi_parametro(comando, "@idltrecdest", OleDb.OleDbType.VarChar, "")
                        ' pdne and the other Double fields that follow take the same guard as the
                        ' integer keys. A missing or blank quantity is stored as 0, not null.
                        If ds.Tables(0).Columns.Contains("pdne") Then
                            ' IsNumeric judges the cell as the file wrote it, point included. Only
                            ' afterwards is the point swapped, so the check and the bound value
                            ' see different text, for example "3.5" checked and "3,5" bound.
                            If IsNumeric(ds.Tables(0).Rows(i)("pdne")) Then
                                aggiungi_parametro(comando, "@pdne", OleDb.OleDbType.Double, Replace(ds.Tables(0).Rows(i)("pdne"), ".", ","))
                            Else
                                aggiungi_parametro(comando, "@pdne", OleDb.OleDbType.Double, 0)
                            End If

                        Else
                            aggiungi_parametro(comando, "@pdne", OleDb.OleDbType.Double, 0)
                        End If
                        ' collitot repeats the guard of pdne: a number-like cell has its point
                        ' swapped, and anything else is 0.
                        If ds.Tables(0).Columns.Contains("collitot") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("collitot")) Then
                                aggiungi_parametro(comando, "@collitot", OleDb.OleDbType.Double, Replace(ds.Tables(0).Rows(i)("collitot"), ".", ","))
                            Else
                                aggiungi_parametro(comando, "@collitot", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@collitot", OleDb.OleDbType.Double, 0)
                        End If
                        ' fkivart is an integer key, so no point swap is applied. The accepted
                        ' cell goes to the parameter as read.
                        If ds.Tables(0).Columns.Contains("fkivart") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("fkivart")) Then
                                aggiungi_parametro(comando, "@fkivart", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fkivart"))
                            Else
                                aggiungi_parametro(comando, "@fkivart", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@fkivart", OleDb.OleDbType.Integer, 0)
                        End If
                        ' poszn and targa are plain text with the empty-string default.
                        If ds.Tables(0).Columns.Contains("poszn") Then aggiungi_parametro(comando, "@poszn", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("poszn") & "") Else aggiungi_parametro(comando, "@poszn", OleDb.OleDbType.VarChar, "")
                        If ds.Tables(0).Columns.Contains("targa") Then aggiungi_parametro(comando, "@targa", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("targa") & "") Else aggiungi_parametro(comando, "@targa", OleDb.OleDbType.VarChar, "")
                        ' fkimballo uses the guarded integer form.
                        If ds.Tables(0).Columns.Contains("fkimballo") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("fkimballo")) Then
                                aggiungi_parametro(comando, "@fkimballo", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fkimballo"))
                            Else
                                aggiungi_parametro(comando, "@fkimballo", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@fkimballo", OleDb.OleDbType.Integer, 0)
                        End If
                        ' collic and collis use the same guarded Double form as collitot. They are
                        ' checked separately, so one can be 0 while the other keeps its value.
                        If ds.Tables(0).Columns.Contains("collic") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("collic")) Then
                                aggiungi_parametro(comando, "@collic", OleDb.OleDbType.Double, Replace(ds.Tables(0).Rows(i)("collic"), ".", ","))
                            Else
                                aggiungi_parametro(comando, "@collic", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@collic", OleDb.OleDbType.Double, 0)
                        End If

                        If ds.Tables(0).Columns.Contains("collis") Then

                            If IsNumeric(ds.Tables(0).Rows(i)("collis")) Then
                                aggiungi_parametro(comando, "@collis", OleDb.OleDbType.Double, Replace(ds.Tables(0).Rows(i)("collis"), ".", ","))
                            Else
                                aggiungi_parametro(comando, "@collis", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@collis", OleDb.OleDbType.Double, 0)
                        End If

                        ' orariocarico is bound as a date and gets DBNull when IsDate fails.
                        ' orarioraccolta, just below, is stored as plain text with no date check.
                        If ds.Tables(0).Columns.Contains("orariocarico") Then
                            ' The DBNull branch keeps the parameter count in step even when the
                            ' value is unreadable. The row is still inserted, with no time stored
                            ' for this field.
                            If IsDate(ds.Tables(0).Rows(i)("orariocarico")) Then
                                aggiungi_parametro(comando, "@orariocarico", OleDb.OleDbType.Date, ds.Tables(0).Rows(i)("orariocarico"))
                            Else
                                comando.Parameters.AddWithValue("@orariocarico", DBNull.Value)
                            End If
                        Else
                            comando.Parameters.AddWithValue("@orariocarico", DBNull.Value)
                        End If
                        If ds.Tables(0).Columns.Contains("orarioraccolta") Then aggiungi_parametro(comando, "@orarioraccolta", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("orarioraccolta") & "") Else aggiungi_parametro(comando, "@orarioraccolta", OleDb.OleDbType.VarChar, "")
                        ' bilancia is text. The numeric counter that follows is guarded
                        ' separately.
                        If ds.Tables(0).Columns.Contains("bilancia") Then aggiungi_parametro(comando, "@bilancia", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("bilancia") & "") Else aggiungi_parametro(comando, "@bilancia", OleDb.OleDbType.VarChar, "")
                        ' contatorebilancia is copied from the file when numeric. It is not
                        ' recomputed for the receiving database.
                        If ds.Tables(0).Columns.Contains("contatorebilancia") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("contatorebilancia")) Then
                                aggiungi_parametro(comando, "@contatorebilancia", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("contatorebilancia"))
                            Else
                                aggiungi_parametro(comando, "@contatorebilancia", OleDb.OleDbType.Integer, 0)
                            End If

                        Else
                            aggiungi_parametro(comando, "@contatorebilancia", OleDb.OleDbType.Integer, 0)
                        End If
                        ' autofattura1 and fattura1 are flags copied as read.
                        If ds.Tables(0).Columns.Contains("autofattura1") Then aggiungi_parametro(comando, "@autofattura1", OleDb.OleDbType.Boolean, ds.Tables(0).Rows(i)("autofattura1")) Else aggiungi_parametro(comando, "@autofattura1", OleDb.OleDbType.Boolean, False)
                        If ds.Tables(0).Columns.Contains("fattura1") Then aggiungi_parametro(comando, "@fattura1", OleDb.OleDbType.Boolean, ds.Tables(0).Rows(i)("fattura1")) Else aggiungi_parametro(comando, "@fattura1", OleDb.OleDbType.Boolean, False)
                        ' dataraccolta, datamol, dataop1 and datacert follow the same rule as
                        ' data. An unreadable value becomes DBNull, and the row is still inserted.
                        If ds.Tables(0).Columns.Contains("dataraccolta") Then
                            ' The check decides between the cell and DBNull. The value bound in
                            ' the first branch is the cell itself, not a parsed date.
                            If IsDate(ds.Tables(0).Rows(i)("dataraccolta")) Then
                                aggiungi_parametro(comando, "@dataraccolta", OleDb.OleDbType.Date, ds.Tables(0).Rows(i)("dataraccolta"))
                            Else
                                comando.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                            End If
                        Else
                            comando.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                        End If
                        ' The quantities qtaolio, qtasansa and qtaacqua, like the resa values
                        ' further down, fall back to 0 when absent or non-numeric. A zero here
                        ' cannot be told apart from a genuine zero in the file.
                        If ds.Tables(0).Columns.Contains("qtaolio") Then
                            ' The point swap happens only after IsNumeric accepts the cell. For
                            ' example, "45.2" is bound as "45,2", while a blank element is bound
                            ' as the number 0.
                            If IsNumeric(ds.Tables(0).Rows(i)("qtaolio")) Then
                                aggiungi_parametro(comando, "@qtaolio", OleDb.OleDbType.Double, Replace(ds.Tables(0).Rows(i)("qtaolio"), ".", ","))
                            Else
                                aggiungi_parametro(comando, "@qtaolio", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@qtaolio", OleDb.OleDbType.Double, 0)
                        End If
                        If ds.Tables(0).Columns.Contains("qtasansa") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("qtasansa")) Then
                                aggiungi_parametro(comando, "@qtasansa", OleDb.OleDbType.Double, Replace(ds.Tables(0).Rows(i)("qtasansa"), ".", ","))
                            Else
                                aggiungi_parametro(comando, "@qtasansa", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@qtasansa", OleDb.OleDbType.Double, 0)
                        End If
                        If ds.Tables(0).Columns.Contains("qtaacqua") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("qtaacqua")) Then
                                aggiungi_parametro(comando, "@qtaacqua", OleDb.OleDbType.Double, Replace(ds.Tables(0).Rows(i)("qtaacqua"), ".", ","))
                            Else
                                aggiungi_parametro(comando, "@qtaacqua", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@qtaacqua", OleDb.OleDbType.Double, 0)
                        End If
                        ' fklinea is a guarded integer key with 0 as its fallback.
                        If ds.Tables(0).Columns.Contains("fklinea") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("fklinea")) Then
                                aggiungi_parametro(comando, "@fklinea", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fklinea"))
                            Else
                                aggiungi_parametro(comando, "@fklinea", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@fklinea", OleDb.OleDbType.Integer, 0)
                        End If
                        ' qtamol and qtadamol follow the same guarded Double pattern as the oil,
                        ' sansa and water quantities.
                        If ds.Tables(0).Columns.Contains("qtamol") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("qtamol")) Then
                                aggiungi_parametro(comando, "@qtamol", OleDb.OleDbType.Double, Replace(ds.Tables(0).Rows(i)("qtamol"), ".", ","))
                            Else
                                aggiungi_parametro(comando, "@qtamol", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@qtamol", OleDb.OleDbType.Double, 0)
                        End If
                        If ds.Tables(0).Columns.Contains("qtadamol") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("qtadamol")) Then
                                aggiungi_parametro(comando, "@qtadamol", OleDb.OleDbType.Double, Replace(ds.Tables(0).Rows(i)("qtadamol"), ".", ","))
                            Else
                                aggiungi_parametro(comando, "@qtadamol", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@qtadamol", OleDb.OleDbType.Double, 0)
                        End If
                        ' fkfondipendenti, fkrgfdpend and fkrecmol are three guarded integer keys
                        ' in a row. Each one falls back to 0 on its own.
                        If ds.Tables(0).Columns.Contains("fkfondipendenti") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("fkfondipendenti")) Then
                                aggiungi_parametro(comando, "@fkfondipendenti", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fkfondipendenti"))
                            Else
                                aggiungi_parametro(comando, "@fkfondipendenti", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@fkfondipendenti", OleDb.OleDbType.Integer, 0)
                        End If
                        If ds.Tables(0).Columns.Contains("fkrgfdpend") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("fkrgfdpend")) Then
                                aggiungi_parametro(comando, "@fkrgfdpend", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fkrgfdpend"))
                            Else
                                aggiungi_parametro(comando, "@fkrgfdpend", OleDb.OleDbType.Integer, 0)
                            End If

                        Else
                            aggiungi_parametro(comando, "@fkrgfdpend", OleDb.OleDbType.Integer, 0)
                        End If
                        If ds.Tables(0).Columns.Contains("fkrecmol") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("fkrecmol")) Then
                                aggiungi_parametro(comando, "@fkrecmol", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fkrecmol"))
                            Else
                                aggiungi_parametro(comando, "@fkrecmol", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@fkrecmol", OleDb.OleDbType.Integer, 0)
                        End If
                        ' moltrac is a flag copied as read.
                        If ds.Tables(0).Columns.Contains("moltrac") Then aggiungi_parametro(comando, "@moltrac", OleDb.OleDbType.Boolean, ds.Tables(0).Rows(i)("moltrac")) Else aggiungi_parametro(comando, "@moltrac", OleDb.OleDbType.Boolean, False)
                        If ds.Tables(0).Columns.Contains("datamol") Then
                            ' datamol follows the same IsDate rule as data, so an unreadable value
                            ' here still lets the row through with DBNull.
                            If IsDate(ds.Tables(0).Rows(i)("datamol")) Then
                                aggiungi_parametro(comando, "@datamol", OleDb.OleDbType.Date, ds.Tables(0).Rows(i)("datamol"))
                            Else
                                comando.Parameters.AddWithValue("@datamol", DBNull.Value)
                            End If
                        Else
                            comando.Parameters.AddWithValue("@datamol", DBNull.Value)
                        End If

                        ' rifdoctrac is text, stored as the file writes it.
                        If ds.Tables(0).Columns.Contains("rifdoctrac") Then aggiungi_parametro(comando, "@rifdoctrac", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("rifdoctrac") & "") Else aggiungi_parametro(comando, "@rifdoctrac", OleDb.OleDbType.VarChar, "")
                        ' idop_causale is copied when numeric. Like id_operazione_precedente, it
                        ' is not adjusted to the ids this run assigns.
                        If ds.Tables(0).Columns.Contains("idop_causale") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("idop_causale")) Then
                                aggiungi_parametro(comando, "@idop_causale", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("idop_causale"))
                            Else
                                aggiungi_parametro(comando, "@idop_causale", OleDb.OleDbType.Integer, 0)
                            End If

                        Else
                            aggiungi_parametro(comando, "@idop_causale", OleDb.OleDbType.Integer, 0)
                        End If
                        ' Each of the three resa values is checked on its own. A row can keep a
                        ' valid resa_olio_1 while a blank resa_sansa_1 becomes 0.
                        If ds.Tables(0).Columns.Contains("resa_olio_1") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("resa_olio_1")) Then
                                aggiungi_parametro(comando, "@resa_olio_1", OleDb.OleDbType.Double, Replace(ds.Tables(0).Rows(i)("resa_olio_1"), ".", ","))
                            Else
                                aggiungi_parametro(comando, "@resa_olio_1", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@resa_olio_1", OleDb.OleDbType.Double, 0)
                        End If
                        If ds.Tables(0).Columns.Contains("resa_sansa_1") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("resa_sansa_1")) Then
                                aggiungi_parametro(comando, "@resa_sansa_1", OleDb.OleDbType.Double, Replace(ds.Tables(0).Rows(i)("resa_sansa_1"), ".", ","))
                            Else
                                aggiungi_parametro(comando, "@resa_sansa_1", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@resa_sansa_1", OleDb.OleDbType.Double, 0)
                        End If
                        If ds.Tables(0).Columns.Contains("resa_acqua_1") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("resa_acqua_1")) Then
                                aggiungi_parametro(comando, "@resa_acqua_1", OleDb.OleDbType.Double, Replace(ds.Tables(0).Rows(i)("resa_acqua_1"), ".", ","))
                            Else
                                aggiungi_parametro(comando, "@resa_acqua_1", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@resa_acqua_1", OleDb.OleDbType.Double, 0)
                        End If
                        ' idtracciamol and rifcodmol are guarded integers. Despite its name,
                        ' rifcodmol is bound as Integer, not text.
                        If ds.Tables(0).Columns.Contains("idtracciamol") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("idtracciamol")) Then
                                aggiungi_parametro(comando, "@idtracciamol", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("idtracciamol"))
                            Else
                                aggiungi_parametro(comando, "@idtracciamol", OleDb.OleDbType.Integer, 0)
                            End If

                        Else
                            aggiungi_parametro(comando, "@idtracciamol", OleDb.OleDbType.Integer, 0)
                        End If
                        If ds.Tables(0).Columns.Contains("rifcodmol") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("rifcodmol")) Then
                                aggiungi_parametro(comando, "@rifcodmol", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("rifcodmol"))
                            Else
                                aggiungi_parametro(comando, "@rifcodmol", OleDb.OleDbType.Integer, 0)
                            End If

                        Else
                            aggiungi_parametro(comando, "@rifcodmol", OleDb.OleDbType.Integer, 0)
                        End If
                        ' emricv and vendittracc are flags copied as read.
                        If ds.Tables(0).Columns.Contains("emricv") Then aggiungi_parametro(comando, "@emricv", OleDb.OleDbType.Boolean, ds.Tables(0).Rows(i)("emricv")) Else aggiungi_parametro(comando, "@emricv", OleDb.OleDbType.Boolean, False)
                        If ds.Tables(0).Columns.Contains("vendittracc") Then aggiungi_parametro(comando, "@vendittracc", OleDb.OleDbType.Boolean, ds.Tables(0).Rows(i)("vendittracc")) Else aggiungi_parametro(comando, "@vendittracc", OleDb.OleDbType.Boolean, False)
                        ' fktrasp11 uses the guarded integer form.
                        If ds.Tables(0).Columns.Contains("fktrasp11") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("fktrasp11")) Then
                                aggiungi_parametro(comando, "@fktrasp11", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fktrasp11"))
                            Else
                                aggiungi_parametro(comando, "@fktrasp11", OleDb.OleDbType.Integer, 0)
                            End If

                        Else
                            aggiungi_parametro(comando, "@fktrasp11", OleDb.OleDbType.Integer, 0)
                        End If
                        ' dataop1 follows the IsDate rule of data and datacert, unlike
                        ' data_operazione, which has no check.
                        If ds.Tables(0).Columns.Contains("dataop1") Then
                            If IsDate(ds.Tables(0).Rows(i)("dataop1")) Then
                                aggiungi_parametro(comando, "@dataop1", OleDb.OleDbType.Date, ds.Tables(0).Rows(i)("dataop1"))
                            Else
                                comando.Parameters.AddWithValue("@dataop1", DBNull.Value)
                            End If
                        Else
                            comando.Parameters.AddWithValue("@dataop1", DBNull.Value)
                        End If

                        ' fkartmol uses the guarded integer form.
                        If ds.Tables(0).Columns.Contains("fkartmol") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("fkartmol")) Then
                                aggiungi_parametro(comando, "@fkartmol", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fkartmol"))
                            Else
                                aggiungi_parametro(comando, "@fkartmol", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@fkartmol", OleDb.OleDbType.Integer, 0)
                        End If
                        ' annatamol is text, like annata, with no numeric conversion.
                        If ds.Tables(0).Columns.Contains("annatamol") Then aggiungi_parametro(comando, "@annatamol", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("annatamol") & "") Else aggiungi_parametro(comando, "@annatamol", OleDb.OleDbType.VarChar, "")
                        If ds.Tables(0).Columns.Contains("colore") Then aggiungi_parametro(comando, "@colore", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("colore") & "") Else aggiungi_parametro(comando, "@colore", OleDb.OleDbType.VarChar, "")
                        If ds.Tables(0).Columns.Contains("taglia") Then aggiungi_parametro(comando, "@taglia", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("taglia") & "") Else aggiungi_parametro(comando, "@taglia", OleDb.OleDbType.VarChar, "")
                        ' barcode1 is bound as text, so a code such as "0012" keeps its leading
                        ' zeros, which a numeric type would drop.
                        If ds.Tables(0).Columns.Contains("barcode1") Then aggiungi_parametro(comando, "@barcode1", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("barcode1") & "") Else aggiungi_parametro(comando, "@barcode1", OleDb.OleDbType.VarChar, "")
                        ' confezionato is a flag copied as read.
                        If ds.Tables(0).Columns.Contains("confezionato") Then aggiungi_parametro(comando, "@confezionato", OleDb.OleDbType.Boolean, ds.Tables(0).Rows(i)("confezionato")) Else aggiungi_parametro(comando, "@confezionato", OleDb.OleDbType.Boolean, False)
                        ' caricoimb and scaricoimb use the guarded Double form, with the point
                        ' swapped for a comma only after the check.
                        If ds.Tables(0).Columns.Contains("caricoimb") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("caricoimb")) Then
                                aggiungi_parametro(comando, "@caricoimb", OleDb.OleDbType.Double, Replace(ds.Tables(0).Rows(i)("caricoimb"), ".", ","))
                            Else
                                aggiungi_parametro(comando, "@caricoimb", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@caricoimb", OleDb.OleDbType.Double, 0)
                        End If
                        If ds.Tables(0).Columns.Contains("scaricoimb") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("scaricoimb")) Then
                                aggiungi_parametro(comando, "@scaricoimb", OleDb.OleDbType.Double, Replace(ds.Tables(0).Rows(i)("scaricoimb"), ".", ","))
                            Else
                                aggiungi_parametro(comando, "@scaricoimb", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@scaricoimb", OleDb.OleDbType.Double, 0)
                        End If
                        ' fktracciaimb uses the guarded integer form.
                        If ds.Tables(0).Columns.Contains("fktracciaimb") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("fktracciaimb")) Then
                                aggiungi_parametro(comando, "@fktracciaimb", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fktracciaimb"))
                            Else
                                aggiungi_parametro(comando, "@fktracciaimb", OleDb.OleDbType.Integer, 0)
                            End If

                        Else
                            aggiungi_parametro(comando, "@fktracciaimb", OleDb.OleDbType.Integer, 0)
                        End If
                        ' datacert follows the same IsDate rule, so an unreadable certificate date
                        ' is stored as DBNull and the row is still inserted.
                        If ds.Tables(0).Columns.Contains("datacert") Then
                            If IsDate(ds.Tables(0).Rows(i)("datacert")) Then
                                aggiungi_parametro(comando, "@datacert", OleDb.OleDbType.Date, ds.Tables(0).Rows(i)("datacert"))
                            Else
                                comando.Parameters.AddWithValue("@datacert", DBNull.Value)
                            End If
                        Else
                            comando.Parameters.AddWithValue("@datacert", DBNull.Value)
                        End If

                        ' numerocert, coldal and colal are all bound as text with "" as the
                        ' default.
                        If ds.Tables(0).Columns.Contains("numerocert") Then aggiungi_parametro(comando, "@numerocert", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("numerocert") & "") Else aggiungi_parametro(comando, "@numerocert", OleDb.OleDbType.VarChar, "")
                        If ds.Tables(0).Columns.Contains("coldal") Then aggiungi_parametro(comando, "@coldal", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("coldal") & "") Else aggiungi_parametro(comando, "@coldal", OleDb.OleDbType.VarChar, "")
                        If ds.Tables(0).Columns.Contains("colal") Then aggiungi_parametro(comando, "@colal", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("colal") & "") Else aggiungi_parametro(comando, "@colal", OleDb.OleDbType.VarChar, "")
                        ' capctconf is a guarded Double with the point-to-comma swap.
                        If ds.Tables(0).Columns.Contains("capctconf") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("capctconf")) Then
                                aggiungi_parametro(comando, "@capctconf", OleDb.OleDbType.Double, Replace(ds.Tables(0).Rows(i)("capctconf"), ".", ","))
                            Else
                                aggiungi_parametro(comando, "@capctconf", OleDb.OleDbType.Double, 0)
                            End If

                        Else
                            aggiungi_parametro(comando, "@capctconf", OleDb.OleDbType.Double, 0)
                        End If
                        ' fksottoimballom uses the guarded integer form.
                        If ds.Tables(0).Columns.Contains("fksottoimballom") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("fksottoimballom")) Then
                                aggiungi_parametro(comando, "@fksottoimballom", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fksottoimballom"))
                            Else
                                aggiungi_parametro(comando, "@fksottoimballom", OleDb.OleDbType.Integer, 0)
                            End If

                        Else
                            aggiungi_parametro(comando, "@fksottoimballom", OleDb.OleDbType.Integer, 0)
                        End If
                        If ds.Tables(0).Columns.Contains("codusc") Then aggiungi_parametro(comando, "@codusc", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("codusc") & "") Else aggiungi_parametro(comando, "@codusc", OleDb.OleDbType.VarChar, "")
                        ' valoretotale is taken from the file when numeric. It is not recomputed
                        ' here from carico, scarico or prezzo_netto, so it may disagree with them.
                        If ds.Tables(0).Columns.Contains("valoretotale") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("valoretotale")) Then
                                aggiungi_parametro(comando, "@valoretotale", OleDb.OleDbType.Double, Replace(ds.Tables(0).Rows(i)("valoretotale"), ".", ","))
                            Else
                                aggiungi_parametro(comando, "@valoretotale", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(comando, "@valoretotale", OleDb.OleDbType.Double, 0)
                        End If
                        ' bloccaeliminazione is copied from the file like the other flags, so an
                        ' imported row keeps the source's value.
                        If ds.Tables(0).Columns.Contains("bloccaeliminazione") Then aggiungi_parametro(comando, "@bloccaeliminazione", OleDb.OleDbType.Boolean, ds.Tables(0).Rows(i)("bloccaeliminazione")) Else aggiungi_parametro(comando, "@bloccaeliminazione", OleDb.OleDbType.Boolean, False)
                        If ds.Tables(0).Columns.Contains("lottorecipiente") Then aggiungi_parametro(comando, "@lottorecipiente", OleDb.OleDbType.VarChar, ds.Tables(0).Rows(i)("lottorecipiente") & "") Else aggiungi_parametro(comando, "@lottorecipiente", OleDb.OleDbType.VarChar, "")
                        ' fkpagproduttori is a guarded integer key.
                        If ds.Tables(0).Columns.Contains("fkpagproduttori") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("fkpagproduttori")) Then
                                aggiungi_parametro(comando, "@fkpagproduttori", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("fkpagproduttori"))
                            Else
                                aggiungi_parametro(comando, "@fkpagproduttori", OleDb.OleDbType.Integer, 0)
                            End If

                        Else
                            aggiungi_parametro(comando, "@fkpagproduttori", OleDb.OleDbType.Integer, 0)
                        End If
                        ' annopagprod is read from the file when numeric, unlike anno, which is
                        ' always replaced by the current year setting.
                        If ds.Tables(0).Columns.Contains("annopagprod") Then
                            If IsNumeric(ds.Tables(0).Rows(i)("annopagprod")) Then
                                aggiungi_parametro(comando, "@annopagprod", OleDb.OleDbType.Integer, ds.Tables(0).Rows(i)("annopagprod"))
                            Else
                                aggiungi_parametro(comando, "@annopagprod", OleDb.OleDbType.Integer, 0)
                            End If

                        Else
                            aggiungi_parametro(comando, "@annopagprod", OleDb.OleDbType.Integer, 0)
                        End If
                        ' The text is set after every parameter has been added. That order does
                        ' not matter, because the values are bound only when ExecuteNonQuery runs.
                        comando.CommandText = stringa_insert
                        ' Runs inside the shared transaction. An error on any row jumps to the
                        ' Catch, which undoes the rows of this file and of every earlier file.
                        comando.ExecuteNonQuery()
                        ' Only the reference is dropped. The next row builds a fresh command with
                        ' an empty parameter list.
                        comando = Nothing
                        ' Advances the value bound to @id_magazzino so the rows of every file get
                        ' consecutive values. For example, starting from 120, a file of three rows
                        ' uses 120, 121 and 122, and the next file goes on from 123.
                        id_max = id_max + 1


                    Next

                    ' ReadXml has already copied the file's content into ds, so nothing after it
                    ' reads from xmlFile. Closing it here means the file stays open until all its
                    ' rows are inserted.
                    xmlFile.Close()
                    xmlFile = Nothing
                    ' Clearing the DataSet reference ends the file's pass. The next file gets a
                    ' new DataSet, so no rows from this file are seen twice.
                    ds = Nothing
                Next
                ' The commit happens once, after the last file. Until then no imported row is
                ' committed, and the success message appears only after the commit has gone
                ' through.
                transazione.Commit()
                ' The connection is closed right after the commit and before the counter reset.
                ' The reset therefore starts with the imported rows already committed.
                connessione.Close()
                connessione = Nothing
                ' Only the first row took its id from the counter, so the counters
                ' are set again from the saved rows, as after "Importa": later movements get new ids.
                Dim man_tab_idx As New manager_tabella_indici(stringa_di_connesione)
                ' Uses the same fiscal-year setting as contatore_record and the anno column, so
                ' the counters are set for the year the rows were stored under.
                man_tab_idx.configura_contatori_per_nuovo_anno(My.Settings.anno_esercizio_incorso)
                ' This shows even when the folder held no files, or every first table had no rows.
                ' In that case the commit and the counter reset still run with nothing inserted.
                MsgBox("Importazione terminata con successo", MsgBoxStyle.Information, "DrateZo")
            Else
                ' The dialog was cancelled, so nothing was inserted. The rollback only ends the
                ' transaction begun before the dialog.
                transazione.Rollback()
                ' On cancel the connection is closed without any message, so the user gets no
                ' notice that nothing was imported.
                connessione.Close()
            End If
        Catch ex As Exception
            ' Undoes every insert made so far in this import, from all files, before the error is
            ' reported.
            transazione.Rollback()
            ' Both references are cleared after the rollback and close. The method ends after the
            ' message, so neither is used again.
            transazione = Nothing
            connessione.Close()
            connessione = Nothing
            ' Only ex.Message is shown. The message does not say which file or row caused the
            ' failure.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
End Class
