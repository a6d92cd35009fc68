Imports System.Data.OleDb
Imports ixtelio

Imports System.Data
Imports System.IO
Imports System.Xml
Partial Public Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports every row of every file in a chosen folder into magazzino, all inside one
    ''' transaction, then reconfigures the document counters for the year in
    ''' My.Settings.anno_esercizio_incorso. A failure on any row of any file rolls back the rows of
    ''' all files.
    ''' </summary>
    Private Sub ImportaDaXmlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaDaXmlToolStripMenuItem.Click

        ' The connection is opened outside the Try, so a failure to open is not caught by this
        ' handler and shows no message box from it.
        Dim cn As New OleDbConnection(qualera.stringa_di_connesione)
        ' Stays Nothing until BeginTransaction runs below. The commit, both rollbacks and every
        ' insert command use this single transaction object, so every row written by this handler
        ' belongs to it.
        Dim tr As OleDbTransaction = Nothing
        ' One connection serves every insert of every file. It is opened before the user is asked
        ' to confirm, so the question and the folder dialog both appear while it is already open.
        cn.Open()

        Try

            ' MsgBox returns a MsgBoxResult, held here in an Integer. With YesNo buttons the only
            ' other answer is Yes, so any answer but No goes on to the folder choice.
            Dim r As Integer = MsgBox("Vuoi procedere?", MsgBoxStyle.YesNo, "DrateZo")
            If r = MsgBoxResult.No Then
                ' Leaving here happens before BeginTransaction, so no row is written and the
                ' document counters are not touched.
                Exit Sub
            End If

            ' SelectedPath of this dialog is read twice below, once to list the folder and once to
            ' build each file's path, so both refer to the same folder.
            Dim fdl As New FolderBrowserDialog


            ' The transaction starts before the folder is chosen. Every insert from every file
            ' runs in it, and nothing is committed until the last file is done.
            tr = cn.BeginTransaction
            ' Only OK leads to the import. Cancel, or closing the dialog, goes to the Else branch
            ' at the end, which rolls back the transaction begun just above.
            If fdl.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' DirectoryInfo is used only to list the files. Each file is opened later by
                ' joining SelectedPath and the file name with a forward slash, which Windows path
                ' handling accepts as a separator.
                Dim di As New DirectoryInfo(fdl.SelectedPath)
                ' GetFiles returns every file in the folder, whatever its extension, without
                ' subfolders. A file that is not readable XML throws in ReadXml and rolls back the
                ' whole import.
                Dim Fi() As FileInfo = di.GetFiles()
                Dim file As FileInfo
                ' Files are taken in the order GetFiles returns them, and .NET does not promise
                ' any sort order, so rows from different files can be inserted in any relative
                ' order. An empty folder skips this loop and goes straight to the commit, the
                ' counter step and the success message.
                For Each file In Fi

                    ' A fresh DataSet per file means the schema is inferred again for each file.
                    ' The Columns.Contains checks below therefore apply per file: one file can
                    ' supply a field that another leaves to its default.
                    Dim di_prodotto As New DataSet
                    ' The reader uses default XmlReaderSettings, which in .NET 4.0 prohibit DTD
                    ' processing. A file with a DOCTYPE throws and cancels the whole import.
                    Dim xr As XmlReader = XmlReader.Create(fdl.SelectedPath + "/" + file.Name, New XmlReaderSettings)

                    ' With a reader and no mode, ReadXml uses XmlReadMode.Auto: it reads an inline
                    ' schema if the file has one, and otherwise infers a schema in which every
                    ' column is a String. For example,
                    ' <movimenti><movimento><carico>12.5</carico></movimento></movimenti> gives a
                    ' table movimento whose carico column holds the text "12.5". Attributes of the
                    ' row element also become columns. A row that lacks an element other rows have
                    ' holds DBNull in that column.
                    di_prodotto.ReadXml(xr)

                    ' Only the first table inferred from the file is imported, and any further
                    ' tables are ignored. A file with no elements at all has no Tables(0) and
                    ' throws. A first table with no rows inserts nothing.
                    For i1 As Integer = 0 To di_prodotto.Tables(0).Rows.Count - 1

                        ' The column list and the VALUES list correspond one to one. With OleDb
                        ' and CommandType.Text, parameters bind by position in the order they are
                        ' added, not by name. Adding, removing or moving a field therefore needs
                        ' the same change in the column list, in VALUES and in the order of the
                        ' aggiungi_parametro calls below.
                        Dim query As String = "INSERT INTO magazzino (id_magazzino,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,data,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,data_operazione,fk_recdest,fk_magdest,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fkcommittente,ndoc,composizione,composizione_prima,esportasian,fk_lotto_confezionamento_dest,nopsian,ctz,incvz,fktipodoc,codice_committente,denominazione_committente,ivato,pagato,fatturato,fkfd,molite,idltrec,idltrecdest,pdne,collitot,fkivart,poszn,targa,fkimballo,collic,collis,orariocarico,orarioraccolta,bilancia,contatorebilancia,autofattura1,fattura1,dataraccolta,qtaolio,qtasansa,qtaacqua,fklinea,qtamol,qtadamol,fkfondipendenti,fkrgfdpend,fkrecmol,moltrac,datamol,rifdoctrac,idop_causale,resa_olio_1,resa_sansa_1,resa_acqua_1,idtracciamol,rifcodmol,emricv,vendittracc,fktrasp11,dataop1,fkartmol,annatamol,colore,taglia,barcode1,confezionato,caricoimb,scaricoimb,fktracciaimb,datacert,numerocert,coldal,colal,capctconf,fksottoimballom,codusc,valoretotale,bloccaeliminazione,lottorecipiente,fkpagproduttori,annopagprod) VALUES (@id_magazzino,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@data,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@data_operazione,@fk_recdest,@fk_magdest,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fkcommittente,@ndoc,@composizione,@composizione_prima,@esportasian,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fktipodoc,@codice_committente,@denominazione_committente,@ivato,@pagato,@fatturato,@fkfd,@molite,@idltrec,@idltrecdest,@pdne,@collitot,@fkivart,@poszn,@targa,@fkimballo,@collic,@collis,@orariocarico,@orarioraccolta,@bilancia,@contatorebilancia,@autofattura1,@fattura1,@dataraccolta,@qtaolio,@qtasansa,@qtaacqua,@fklinea,@qtamol,@qtadamol,@fkfondipendenti,@fkrgfdpend,@fkrecmol,@moltrac,@datamol,@rifdoctrac,@idop_causale,@resa_olio_1,@resa_sansa_1,@resa_acqua_1,@idtracciamol,@rifcodmol,@emricv,@vendittracc,@fktrasp11,@dataop1,@fkartmol,@annatamol,@colore,@taglia,@barcode1,@confezionato,@caricoimb,@scaricoimb,@fktracciaimb,@datacert,@numerocert,@coldal,@colal,@capctconf,@fksottoimballom,@codusc,@valoretotale,@bloccaeliminazione,@lottorecipiente,@fkpagproduttori,@annopagprod)"
                        ' A new command per row keeps the parameter collection empty at the start
                        ' of each row. Reusing one command would append a second set of parameters
                        ' and shift every position.
                        Dim cmd As New OleDbCommand


                        ' Each row's command is bound to the single connection opened at the top,
                        ' so every row shares that connection's pending transaction.
                        cmd.Connection = cn
                        ' OleDb requires a command on a connection with an open transaction to
                        ' carry that transaction. Without this assignment, ExecuteNonQuery raises
                        ' an InvalidOperationException and the whole import rolls back.
                        cmd.Transaction = tr


                        ' Pattern for integer fields: a column missing from the file gives 0. When
                        ' the column exists, its value is passed as read, with no numeric check.
                        ' Here that means every row of a file without id_magazzino is inserted
                        ' with id 0.
                        If di_prodotto.Tables(0).Columns.Contains("id_magazzino") Then
                            ' The id is taken from the file rather than generated, so a row keeps
                            ' whatever id_magazzino its source gave it, as text under an inferred
                            ' schema. Nothing here compares it with ids already in magazzino or
                            ' with ids in other files of the same folder.
                            aggiungi_parametro(cmd, "@id_magazzino", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("id_magazzino"))
                        Else
                            aggiungi_parametro(cmd, "@id_magazzino", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fk_anagrafica") Then
                            ' Unguarded integer. A row where fk_anagrafica is absent while other
                            ' rows of the file have it carries DBNull, and that DBNull reaches
                            ' aggiungi_parametro as it is. Only a column missing from the whole
                            ' file becomes 0.
                            aggiungi_parametro(cmd, "@fk_anagrafica", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fk_anagrafica"))
                        Else
                            aggiungi_parametro(cmd, "@fk_anagrafica", OleDbType.Integer, 0)
                        End If


                        ' The & "" turns a DBNull or empty element into the empty string, because
                        ' VB string concatenation treats DBNull as empty. The text parameter
                        ' therefore never receives DBNull.
                        If di_prodotto.Tables(0).Columns.Contains("denominazione_anagrafica") Then
                            aggiungi_parametro(cmd, "@denominazione_anagrafica", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("denominazione_anagrafica") & "")
                        Else
                            ' A column missing from the file gives the empty string, not NULL.
                            ' Text fields written by this import are therefore stored as "", and a
                            ' SQL test for IS NULL will not match them.
                            aggiungi_parametro(cmd, "@denominazione_anagrafica", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("codice_anagrafica") Then
                            ' codice_anagrafica is kept as text, unlike the numeric fk_anagrafica
                            ' before it. Nothing checks that the code and the key refer to the
                            ' same record.
                            aggiungi_parametro(cmd, "@codice_anagrafica", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("codice_anagrafica") & "")
                        Else
                            aggiungi_parametro(cmd, "@codice_anagrafica", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fk_articolo") Then
                            ' fk_articolo and codice_articolo are read independently. A file can
                            ' carry one without the other, and the missing one falls back to 0 or
                            ' "" on its own.
                            aggiungi_parametro(cmd, "@fk_articolo", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fk_articolo"))
                        Else
                            aggiungi_parametro(cmd, "@fk_articolo", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("codice_articolo") Then
                            aggiungi_parametro(cmd, "@codice_articolo", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("codice_articolo") & "")
                        Else
                            aggiungi_parametro(cmd, "@codice_articolo", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("descrizione_articolo") Then
                            ' The description comes only from the file. No article row in the
                            ' database is read to fill or check it.
                            aggiungi_parametro(cmd, "@descrizione_articolo", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("descrizione_articolo") & "")
                        Else
                            aggiungi_parametro(cmd, "@descrizione_articolo", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("um") Then
                            ' um is kept as the text in the file, with no list of allowed units
                            ' checked here.
                            aggiungi_parametro(cmd, "@um", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("um") & "")
                        Else
                            aggiungi_parametro(cmd, "@um", OleDbType.VarChar, "")
                        End If


                        ' Pattern for decimal fields: the value is turned into text and every "."
                        ' is replaced by ",". For example "12.5" becomes "12,5" before it is bound
                        ' as Double. This relies on the current culture using the comma as its
                        ' decimal separator. A value written with a thousands point, such as
                        ' "1.234,5", would become "1,234,5".
                        If di_prodotto.Tables(0).Columns.Contains("carico") Then
                            ' Replace needs a String, so the cell is converted first. A row where
                            ' carico is absent while other rows of the same file have it holds
                            ' DBNull, that conversion throws, and the whole import rolls back. The
                            ' guarded decimal fields further down avoid this with an IsNumeric
                            ' test first.
                            aggiungi_parametro(cmd, "@carico", OleDbType.Double, Replace(di_prodotto.Tables(0).Rows(i1)("carico"), ".", ","))
                        Else
                            ' A missing decimal column gives 0, not NULL. An absent quantity
                            ' therefore counts as zero, not as unknown.
                            aggiungi_parametro(cmd, "@carico", OleDbType.Double, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("scarico") Then
                            ' carico and scarico are read separately. A row can carry both as
                            ' non-zero, and neither is derived from the other here.
                            aggiungi_parametro(cmd, "@scarico", OleDbType.Double, Replace(di_prodotto.Tables(0).Rows(i1)("scarico"), ".", ","))
                        Else
                            aggiungi_parametro(cmd, "@scarico", OleDbType.Double, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("prezzo_netto") Then
                            ' For example, a price of "12.50" is bound as "12,50", while "12" has
                            ' no point and passes unchanged.
                            aggiungi_parametro(cmd, "@prezzo_netto", OleDbType.Double, Replace(di_prodotto.Tables(0).Rows(i1)("prezzo_netto"), ".", ","))
                        Else
                            aggiungi_parametro(cmd, "@prezzo_netto", OleDbType.Double, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("iva") Then
                            ' iva follows the same decimal path as the quantities, so "22" stays
                            ' "22" and "4.5" becomes "4,5".
                            aggiungi_parametro(cmd, "@iva", OleDbType.Double, Replace(di_prodotto.Tables(0).Rows(i1)("iva"), ".", ","))
                        Else
                            aggiungi_parametro(cmd, "@iva", OleDbType.Double, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("causale_documento") Then
                            ' causale_documento is free text here. No table of allowed causals is
                            ' consulted.
                            aggiungi_parametro(cmd, "@causale_documento", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("causale_documento") & "")
                        Else
                            aggiungi_parametro(cmd, "@causale_documento", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fk_testata_documento") Then
                            ' fk_testata_documento and fk_rigo_documento are copied from the file
                            ' as they are. Nothing checks that the document header or line exists
                            ' in this database.
                            aggiungi_parametro(cmd, "@fk_testata_documento", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fk_testata_documento"))
                        Else
                            aggiungi_parametro(cmd, "@fk_testata_documento", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fk_rigo_documento") Then
                            aggiungi_parametro(cmd, "@fk_rigo_documento", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fk_rigo_documento"))
                        Else
                            aggiungi_parametro(cmd, "@fk_rigo_documento", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("anno") Then
                            ' anno comes from each row of the file. It has no link to
                            ' My.Settings.anno_esercizio_incorso, which alone decides the year
                            ' used when the counters are reconfigured after the commit.
                            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("anno"))
                        Else
                            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, 0)
                        End If


                        ' Pattern for guarded date fields: a value that IsDate rejects, including
                        ' an empty element, is stored as NULL instead of failing the row. A
                        ' missing column is also stored as NULL, because there is no sensible
                        ' default date.
                        If di_prodotto.Tables(0).Columns.Contains("data") Then
                            ' IsDate parses text by the current culture's rules and returns False
                            ' for DBNull and for the empty string. Such a cell therefore takes the
                            ' NULL branch instead of failing the row.
                            If IsDate(di_prodotto.Tables(0).Rows(i1)("data")) Then
                                ' What is handed over is the same cell value that passed IsDate,
                                ' not a Date converted here. @data is the seventeenth placeholder
                                ' in VALUES, and this call fills that position.
                                aggiungi_parametro(cmd, "@data", OleDbType.Date, di_prodotto.Tables(0).Rows(i1)("data"))
                            Else
                                ' DBNull goes through AddWithValue instead of aggiungi_parametro.
                                ' It still takes its place in the positional order, so it must
                                ' stay exactly here in the sequence.
                                cmd.Parameters.AddWithValue("@data", DBNull.Value)
                            End If
                        Else
                            cmd.Parameters.AddWithValue("@data", DBNull.Value)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fk_listino") Then
                            ' fk_listino is unguarded like fk_anagrafica. Text from the file goes
                            ' on unchanged, and only a column missing from the whole file becomes
                            ' 0.
                            aggiungi_parametro(cmd, "@fk_listino", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fk_listino"))
                        Else
                            aggiungi_parametro(cmd, "@fk_listino", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("annotazione") Then
                            ' annotazione is bound as VarChar, unlike composizione further down,
                            ' which uses LongVarChar for longer text.
                            aggiungi_parametro(cmd, "@annotazione", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("annotazione") & "")
                        Else
                            aggiungi_parametro(cmd, "@annotazione", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fk_magazzino") Then
                            ' fk_magazzino is passed as read from the file. Nothing here limits
                            ' which store a row may point at.
                            aggiungi_parametro(cmd, "@fk_magazzino", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fk_magazzino"))
                        Else
                            aggiungi_parametro(cmd, "@fk_magazzino", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("cod_lotto") Then
                            ' cod_lotto is text, so a lot code with letters or separators is
                            ' accepted as it stands.
                            aggiungi_parametro(cmd, "@cod_lotto", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("cod_lotto") & "")
                        Else
                            aggiungi_parametro(cmd, "@cod_lotto", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fk_catsian") Then
                            ' fk_catsian and fk_orsian are unguarded integers. An element present
                            ' but empty in the file is passed on rather than replaced by 0.
                            aggiungi_parametro(cmd, "@fk_catsian", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fk_catsian"))
                        Else
                            aggiungi_parametro(cmd, "@fk_catsian", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fk_orsian") Then
                            aggiungi_parametro(cmd, "@fk_orsian", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fk_orsian"))
                        Else
                            aggiungi_parametro(cmd, "@fk_orsian", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fk_orspecsian") Then
                            ' Although its name starts like the other keys, fk_orspecsian is bound
                            ' as VarChar. Its value goes through the & "" step and is never
                            ' replaced by 0.
                            aggiungi_parametro(cmd, "@fk_orspecsian", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("fk_orspecsian") & "")
                        Else
                            aggiungi_parametro(cmd, "@fk_orspecsian", OleDbType.VarChar, "")
                        End If


                        ' Pattern for flag fields: when the column exists, its text is passed as
                        ' read with no check. Only a missing column falls back to False.
                        If di_prodotto.Tables(0).Columns.Contains("ps") Then
                            ' As with the unguarded integers, an empty element or a DBNull cell is
                            ' passed on unchanged. Only a column missing from the whole file gives
                            ' False.
                            aggiungi_parametro(cmd, "@ps", OleDbType.Boolean, di_prodotto.Tables(0).Rows(i1)("ps"))
                        Else
                            aggiungi_parametro(cmd, "@ps", OleDbType.Boolean, False)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("ef") Then
                            aggiungi_parametro(cmd, "@ef", OleDbType.Boolean, di_prodotto.Tables(0).Rows(i1)("ef"))
                        Else
                            aggiungi_parametro(cmd, "@ef", OleDbType.Boolean, False)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("bio") Then
                            ' bio is one of several independent flags read the same way. No
                            ' combination of ps, ef and bio is checked here.
                            aggiungi_parametro(cmd, "@bio", OleDbType.Boolean, di_prodotto.Tables(0).Rows(i1)("bio"))
                        Else
                            aggiungi_parametro(cmd, "@bio", OleDbType.Boolean, False)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fk_cultivar") Then
                            ' fk_cultivar, fk_registro and fk_recipiente are unguarded integers,
                            ' each copied from the file as it stands or set to 0 when the column
                            ' is missing.
                            aggiungi_parametro(cmd, "@fk_cultivar", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fk_cultivar"))
                        Else
                            aggiungi_parametro(cmd, "@fk_cultivar", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fk_registro") Then
                            aggiungi_parametro(cmd, "@fk_registro", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fk_registro"))
                        Else
                            aggiungi_parametro(cmd, "@fk_registro", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fk_recipiente") Then
                            aggiungi_parametro(cmd, "@fk_recipiente", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fk_recipiente"))
                        Else
                            aggiungi_parametro(cmd, "@fk_recipiente", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("annata") Then
                            ' annata is bound as text, while anno above is bound as Integer. The
                            ' two are not compared with each other.
                            aggiungi_parametro(cmd, "@annata", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("annata") & "")
                        Else
                            aggiungi_parametro(cmd, "@annata", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("lotto_carico") Then
                            ' lotto_carico is text and independent of cod_lotto. A row can carry
                            ' either one, both or neither.
                            aggiungi_parametro(cmd, "@lotto_carico", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("lotto_carico") & "")
                        Else
                            aggiungi_parametro(cmd, "@lotto_carico", OleDbType.VarChar, "")
                        End If


                        ' Unlike the other date fields there is no IsDate test here, so the value
                        ' from the file is handed over exactly as read.
                        If di_prodotto.Tables(0).Columns.Contains("data_operazione") Then
                            ' data_operazione is the thirty-third placeholder. A row that lacks it
                            ' holds DBNull, which goes through aggiungi_parametro here rather than
                            ' through AddWithValue as in the guarded date fields.
                            aggiungi_parametro(cmd, "@data_operazione", OleDbType.Date, di_prodotto.Tables(0).Rows(i1)("data_operazione"))
                        Else
                            ' When the column is missing, this field takes the same DBNull path as
                            ' the guarded dates. The two kinds of date field differ only when the
                            ' column exists.
                            cmd.Parameters.AddWithValue("@data_operazione", DBNull.Value)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fk_recdest") Then
                            ' fk_recdest and fk_magdest are unguarded integers copied from the
                            ' file, with no check that they differ from fk_recipiente or
                            ' fk_magazzino.
                            aggiungi_parametro(cmd, "@fk_recdest", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fk_recdest"))
                        Else
                            aggiungi_parametro(cmd, "@fk_recdest", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fk_magdest") Then
                            aggiungi_parametro(cmd, "@fk_magdest", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fk_magdest"))
                        Else
                            aggiungi_parametro(cmd, "@fk_magdest", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fk_nomeclatore") Then
                            aggiungi_parametro(cmd, "@fk_nomeclatore", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fk_nomeclatore"))
                        Else
                            aggiungi_parametro(cmd, "@fk_nomeclatore", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("id_operazione_precedente") Then
                            ' id_operazione_precedente is taken as it is from the file. A link to
                            ' an earlier movement keeps whatever number the source held, even if
                            ' that id is not among the ids imported here.
                            aggiungi_parametro(cmd, "@id_operazione_precedente", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("id_operazione_precedente"))
                        Else
                            aggiungi_parametro(cmd, "@id_operazione_precedente", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fk_lotto_confezionato") Then
                            aggiungi_parametro(cmd, "@fk_lotto_confezionato", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fk_lotto_confezionato"))
                        Else
                            aggiungi_parametro(cmd, "@fk_lotto_confezionato", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("nop") Then
                            ' nop is unguarded, while nopsian further down is guarded by
                            ' IsNumeric. An empty nop element is passed on, but an empty nopsian
                            ' becomes 0.
                            aggiungi_parametro(cmd, "@nop", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("nop"))
                        Else
                            aggiungi_parametro(cmd, "@nop", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fkcommittente") Then
                            ' fkcommittente is unguarded, and the committente code and name
                            ' further down are taken separately as text.
                            aggiungi_parametro(cmd, "@fkcommittente", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fkcommittente"))
                        Else
                            aggiungi_parametro(cmd, "@fkcommittente", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("ndoc") Then
                            ' ndoc is text, so a document number mixing digits and letters is kept
                            ' as written.
                            aggiungi_parametro(cmd, "@ndoc", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("ndoc") & "")
                        Else
                            aggiungi_parametro(cmd, "@ndoc", OleDbType.VarChar, "")
                        End If


                        ' composizione and composizione_prima are bound as LongVarChar rather than
                        ' VarChar, so long text is not held to the VarChar parameter type.
                        If di_prodotto.Tables(0).Columns.Contains("composizione") Then
                            aggiungi_parametro(cmd, "@composizione", OleDbType.LongVarChar, di_prodotto.Tables(0).Rows(i1)("composizione") & "")
                        Else
                            aggiungi_parametro(cmd, "@composizione", OleDbType.LongVarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("composizione_prima") Then
                            aggiungi_parametro(cmd, "@composizione_prima", OleDbType.LongVarChar, di_prodotto.Tables(0).Rows(i1)("composizione_prima") & "")
                        Else
                            aggiungi_parametro(cmd, "@composizione_prima", OleDbType.LongVarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("esportasian") Then
                            ' esportasian follows the flag pattern, so an empty element is passed
                            ' on unchanged rather than set to False.
                            aggiungi_parametro(cmd, "@esportasian", OleDbType.Boolean, di_prodotto.Tables(0).Rows(i1)("esportasian"))
                        Else
                            aggiungi_parametro(cmd, "@esportasian", OleDbType.Boolean, False)
                        End If


                        ' Pattern for guarded integer fields: text that IsNumeric rejects, such as
                        ' an empty element, becomes 0. The unguarded integer fields above pass
                        ' such text through unchanged.
                        If di_prodotto.Tables(0).Columns.Contains("fk_lotto_confezionamento_dest") Then
                            ' IsNumeric looks at the original cell. A cell that passes is handed
                            ' over as the same text, not as a converted Integer. For example, "15"
                            ' goes on as "15", while "" and DBNull both become 0.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("fk_lotto_confezionamento_dest")) Then
                                aggiungi_parametro(cmd, "@fk_lotto_confezionamento_dest", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fk_lotto_confezionamento_dest"))
                            Else
                                aggiungi_parametro(cmd, "@fk_lotto_confezionamento_dest", OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@fk_lotto_confezionamento_dest", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("nopsian") Then
                            ' The guard makes nopsian differ from nop above. For example, an
                            ' element holding "n/a" fails IsNumeric and is stored as 0 instead of
                            ' being passed on.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("nopsian")) Then
                                aggiungi_parametro(cmd, "@nopsian", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("nopsian"))
                            Else
                                aggiungi_parametro(cmd, "@nopsian", OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@nopsian", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("ctz") Then
                            ' ctz and incvz are flags read as they stand. Only a column missing
                            ' from the file gives False.
                            aggiungi_parametro(cmd, "@ctz", OleDbType.Boolean, di_prodotto.Tables(0).Rows(i1)("ctz"))
                        Else
                            aggiungi_parametro(cmd, "@ctz", OleDbType.Boolean, False)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("incvz") Then
                            aggiungi_parametro(cmd, "@incvz", OleDbType.Boolean, di_prodotto.Tables(0).Rows(i1)("incvz"))
                        Else
                            aggiungi_parametro(cmd, "@incvz", OleDbType.Boolean, False)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fktipodoc") Then
                            ' fktipodoc is guarded. For example, a blank type in one row becomes 0
                            ' for that row only, while the other rows keep their own values.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("fktipodoc")) Then
                                aggiungi_parametro(cmd, "@fktipodoc", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fktipodoc"))
                            Else
                                aggiungi_parametro(cmd, "@fktipodoc", OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@fktipodoc", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("codice_committente") Then
                            ' codice_committente and denominazione_committente are read
                            ' independently of each other and of fkcommittente. Each missing one
                            ' falls back on its own.
                            aggiungi_parametro(cmd, "@codice_committente", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("codice_committente") & "")
                        Else
                            aggiungi_parametro(cmd, "@codice_committente", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("denominazione_committente") Then
                            aggiungi_parametro(cmd, "@denominazione_committente", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("denominazione_committente") & "")
                        Else
                            aggiungi_parametro(cmd, "@denominazione_committente", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("ivato") Then
                            ' ivato, pagato and fatturato are separate flags. Nothing here keeps
                            ' them consistent with each other or with the amounts.
                            aggiungi_parametro(cmd, "@ivato", OleDbType.Boolean, di_prodotto.Tables(0).Rows(i1)("ivato"))
                        Else
                            aggiungi_parametro(cmd, "@ivato", OleDbType.Boolean, False)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("pagato") Then
                            aggiungi_parametro(cmd, "@pagato", OleDbType.Boolean, di_prodotto.Tables(0).Rows(i1)("pagato"))
                        Else
                            aggiungi_parametro(cmd, "@pagato", OleDbType.Boolean, False)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fatturato") Then
                            aggiungi_parametro(cmd, "@fatturato", OleDbType.Boolean, di_prodotto.Tables(0).Rows(i1)("fatturato"))
                        Else
                            aggiungi_parametro(cmd, "@fatturato", OleDbType.Boolean, False)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fkfd") Then
                            ' fkfd is guarded, so text that IsNumeric rejects becomes 0 rather
                            ' than reaching the Integer parameter.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("fkfd")) Then
                                aggiungi_parametro(cmd, "@fkfd", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fkfd"))
                            Else
                                aggiungi_parametro(cmd, "@fkfd", OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@fkfd", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("molite") Then
                            ' molite uses the plain flag pattern. When the column exists, its text
                            ' is passed on as read.
                            aggiungi_parametro(cmd, "@molite", OleDbType.Boolean, di_prodotto.Tables(0).Rows(i1)("molite"))
                        Else
                            aggiungi_parametro(cmd, "@molite", OleDbType.Boolean, False)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("idltrec") Then
                            ' idltrec and idltrecdest are bound as VarChar, so their values keep
                            ' the file's text and are never replaced by 0.
                            aggiungi_parametro(cmd, "@idltrec", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("idltrec") & "")
                        Else
                            aggiungi_parametro(cmd, "@idltrec", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("idltrecdest") Then
                            aggiungi_parametro(cmd, "@idltrecdest", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("idltrecdest") & "")
                        Else
                            aggiungi_parametro(cmd, "@idltrecdest", OleDbType.VarChar, "")
                        End If


                        ' pdne is checked with IsNumeric and bound with the point-to-comma
                        ' replacement, as the other decimal fields.
                        If di_prodotto.Tables(0).Columns.Contains("pdne") Then
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("pdne")) Then
                                ' For example, a pdne of "0.5" passes IsNumeric and is bound as
                                ' "0,5", while an element holding "-" is stored as 0.
                                aggiungi_parametro(cmd, "@pdne", OleDbType.Double, Replace(di_prodotto.Tables(0).Rows(i1)("pdne"), ".", ","))
                            Else
                                aggiungi_parametro(cmd, "@pdne", OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@pdne", OleDbType.Double, 0)
                        End If


                        ' Pattern for guarded decimal fields: IsNumeric runs on the original text
                        ' before the "." to "," replacement. Anything it rejects becomes 0. For
                        ' example "3.75" that passes is bound as "3,75", and "" is bound as 0.
                        If di_prodotto.Tables(0).Columns.Contains("collitot") Then
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("collitot")) Then
                                aggiungi_parametro(cmd, "@collitot", OleDbType.Double, Replace(di_prodotto.Tables(0).Rows(i1)("collitot"), ".", ","))
                            Else
                                aggiungi_parametro(cmd, "@collitot", OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@collitot", OleDbType.Double, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fkivart") Then
                            ' fkivart is guarded and is read separately from iva above. A row can
                            ' carry a rate key that does not match its iva value.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("fkivart")) Then
                                aggiungi_parametro(cmd, "@fkivart", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fkivart"))
                            Else
                                aggiungi_parametro(cmd, "@fkivart", OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@fkivart", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("poszn") Then
                            ' poszn and targa are text fields, kept as read and set to "" when
                            ' missing.
                            aggiungi_parametro(cmd, "@poszn", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("poszn") & "")
                        Else
                            aggiungi_parametro(cmd, "@poszn", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("targa") Then
                            aggiungi_parametro(cmd, "@targa", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("targa") & "")
                        Else
                            aggiungi_parametro(cmd, "@targa", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fkimballo") Then
                            ' fkimballo is guarded, so an empty packing key becomes 0 for that
                            ' row.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("fkimballo")) Then
                                aggiungi_parametro(cmd, "@fkimballo", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fkimballo"))
                            Else
                                aggiungi_parametro(cmd, "@fkimballo", OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@fkimballo", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("collic") Then
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("collic")) Then
                                ' For example, a collic of "4" stays "4" after the replacement,
                                ' and "4.5" becomes "4,5". collic and collis are each guarded
                                ' separately and are not compared with collitot.
                                aggiungi_parametro(cmd, "@collic", OleDbType.Double, Replace(di_prodotto.Tables(0).Rows(i1)("collic"), ".", ","))
                            Else
                                aggiungi_parametro(cmd, "@collic", OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@collic", OleDbType.Double, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("collis") Then
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("collis")) Then
                                ' collis follows the same guarded decimal path. A rejected value
                                ' becomes 0 without affecting collic or collitot.
                                aggiungi_parametro(cmd, "@collis", OleDbType.Double, Replace(di_prodotto.Tables(0).Rows(i1)("collis"), ".", ","))
                            Else
                                aggiungi_parametro(cmd, "@collis", OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@collis", OleDbType.Double, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("orariocarico") Then
                            If IsDate(di_prodotto.Tables(0).Rows(i1)("orariocarico")) Then
                                ' IsDate also accepts a time on its own, such as "14:30". A value
                                ' like that is passed on as text, and its conversion is left to
                                ' the Date parameter.
                                aggiungi_parametro(cmd, "@orariocarico", OleDbType.Date, di_prodotto.Tables(0).Rows(i1)("orariocarico"))
                            Else
                                cmd.Parameters.AddWithValue("@orariocarico", DBNull.Value)
                            End If
                        Else
                            cmd.Parameters.AddWithValue("@orariocarico", DBNull.Value)
                        End If


                        ' orarioraccolta is stored as text, while orariocarico above is a checked
                        ' date. The two time fields follow different rules.
                        If di_prodotto.Tables(0).Columns.Contains("orarioraccolta") Then
                            aggiungi_parametro(cmd, "@orarioraccolta", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("orarioraccolta") & "")
                        Else
                            aggiungi_parametro(cmd, "@orarioraccolta", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("bilancia") Then
                            ' bilancia is text, while contatorebilancia next is a guarded integer.
                            ' The two are not tied to each other here.
                            aggiungi_parametro(cmd, "@bilancia", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("bilancia") & "")
                        Else
                            aggiungi_parametro(cmd, "@bilancia", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("contatorebilancia") Then
                            ' For example, a counter of "1203" passes IsNumeric and goes on
                            ' unchanged, while "" becomes 0.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("contatorebilancia")) Then
                                aggiungi_parametro(cmd, "@contatorebilancia", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("contatorebilancia"))
                            Else
                                aggiungi_parametro(cmd, "@contatorebilancia", OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@contatorebilancia", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("autofattura1") Then
                            ' autofattura1 and fattura1 are independent flags. Both may be set on
                            ' the same row without any check.
                            aggiungi_parametro(cmd, "@autofattura1", OleDbType.Boolean, di_prodotto.Tables(0).Rows(i1)("autofattura1"))
                        Else
                            aggiungi_parametro(cmd, "@autofattura1", OleDbType.Boolean, False)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fattura1") Then
                            aggiungi_parametro(cmd, "@fattura1", OleDbType.Boolean, di_prodotto.Tables(0).Rows(i1)("fattura1"))
                        Else
                            aggiungi_parametro(cmd, "@fattura1", OleDbType.Boolean, False)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("dataraccolta") Then
                            ' dataraccolta is guarded like data. A value IsDate rejects gives NULL
                            ' for this row only.
                            If IsDate(di_prodotto.Tables(0).Rows(i1)("dataraccolta")) Then
                                aggiungi_parametro(cmd, "@dataraccolta", OleDbType.Date, di_prodotto.Tables(0).Rows(i1)("dataraccolta"))
                            Else
                                cmd.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                            End If
                        Else
                            cmd.Parameters.AddWithValue("@dataraccolta", DBNull.Value)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("qtaolio") Then
                            ' qtaolio, qtasansa and qtaacqua are three independent amounts. Each
                            ' is guarded and converted on its own, and nothing checks that they
                            ' add up to any other quantity.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("qtaolio")) Then
                                aggiungi_parametro(cmd, "@qtaolio", OleDbType.Double, Replace(di_prodotto.Tables(0).Rows(i1)("qtaolio"), ".", ","))
                            Else
                                aggiungi_parametro(cmd, "@qtaolio", OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@qtaolio", OleDbType.Double, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("qtasansa") Then
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("qtasansa")) Then
                                aggiungi_parametro(cmd, "@qtasansa", OleDbType.Double, Replace(di_prodotto.Tables(0).Rows(i1)("qtasansa"), ".", ","))
                            Else
                                aggiungi_parametro(cmd, "@qtasansa", OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@qtasansa", OleDbType.Double, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("qtaacqua") Then
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("qtaacqua")) Then
                                aggiungi_parametro(cmd, "@qtaacqua", OleDbType.Double, Replace(di_prodotto.Tables(0).Rows(i1)("qtaacqua"), ".", ","))
                            Else
                                aggiungi_parametro(cmd, "@qtaacqua", OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@qtaacqua", OleDbType.Double, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fklinea") Then
                            ' fklinea is a guarded integer, so an empty line key becomes 0.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("fklinea")) Then
                                aggiungi_parametro(cmd, "@fklinea", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fklinea"))
                            Else
                                aggiungi_parametro(cmd, "@fklinea", OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@fklinea", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("qtamol") Then
                            ' qtamol and qtadamol are stored as read, after the point-to-comma
                            ' step. Neither is derived from carico or from the other here.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("qtamol")) Then
                                aggiungi_parametro(cmd, "@qtamol", OleDbType.Double, Replace(di_prodotto.Tables(0).Rows(i1)("qtamol"), ".", ","))
                            Else
                                aggiungi_parametro(cmd, "@qtamol", OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@qtamol", OleDbType.Double, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("qtadamol") Then
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("qtadamol")) Then
                                aggiungi_parametro(cmd, "@qtadamol", OleDbType.Double, Replace(di_prodotto.Tables(0).Rows(i1)("qtadamol"), ".", ","))
                            Else
                                aggiungi_parametro(cmd, "@qtadamol", OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@qtadamol", OleDbType.Double, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fkfondipendenti") Then
                            ' fkfondipendenti, fkrgfdpend and fkrecmol are guarded integers. Each
                            ' rejected value becomes 0 independently of the others.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("fkfondipendenti")) Then
                                aggiungi_parametro(cmd, "@fkfondipendenti", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fkfondipendenti"))
                            Else
                                aggiungi_parametro(cmd, "@fkfondipendenti", OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@fkfondipendenti", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fkrgfdpend") Then
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("fkrgfdpend")) Then
                                aggiungi_parametro(cmd, "@fkrgfdpend", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fkrgfdpend"))
                            Else
                                aggiungi_parametro(cmd, "@fkrgfdpend", OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@fkrgfdpend", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fkrecmol") Then
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("fkrecmol")) Then
                                aggiungi_parametro(cmd, "@fkrecmol", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fkrecmol"))
                            Else
                                aggiungi_parametro(cmd, "@fkrecmol", OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@fkrecmol", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("moltrac") Then
                            ' moltrac is passed as read when present. The guarded fields around it
                            ' do not change that.
                            aggiungi_parametro(cmd, "@moltrac", OleDbType.Boolean, di_prodotto.Tables(0).Rows(i1)("moltrac"))
                        Else
                            aggiungi_parametro(cmd, "@moltrac", OleDbType.Boolean, False)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("datamol") Then
                            ' datamol gives NULL for any value IsDate rejects, the same rule as
                            ' dataraccolta and data.
                            If IsDate(di_prodotto.Tables(0).Rows(i1)("datamol")) Then
                                aggiungi_parametro(cmd, "@datamol", OleDbType.Date, di_prodotto.Tables(0).Rows(i1)("datamol"))
                            Else
                                cmd.Parameters.AddWithValue("@datamol", DBNull.Value)
                            End If
                        Else
                            cmd.Parameters.AddWithValue("@datamol", DBNull.Value)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("rifdoctrac") Then
                            ' rifdoctrac is a free-text reference, copied as read and never looked
                            ' up.
                            aggiungi_parametro(cmd, "@rifdoctrac", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("rifdoctrac") & "")
                        Else
                            aggiungi_parametro(cmd, "@rifdoctrac", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("idop_causale") Then
                            ' idop_causale is a guarded integer and is read independently of the
                            ' text causale_documento above.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("idop_causale")) Then
                                aggiungi_parametro(cmd, "@idop_causale", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("idop_causale"))
                            Else
                                aggiungi_parametro(cmd, "@idop_causale", OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@idop_causale", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("resa_olio_1") Then
                            ' For example, a yield of "18.5" is bound as "18,5". The three resa
                            ' fields are stored as read and are not recomputed from qtaolio,
                            ' qtasansa or qtaacqua.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("resa_olio_1")) Then
                                aggiungi_parametro(cmd, "@resa_olio_1", OleDbType.Double, Replace(di_prodotto.Tables(0).Rows(i1)("resa_olio_1"), ".", ","))
                            Else
                                aggiungi_parametro(cmd, "@resa_olio_1", OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@resa_olio_1", OleDbType.Double, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("resa_sansa_1") Then
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("resa_sansa_1")) Then
                                aggiungi_parametro(cmd, "@resa_sansa_1", OleDbType.Double, Replace(di_prodotto.Tables(0).Rows(i1)("resa_sansa_1"), ".", ","))
                            Else
                                aggiungi_parametro(cmd, "@resa_sansa_1", OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@resa_sansa_1", OleDbType.Double, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("resa_acqua_1") Then
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("resa_acqua_1")) Then
                                aggiungi_parametro(cmd, "@resa_acqua_1", OleDbType.Double, Replace(di_prodotto.Tables(0).Rows(i1)("resa_acqua_1"), ".", ","))
                            Else
                                aggiungi_parametro(cmd, "@resa_acqua_1", OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@resa_acqua_1", OleDbType.Double, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("idtracciamol") Then
                            ' idtracciamol and rifcodmol are guarded integers. Text in either one
                            ' becomes 0 rather than being passed on.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("idtracciamol")) Then
                                aggiungi_parametro(cmd, "@idtracciamol", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("idtracciamol"))
                            Else
                                aggiungi_parametro(cmd, "@idtracciamol", OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@idtracciamol", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("rifcodmol") Then
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("rifcodmol")) Then
                                aggiungi_parametro(cmd, "@rifcodmol", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("rifcodmol"))
                            Else
                                aggiungi_parametro(cmd, "@rifcodmol", OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@rifcodmol", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("emricv") Then
                            ' emricv and vendittracc follow the plain flag pattern, with False
                            ' only when the column is missing.
                            aggiungi_parametro(cmd, "@emricv", OleDbType.Boolean, di_prodotto.Tables(0).Rows(i1)("emricv"))
                        Else
                            aggiungi_parametro(cmd, "@emricv", OleDbType.Boolean, False)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("vendittracc") Then
                            aggiungi_parametro(cmd, "@vendittracc", OleDbType.Boolean, di_prodotto.Tables(0).Rows(i1)("vendittracc"))
                        Else
                            aggiungi_parametro(cmd, "@vendittracc", OleDbType.Boolean, False)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fktrasp11") Then
                            ' fktrasp11 is a guarded integer, so a blank key becomes 0.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("fktrasp11")) Then
                                aggiungi_parametro(cmd, "@fktrasp11", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fktrasp11"))
                            Else
                                aggiungi_parametro(cmd, "@fktrasp11", OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@fktrasp11", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("dataop1") Then
                            ' dataop1 is a guarded date and is independent of data_operazione,
                            ' which has no guard. The two can hold unrelated values on the same
                            ' row.
                            If IsDate(di_prodotto.Tables(0).Rows(i1)("dataop1")) Then
                                aggiungi_parametro(cmd, "@dataop1", OleDbType.Date, di_prodotto.Tables(0).Rows(i1)("dataop1"))
                            Else
                                cmd.Parameters.AddWithValue("@dataop1", DBNull.Value)
                            End If
                        Else
                            cmd.Parameters.AddWithValue("@dataop1", DBNull.Value)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fkartmol") Then
                            ' fkartmol is guarded, unlike fk_articolo above, so the two article
                            ' keys treat an empty element differently.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("fkartmol")) Then
                                aggiungi_parametro(cmd, "@fkartmol", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fkartmol"))
                            Else
                                aggiungi_parametro(cmd, "@fkartmol", OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@fkartmol", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("annatamol") Then
                            ' annatamol is text like annata. A missing column gives "".
                            aggiungi_parametro(cmd, "@annatamol", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("annatamol") & "")
                        Else
                            aggiungi_parametro(cmd, "@annatamol", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("colore") Then
                            aggiungi_parametro(cmd, "@colore", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("colore") & "")
                        Else
                            aggiungi_parametro(cmd, "@colore", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("taglia") Then
                            aggiungi_parametro(cmd, "@taglia", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("taglia") & "")
                        Else
                            aggiungi_parametro(cmd, "@taglia", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("barcode1") Then
                            ' barcode1 is kept as text, so a long digit string is not turned into
                            ' a number.
                            aggiungi_parametro(cmd, "@barcode1", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("barcode1") & "")
                        Else
                            aggiungi_parametro(cmd, "@barcode1", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("confezionato") Then
                            ' confezionato follows the plain flag pattern, with no link to
                            ' fk_lotto_confezionato above.
                            aggiungi_parametro(cmd, "@confezionato", OleDbType.Boolean, di_prodotto.Tables(0).Rows(i1)("confezionato"))
                        Else
                            aggiungi_parametro(cmd, "@confezionato", OleDbType.Boolean, False)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("caricoimb") Then
                            ' caricoimb and scaricoimb are guarded, while carico and scarico above
                            ' are not. An empty caricoimb gives 0, but an absent carico in a row
                            ' throws and rolls back the import.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("caricoimb")) Then
                                aggiungi_parametro(cmd, "@caricoimb", OleDbType.Double, Replace(di_prodotto.Tables(0).Rows(i1)("caricoimb"), ".", ","))
                            Else
                                aggiungi_parametro(cmd, "@caricoimb", OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@caricoimb", OleDbType.Double, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("scaricoimb") Then
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("scaricoimb")) Then
                                aggiungi_parametro(cmd, "@scaricoimb", OleDbType.Double, Replace(di_prodotto.Tables(0).Rows(i1)("scaricoimb"), ".", ","))
                            Else
                                aggiungi_parametro(cmd, "@scaricoimb", OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@scaricoimb", OleDbType.Double, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fktracciaimb") Then
                            ' fktracciaimb is a guarded integer, so text it cannot read becomes 0.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("fktracciaimb")) Then
                                aggiungi_parametro(cmd, "@fktracciaimb", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fktracciaimb"))
                            Else
                                aggiungi_parametro(cmd, "@fktracciaimb", OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@fktracciaimb", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("datacert") Then
                            ' datacert is a guarded date. A certificate with no readable date is
                            ' stored with NULL here, and numerocert is still taken as text.
                            If IsDate(di_prodotto.Tables(0).Rows(i1)("datacert")) Then
                                aggiungi_parametro(cmd, "@datacert", OleDbType.Date, di_prodotto.Tables(0).Rows(i1)("datacert"))
                            Else
                                cmd.Parameters.AddWithValue("@datacert", DBNull.Value)
                            End If
                        Else
                            cmd.Parameters.AddWithValue("@datacert", DBNull.Value)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("numerocert") Then
                            aggiungi_parametro(cmd, "@numerocert", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("numerocert") & "")
                        Else
                            aggiungi_parametro(cmd, "@numerocert", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("coldal") Then
                            ' coldal and colal are text bounds, kept as read. No order between
                            ' them is checked.
                            aggiungi_parametro(cmd, "@coldal", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("coldal") & "")
                        Else
                            aggiungi_parametro(cmd, "@coldal", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("colal") Then
                            aggiungi_parametro(cmd, "@colal", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("colal") & "")
                        Else
                            aggiungi_parametro(cmd, "@colal", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("capctconf") Then
                            ' capctconf follows the guarded decimal path. For example, "0.75"
                            ' becomes "0,75" and "" becomes 0.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("capctconf")) Then
                                aggiungi_parametro(cmd, "@capctconf", OleDbType.Double, Replace(di_prodotto.Tables(0).Rows(i1)("capctconf"), ".", ","))
                            Else
                                aggiungi_parametro(cmd, "@capctconf", OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@capctconf", OleDbType.Double, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fksottoimballom") Then
                            ' fksottoimballom is guarded and is not checked against fkimballo.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("fksottoimballom")) Then
                                aggiungi_parametro(cmd, "@fksottoimballom", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fksottoimballom"))
                            Else
                                aggiungi_parametro(cmd, "@fksottoimballom", OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@fksottoimballom", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("codusc") Then
                            ' codusc is text with no lookup, set to "" when missing.
                            aggiungi_parametro(cmd, "@codusc", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("codusc") & "")
                        Else
                            aggiungi_parametro(cmd, "@codusc", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("valoretotale") Then
                            ' valoretotale is stored as read from the file, not computed from the
                            ' quantities and prezzo_netto. For example, "150.75" is bound as
                            ' "150,75".
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("valoretotale")) Then
                                aggiungi_parametro(cmd, "@valoretotale", OleDbType.Double, Replace(di_prodotto.Tables(0).Rows(i1)("valoretotale"), ".", ","))
                            Else
                                aggiungi_parametro(cmd, "@valoretotale", OleDbType.Double, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@valoretotale", OleDbType.Double, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("bloccaeliminazione") Then
                            ' bloccaeliminazione is imported as read. Rows whose files set it
                            ' arrive with that flag already on.
                            aggiungi_parametro(cmd, "@bloccaeliminazione", OleDbType.Boolean, di_prodotto.Tables(0).Rows(i1)("bloccaeliminazione"))
                        Else
                            aggiungi_parametro(cmd, "@bloccaeliminazione", OleDbType.Boolean, False)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("lottorecipiente") Then
                            ' lottorecipiente is text, independent of cod_lotto and lotto_carico.
                            aggiungi_parametro(cmd, "@lottorecipiente", OleDbType.VarChar, di_prodotto.Tables(0).Rows(i1)("lottorecipiente") & "")
                        Else
                            aggiungi_parametro(cmd, "@lottorecipiente", OleDbType.VarChar, "")
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("fkpagproduttori") Then
                            ' fkpagproduttori and annopagprod are guarded integers. A blank value
                            ' becomes 0 in each.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("fkpagproduttori")) Then
                                aggiungi_parametro(cmd, "@fkpagproduttori", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("fkpagproduttori"))
                            Else
                                aggiungi_parametro(cmd, "@fkpagproduttori", OleDbType.Integer, 0)
                            End If
                        Else
                            aggiungi_parametro(cmd, "@fkpagproduttori", OleDbType.Integer, 0)
                        End If


                        If di_prodotto.Tables(0).Columns.Contains("annopagprod") Then
                            ' annopagprod is guarded while anno above is not, so an empty element
                            ' gives 0 here but passes through unchanged in anno.
                            If IsNumeric(di_prodotto.Tables(0).Rows(i1)("annopagprod")) Then
                                aggiungi_parametro(cmd, "@annopagprod", OleDbType.Integer, di_prodotto.Tables(0).Rows(i1)("annopagprod"))
                            Else
                                aggiungi_parametro(cmd, "@annopagprod", OleDbType.Integer, 0)
                            End If
                        Else
                            ' This adds the last parameter, matching @annopagprod, the last
                            ' placeholder in VALUES. Each field block adds exactly one parameter
                            ' in each of its branches, so the number of parameters does not depend
                            ' on which columns a file contains.
                            aggiungi_parametro(cmd, "@annopagprod", OleDbType.Integer, 0)
                        End If


                        ' CommandText can be set after the parameters, because binding happens
                        ' only at execution and follows the order in which the parameters were
                        ' added.
                        cmd.CommandText = query
                        ' Runs inside the transaction. An error on this row jumps to the Catch and
                        ' undoes this row and every row already inserted from earlier files.
                        cmd.ExecuteNonQuery()
                        ' This only drops the reference. The next row builds its own command with
                        ' an empty parameter list.
                        cmd = Nothing
                    Next

                    ' Closing the reader per file releases the file before the next one is opened.
                    ' This call is reached only when every row of the file was inserted.
                    xr.Close()
                    ' xr and di_prodotto are cleared after each file, and the next file builds
                    ' fresh ones, so nothing read from one file carries into the next.
                    xr = Nothing
                    di_prodotto = Nothing

                Next
                ' Commit is reached only after all files have been processed without an exception.
                ' Everything becomes permanent at once, never file by file.
                tr.Commit()
                ' The connection is closed before the counters are reconfigured. The step below
                ' works only from the connection string, does not share this transaction and sees
                ' the rows already committed.
                cn.Close()
                ' After this the success path does not touch cn again. The counter step that
                ' follows makes its own connection from the connection string.
                cn = Nothing

                ' This runs after the commit, so the imported rows are already permanent when the
                ' counters are reconfigured for the year, and this step cannot undo them.
                Dim man_tab_idx As New manager_tabella_indici(stringa_di_connesione)
                ' The year comes from the settings, not from any anno or annopagprod read from the
                ' files. Files holding rows for other years still lead to counters configured only
                ' for this year.
                man_tab_idx.configura_contatori_per_nuovo_anno(My.Settings.anno_esercizio_incorso)
                ' Dropping the reference ends this handler's use of the manager. It is built again
                ' on the next import.
                man_tab_idx = Nothing


                ' Shown only when a folder was chosen. Cancelling the folder dialog ends the
                ' handler with no message and no commit.
                MsgBox("Importazione terminata con successo", vbInformation, "DrateZo")
            Else
                ' The dialog was cancelled: the rollback ends the transaction begun before it, and
                ' the connection is closed, so no open transaction is left behind.
                tr.Rollback()
                ' The rollback before this releases the empty transaction, and the close ends the
                ' session. No message is shown on this path.
                cn.Close()
            End If
        Catch ex As Exception
            ' Undoes every row inserted so far, from every file. No partial import remains.
            tr.Rollback()
            ' The rollback above ends the transaction. Clearing tr and cn afterwards leaves no
            ' reference to them once the handler returns.
            tr = Nothing
            ' The connection is closed here after the rollback, so a failed import ends with both
            ' the transaction and the session released before the message appears.
            cn.Close()
            cn = Nothing
            ' Only the exception message is shown. It does not say which file or row failed, so
            ' the whole folder has to be imported again once the cause is found.
            MsgBox(ex.Message, vbCritical, "DrateZo")
        End Try


    End Sub

End Class
