' Imports a folder of files back into the magazzino table as new rows. The user confirms and picks
' a folder. Each file in it is loaded with DataSet.ReadXml, and each row of the first resulting
' table becomes one parameterised INSERT sent through OleDb. Each field is looked up by column
' name, so a file lacking a column still imports, with 0, False, an empty string or NULL in its
' place. The inserts from all files share one transaction, committed only after the last file, so
' an exception inside the Try rolls back the whole import.
Imports System.ServiceModel.Channels
Imports System.Xml
Imports ixtelio
Imports System.IO
Partial Public Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handler for the come copia menu entry. It opens its own connection and holds it, and the
    ''' transaction, for the whole run. The paths for declining, cancelling the dialog, finishing
    ''' and failing each contain a db.Close() call. Rows are copied field by field, including
    ''' id_magazzino, so the value passed for each new row's identifier is the one found in the file
    ''' rather than a newly generated one.
    ''' </summary>
    Private Sub ComeCopiaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComeCopiaToolStripMenuItem.Click
        ' A local connection built from stringa_di_connesione and referenced nowhere outside this
        ' handler, so the transaction begun on it covers only the inserts made here.
        Dim db As New System.Data.OleDb.OleDbConnection(stringa_di_connesione)
        ' Declared outside the Try so the Catch block can reach it to roll back. It stays Nothing
        ' until BeginTransaction runs after the confirmation prompt.
        Dim tr As OleDb.OleDbTransaction = Nothing

        ' Opened before the Try, so a failure to connect propagates out of the event handler
        ' instead of reaching the Catch and its message box. The connection stays open while the
        ' prompt and the folder dialog are shown.
        db.Open()


        Try
            ' MsgBox returns a MsgBoxResult, stored here as Integer and compared with
            ' MsgBoxResult.No. With YesNo buttons the only other answer is Yes, which falls
            ' through to the import.
            Dim ris As Integer = MsgBox("Vuoi procedere?", MsgBoxStyle.YesNo, "DrateZo")

            If ris = MsgBoxResult.No Then
                ' Declining ends the handler before any transaction exists, so only the connection
                ' needs closing. Nothing has been read or written at this point.
                db.Close()
                Exit Sub
            End If

            ' A new dialog is created on each click. Its SelectedPath is read twice below: once
            ' for DirectoryInfo, and once to build the path of each file.
            Dim FolderBrowserDialog1 As New FolderBrowserDialog

            ' The transaction is begun before the folder is chosen, which is why the cancel branch
            ' further down has to roll it back before closing. Each command created in the row
            ' loop is attached to this same transaction.
            tr = db.BeginTransaction

            ' Show the FolderBrowserDialog.

            If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' DirectoryInfo is used only to list the folder. The path of each file is rebuilt
                ' from SelectedPath when the file is opened.
                Dim di As New DirectoryInfo(FolderBrowserDialog1.SelectedPath)

                ' GetFiles with no pattern returns every file directly inside the folder, whatever
                ' its extension, and none from subfolders. A file that ReadXml cannot parse throws
                ' and sends control to the Catch, which rolls back the rows of files already
                ' processed. Files are handled in the order the file system returns them.
                For Each xmlFile As FileInfo In di.GetFiles
                    ' A new DataSet per file, so the columns tested by Columns.Contains below
                    ' belong to that file alone. Two files in the same folder may carry different
                    ' sets of columns, and each gets its own defaults for whatever it lacks.
                    Dim tabella_da_scrivere As New DataSet


                    Dim xmlFile_da_aprire As XmlReader

                    ' The path is SelectedPath plus a forward slash plus the file name, which
                    ' Windows resolves to the same file as xmlFile.FullName. Default
                    ' XmlReaderSettings are passed, so the reader does not validate against any
                    ' schema.
                    xmlFile_da_aprire = XmlReader.Create(FolderBrowserDialog1.SelectedPath & "/" & xmlFile.Name, New XmlReaderSettings())


                    ' When the file has no inline schema, ReadXml infers tables and columns from
                    ' the elements, and inferred columns hold text. Nested elements can become
                    ' extra tables, but only Tables(0) is read below. A file that yields no table
                    ' makes Tables(0) throw and ends in the Catch. If an element is present in
                    ' some rows but missing in another, that row's cell is DBNull.
                    tabella_da_scrivere.ReadXml(xmlFile_da_aprire)

                    ' One INSERT per row of the first table. For a table with no rows the upper
                    ' bound is -1, so the body never runs and the file adds nothing, although it
                    ' still counts as processed.
                    For x As Integer = 0 To tabella_da_scrivere.Tables(0).Rows.Count - 1
                        ' The placeholders in VALUES follow the same order as the column list. The
                        ' OleDb provider binds parameters by position, not by name, so the blocks
                        ' below must add their values in exactly this order. Adding, removing or
                        ' moving a column in this string means doing the same to its block, and
                        ' the date blocks that call AddWithValue directly must keep their places
                        ' in that sequence too.
                        Dim cmd_Text As String = "INSERT INTO magazzino (id_magazzino,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,data,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,data_operazione,fk_recdest,fk_magdest,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fkcommittente,ndoc,composizione,composizione_prima,esportasian,fk_lotto_confezionamento_dest,nopsian,ctz,incvz,fktipodoc,codice_committente,denominazione_committente,ivato,pagato,fatturato,fkfd,molite,idltrec,idltrecdest,pdne,collitot,fkivart,poszn,targa,fkimballo,collic,collis,orariocarico,orarioraccolta,bilancia,contatorebilancia,autofattura1,fattura1,dataraccolta,qtaolio,qtasansa,qtaacqua,fklinea,qtamol,qtadamol,fkfondipendenti,fkrgfdpend,fkrecmol,moltrac,datamol,rifdoctrac,idop_causale,resa_olio_1,resa_sansa_1,resa_acqua_1,idtracciamol,rifcodmol,emricv,vendittracc,fktrasp11,dataop1,fkartmol,annatamol,colore,taglia,barcode1,confezionato,caricoimb,scaricoimb,fktracciaimb,datacert,numerocert,coldal,colal,capctconf,fksottoimballom,codusc,valoretotale,bloccaeliminazione,lottorecipiente,fkpagproduttori,annopagprod) VALUES (@id_magazzino,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@data,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@data_operazione,@fk_recdest,@fk_magdest,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fkcommittente,@ndoc,@composizione,@composizione_prima,@esportasian,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fktipodoc,@codice_committente,@denominazione_committente,@ivato,@pagato,@fatturato,@fkfd,@molite,@idltrec,@idltrecdest,@pdne,@collitot,@fkivart,@poszn,@targa,@fkimballo,@collic,@collis,@orariocarico,@orarioraccolta,@bilancia,@contatorebilancia,@autofattura1,@fattura1,@dataraccolta,@qtaolio,@qtasansa,@qtaacqua,@fklinea,@qtamol,@qtadamol,@fkfondipendenti,@fkrgfdpend,@fkrecmol,@moltrac,@datamol,@rifdoctrac,@idop_causale,@resa_olio_1,@resa_sansa_1,@resa_acqua_1,@idtracciamol,@rifcodmol,@emricv,@vendittracc,@fktrasp11,@dataop1,@fkartmol,@annatamol,@colore,@taglia,@barcode1,@confezionato,@caricoimb,@scaricoimb,@fktracciaimb,@datacert,@numerocert,@coldal,@colal,@capctconf,@fksottoimballom,@codusc,@valoretotale,@bloccaeliminazione,@lottorecipiente,@fkpagproduttori,@annopagprod)"

                        ' A new command per row, so the parameters added for one row never mix
                        ' with those of the previous row.
                        Dim mycommand As New OleDb.OleDbCommand

                        mycommand.Connection = db
                        ' The OleDb provider refuses to execute a command on a connection that has
                        ' a pending local transaction unless the command's Transaction is set to
                        ' it. This assignment is therefore needed for ExecuteNonQuery to run, and
                        ' it is also what puts each insert inside the rollback scope.
                        mycommand.Transaction = tr

                        ' Each block follows one pattern. If the file's first table has the
                        ' column, the current row's cell is passed on; otherwise a default for
                        ' that type is passed. For id_magazzino the cell goes out as read, with no
                        ' IsNumeric check, so the file's own identifiers are what the new rows
                        ' receive.
                        If tabella_da_scrivere.Tables(0).Columns.Contains("id_magazzino") Then
                            aggiungi_parametro(mycommand, "@id_magazzino", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("id_magazzino"))
                        Else
                            ' When the file has no id_magazzino column, 0 is passed for each of
                            ' its rows, so every row of that file receives the same identifier
                            ' value.
                            aggiungi_parametro(mycommand, "@id_magazzino", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fk_anagrafica") Then
                            ' The Integer fields from here through fkcommittente pass the cell as
                            ' read, with no IsNumeric test. A DBNull or non-numeric cell is handed
                            ' to aggiungi_parametro unchanged, and 0 is used only when the column
                            ' itself is missing.
                            aggiungi_parametro(mycommand, "@fk_anagrafica", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fk_anagrafica"))
                        Else
                            aggiungi_parametro(mycommand, "@fk_anagrafica", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("denominazione_anagrafica") Then
                            ' Text fields append an empty string to the cell. The VB & operator
                            ' treats a DBNull operand as a zero-length string, so a row lacking
                            ' this element sends an empty string rather than NULL. That matches
                            ' what is sent when the whole column is absent.
                            aggiungi_parametro(mycommand, "@denominazione_anagrafica", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("denominazione_anagrafica") & "")
                        Else
                            aggiungi_parametro(mycommand, "@denominazione_anagrafica", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("codice_anagrafica") Then
                            aggiungi_parametro(mycommand, "@codice_anagrafica", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("codice_anagrafica") & "")
                        Else
                            aggiungi_parametro(mycommand, "@codice_anagrafica", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fk_articolo") Then
                            ' fk_articolo is bound as Integer, while codice_articolo and
                            ' descrizione_articolo, which follow it, are text. Each is filled
                            ' independently from its own column, so a file may carry the key
                            ' without the code or description, or the other way round.
                            aggiungi_parametro(mycommand, "@fk_articolo", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fk_articolo"))
                        Else
                            aggiungi_parametro(mycommand, "@fk_articolo", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("codice_articolo") Then
                            aggiungi_parametro(mycommand, "@codice_articolo", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("codice_articolo") & "")
                        Else
                            aggiungi_parametro(mycommand, "@codice_articolo", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("descrizione_articolo") Then
                            aggiungi_parametro(mycommand, "@descrizione_articolo", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("descrizione_articolo") & "")
                        Else
                            aggiungi_parametro(mycommand, "@descrizione_articolo", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("um") Then
                            aggiungi_parametro(mycommand, "@um", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("um") & "")
                        Else
                            aggiungi_parametro(mycommand, "@um", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("carico") Then
                            ' carico, scarico, prezzo_netto and iva have no IsNumeric guard,
                            ' unlike the later numeric fields. The cell goes to aggiungi_parametro
                            ' as read, DBNull included, with its decimal point made a comma as in
                            ' "Importa", and 0 is used only when the file has no such column.
                            aggiungi_parametro(mycommand, "@carico", OleDb.OleDbType.Double, Replace(tabella_da_scrivere.Tables(0).Rows(x).Item("carico"), ".", ","))
                        Else
                            aggiungi_parametro(mycommand, "@carico", OleDb.OleDbType.Double, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("scarico") Then
                            ' scarico is handled exactly like carico, so with the column present
                            ' both are always taken from the file. A row that moves stock in only
                            ' one direction still gets the other field from its own cell, or 0
                            ' when the column is missing.
                            aggiungi_parametro(mycommand, "@scarico", OleDb.OleDbType.Double, Replace(tabella_da_scrivere.Tables(0).Rows(x).Item("scarico"), ".", ","))
                        Else
                            aggiungi_parametro(mycommand, "@scarico", OleDb.OleDbType.Double, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("prezzo_netto") Then
                            ' Worked example: a prezzo_netto of 3.50 in the file reaches
                            ' aggiungi_parametro as the text 3,50, with type Double. A value
                            ' already written with a comma, such as 3,50, passes through Replace
                            ' unchanged.
                            aggiungi_parametro(mycommand, "@prezzo_netto", OleDb.OleDbType.Double, Replace(tabella_da_scrivere.Tables(0).Rows(x).Item("prezzo_netto"), ".", ","))
                        Else
                            aggiungi_parametro(mycommand, "@prezzo_netto", OleDb.OleDbType.Double, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("iva") Then
                            aggiungi_parametro(mycommand, "@iva", OleDb.OleDbType.Double, Replace(tabella_da_scrivere.Tables(0).Rows(x).Item("iva"), ".", ","))
                        Else
                            aggiungi_parametro(mycommand, "@iva", OleDb.OleDbType.Double, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("causale_documento") Then
                            ' causale_documento is stored as text, so whatever code or label the
                            ' file holds is written unchanged. An empty string is written when the
                            ' column is missing.
                            aggiungi_parametro(mycommand, "@causale_documento", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("causale_documento") & "")
                        Else
                            aggiungi_parametro(mycommand, "@causale_documento", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fk_testata_documento") Then
                            ' Document links such as fk_testata_documento and fk_rigo_documento
                            ' are copied as they are in the file. This handler does not look up or
                            ' check the rows they refer to in the target database.
                            aggiungi_parametro(mycommand, "@fk_testata_documento", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fk_testata_documento"))
                        Else
                            aggiungi_parametro(mycommand, "@fk_testata_documento", OleDb.OleDbType.Integer, 0)
                        End If


                        If tabella_da_scrivere.Tables(0).Columns.Contains("fk_rigo_documento") Then
                            aggiungi_parametro(mycommand, "@fk_rigo_documento", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fk_rigo_documento"))
                        Else
                            aggiungi_parametro(mycommand, "@fk_rigo_documento", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("anno") Then
                            ' anno belongs to the unguarded Integer group: when the column exists,
                            ' its cell is passed without an IsNumeric test. Only a file lacking
                            ' the column gets 0.
                            aggiungi_parametro(mycommand, "@anno", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("anno"))
                        Else
                            aggiungi_parametro(mycommand, "@anno", OleDb.OleDbType.Integer, 0)
                        End If

                        ' Date fields are tested with IsDate first. A cell whose text parses as a
                        ' date is passed as OleDbType.Date. Anything else, including DBNull or a
                        ' placeholder text, leads to DBNull.Value, so the column receives NULL
                        ' rather than a default date.
                        If tabella_da_scrivere.Tables(0).Columns.Contains("data") Then
                            If IsDate(tabella_da_scrivere.Tables(0).Rows(x).Item("data")) Then
                                aggiungi_parametro(mycommand, "@data", OleDb.OleDbType.Date, tabella_da_scrivere.Tables(0).Rows(x).Item("data"))
                            Else
                                ' AddWithValue is called directly here instead of
                                ' aggiungi_parametro, and it infers the parameter type from the
                                ' value. The parameter still fills the @data position in the
                                ' sequence.
                                mycommand.Parameters.AddWithValue("@data", DBNull.Value)
                            End If

                        Else
                            ' A missing date column also yields NULL, not 0 or an empty string. It
                            ' is handled the same way as a cell that fails IsDate.
                            mycommand.Parameters.AddWithValue("@data", DBNull.Value)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fk_listino") Then
                            ' fk_listino is passed unguarded like the other early keys, with 0
                            ' when the file has no such column.
                            aggiungi_parametro(mycommand, "@fk_listino", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fk_listino"))
                        Else
                            aggiungi_parametro(mycommand, "@fk_listino", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("annotazione") Then
                            aggiungi_parametro(mycommand, "@annotazione", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("annotazione") & "")
                        Else
                            aggiungi_parametro(mycommand, "@annotazione", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fk_magazzino") Then
                            ' fk_magazzino is a separate field from id_magazzino. Each is read
                            ' from its own column and defaults to 0 on its own, so a file can
                            ' carry one without the other.
                            aggiungi_parametro(mycommand, "@fk_magazzino", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fk_magazzino"))
                        Else
                            aggiungi_parametro(mycommand, "@fk_magazzino", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("cod_lotto") Then
                            ' cod_lotto keeps the text of the file, including leading zeros or
                            ' letters, because it is bound as VarChar and never passed through a
                            ' numeric check.
                            aggiungi_parametro(mycommand, "@cod_lotto", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("cod_lotto") & "")
                        Else
                            aggiungi_parametro(mycommand, "@cod_lotto", OleDb.OleDbType.VarChar, "")
                        End If


                        If tabella_da_scrivere.Tables(0).Columns.Contains("fk_catsian") Then
                            ' fk_catsian and fk_orsian follow the unguarded Integer pattern.
                            ' fk_orspecsian, the block after them, does not.
                            aggiungi_parametro(mycommand, "@fk_catsian", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fk_catsian"))
                        Else
                            aggiungi_parametro(mycommand, "@fk_catsian", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fk_orsian") Then
                            aggiungi_parametro(mycommand, "@fk_orsian", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fk_orsian"))
                        Else
                            aggiungi_parametro(mycommand, "@fk_orsian", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fk_orspecsian") Then
                            ' fk_orspecsian is bound as VarChar and gets the text treatment with
                            ' an empty-string default, unlike the neighbouring fk fields, which
                            ' are Integer. Keep that type if the block is copied or moved.
                            aggiungi_parametro(mycommand, "@fk_orspecsian", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("fk_orspecsian") & "")
                        Else
                            aggiungi_parametro(mycommand, "@fk_orspecsian", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("ps") Then
                            ' Boolean fields pass the cell unchanged. Inferred columns hold text,
                            ' so any conversion of values such as true or false, or of a DBNull
                            ' cell, happens inside aggiungi_parametro and not here. Only a missing
                            ' column yields False.
                            aggiungi_parametro(mycommand, "@ps", OleDb.OleDbType.Boolean, tabella_da_scrivere.Tables(0).Rows(x).Item("ps"))
                        Else
                            aggiungi_parametro(mycommand, "@ps", OleDb.OleDbType.Boolean, False)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("ef") Then
                            aggiungi_parametro(mycommand, "@ef", OleDb.OleDbType.Boolean, tabella_da_scrivere.Tables(0).Rows(x).Item("ef"))
                        Else
                            aggiungi_parametro(mycommand, "@ef", OleDb.OleDbType.Boolean, False)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("bio") Then
                            aggiungi_parametro(mycommand, "@bio", OleDb.OleDbType.Boolean, tabella_da_scrivere.Tables(0).Rows(x).Item("bio"))
                        Else
                            aggiungi_parametro(mycommand, "@bio", OleDb.OleDbType.Boolean, False)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fk_cultivar") Then
                            ' fk_cultivar, fk_registro and fk_recipiente form a run of unguarded
                            ' Integer keys, each with a default of 0 when its column is missing.
                            aggiungi_parametro(mycommand, "@fk_cultivar", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fk_cultivar"))
                        Else
                            aggiungi_parametro(mycommand, "@fk_cultivar", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fk_registro") Then
                            aggiungi_parametro(mycommand, "@fk_registro", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fk_registro"))
                        Else
                            aggiungi_parametro(mycommand, "@fk_registro", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fk_recipiente") Then
                            aggiungi_parametro(mycommand, "@fk_recipiente", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fk_recipiente"))
                        Else
                            aggiungi_parametro(mycommand, "@fk_recipiente", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("annata") Then
                            ' annata is bound as text, not as an integer. Its value is stored in
                            ' whatever form the file has it, with an empty string when the element
                            ' is missing.
                            aggiungi_parametro(mycommand, "@annata", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("annata") & "")
                        Else
                            aggiungi_parametro(mycommand, "@annata", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("lotto_carico") Then
                            ' lotto_carico is text, like cod_lotto. The two are filled separately,
                            ' so the file's values for each are kept as they are.
                            aggiungi_parametro(mycommand, "@lotto_carico", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("lotto_carico") & "")
                        Else
                            aggiungi_parametro(mycommand, "@lotto_carico", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("data_operazione") Then
                            ' data_operazione is the one date field without an IsDate test. When
                            ' the column exists, the cell is passed as Date exactly as read, so a
                            ' cell that does not parse is handed on instead of being replaced by
                            ' DBNull.Value, as happens in the other date blocks.
                            aggiungi_parametro(mycommand, "@data_operazione", OleDb.OleDbType.Date, tabella_da_scrivere.Tables(0).Rows(x).Item("data_operazione"))
                        Else
                            ' When the column is missing altogether, data_operazione still gets
                            ' NULL through AddWithValue, as the other dates do.
                            mycommand.Parameters.AddWithValue("@data_operazione", DBNull.Value)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fk_recdest") Then
                            ' fk_recdest and fk_magdest are unguarded Integer keys. A file from a
                            ' setup without destination data simply lacks the columns, and both
                            ' get 0.
                            aggiungi_parametro(mycommand, "@fk_recdest", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fk_recdest"))
                        Else
                            aggiungi_parametro(mycommand, "@fk_recdest", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fk_magdest") Then
                            aggiungi_parametro(mycommand, "@fk_magdest", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fk_magdest"))
                        Else
                            aggiungi_parametro(mycommand, "@fk_magdest", OleDb.OleDbType.Integer, 0)
                        End If


                        If tabella_da_scrivere.Tables(0).Columns.Contains("fk_nomeclatore") Then
                            aggiungi_parametro(mycommand, "@fk_nomeclatore", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fk_nomeclatore"))
                        Else
                            aggiungi_parametro(mycommand, "@fk_nomeclatore", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("id_operazione_precedente") Then
                            ' id_operazione_precedente is copied from the file unchanged. This
                            ' handler does not renumber it, so it keeps whatever value the source
                            ' row had.
                            aggiungi_parametro(mycommand, "@id_operazione_precedente", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("id_operazione_precedente"))
                        Else
                            aggiungi_parametro(mycommand, "@id_operazione_precedente", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fk_lotto_confezionato") Then
                            aggiungi_parametro(mycommand, "@fk_lotto_confezionato", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fk_lotto_confezionato"))
                        Else
                            aggiungi_parametro(mycommand, "@fk_lotto_confezionato", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("nop") Then
                            ' nop is in the unguarded group. nopsian, further down, is guarded by
                            ' IsNumeric, so the two behave differently when a cell is empty.
                            aggiungi_parametro(mycommand, "@nop", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("nop"))
                        Else
                            aggiungi_parametro(mycommand, "@nop", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fkcommittente") Then
                            aggiungi_parametro(mycommand, "@fkcommittente", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fkcommittente"))
                        Else
                            aggiungi_parametro(mycommand, "@fkcommittente", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("ndoc") Then
                            ' ndoc is bound as VarChar, so a document number containing letters or
                            ' separators is stored as it appears in the file.
                            aggiungi_parametro(mycommand, "@ndoc", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("ndoc") & "")
                        Else
                            aggiungi_parametro(mycommand, "@ndoc", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("composizione") Then
                            ' composizione and composizione_prima are bound as LongVarChar, the
                            ' OleDb type for long text values, rather than VarChar. Otherwise they
                            ' follow the same empty-string rules as the other text fields.
                            aggiungi_parametro(mycommand, "@composizione", OleDb.OleDbType.LongVarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("composizione") & "")
                        Else
                            aggiungi_parametro(mycommand, "@composizione", OleDb.OleDbType.LongVarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("composizione_prima") Then
                            aggiungi_parametro(mycommand, "@composizione_prima", OleDb.OleDbType.LongVarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("composizione_prima") & "")
                        Else
                            aggiungi_parametro(mycommand, "@composizione_prima", OleDb.OleDbType.LongVarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("esportasian") Then
                            ' esportasian defaults to False when the column is missing. The file's
                            ' value is passed on when the column is present.
                            aggiungi_parametro(mycommand, "@esportasian", OleDb.OleDbType.Boolean, tabella_da_scrivere.Tables(0).Rows(x).Item("esportasian"))
                        Else
                            aggiungi_parametro(mycommand, "@esportasian", OleDb.OleDbType.Boolean, False)
                        End If


                        If tabella_da_scrivere.Tables(0).Columns.Contains("fk_lotto_confezionamento_dest") Then
                            ' Each Integer and Double field from here on tests IsNumeric before
                            ' using the cell. Example: a cell of 15 passes and is sent as read. An
                            ' empty cell, DBNull or text such as abc fails, and 0 is sent, the
                            ' same value as for a missing column, so afterwards a blank cannot be
                            ' told apart from a real zero.
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("fk_lotto_confezionamento_dest")) Then
                                aggiungi_parametro(mycommand, "@fk_lotto_confezionamento_dest", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fk_lotto_confezionamento_dest"))
                            Else
                                aggiungi_parametro(mycommand, "@fk_lotto_confezionamento_dest", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@fk_lotto_confezionamento_dest", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("nopsian") Then
                            ' nopsian gets 0 both when the cell fails IsNumeric and when the
                            ' column is absent. The two else branches send the same value.
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("nopsian")) Then
                                aggiungi_parametro(mycommand, "@nopsian", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("nopsian"))
                            Else
                                aggiungi_parametro(mycommand, "@nopsian", OleDb.OleDbType.Integer, 0)
                            End If

                        Else
                            aggiungi_parametro(mycommand, "@nopsian", OleDb.OleDbType.Integer, 0)
                        End If


                        If tabella_da_scrivere.Tables(0).Columns.Contains("ctz") Then
                            ' ctz and incvz are Boolean flags with no IsNumeric or IsDate style
                            ' check, unlike the numeric fields around them.
                            aggiungi_parametro(mycommand, "@ctz", OleDb.OleDbType.Boolean, tabella_da_scrivere.Tables(0).Rows(x).Item("ctz"))
                        Else
                            aggiungi_parametro(mycommand, "@ctz", OleDb.OleDbType.Boolean, False)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("incvz") Then
                            aggiungi_parametro(mycommand, "@incvz", OleDb.OleDbType.Boolean, tabella_da_scrivere.Tables(0).Rows(x).Item("incvz"))
                        Else
                            aggiungi_parametro(mycommand, "@incvz", OleDb.OleDbType.Boolean, False)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fktipodoc") Then
                            ' fktipodoc is guarded. A non-numeric type code in the file becomes 0
                            ' rather than being stored.
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("fktipodoc")) Then
                                aggiungi_parametro(mycommand, "@fktipodoc", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fktipodoc"))
                            Else
                                aggiungi_parametro(mycommand, "@fktipodoc", OleDb.OleDbType.Integer, 0)

                            End If

                        Else
                            aggiungi_parametro(mycommand, "@fktipodoc", OleDb.OleDbType.Integer, 0)

                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("codice_committente") Then
                            ' codice_committente and denominazione_committente are text copied
                            ' from the file. They are not checked against fkcommittente, which was
                            ' filled earlier from its own column.
                            aggiungi_parametro(mycommand, "@codice_committente", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("codice_committente") & "")
                        Else
                            aggiungi_parametro(mycommand, "@codice_committente", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("denominazione_committente") Then
                            aggiungi_parametro(mycommand, "@denominazione_committente", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("denominazione_committente") & "")
                        Else
                            aggiungi_parametro(mycommand, "@denominazione_committente", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("ivato") Then
                            ' ivato, pagato and fatturato are three Boolean flags in a row. Each
                            ' defaults to False when its column is absent, so a file without them
                            ' imports every row as not flagged.
                            aggiungi_parametro(mycommand, "@ivato", OleDb.OleDbType.Boolean, tabella_da_scrivere.Tables(0).Rows(x).Item("ivato"))
                        Else
                            aggiungi_parametro(mycommand, "@ivato", OleDb.OleDbType.Boolean, False)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("pagato") Then
                            aggiungi_parametro(mycommand, "@pagato", OleDb.OleDbType.Boolean, tabella_da_scrivere.Tables(0).Rows(x).Item("pagato"))
                        Else
                            aggiungi_parametro(mycommand, "@pagato", OleDb.OleDbType.Boolean, False)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fatturato") Then
                            aggiungi_parametro(mycommand, "@fatturato", OleDb.OleDbType.Boolean, tabella_da_scrivere.Tables(0).Rows(x).Item("fatturato"))
                        Else
                            aggiungi_parametro(mycommand, "@fatturato", OleDb.OleDbType.Boolean, False)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fkfd") Then
                            ' fkfd follows the guarded Integer pattern: the cell when IsNumeric
                            ' accepts it, otherwise 0.
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("fkfd")) Then
                                aggiungi_parametro(mycommand, "@fkfd", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fkfd"))
                            Else
                                aggiungi_parametro(mycommand, "@fkfd", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@fkfd", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("molite") Then
                            ' molite is a Boolean flag. The file's cell is passed on, or False
                            ' when the column is missing.
                            aggiungi_parametro(mycommand, "@molite", OleDb.OleDbType.Boolean, tabella_da_scrivere.Tables(0).Rows(x).Item("molite"))
                        Else
                            aggiungi_parametro(mycommand, "@molite", OleDb.OleDbType.Boolean, False)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("idltrec") Then
                            ' idltrec and idltrecdest are bound as text, not as integers, and each
                            ' gets an empty string when missing.
                            aggiungi_parametro(mycommand, "@idltrec", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("idltrec") & "")
                        Else
                            aggiungi_parametro(mycommand, "@idltrec", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("idltrecdest") Then
                            aggiungi_parametro(mycommand, "@idltrecdest", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("idltrecdest") & "")
                        Else
                            aggiungi_parametro(mycommand, "@idltrecdest", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("pdne") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("pdne")) Then
                                ' pdne is bound as Double, and IsNumeric accepts decimals. The
                                ' file's decimal point is made a comma, as for every Double here,
                                ' so that the culture's conversion reads it as a decimal.
                                aggiungi_parametro(mycommand, "@pdne", OleDb.OleDbType.Double, Replace(tabella_da_scrivere.Tables(0).Rows(x).Item("pdne"), ".", ","))
                            Else
                                ' pdne falls back to 0 when the cell fails IsNumeric, which means
                                ' Replace is never applied to a non-numeric value.
                                aggiungi_parametro(mycommand, "@pdne", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@pdne", OleDb.OleDbType.Double, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("collitot") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("collitot")) Then
                                ' collitot is bound as Double. A value of 4.5 in the file becomes
                                ' 4,5 before binding, while a whole number such as 4 passes
                                ' through Replace unchanged.
                                aggiungi_parametro(mycommand, "@collitot", OleDb.OleDbType.Double, Replace(tabella_da_scrivere.Tables(0).Rows(x).Item("collitot"), ".", ","))
                            Else
                                aggiungi_parametro(mycommand, "@collitot", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@collitot", OleDb.OleDbType.Double, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fkivart") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("fkivart")) Then
                                ' fkivart is guarded by IsNumeric, unlike iva, which is passed
                                ' unguarded near the top.
                                aggiungi_parametro(mycommand, "@fkivart", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fkivart"))
                            Else
                                aggiungi_parametro(mycommand, "@fkivart", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@fkivart", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("poszn") Then
                            ' poszn and targa are plain text fields. An empty string is written
                            ' for a missing element or a missing column.
                            aggiungi_parametro(mycommand, "@poszn", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("poszn") & "")
                        Else
                            aggiungi_parametro(mycommand, "@poszn", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("targa") Then
                            aggiungi_parametro(mycommand, "@targa", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("targa") & "")
                        Else
                            aggiungi_parametro(mycommand, "@targa", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fkimballo") Then
                            ' fkimballo is a guarded Integer. A blank cell becomes 0, the same as
                            ' a file without the column.
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("fkimballo")) Then
                                aggiungi_parametro(mycommand, "@fkimballo", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fkimballo"))
                            Else
                                aggiungi_parametro(mycommand, "@fkimballo", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@fkimballo", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("collic") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("collic")) Then
                                ' collic and collis share collitot's shape: an IsNumeric guard, a
                                ' dot-to-comma swap, a Double binding and 0 otherwise.
                                aggiungi_parametro(mycommand, "@collic", OleDb.OleDbType.Double, Replace(tabella_da_scrivere.Tables(0).Rows(x).Item("collic"), ".", ","))
                            Else
                                aggiungi_parametro(mycommand, "@collic", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@collic", OleDb.OleDbType.Double, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("collis") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("collis")) Then
                                aggiungi_parametro(mycommand, "@collis", OleDb.OleDbType.Double, Replace(tabella_da_scrivere.Tables(0).Rows(x).Item("collis"), ".", ","))
                            Else
                                aggiungi_parametro(mycommand, "@collis", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@collis", OleDb.OleDbType.Double, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("orariocarico") Then
                            ' orariocarico is bound as Date. IsDate accepts a bare time such as
                            ' 08:30 as well as a full date and time, and a cell that fails the
                            ' test becomes NULL.
                            If IsDate(tabella_da_scrivere.Tables(0).Rows(x).Item("orariocarico")) Then
                                aggiungi_parametro(mycommand, "@orariocarico", OleDb.OleDbType.Date, tabella_da_scrivere.Tables(0).Rows(x).Item("orariocarico"))
                            Else
                                mycommand.Parameters.AddWithValue("@orariocarico", DBNull.Value)
                            End If

                        Else
                            mycommand.Parameters.AddWithValue("@orariocarico", DBNull.Value)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("orarioraccolta") Then
                            ' orarioraccolta is bound as VarChar, so its cell is not checked by
                            ' IsDate or converted. It is stored as the text found in the file.
                            aggiungi_parametro(mycommand, "@orarioraccolta", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("orarioraccolta") & "")
                        Else
                            aggiungi_parametro(mycommand, "@orarioraccolta", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("bilancia") Then
                            ' bilancia is text. contatorebilancia, next, is a guarded Integer, so
                            ' the two are validated differently.
                            aggiungi_parametro(mycommand, "@bilancia", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("bilancia") & "")
                        Else
                            aggiungi_parametro(mycommand, "@bilancia", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("contatorebilancia") Then

                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("contatorebilancia")) Then
                                ' contatorebilancia is passed as read when IsNumeric accepts it.
                                ' Otherwise 0 is sent.
                                aggiungi_parametro(mycommand, "@contatorebilancia", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("contatorebilancia"))
                            Else
                                aggiungi_parametro(mycommand, "@contatorebilancia", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@contatorebilancia", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("autofattura1") Then
                            ' autofattura1 and fattura1 are independent Boolean flags. Each is
                            ' taken from its own column or set to False.
                            aggiungi_parametro(mycommand, "@autofattura1", OleDb.OleDbType.Boolean, tabella_da_scrivere.Tables(0).Rows(x).Item("autofattura1"))
                        Else
                            aggiungi_parametro(mycommand, "@autofattura1", OleDb.OleDbType.Boolean, False)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fattura1") Then
                            aggiungi_parametro(mycommand, "@fattura1", OleDb.OleDbType.Boolean, tabella_da_scrivere.Tables(0).Rows(x).Item("fattura1"))
                        Else
                            aggiungi_parametro(mycommand, "@fattura1", OleDb.OleDbType.Boolean, False)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("dataraccolta") Then
                            ' dataraccolta uses the guarded date pattern: IsDate decides between
                            ' the cell and NULL.
                            If IsDate(tabella_da_scrivere.Tables(0).Rows(x).Item("dataraccolta")) Then
                                aggiungi_parametro(mycommand, "@dataraccolta", OleDb.OleDbType.Date, tabella_da_scrivere.Tables(0).Rows(x).Item("dataraccolta"))
                            Else
                                mycommand.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                            End If
                        Else
                            mycommand.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("qtaolio") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("qtaolio")) Then
                                ' Worked example for the guarded Double fields: a qtaolio cell of
                                ' 120.75 passes IsNumeric, Replace turns it into 120,75, and that
                                ' text goes to aggiungi_parametro as Double. A cell reading n/a
                                ' fails IsNumeric, and 0 is sent without Replace being tried.
                                aggiungi_parametro(mycommand, "@qtaolio", OleDb.OleDbType.Double, Replace(tabella_da_scrivere.Tables(0).Rows(x).Item("qtaolio"), ".", ","))
                            Else
                                aggiungi_parametro(mycommand, "@qtaolio", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@qtaolio", OleDb.OleDbType.Double, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("qtasansa") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("qtasansa")) Then
                                ' qtasansa and qtaacqua repeat the qtaolio pattern. Each cell is
                                ' checked on its own, so one quantity can be 0 while the others
                                ' keep their values.
                                aggiungi_parametro(mycommand, "@qtasansa", OleDb.OleDbType.Double, Replace(tabella_da_scrivere.Tables(0).Rows(x).Item("qtasansa"), ".", ","))
                            Else
                                aggiungi_parametro(mycommand, "@qtasansa", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@qtasansa", OleDb.OleDbType.Double, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("qtaacqua") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("qtaacqua")) Then
                                aggiungi_parametro(mycommand, "@qtaacqua", OleDb.OleDbType.Double, Replace(tabella_da_scrivere.Tables(0).Rows(x).Item("qtaacqua"), ".", ","))
                            Else
                                aggiungi_parametro(mycommand, "@qtaacqua", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@qtaacqua", OleDb.OleDbType.Double, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fklinea") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("fklinea")) Then
                                ' fklinea is a guarded Integer key with the usual default of 0.
                                aggiungi_parametro(mycommand, "@fklinea", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fklinea"))
                            Else
                                aggiungi_parametro(mycommand, "@fklinea", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@fklinea", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("qtamol") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("qtamol")) Then
                                ' qtamol and qtadamol are guarded Doubles with the comma swap.
                                ' Neither is computed from the other here; both come straight from
                                ' the file.
                                aggiungi_parametro(mycommand, "@qtamol", OleDb.OleDbType.Double, Replace(tabella_da_scrivere.Tables(0).Rows(x).Item("qtamol"), ".", ","))
                            Else
                                aggiungi_parametro(mycommand, "@qtamol", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@qtamol", OleDb.OleDbType.Double, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("qtadamol") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("qtadamol")) Then
                                aggiungi_parametro(mycommand, "@qtadamol", OleDb.OleDbType.Double, Replace(tabella_da_scrivere.Tables(0).Rows(x).Item("qtadamol"), ".", ","))
                            Else
                                aggiungi_parametro(mycommand, "@qtadamol", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@qtadamol", OleDb.OleDbType.Double, 0)
                        End If


                        If tabella_da_scrivere.Tables(0).Columns.Contains("fkfondipendenti") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("fkfondipendenti")) Then
                                ' fkfondipendenti and fkrgfdpend are guarded Integer keys. A
                                ' non-numeric cell becomes 0.
                                aggiungi_parametro(mycommand, "@fkfondipendenti", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fkfondipendenti"))
                            Else
                                aggiungi_parametro(mycommand, "@fkfondipendenti", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@fkfondipendenti", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fkrgfdpend") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("fkrgfdpend")) Then
                                aggiungi_parametro(mycommand, "@fkrgfdpend", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fkrgfdpend"))
                            Else
                                aggiungi_parametro(mycommand, "@fkrgfdpend", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@fkrgfdpend", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fkrecmol") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("fkrecmol")) Then
                                ' fkrecmol is a guarded Integer, defaulting to 0 when the cell or
                                ' the column is missing.
                                aggiungi_parametro(mycommand, "@fkrecmol", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fkrecmol"))
                            Else
                                aggiungi_parametro(mycommand, "@fkrecmol", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@fkrecmol", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("moltrac") Then
                            ' moltrac is a Boolean flag passed as read, or False without a column.
                            aggiungi_parametro(mycommand, "@moltrac", OleDb.OleDbType.Boolean, tabella_da_scrivere.Tables(0).Rows(x).Item("moltrac"))
                        Else
                            aggiungi_parametro(mycommand, "@moltrac", OleDb.OleDbType.Boolean, False)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("datamol") Then
                            If IsDate(tabella_da_scrivere.Tables(0).Rows(x).Item("datamol")) Then
                                ' datamol uses the guarded date pattern: a cell that IsDate
                                ' rejects becomes NULL rather than an error.
                                aggiungi_parametro(mycommand, "@datamol", OleDb.OleDbType.Date, tabella_da_scrivere.Tables(0).Rows(x).Item("datamol"))
                            Else
                                mycommand.Parameters.AddWithValue("@datamol", DBNull.Value)
                            End If
                        Else
                            mycommand.Parameters.AddWithValue("@datamol", DBNull.Value)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("rifdoctrac") Then
                            ' rifdoctrac is text, with an empty-string default.
                            aggiungi_parametro(mycommand, "@rifdoctrac", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("rifdoctrac") & "")
                        Else
                            aggiungi_parametro(mycommand, "@rifdoctrac", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("idop_causale") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("idop_causale")) Then
                                ' idop_causale is a guarded Integer. causale_documento, the text
                                ' field near the top, is filled separately.
                                aggiungi_parametro(mycommand, "@idop_causale", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("idop_causale"))
                            Else
                                aggiungi_parametro(mycommand, "@idop_causale", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@idop_causale", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("resa_olio_1") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("resa_olio_1")) Then
                                ' The three resa fields share this shape. The check is made per
                                ' cell, not per column, so a row whose resa_olio_1 is blank gets 0
                                ' while other rows keep their values.
                                aggiungi_parametro(mycommand, "@resa_olio_1", OleDb.OleDbType.Double, Replace(tabella_da_scrivere.Tables(0).Rows(x).Item("resa_olio_1"), ".", ","))
                            Else
                                aggiungi_parametro(mycommand, "@resa_olio_1", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@resa_olio_1", OleDb.OleDbType.Double, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("resa_sansa_1") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("resa_sansa_1")) Then
                                aggiungi_parametro(mycommand, "@resa_sansa_1", OleDb.OleDbType.Double, Replace(tabella_da_scrivere.Tables(0).Rows(x).Item("resa_sansa_1"), ".", ","))
                            Else
                                aggiungi_parametro(mycommand, "@resa_sansa_1", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@resa_sansa_1", OleDb.OleDbType.Double, 0)
                        End If


                        If tabella_da_scrivere.Tables(0).Columns.Contains("resa_acqua_1") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("resa_acqua_1")) Then
                                ' resa_acqua_1 finishes the trio of resa Doubles, with the same
                                ' guard and comma swap as the other two.
                                aggiungi_parametro(mycommand, "@resa_acqua_1", OleDb.OleDbType.Double, Replace(tabella_da_scrivere.Tables(0).Rows(x).Item("resa_acqua_1"), ".", ","))
                            Else
                                aggiungi_parametro(mycommand, "@resa_acqua_1", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@resa_acqua_1", OleDb.OleDbType.Double, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("idtracciamol") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("idtracciamol")) Then
                                ' idtracciamol is a guarded Integer key.
                                aggiungi_parametro(mycommand, "@idtracciamol", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("idtracciamol"))
                            Else
                                aggiungi_parametro(mycommand, "@idtracciamol", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@idtracciamol", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("rifcodmol") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("rifcodmol")) Then
                                ' rifcodmol is bound as Integer and guarded, so a code containing
                                ' letters in the file is replaced by 0 rather than stored.
                                aggiungi_parametro(mycommand, "@rifcodmol", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("rifcodmol"))
                            Else
                                aggiungi_parametro(mycommand, "@rifcodmol", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@rifcodmol", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("emricv") Then
                            ' emricv and vendittracc are Boolean flags. Each defaults to False
                            ' when its column is absent.
                            aggiungi_parametro(mycommand, "@emricv", OleDb.OleDbType.Boolean, tabella_da_scrivere.Tables(0).Rows(x).Item("emricv"))
                        Else
                            aggiungi_parametro(mycommand, "@emricv", OleDb.OleDbType.Boolean, False)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("vendittracc") Then
                            aggiungi_parametro(mycommand, "@vendittracc", OleDb.OleDbType.Boolean, tabella_da_scrivere.Tables(0).Rows(x).Item("vendittracc"))
                        Else
                            aggiungi_parametro(mycommand, "@vendittracc", OleDb.OleDbType.Boolean, False)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fktrasp11") Then
                            ' fktrasp11 is a guarded Integer with the usual 0 default.
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("fktrasp11")) Then
                                aggiungi_parametro(mycommand, "@fktrasp11", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fktrasp11"))
                            Else
                                aggiungi_parametro(mycommand, "@fktrasp11", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@fktrasp11", OleDb.OleDbType.Integer, 0)
                        End If


                        If tabella_da_scrivere.Tables(0).Columns.Contains("dataop1") Then
                            ' dataop1 uses the guarded date pattern, like data and datamol.
                            If IsDate(tabella_da_scrivere.Tables(0).Rows(x).Item("dataop1")) Then
                                aggiungi_parametro(mycommand, "@dataop1", OleDb.OleDbType.Date, tabella_da_scrivere.Tables(0).Rows(x).Item("dataop1"))
                            Else
                                mycommand.Parameters.AddWithValue("@dataop1", DBNull.Value)
                            End If

                        Else
                            mycommand.Parameters.AddWithValue("@dataop1", DBNull.Value)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fkartmol") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("fkartmol")) Then
                                ' fkartmol is a guarded Integer key.
                                aggiungi_parametro(mycommand, "@fkartmol", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fkartmol"))
                            Else
                                aggiungi_parametro(mycommand, "@fkartmol", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@fkartmol", OleDb.OleDbType.Integer, 0)
                        End If


                        If tabella_da_scrivere.Tables(0).Columns.Contains("annatamol") Then
                            ' annatamol mirrors annata: it is stored as text, with an empty string
                            ' when missing.
                            aggiungi_parametro(mycommand, "@annatamol", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("annatamol") & "")
                        Else
                            aggiungi_parametro(mycommand, "@annatamol", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("colore") Then
                            aggiungi_parametro(mycommand, "@colore", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("colore") & "")
                        Else
                            aggiungi_parametro(mycommand, "@colore", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("taglia") Then
                            ' colore and taglia are plain text fields, stored as they are in the
                            ' file.
                            aggiungi_parametro(mycommand, "@taglia", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("taglia") & "")
                        Else
                            aggiungi_parametro(mycommand, "@taglia", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("barcode1") Then
                            ' barcode1 is text, so leading zeros in a code such as 0012 are kept.
                            ' A numeric binding would drop them.
                            aggiungi_parametro(mycommand, "@barcode1", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("barcode1") & "")
                        Else
                            aggiungi_parametro(mycommand, "@barcode1", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("confezionato") Then
                            ' confezionato is a Boolean flag, defaulting to False.
                            aggiungi_parametro(mycommand, "@confezionato", OleDb.OleDbType.Boolean, tabella_da_scrivere.Tables(0).Rows(x).Item("confezionato"))
                        Else
                            aggiungi_parametro(mycommand, "@confezionato", OleDb.OleDbType.Boolean, False)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("caricoimb") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("caricoimb")) Then
                                ' caricoimb and scaricoimb are guarded Doubles with the comma
                                ' swap. Unlike carico and scarico, these two pass through
                                ' IsNumeric first.
                                aggiungi_parametro(mycommand, "@caricoimb", OleDb.OleDbType.Double, Replace(tabella_da_scrivere.Tables(0).Rows(x).Item("caricoimb"), ".", ","))
                            Else
                                aggiungi_parametro(mycommand, "@caricoimb", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@caricoimb", OleDb.OleDbType.Double, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("scaricoimb") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("scaricoimb")) Then
                                aggiungi_parametro(mycommand, "@scaricoimb", OleDb.OleDbType.Double, Replace(tabella_da_scrivere.Tables(0).Rows(x).Item("scaricoimb"), ".", ","))
                            Else
                                aggiungi_parametro(mycommand, "@scaricoimb", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@scaricoimb", OleDb.OleDbType.Double, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fktracciaimb") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("fktracciaimb")) Then
                                ' fktracciaimb is a guarded Integer key.
                                aggiungi_parametro(mycommand, "@fktracciaimb", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fktracciaimb"))
                            Else
                                aggiungi_parametro(mycommand, "@fktracciaimb", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@fktracciaimb", OleDb.OleDbType.Integer, 0)
                        End If


                        If tabella_da_scrivere.Tables(0).Columns.Contains("datacert") Then
                            If IsDate(tabella_da_scrivere.Tables(0).Rows(x).Item("datacert")) Then
                                ' datacert uses the guarded date pattern. A missing or unparseable
                                ' certificate date is stored as NULL.
                                aggiungi_parametro(mycommand, "@datacert", OleDb.OleDbType.Date, tabella_da_scrivere.Tables(0).Rows(x).Item("datacert"))
                            Else
                                mycommand.Parameters.AddWithValue("@datacert", DBNull.Value)
                            End If
                        Else
                            mycommand.Parameters.AddWithValue("@datacert", DBNull.Value)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("numerocert") Then
                            ' numerocert is text, so a certificate number with letters or
                            ' separators is kept as it appears.
                            aggiungi_parametro(mycommand, "@numerocert", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("numerocert") & "")
                        Else
                            aggiungi_parametro(mycommand, "@numerocert", OleDb.OleDbType.VarChar, "")
                        End If


                        If tabella_da_scrivere.Tables(0).Columns.Contains("coldal") Then
                            ' coldal and colal are text fields. This handler does not compare them
                            ' or check them against each other.
                            aggiungi_parametro(mycommand, "@coldal", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("coldal") & "")
                        Else
                            aggiungi_parametro(mycommand, "@coldal", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("colal") Then
                            aggiungi_parametro(mycommand, "@colal", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("colal") & "")
                        Else
                            aggiungi_parametro(mycommand, "@colal", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("capctconf") Then
                            ' capctconf is a guarded Double with the comma swap.
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("capctconf")) Then
                                aggiungi_parametro(mycommand, "@capctconf", OleDb.OleDbType.Double, Replace(tabella_da_scrivere.Tables(0).Rows(x).Item("capctconf"), ".", ","))
                            Else
                                aggiungi_parametro(mycommand, "@capctconf", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@capctconf", OleDb.OleDbType.Double, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fksottoimballom") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("fksottoimballom")) Then
                                ' fksottoimballom is a guarded Integer, defaulting to 0.
                                aggiungi_parametro(mycommand, "@fksottoimballom", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fksottoimballom"))
                            Else
                                aggiungi_parametro(mycommand, "@fksottoimballom", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@fksottoimballom", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("codusc") Then
                            ' codusc is text, with an empty-string default.
                            aggiungi_parametro(mycommand, "@codusc", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("codusc") & "")
                        Else
                            aggiungi_parametro(mycommand, "@codusc", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("valoretotale") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("valoretotale")) Then
                                ' valoretotale is copied from the file after the comma swap. It is
                                ' not derived here from any other field of the row.
                                aggiungi_parametro(mycommand, "@valoretotale", OleDb.OleDbType.Double, Replace(tabella_da_scrivere.Tables(0).Rows(x).Item("valoretotale"), ".", ","))
                            Else
                                aggiungi_parametro(mycommand, "@valoretotale", OleDb.OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@valoretotale", OleDb.OleDbType.Double, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("bloccaeliminazione") Then
                            ' bloccaeliminazione is a Boolean passed as read. It defaults to False
                            ' when the file has no such column.
                            aggiungi_parametro(mycommand, "@bloccaeliminazione", OleDb.OleDbType.Boolean, tabella_da_scrivere.Tables(0).Rows(x).Item("bloccaeliminazione"))
                        Else
                            aggiungi_parametro(mycommand, "@bloccaeliminazione", OleDb.OleDbType.Boolean, False)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("lottorecipiente") Then
                            ' lottorecipiente is text, with an empty-string default.
                            aggiungi_parametro(mycommand, "@lottorecipiente", OleDb.OleDbType.VarChar, tabella_da_scrivere.Tables(0).Rows(x).Item("lottorecipiente") & "")
                        Else
                            aggiungi_parametro(mycommand, "@lottorecipiente", OleDb.OleDbType.VarChar, "")
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("fkpagproduttori") Then
                            ' fkpagproduttori is a guarded Integer key.
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("fkpagproduttori")) Then
                                aggiungi_parametro(mycommand, "@fkpagproduttori", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("fkpagproduttori"))
                            Else
                                aggiungi_parametro(mycommand, "@fkpagproduttori", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@fkpagproduttori", OleDb.OleDbType.Integer, 0)
                        End If

                        If tabella_da_scrivere.Tables(0).Columns.Contains("annopagprod") Then
                            If IsNumeric(tabella_da_scrivere.Tables(0).Rows(x).Item("annopagprod")) Then

                                ' This last block fills the final placeholder of VALUES. A field
                                ' added to cmd_Text must be appended at the end of both lists in
                                ' the string and gain its own block here, in the same position.
                                aggiungi_parametro(mycommand, "@annopagprod", OleDb.OleDbType.Integer, tabella_da_scrivere.Tables(0).Rows(x).Item("annopagprod"))
                            Else
                                aggiungi_parametro(mycommand, "@annopagprod", OleDb.OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(mycommand, "@annopagprod", OleDb.OleDbType.Integer, 0)
                        End If


                        ' CommandText is assigned after the parameters. The order of these two
                        ' steps does not matter, because nothing is sent to the database until
                        ' ExecuteNonQuery.
                        mycommand.CommandText = cmd_Text
                        ' Runs inside tr. A provider error, such as a duplicate key or a value it
                        ' cannot convert, throws here and jumps to the Catch, which abandons the
                        ' remaining rows and files and rolls back those already inserted.
                        mycommand.ExecuteNonQuery()

                        ' This only drops the reference. The next row builds a new command of its
                        ' own.
                        mycommand = Nothing
                    Next

                    ' The reader is closed once all rows of this file have been inserted. ReadXml
                    ' has already pulled the whole file into the DataSet by this point.
                    xmlFile_da_aprire.Close()
                    xmlFile_da_aprire = Nothing
                    ' Dropping the DataSet reference here leaves the next file to start from a new
                    ' DataSet.
                    tabella_da_scrivere = Nothing
                Next

                ' The commit happens once, after the last file, so the import is all-or-nothing
                ' across the folder. A folder with no files commits an empty transaction and still
                ' shows the success message.
                tr.Commit()


                ' The connection is closed and cleared before the message box, so it is released
                ' while the user reads the message.
                db.Close()
                db = Nothing
                ' Reached only after a successful commit. The message does not report how many
                ' rows or files were imported.
                MsgBox("Importazione terminata con successo", MsgBoxStyle.Information, "DrateZo")

            Else
                ' Cancelling the folder dialog lands here. The transaction was begun before the
                ' dialog, so it is rolled back with nothing written, and then the connection
                ' closes. No message is shown on this path.
                tr.Rollback()
                db.Close()
            End If

        Catch ex As Exception
            ' Exceptions from reading files, inferring the schema, building parameters or
            ' ExecuteNonQuery arrive here. Rolling back undoes every row inserted so far, across
            ' all files.
            tr.Rollback()
            tr = Nothing
            db.Close()
            db = Nothing
            ' Only the exception's message is shown. It does not say which file or row caused the
            ' failure.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
End Class
