''' <summary>
''' Manages the indici table, which holds one sequence counter row per business table, keyed by
''' idindice. The counter is either global (contperanno False) or restarted every year (contperanno
''' True).
''' </summary>
Public Class manager_tabella_indici
    '
    'classe che serve a gestire ogi singolo contatore
    '
    Dim query As String
    ''' <summary>
    ''' Set once by the constructor. Every method opens its own connection from it, except
    ''' aggiornamento_record, which uses the caller's.
    ''' </summary>
    Dim stringa_di_connesione As String

    ''' <summary>
    ''' The string must point to the database that holds both the indici table and the business
    ''' tables read by ultimo_numero_inserito.
    ''' </summary>
    Sub New(ByVal connection_string As String)
        ' Only stores the string. No connection is opened here, so an invalid or unreachable
        ' connection string shows up later, when a method first calls Open.
        stringa_di_connesione = connection_string


    End Sub

    ''' <summary>
    ''' Creates the counter table. Returns True only when the statement ran. Any failure, including
    ''' an already existing table, gives False with no message.
    ''' </summary>
    Function crea_tabella() As Boolean
        ' The function-name variable starts False. Only the line after ExecuteNonQuery changes it
        ' to True, so every early exit into the Catch returns False.
        crea_tabella = False
        ' The connection is created before the Try so the Catch can reach it. It is cleared only
        ' after the last statement that can fail, so the Catch finds it set.
        Dim cn As New OleDb.OleDbConnection
        Try
            ' YESNO is the Access boolean type. UNIQUE on idindice is what rejects a second row
            ' with the same id in inserimento_record.
            query = "CREATE TABLE indici " & _
                       "(idindice INTEGER UNIQUE," & _
                       "tabellaindice VARCHAR(50)," & _
                       "numeroindice INTEGER," & _
                       "annoindice INTEGER," & _
                       "contperanno YESNO)"
            Dim cmd As OleDb.OleDbCommand
            ' Unlike inserimento_record and the recalculation methods, the connection is opened
            ' inside the Try. A bad connection string or a missing database therefore also ends as
            ' False rather than as an exception.
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            ' No transaction is attached. The CREATE TABLE takes effect when it runs, and there is
            ' nothing for the Catch to undo.
            cmd = New OleDb.OleDbCommand(query, cn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            cn.Close()
            cn = Nothing
            crea_tabella = True
        Catch ex As Exception
            crea_tabella = False
            ' Close on a connection that never reached the open state does nothing. The line is
            ' therefore harmless when Open itself was what failed.
            If cn IsNot Nothing Then cn.Close()

        End Try
        ' Both the Try and the Catch set the function-name variable before reaching this point.
        ' The Return hands back whichever value they left.
        Return crea_tabella
    End Function
    ''' <summary>
    ''' Inserts the 53 seed rows with numero 0 and anno 2019. Rows flagged contatore_per_anno True
    ''' are 27, 30, 37, 42, 44, 45, 47 and 48. id 28 is left out.
    ''' </summary>
    Sub configura_tabella()
        '
        'configura la tabella indici inserendovi tutti i nomi delle tabelle che necessita control
        'lare per la generazione dei numeri di secuenza
        'l'iserimento di numeri di sequenza deve partire dal ultilmo numero presente in tabella in uso
        Dim a As New tabella_indici
        ' idindice is UNIQUE, so running this a second time makes every insert fail with its own
        ' message and adds no row.
        With a
            ' idindice is the key every other method in this class uses to find a row. The same id
            ' must be used for the same table in both configura_contatori methods, because they
            ' rewrite rows purely by this id.
            .id = 1
            ' tabellaindice is a label only: no query in this class is built from it. The
            ' recalculation methods pass the real table name, agenti for this row, to
            ' ultimo_numero_inserito as a separate argument.
            .tabella = "agente"
            ' This is a seed value. The next run of either configura_contatori method replaces it
            ' with the table's highest id plus one, or with 1 when the table has no rows.
            .numero = 0
            ' The recalculation methods overwrite this stored year with the requested year, for
            ' global and yearly counters alike.
            .anno = 2019
            ' False marks a counter that runs across years. When the recalculation looks for the
            ' highest id in the table, it then leaves out the year filter.
            .contatore_per_anno = False
        End With
        ' Each insert opens its own connection and commits on its own. A failure on one row shows
        ' a message and the following rows are still inserted, so a partial seed is possible.
        Me.inserimento_record(a)
        ' The reference is dropped and a fresh object is built for the next row. Each insert
        ' therefore reads only the values set in its own With block.
        a = Nothing


        a = New tabella_indici
        With a
            .id = 2
            .tabella = "aliquoteiva"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 3
            .tabella = "anagrafica"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 4
            .tabella = "annata"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 5
            .tabella = "annoesercizio"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 6
            .tabella = "annotazionedocumenti"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 7
            .tabella = "annotazionirigo"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing

        a = New tabella_indici
        With a
            .id = 8
            .tabella = "aromi"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 9
            .tabella = "articoli"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 10
            .tabella = "articolimancanti"
            ' Neither configura_contatori method writes id 10. Within this class, only
            ' aggiornamento_record_da_tabella or elimina_record change this row after seeding.
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 11
            .tabella = "aspetto"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing

        a = New tabella_indici
        With a
            .id = 12
            .tabella = "azienda"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing

        a = New tabella_indici
        With a
            .id = 13
            .tabella = "banca"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 14
            .tabella = "categorie"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 15
            .tabella = "categoriesian"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 16
            .tabella = "causali"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing

        a = New tabella_indici
        With a
            .id = 17
            .tabella = "cittacomuni"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing

        a = New tabella_indici
        With a
            .id = 18
            .tabella = "contatti"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 19
            .tabella = "cultivar"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 20
            .tabella = "fondi"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 21
            .tabella = "imballi"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 22
            .tabella = "indirizziaggiuntivi"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 23
            ' Id 23 is also left out of both recalculation lists. The seeded numero of 0 stays
            ' until aggiornamento_record_da_tabella rewrites it.
            .tabella = "inviosian"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing

        a = New tabella_indici
        With a
            .id = 24
            .tabella = "lavorazioni"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 25
            .tabella = "linealavorazione"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 26
            .tabella = "listinovendite"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 27
            .tabella = "lotti"
            .numero = 0
            .anno = 2019
            ' This is the first yearly counter in the seed list. The True stored here must agree
            ' with the True the recalculation passes as cercaperanno for lotti.
            .contatore_per_anno = True
        End With
        Me.inserimento_record(a)
        a = Nothing


        'id 28 deve essere ancora definito 


        a = New tabella_indici
        With a
            ' Numbering resumes at 29 after the gap. The ids need not be contiguous, because rows
            ' are only ever addressed by equality on idindice.
            .id = 29
            .tabella = "magazzini"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 30
            ' This row is yearly, while id 29 just above is global. The seed and both
            ' recalculation methods agree on that split.
            .tabella = "magazzino"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = True
        End With
        Me.inserimento_record(a)
        a = Nothing

        a = New tabella_indici
        With a
            .id = 31
            .tabella = "nazioni"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 32
            .tabella = "nomeclatoresian"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 33
            .tabella = "originesian"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 34
            .tabella = "originespecificasian"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing

        a = New tabella_indici
        With a
            .id = 35
            .tabella = "parametriemail"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing

        a = New tabella_indici
        With a
            .id = 36
            .tabella = "porto"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing

        a = New tabella_indici
        With a
            .id = 37
            .tabella = "primanota"
            .numero = 0
            .anno = 2019
            ' The row is flagged as yearly, but neither recalculation method includes id 37.
            ' Within this class, only aggiornamento_record_da_tabella changes its seeded numero of
            ' 0.
            .contatore_per_anno = True
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 38
            .tabella = "recipienti"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing

        a = New tabella_indici
        With a
            .id = 39
            .tabella = "registroimballaggiprimari"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing

        a = New tabella_indici
        With a
            .id = 40
            .tabella = "registromovimenti"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing

        a = New tabella_indici
        With a
            .id = 41
            ' Id 41 is another row that both recalculation lists skip.
            .tabella = "riepilogoivadocumenti"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 42
            .tabella = "riepilogoscadenzapagamentidocumenti"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = True
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 43
            ' Id 43 is skipped by both recalculation lists as well.
            .tabella = "riferimentiddt"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 44
            .tabella = "righedocumenti"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = True
        End With
        Me.inserimento_record(a)
        a = Nothing

        a = New tabella_indici
        With a
            .id = 45
            ' This seeded label differs from the label righefondi1 that both recalculation methods
            ' write for id 45. Once either one has run, this label no longer appears in the table.
            .tabella = "righefondi"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = True
        End With
        Me.inserimento_record(a)
        a = Nothing

        a = New tabella_indici
        With a
            .id = 46
            .tabella = "sottocategorie"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing

        a = New tabella_indici
        With a
            .id = 47
            .tabella = "testatadocumenti"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = True
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 48
            ' Unlike id 45, this label already matches the one the recalculation writes. It stays
            ' unchanged across recalculations.
            .tabella = "testatafondi1"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = True
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 49
            .tabella = "tipidocumenti"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 50
            .tabella = "tipipagamenti"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing

        a = New tabella_indici
        With a
            .id = 51
            .tabella = "tipiindirizzo"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing
        a = New tabella_indici
        With a
            .id = 52
            .tabella = "trasporti"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


        a = New tabella_indici
        With a
            .id = 53
            .tabella = "unitadimisura"
            .numero = 0
            .anno = 2019
            .contatore_per_anno = False
        End With
        Me.inserimento_record(a)
        a = Nothing


    End Sub

    ''' <summary>
    ''' Same recalculation as configura_contatori_per_nuovo_anno, but limited to ids 1–53. Ids 10,
    ''' 23, 28, 37, 41 and 43 are not touched, so those rows keep their stored numero and anno.
    ''' </summary>
    Sub configura_contatori_per_aggiornmento_terzo_step_anno(ByVal anno As Integer)
        '
        'configura la config nel caso di aggiornamento nuovo anno da anni precdenti 
        '
        Dim cn As New OleDb.OleDbConnection
        ' The connection is opened before the Try. A failure to open therefore escapes to the
        ' caller as an exception, with no message box and no transaction to undo.
        cn.ConnectionString = stringa_di_connesione
        cn.Open()

        ' The transaction variable is declared outside the Try so the Catch can roll back the same
        ' transaction object.
        Dim p As OleDb.OleDbTransaction = Nothing
        Try
            ' One transaction around all updates, so an exception part way through rolls back the
            ' counters already rewritten in this call.
            p = cn.BeginTransaction()
            ' One variable is reused for every block. Each block creates a new object, fills it,
            ' and hands it to aggiornamento_record before the next block starts.
            Dim obj As tabella_indici
            obj = New tabella_indici
            With obj
                .id = 1
                .tabella = "agente"
                ' The lookup reads agenti, the real table, by its key id_agente. With cercaperanno
                ' False the year filter is left out, so the anno column name passed here goes
                ' unused. Example: a highest id_agente of 7 gives numeroindice 8.
                .numero = Me.ultimo_numero_inserito(anno, "agenti", "id_agente", False, "anno", cn, p)
                ' annoindice receives the requested year for global counters too. For those rows
                ' it records the year of the last recalculation, not a filter that was applied.
                .anno = anno
                .contatore_per_anno = False
            End With
            ' The update runs on the caller's connection and transaction and does not commit. A
            ' failed update raises an exception, so the remaining blocks are skipped and the
            ' transaction rolls back.
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 2
                .tabella = "aliquoteiva"
                .numero = Me.ultimo_numero_inserito(anno, "aliquote_iva", "id_iva", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 3
                .tabella = "anagrafica"
                .numero = Me.ultimo_numero_inserito(anno, "anagrafica", "id_anagrafica", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing


            obj = New tabella_indici
            With obj
                .id = 4
                .tabella = "annata"
                .numero = Me.ultimo_numero_inserito(anno, "annata", "id_annata", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 5
                .tabella = "annoesercizio"
                ' The table name passed to the lookup and the stored label differ in underscores,
                ' and only the first reaches the SQL. It must name an existing table and column,
                ' or the lookup throws and every change made in this call is rolled back.
                .numero = Me.ultimo_numero_inserito(anno, "anno_esercizio", "id_anno", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 6
                .tabella = "annotazionedocumenti"
                ' annotazioni_documenti and annotazioni_rigo share the key name id_annotazione.
                ' Each lookup queries its own table, so the two counters do not affect each other.
                .numero = Me.ultimo_numero_inserito(anno, "annotazioni_documenti", "id_annotazione", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 7
                .tabella = "annotazionirigo"
                .numero = Me.ultimo_numero_inserito(anno, "annotazioni_rigo", "id_annotazione", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 8
                .tabella = "aromi"
                .numero = Me.ultimo_numero_inserito(anno, "aromi", "id_aroma", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 9
                .tabella = "articoli"
                ' The key column need not echo the table name: articoli is counted on id_prodotto.
                ' The name must match the real column exactly for the lookup to succeed.
                .numero = Me.ultimo_numero_inserito(anno, "articoli", "id_prodotto", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            ' id 10 (articolimancanti) is skipped in the recalculation and keeps its previous
            ' value.
            obj = New tabella_indici
            With obj
                .id = 11
                .tabella = "aspetto"
                .numero = Me.ultimo_numero_inserito(anno, "aspetto", "id_aspetto", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 12
                .tabella = "azienda"
                .numero = Me.ultimo_numero_inserito(anno, "azienda", "id_azienda", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 13
                .tabella = "banca"
                .numero = Me.ultimo_numero_inserito(anno, "banca", "id_banca", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 14
                .tabella = "categorie"
                .numero = Me.ultimo_numero_inserito(anno, "categorie", "id_categoria", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing


            obj = New tabella_indici
            With obj
                .id = 15
                .tabella = "categoriesian"
                ' Some tables use a plain column named id as their key. Only the table name tells
                ' these lookups apart.
                .numero = Me.ultimo_numero_inserito(anno, "categorie_sian", "id", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 16
                .tabella = "causali"
                .numero = Me.ultimo_numero_inserito(anno, "causali", "id_causale", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 17
                .tabella = "cittacomuni"
                .numero = Me.ultimo_numero_inserito(anno, "citta_comuni", "id_citta_comune", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 18
                .tabella = "contatti"
                .numero = Me.ultimo_numero_inserito(anno, "contatti", "id_contatto", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 19
                .tabella = "cultivar"
                .numero = Me.ultimo_numero_inserito(anno, "cultivar", "id_cultivar", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 20
                .tabella = "fondi"
                ' fondi is counted on id_terreno, so the name of the key column gives no hint of
                ' the table it belongs to.
                .numero = Me.ultimo_numero_inserito(anno, "fondi", "id_terreno", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 21
                .tabella = "imballi"
                .numero = Me.ultimo_numero_inserito(anno, "imballi", "id_imballo", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 22
                .tabella = "indirizziaggiuntivi"
                .numero = Me.ultimo_numero_inserito(anno, "indirizzi_aggiuntivi", "id_indirizzoaggiuntivo", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            ' id 23 (inviosian) is skipped and keeps its previous value.
            obj = New tabella_indici
            With obj
                .id = 24
                .tabella = "lavorazioni"
                .numero = Me.ultimo_numero_inserito(anno, "lavorazioni", "idlav", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing


            obj = New tabella_indici
            With obj
                .id = 25
                .tabella = "linealavorazione"
                .numero = Me.ultimo_numero_inserito(anno, "linea_lavorazione", "id_linea", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 26
                .tabella = "listinovendite"
                .numero = Me.ultimo_numero_inserito(anno, "listino_vendite", "id_listino", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 27
                .tabella = "lotti"
                ' lotti is a yearly counter: only lots of the given year are counted, and a year
                ' with no lots restarts at 1.
                .numero = Me.ultimo_numero_inserito(anno, "lotti", "id_lotto", True, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = True
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing


            'id 28 deve essere ancora definito 


            obj = New tabella_indici
            With obj
                .id = 29
                .tabella = "magazzini"
                .numero = Me.ultimo_numero_inserito(anno, "magazzini", "id_magazzino", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing


            obj = New tabella_indici
            With obj
                .id = 30
                .tabella = "magazzino"
                ' magazzini and magazzino both use a column named id_magazzino but are separate
                ' tables. This row is counted per year, the one above is counted across all years.
                .numero = Me.ultimo_numero_inserito(anno, "magazzino", "id_magazzino", True, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = True
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 31
                .tabella = "nazioni"
                .numero = Me.ultimo_numero_inserito(anno, "nazioni", "id_nazione", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 32
                .tabella = "nomeclatoresian"
                .numero = Me.ultimo_numero_inserito(anno, "nomeclatore_sian", "id_nomeclatore", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 33
                .tabella = "originesian"
                .numero = Me.ultimo_numero_inserito(anno, "origine_sian", "id", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 34
                .tabella = "originespecificasian"
                .numero = Me.ultimo_numero_inserito(anno, "origine_specifica_sian", "id", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 35
                .tabella = "parametriemail"
                .numero = Me.ultimo_numero_inserito(anno, "parametri_email", "id_email", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 36
                .tabella = "porto"
                .numero = Me.ultimo_numero_inserito(anno, "porto", "id_porto", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            ' id 37 (primanota) is seeded as a yearly counter but is not recalculated here, so its
            ' numero and anno stay as they were.
            obj = New tabella_indici
            With obj
                .id = 38
                .tabella = "recipienti"
                .numero = Me.ultimo_numero_inserito(anno, "recipienti", "idrecipiente", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing


            obj = New tabella_indici
            With obj
                .id = 39
                .tabella = "registroimballaggiprimari"
                ' registro_imballaggi_primari and registro_movimenti both use id_registro. Each is
                ' counted in its own table, so their counters are independent.
                .numero = Me.ultimo_numero_inserito(anno, "registro_imballaggi_primari", "id_registro", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 40
                .tabella = "registromovimenti"
                .numero = Me.ultimo_numero_inserito(anno, "registro_movimenti", "id_registro", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            ' ids 41 and 43 are skipped, so riepilogoivadocumenti and riferimentiddt keep their
            ' previous values.
            obj = New tabella_indici
            With obj
                .id = 42
                .tabella = "riepilogoscadenzapagamentidocumenti"
                ' This is a yearly counter. The table name uses pagamento in the singular while
                ' the label uses pagamenti, and only the table name reaches the SQL.
                .numero = Me.ultimo_numero_inserito(anno, "riepilogo_scadenza_pagamento_documenti", "id_riepilogo", True, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = True
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 44
                .tabella = "righedocumenti"
                ' Worked case: if the rows of the requested year reach id_riga 40, numeroindice
                ' becomes 41, even when an earlier year went higher. A year with no rows gives 1.
                .numero = Me.ultimo_numero_inserito(anno, "righe_documenti", "id_riga", True, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = True
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 45
                ' The UPDATE rewrites tabellaindice too, so after this call row 45, seeded as
                ' "righefondi", reads "righefondi1".
                .tabella = "righefondi1"
                .numero = Me.ultimo_numero_inserito(anno, "righe_fondi1", "idrighe", True, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = True
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 46
                .tabella = "sottocategorie"
                .numero = Me.ultimo_numero_inserito(anno, "sottocategorie", "id_sottocategoria", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 47
                .tabella = "testatadocumenti"
                ' testata_documenti and righe_documenti are both yearly. For a given year, each
                ' restarts from its own highest id, independently of the other.
                .numero = Me.ultimo_numero_inserito(anno, "testata_documenti", "id_testata", True, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = True
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing


            obj = New tabella_indici
            With obj
                .id = 48
                .tabella = "testatafondi1"
                ' testata_fondi1 is counted on idtestata within the requested year. The label
                ' stored for id 48 matches its seed, so only numero and anno change.
                .numero = Me.ultimo_numero_inserito(anno, "testata_fondi1", "idtestata", True, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = True
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 49
                .tabella = "tipidocumenti"
                .numero = Me.ultimo_numero_inserito(anno, "tipi_documenti", "id_tipodoc", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing


            obj = New tabella_indici
            With obj
                .id = 50
                .tabella = "tipipagamenti"
                .numero = Me.ultimo_numero_inserito(anno, "tipi_pagamenti", "id_pagamento", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 51
                .tabella = "tipiindirizzo"
                .numero = Me.ultimo_numero_inserito(anno, "tipo_indirizzo", "id_tipoindirizzo", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 52
                .tabella = "trasporti"
                .numero = Me.ultimo_numero_inserito(anno, "trasporti", "id_trasporto", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing


            obj = New tabella_indici
            With obj
                .id = 53
                .tabella = "unitadimisura"
                ' This is the last block of this method. Rows with ids above 53 are not touched,
                ' so they keep whatever they held before the call.
                .numero = Me.ultimo_numero_inserito(anno, "unita_misura", "id_um", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            ' Only reached when no exception escaped.
            p.Commit()
            ' The connection is closed only after Commit. A connection closed with its transaction
            ' still pending has that transaction rolled back, which would discard every update
            ' above.
            cn.Close()
            cn = Nothing
        Catch ex As Exception
            ' Rolls back all counters rewritten so far in this call, then reports the error to the
            ' user instead of passing it to the caller.
            p.Rollback()
            p = Nothing
            cn.Close()
            cn = Nothing
            ' The exception is not rethrown, and the method is a Sub. The message box is therefore
            ' the only sign of failure, and a caller cannot tell afterwards whether the counters
            ' were rewritten.
            MsgBox(ex.Message, vbCritical, "MellaDex")

        End Try
    End Sub
    ''' <summary>
    ''' Recalculates every counter row from the records already present, for the given year, on one
    ''' connection and one transaction. The list matches
    ''' configura_contatori_per_aggiornmento_terzo_step_anno for ids 1–53 and adds ids 54–67. A new
    ''' table has to be added to both lists, and to configura_tabella, if all three paths must
    ''' handle it.
    ''' </summary>
    Sub configura_contatori_per_nuovo_anno(ByVal anno As Integer)
        '
        'configura la config nel caso di aggiornamento nuovo anno
        '
        Dim cn As New OleDb.OleDbConnection
        ' As in the other recalculation method, Open runs outside the Try. A connection failure
        ' reaches the caller as an exception, with no message box.
        cn.ConnectionString = stringa_di_connesione
        cn.Open()

        Dim p As OleDb.OleDbTransaction = Nothing
        Try
            ' Every ultimo_numero_inserito and aggiornamento_record call below runs on cn and p.
            ' The lookups therefore see the same data the updates write, and nothing is visible to
            ' other connections until Commit.
            p = cn.BeginTransaction()
            Dim obj As tabella_indici
            obj = New tabella_indici
            With obj
                .id = 1
                .tabella = "agente"
                ' Worked case for a global counter: if agenti holds ids 3, 7 and 5, whatever their
                ' years, the lookup returns 7 + 1 = 8 and numeroindice becomes 8.
                .numero = Me.ultimo_numero_inserito(anno, "agenti", "id_agente", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 2
                .tabella = "aliquoteiva"
                .numero = Me.ultimo_numero_inserito(anno, "aliquote_iva", "id_iva", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 3
                .tabella = "anagrafica"
                .numero = Me.ultimo_numero_inserito(anno, "anagrafica", "id_anagrafica", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing


            obj = New tabella_indici
            With obj
                .id = 4
                .tabella = "annata"
                .numero = Me.ultimo_numero_inserito(anno, "annata", "id_annata", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 5
                .tabella = "annoesercizio"
                .numero = Me.ultimo_numero_inserito(anno, "anno_esercizio", "id_anno", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 6
                .tabella = "annotazionedocumenti"
                .numero = Me.ultimo_numero_inserito(anno, "annotazioni_documenti", "id_annotazione", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 7
                .tabella = "annotazionirigo"
                .numero = Me.ultimo_numero_inserito(anno, "annotazioni_rigo", "id_annotazione", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 8
                .tabella = "aromi"
                .numero = Me.ultimo_numero_inserito(anno, "aromi", "id_aroma", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 9
                .tabella = "articoli"
                .numero = Me.ultimo_numero_inserito(anno, "articoli", "id_prodotto", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            ' The list jumps from 9 to 11. Id 10 is not recalculated by this method either, so
            ' neither recalculation path ever writes articolimancanti.
            obj = New tabella_indici
            With obj
                .id = 11
                .tabella = "aspetto"
                .numero = Me.ultimo_numero_inserito(anno, "aspetto", "id_aspetto", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 12
                .tabella = "azienda"
                .numero = Me.ultimo_numero_inserito(anno, "azienda", "id_azienda", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 13
                .tabella = "banca"
                .numero = Me.ultimo_numero_inserito(anno, "banca", "id_banca", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 14
                .tabella = "categorie"
                .numero = Me.ultimo_numero_inserito(anno, "categorie", "id_categoria", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing


            obj = New tabella_indici
            With obj
                .id = 15
                .tabella = "categoriesian"
                .numero = Me.ultimo_numero_inserito(anno, "categorie_sian", "id", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 16
                .tabella = "causali"
                .numero = Me.ultimo_numero_inserito(anno, "causali", "id_causale", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 17
                .tabella = "cittacomuni"
                .numero = Me.ultimo_numero_inserito(anno, "citta_comuni", "id_citta_comune", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 18
                .tabella = "contatti"
                .numero = Me.ultimo_numero_inserito(anno, "contatti", "id_contatto", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 19
                .tabella = "cultivar"
                .numero = Me.ultimo_numero_inserito(anno, "cultivar", "id_cultivar", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 20
                .tabella = "fondi"
                .numero = Me.ultimo_numero_inserito(anno, "fondi", "id_terreno", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 21
                .tabella = "imballi"
                .numero = Me.ultimo_numero_inserito(anno, "imballi", "id_imballo", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 22
                .tabella = "indirizziaggiuntivi"
                .numero = Me.ultimo_numero_inserito(anno, "indirizzi_aggiuntivi", "id_indirizzoaggiuntivo", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            ' Id 23 is skipped here too, so inviosian keeps whatever numeroindice it had before
            ' the call.
            obj = New tabella_indici
            With obj
                .id = 24
                .tabella = "lavorazioni"
                .numero = Me.ultimo_numero_inserito(anno, "lavorazioni", "idlav", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing


            obj = New tabella_indici
            With obj
                .id = 25
                .tabella = "linealavorazione"
                .numero = Me.ultimo_numero_inserito(anno, "linea_lavorazione", "id_linea", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 26
                .tabella = "listinovendite"
                .numero = Me.ultimo_numero_inserito(anno, "listino_vendite", "id_listino", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 27
                .tabella = "lotti"
                ' Worked case for a yearly counter: if the lots of the requested year have ids 1
                ' to 12, numeroindice becomes 13. If that year has no lots it becomes 1, however
                ' high earlier years went.
                .numero = Me.ultimo_numero_inserito(anno, "lotti", "id_lotto", True, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = True
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing


            'id 28 deve essere ancora definito 


            obj = New tabella_indici
            With obj
                .id = 29
                .tabella = "magazzini"
                .numero = Me.ultimo_numero_inserito(anno, "magazzini", "id_magazzino", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing


            obj = New tabella_indici
            With obj
                .id = 30
                .tabella = "magazzino"
                ' This lookup is filtered on the anno column of magazzino. The magazzini lookup
                ' above counts over the whole table, even though both tables use id_magazzino.
                .numero = Me.ultimo_numero_inserito(anno, "magazzino", "id_magazzino", True, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = True
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 31
                .tabella = "nazioni"
                .numero = Me.ultimo_numero_inserito(anno, "nazioni", "id_nazione", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 32
                .tabella = "nomeclatoresian"
                .numero = Me.ultimo_numero_inserito(anno, "nomeclatore_sian", "id_nomeclatore", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 33
                .tabella = "originesian"
                .numero = Me.ultimo_numero_inserito(anno, "origine_sian", "id", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 34
                .tabella = "originespecificasian"
                .numero = Me.ultimo_numero_inserito(anno, "origine_specifica_sian", "id", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 35
                .tabella = "parametriemail"
                .numero = Me.ultimo_numero_inserito(anno, "parametri_email", "id_email", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 36
                .tabella = "porto"
                .numero = Me.ultimo_numero_inserito(anno, "porto", "id_porto", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            ' The list jumps from 36 to 38, so id 37 is skipped in this method as well.
            obj = New tabella_indici
            With obj
                .id = 38
                .tabella = "recipienti"
                .numero = Me.ultimo_numero_inserito(anno, "recipienti", "idrecipiente", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing


            obj = New tabella_indici
            With obj
                .id = 39
                .tabella = "registroimballaggiprimari"
                .numero = Me.ultimo_numero_inserito(anno, "registro_imballaggi_primari", "id_registro", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 40
                .tabella = "registromovimenti"
                .numero = Me.ultimo_numero_inserito(anno, "registro_movimenti", "id_registro", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            ' Ids 41 and 43, on either side of this block, are not recalculated here either.
            obj = New tabella_indici
            With obj
                .id = 42
                .tabella = "riepilogoscadenzapagamentidocumenti"
                .numero = Me.ultimo_numero_inserito(anno, "riepilogo_scadenza_pagamento_documenti", "id_riepilogo", True, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = True
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 44
                .tabella = "righedocumenti"
                .numero = Me.ultimo_numero_inserito(anno, "righe_documenti", "id_riga", True, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = True
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 45
                ' This is the same label as in the other recalculation method, so both paths leave
                ' row 45 reading righefondi1.
                .tabella = "righefondi1"
                .numero = Me.ultimo_numero_inserito(anno, "righe_fondi1", "idrighe", True, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = True
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 46
                .tabella = "sottocategorie"
                .numero = Me.ultimo_numero_inserito(anno, "sottocategorie", "id_sottocategoria", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 47
                .tabella = "testatadocumenti"
                .numero = Me.ultimo_numero_inserito(anno, "testata_documenti", "id_testata", True, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = True
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing


            obj = New tabella_indici
            With obj
                .id = 48
                .tabella = "testatafondi1"
                .numero = Me.ultimo_numero_inserito(anno, "testata_fondi1", "idtestata", True, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = True
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 49
                .tabella = "tipidocumenti"
                .numero = Me.ultimo_numero_inserito(anno, "tipi_documenti", "id_tipodoc", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing


            obj = New tabella_indici
            With obj
                .id = 50
                .tabella = "tipipagamenti"
                .numero = Me.ultimo_numero_inserito(anno, "tipi_pagamenti", "id_pagamento", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 51
                .tabella = "tipiindirizzo"
                .numero = Me.ultimo_numero_inserito(anno, "tipo_indirizzo", "id_tipoindirizzo", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 52
                .tabella = "trasporti"
                .numero = Me.ultimo_numero_inserito(anno, "trasporti", "id_trasporto", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing


            obj = New tabella_indici
            With obj
                .id = 53
                .tabella = "unitadimisura"
                .numero = Me.ultimo_numero_inserito(anno, "unita_misura", "id_um", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            ' UPDATE on an idindice with no row changes nothing and raises no error. Ids 54–67 are
            ' never inserted by configura_tabella, so these blocks only take effect where those
            ' rows were added some other way.
            obj = New tabella_indici
            With obj
                .id = 54
                .tabella = "anagrafica_dipendenti"
                ' Every table named in these extra blocks must exist with the given key column. A
                ' missing table makes the lookup throw, and the Catch then rolls back every update
                ' of this call, including those for ids 1 to 53.
                .numero = Me.ultimo_numero_inserito(anno, "anagrafica_dipendenti", "id_dip", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 55
                .tabella = "timbratura_dipendenti"
                ' The year column is not always named anno: here it is anno_timb. For a yearly
                ' counter the name passed must be the real column of that table.
                .numero = Me.ultimo_numero_inserito(anno, "timbratura_dipendenti", "id_timb", True, "anno_timb", cn, p)
                .anno = anno
                .contatore_per_anno = True
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 56
                .tabella = "corrispettivi"
                ' The year column of corrispettivi is anno_corr.
                .numero = Me.ultimo_numero_inserito(anno, "corrispettivi", "id_corr", True, "anno_corr", cn, p)
                ' annoindice comes from the method argument, not from anno_corr. The column name
                ' only matters inside the lookup's WHERE clause.
                .anno = anno
                .contatore_per_anno = True
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 57
                .tabella = "tipo_corrispettivo"
                .numero = Me.ultimo_numero_inserito(anno, "tipo_corrispettivo", "id_tipocorr", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 58
                .tabella = "pedane"
                .numero = Me.ultimo_numero_inserito(anno, "pedane", "id_pedane", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing
            obj = New tabella_indici
            With obj
                .id = 59
                .tabella = "regoleoliosfuso"
                .numero = Me.ultimo_numero_inserito(anno, "regoleoliosfuso", "idregola", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing


            obj = New tabella_indici
            With obj
                .id = 60
                .tabella = "testata_opportunita"
                ' The year column of testata_opportunita is anno_op.
                .numero = Me.ultimo_numero_inserito(anno, "testata_opportunita", "idtest_op", True, "anno_op", cn, p)
                .anno = anno
                .contatore_per_anno = True
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 61
                .tabella = "righe_opportunita"
                ' The year column of righe_opportunita is annorg.
                .numero = Me.ultimo_numero_inserito(anno, "righe_opportunita", "idrg", True, "annorg", cn, p)
                .anno = anno
                .contatore_per_anno = True
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 62
                .tabella = "sottoimballo"
                .numero = Me.ultimo_numero_inserito(anno, "sottoimballo", "id_sottoimballo", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 63
                .tabella = "gestionemanutenzioni"
                ' This yearly counter's table uses a year column named anno, like the older
                ' tables, so the usual column name is passed.
                .numero = Me.ultimo_numero_inserito(anno, "gestionemanutenzioni", "idmanu", True, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = True
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 64
                .tabella = "targhe"
                .numero = Me.ultimo_numero_inserito(anno, "targhe", "idtarga", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 65
                .tabella = "risorsa"
                .numero = Me.ultimo_numero_inserito(anno, "risorsa", "idrisorsa", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 66
                .tabella = "scalarino"
                ' scalarino is keyed by a column named id. The lookup is global, so its counter
                ' ignores the year.
                .numero = Me.ultimo_numero_inserito(anno, "scalarino", "id", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing

            obj = New tabella_indici
            With obj
                .id = 67
                .tabella = "fondiarticoli"
                ' This is the last block before the commit. Any lookup or update that threw above
                ' has already diverted control to the Catch, so this line runs only if all earlier
                ' ones succeeded.
                .numero = Me.ultimo_numero_inserito(anno, "fondiarticoli", "idfondo_art", False, "anno", cn, p)
                .anno = anno
                .contatore_per_anno = False
            End With
            Me.aggiornamento_record(obj, cn, p)
            obj = Nothing


            ' Only reached when every lookup and update succeeded. Any exception raised by them
            ' leads to the rollback.
            p.Commit()
            ' The connection is closed after the Commit, so the updates are already durable when
            ' it is released.
            cn.Close()
            cn = Nothing
        Catch ex As Exception
            ' Undoes every update made since BeginTransaction, so after an exception the counter
            ' table is left as it was before the call.
            p.Rollback()
            p = Nothing
            cn.Close()
            cn = Nothing
            ' As in the other recalculation method, the error ends here and is not passed on to
            ' the caller.
            MsgBox(ex.Message, vbCritical, "MellaDex")

        End Try
    End Sub
    ''' <summary>
    ''' Returns the next number to hand out for a table: the highest value of idtabella plus one.
    ''' When cercaperanno is True, only rows whose campo_anno equals anno are counted, so each year
    ''' starts its own sequence. For example, if the highest id_lotto for the requested year is 12
    ''' the result is 13, and a year with no lots gives 1. Any query error is passed on to the
    ''' caller.
    ''' </summary>
    Function ultimo_numero_inserito(ByVal anno As Integer, ByVal tabella As String, ByVal idtabella As String, ByVal cercaperanno As Boolean, ByVal campo_anno As String,
                                    ByVal c As OleDb.OleDbConnection, ByVal t As OleDb.OleDbTransaction) As Integer
        ' Holds the raw maximum returned by the query, and then the incremented value that the
        ' method returns.
        Dim num As Integer
        Try
            ' The result is set to 0 before anything runs. Because the Catch rethrows, this 0
            ' never reaches a caller.
            ultimo_numero_inserito = 0
            ' The command is created without text. Its connection, SQL and transaction are
            ' attached below, all before it executes.
            Dim cmd As New OleDb.OleDbCommand
            'seleziona il numero massimo
            query = "SELECT TOP 1 " & idtabella & " FROM " & tabella
            ' Each caller passes cercaperanno equal to the contatore_per_anno flag it stores for
            ' that row. Keep the two in step, otherwise a yearly counter would be computed over
            ' every year, or a global one over a single year.
            If cercaperanno = True Then
                'se la condizione anno è presente bisogna estrapolare il record con nello stesso anno dei ddl precedenti
                'dando per scontato chye sia ancora aperto
                Me.query = Me.query & " WHERE " & campo_anno & "=" & anno
            End If
            ' TOP 1 combined with a descending sort picks the highest id. Without the ORDER BY,
            ' TOP 1 would return an arbitrary row.
            Me.query = Me.query & " ORDER BY " & idtabella & " DESC"
            ' The caller's connection must already be open. This method neither opens nor closes
            ' it, so the caller keeps ownership.
            cmd.Connection = c
            ' For lotti with cercaperanno True, the finished text is SELECT TOP 1 id_lotto FROM
            ' lotti WHERE anno= followed by the year, then ORDER BY id_lotto DESC. Table and
            ' column names are placed in the text directly, since OLE DB parameters carry values,
            ' not identifiers.
            cmd.CommandText = query
            ' ADO.NET requires a command on a connection with a pending transaction to carry that
            ' transaction. Without this line, ExecuteScalar throws InvalidOperationException.
            cmd.Transaction = t
            ' With no matching rows ExecuteScalar returns Nothing and CInt(Nothing) is 0, so an
            ' empty table or an empty year falls into the num = 0 branch below.
            num = CInt(cmd.ExecuteScalar())
            ' A stored maximum of 0 and the absence of rows both give 1.
            If num = 0 Then
                'non sono presenti lotti allora il num è uguale a 1
                num = 1
            Else
                'aggiungi uno al numer
                num = num + 1
            End If
            ' Only the command is disposed. The connection and transaction belong to the caller
            ' and stay open for the next lookup or update.
            cmd.Dispose()
            cmd = Nothing

            ' The result is at least 1 on every successful path. A maximum of 0 or no rows gives
            ' 1, and a maximum of 12 gives 13.
            ultimo_numero_inserito = num

        Catch ex As Exception
            ' The error is passed on, so the configura_contatori methods roll back and show it
            ' instead of writing 0 into numeroindice.
            Throw

        End Try
    End Function

    ''' <summary>
    ''' Inserts one counter row in its own connection and transaction. Returns False and shows a
    ''' message on failure, for example when the id is already present.
    ''' </summary>
    Function inserimento_record(obj As tabella_indici) As Boolean
        ' Stays False unless the Commit below succeeds.
        inserimento_record = False
        ' The connection is created and opened before the Try. If Open fails, the exception goes
        ' to the caller with no message box, and no row is attempted.
        Dim cn As New OleDb.OleDbConnection
        cn.ConnectionString = Me.stringa_di_connesione
        cn.Open()
        ' Declared outside the Try so the Catch can roll back the same transaction.
        Dim t As OleDb.OleDbTransaction = Nothing
        Try
            ' A transaction wraps this single INSERT, which lets the Catch undo a failed statement
            ' explicitly before closing.
            t = cn.BeginTransaction()
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn
            ' The column order here and in VALUES must match the order in which the parameters are
            ' added below.
            Me.query = "INSERT INTO indici " & _
                       "(idindice," & _
                       "tabellaindice," & _
                       "numeroindice," & _
                       "annoindice," & _
                       "contperanno)" & _
                       " VALUES " & _
                       "(@idindice," & _
                       "@tabellaindice," & _
                       "@numeroindice," & _
                       "@annoindice," & _
                       "@contperanno)"
            ' OLE DB matches these placeholders by position, not by name. The calls must follow
            ' the order of the columns in the VALUES list.
            Call function_dll.aggiungi_parametro(cmd, "@idindice", OleDb.OleDbType.Integer, obj.id)
            ' Appending "" turns a Nothing name into an empty string, so tabellaindice is never
            ' written as Null from this path.
            Call function_dll.aggiungi_parametro(cmd, "@tabellaindice", OleDb.OleDbType.VarChar, obj.tabella & "")
            Call function_dll.aggiungi_parametro(cmd, "@numeroindice", OleDb.OleDbType.Integer, obj.numero)
            Call function_dll.aggiungi_parametro(cmd, "@annoindice", OleDb.OleDbType.Integer, obj.anno)
            ' contperanno is the YESNO column. The stored flag records whether the counter is
            ' recalculated per year.
            Call function_dll.aggiungi_parametro(cmd, "@contperanno", OleDb.OleDbType.Boolean, obj.contatore_per_anno)
            cmd.CommandText = query
            cmd.Transaction = t
            ' If this raises, the Commit below is skipped and control moves to the Catch with the
            ' transaction still pending.
            cmd.ExecuteNonQuery()
            ' The commit covers a single row, so each seeded row is durable as soon as its own
            ' insert succeeds.
            t.Commit()
            ' This cleanup runs only on success. On failure, the Catch closes and disposes the
            ' connection itself.
            cmd.Dispose()
            cmd = Nothing
            t.Dispose()
            t = Nothing

            cn.Close()
            cn.Dispose()
            cn = Nothing
            inserimento_record = True
        Catch ex As Exception
            ' Undoes the failed insert before the connection is closed. The message is shown here
            ' and the caller only sees False.
            t.Rollback()
            inserimento_record = False
            cn.Close()
            cn.Dispose()
            cn = Nothing
            ' The message box appears after the connection is closed, so no connection stays open
            ' while the dialog waits for the user.
            MsgBox(ex.Message, vbCritical, "Inserimento record")
        End Try
        Return inserimento_record
    End Function


    ''' <summary>
    ''' Rewrites every field of the row with id obj.id, using the caller's connection and
    ''' transaction. Committing or rolling back is left to the caller. A failure is passed on to
    ''' the caller, which rolls back and shows it.
    ''' </summary>
    Function aggiornamento_record(ByVal obj As tabella_indici, ByVal cc As OleDb.OleDbConnection, ByVal t As OleDb.OleDbTransaction) As Boolean
        ' On success this becomes True. On failure the exception leaves the method, so a caller
        ' never actually receives False.
        aggiornamento_record = False
        Try
            Dim cmd As New OleDb.OleDbCommand
            ' The caller owns cc. It must already be open, and this method never closes or
            ' disposes it.
            cmd.Connection = cc
            ' tabellaindice is overwritten too, so the name passed in obj replaces the stored one.
            Me.query = "UPDATE indici " & _
                      "SET tabellaindice=@tabellaindice," & _
                      "numeroindice=@numeroindice," & _
                      "annoindice=@annoindice," & _
                      "contperanno=@contperanno" & _
                      " WHERE idindice=@idindice"

            ' The parameters follow the order of the placeholders in the SET clause, with the
            ' WHERE id added at the end.
            Call function_dll.aggiungi_parametro(cmd, "@tabellaindice", OleDb.OleDbType.VarChar, obj.tabella & "")
            Call function_dll.aggiungi_parametro(cmd, "@numeroindice", OleDb.OleDbType.Integer, obj.numero)
            Call function_dll.aggiungi_parametro(cmd, "@annoindice", OleDb.OleDbType.Integer, obj.anno)
            Call function_dll.aggiungi_parametro(cmd, "@contperanno", OleDb.OleDbType.Boolean, obj.contatore_per_anno)
            ' @idindice is added last because it appears last in the statement. Under positional
            ' binding, moving this call would put the id into another column.
            Call function_dll.aggiungi_parametro(cmd, "@idindice", OleDb.OleDbType.Integer, obj.id)
            cmd.CommandText = query
            ' This is required because cc has a pending transaction. It also makes the change part
            ' of the caller's commit or rollback.
            cmd.Transaction = t
            ' When no row has this idindice the statement affects nothing and does not throw, so
            ' the method still returns True.
            cmd.ExecuteNonQuery()
            ' Only the command is disposed. The connection and transaction remain with the caller
            ' for the next block.
            cmd.Dispose()
            cmd = Nothing

            aggiornamento_record = True
        Catch ex As Exception
            ' A bare Throw keeps the original exception and stack trace for the caller's Catch,
            ' which rolls back the whole recalculation.
            Throw
        End Try
        Return aggiornamento_record
    End Function
    ''' <summary>
    ''' Changes only numeroindice of the row with id obj.id, in its own connection and transaction.
    ''' The other fields of obj are ignored.
    ''' </summary>
    Function aggiornamento_record_da_tabella(ByVal obj As tabella_indici) As Boolean
        ' Stays False unless the Commit below succeeds.
        aggiornamento_record_da_tabella = False
        ' Starts as Nothing so the Catch can tell whether a connection was created before the
        ' failure.
        Dim cn As OleDb.OleDbConnection = Nothing
        Dim p As OleDb.OleDbTransaction = Nothing
        Try

            ' Unlike inserimento_record, the connection is opened inside the Try. A failure to
            ' open is caught, shown in a message box and reported as False.
            cn = New OleDb.OleDbConnection
            cn.ConnectionString = Me.stringa_di_connesione
            cn.Open()
            p = cn.BeginTransaction
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn
            ' Only numeroindice is set, so the stored year, label and flag stay as they were.
            Me.query = "UPDATE indici " & _
                      "SET numeroindice=@numeroindice" & _
                      " WHERE idindice=@idindice"


            ' Positional binding: numeroindice first, then the id used in the WHERE.
            Call function_dll.aggiungi_parametro(cmd, "@numeroindice", OleDb.OleDbType.Integer, obj.numero)
            Call function_dll.aggiungi_parametro(cmd, "@idindice", OleDb.OleDbType.Integer, obj.id)
            cmd.CommandText = query
            cmd.Transaction = p
            ' An id with no row updates nothing. The Commit still runs and the method returns
            ' True.
            cmd.ExecuteNonQuery()
            p.Commit()
            cmd.Dispose()
            cmd = Nothing
            p.Dispose()
            p = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            aggiornamento_record_da_tabella = True
        Catch ex As Exception
            ' Undoes the change before the message is shown. The caller only sees False.
            If p IsNot Nothing Then p.Rollback()
            If cn IsNot Nothing Then cn.Close()
            aggiornamento_record_da_tabella = False
            ' The rollback and close happen before the message box, so the dialog waits with no
            ' transaction open.
            MsgBox(ex.Message, vbCritical, "Aggiornamento record")
        End Try
        Return aggiornamento_record_da_tabella
    End Function
    ''' <summary>
    ''' Deletes the row with id obj.id after asking the user to confirm. Only obj.id is read.
    ''' </summary>
    Function elimina_record(ByVal obj As tabella_indici) As Boolean
        elimina_record = False
        ' MsgBox returns a MsgBoxResult, which is stored here as its integer value and compared
        ' with vbNo. With YesNo, the only other answer is Yes.
        Dim k As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, function_dll.titolo_libreria)
        ' Answering No returns False before any connection is opened, so the database is not
        ' touched.
        If k = vbNo Then
            elimina_record = False
            Return elimina_record
        End If
        Dim p As OleDb.OleDbTransaction = Nothing
        Dim cn As OleDb.OleDbConnection = Nothing
        Try
            ' Opened inside the Try, so a connection failure is shown in a message box and the
            ' method returns False.
            cn = New OleDb.OleDbConnection
            cn.ConnectionString = Me.stringa_di_connesione
            cn.Open()

            p = cn.BeginTransaction()
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn
            ' Once a row is deleted, later calls to aggiornamento_record or
            ' aggiornamento_record_da_tabella for that id update nothing and raise no error. The
            ' row comes back only through inserimento_record.
            Me.query = "DELETE FROM indici " & _
            " WHERE idindice=@idindice"

            ' Only the id is bound, so deleting an id that is not present affects no row and still
            ' returns True.
            Call function_dll.aggiungi_parametro(cmd, "@idindice", OleDb.OleDbType.Integer, obj.id)
            cmd.CommandText = query
            cmd.Transaction = p
            cmd.ExecuteNonQuery()
            ' The delete becomes visible to other connections only at this Commit.
            p.Commit()
            cmd.Dispose()
            cmd = Nothing
            p.Dispose()
            p = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            elimina_record = True
        Catch ex As Exception
            p.Rollback()
            If cn IsNot Nothing Then cn.Close()
            elimina_record = False
            ' The caller sees False only after the message box is dismissed.
            MsgBox(ex.Message, vbCritical, "Elimina record")
        End Try
        Return elimina_record
    End Function

    ''' <summary>
    ''' Returns every counter row, or Nothing when the table is empty or the query fails, never an
    ''' empty list. Callers must test for Nothing before iterating.
    ''' </summary>
    Function elenco_record() As List(Of tabella_indici)
        ' Stays Nothing for an empty table and for any error.
        elenco_record = Nothing

        Dim cn As New OleDb.OleDbConnection
        ' The reader is declared outside the Try so the Catch can close it if it is still open.
        Dim dr As OleDb.OleDbDataReader = Nothing
        Try
            ' There is no ORDER BY, so the list follows the order the provider returns, which need
            ' not be idindice order.
            Me.query = "SELECT * FROM indici "
            cn.ConnectionString = Me.stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn
            cmd.CommandText = Me.query
            dr = cmd.ExecuteReader()
            ' The list is created only when rows exist, which is why an empty table yields Nothing
            ' rather than a list with no items.
            If dr.HasRows = True Then
                Dim lista As New List(Of tabella_indici)
                Do While dr.Read
                    Dim obj As New tabella_indici
                    With obj
                        ' Column values come back as Object and are converted implicitly to the
                        ' field types as they are assigned.
                        .id = dr("idindice")
                        ' ToString turns a Null name into an empty string. The numeric and boolean
                        ' columns are assigned as read, so a Null there raises an error that ends
                        ' in the catch and returns Nothing.
                        .tabella = dr("tabellaindice").ToString
                        .numero = dr("numeroindice")
                        .anno = dr("annoindice")
                        .contatore_per_anno = dr("contperanno")
                    End With
                    lista.Add(obj)
                    obj = Nothing

                Loop
                ' The list is assigned only after the loop finishes. An exception midway leaves
                ' the result Nothing rather than a partial list.
                elenco_record = lista
            End If
            ' The reader is closed before the connection is closed.
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If cn IsNot Nothing Then cn.Close()
            ' Errors are shown here and not passed on, so the caller only sees Nothing.
            Call MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            elenco_record = Nothing
        End Try
        Return elenco_record
    End Function

    ''' <summary>
    ''' Reads the row whose id matches obj.id. Only obj.id is used. Returns a new object, or Nothing
    ''' when no row matches or the query fails.
    ''' </summary>
    Function dettagli_record(ByVal obj As tabella_indici) As tabella_indici
        ' Stays Nothing when no row matches and when any error occurs.
        dettagli_record = Nothing
        Dim cn As New OleDb.OleDbConnection
        Dim dr As OleDb.OleDbDataReader = Nothing
        Try
            Me.query = "SELECT * FROM indici  WHERE idindice=@idindice"
            cn.ConnectionString = Me.stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDb.OleDbCommand
            ' The parameter is added before CommandText is set. This is allowed because the query
            ' text is only used when the command executes.
            Call function_dll.aggiungi_parametro(cmd, "@idindice", OleDb.OleDbType.Integer, obj.id)

            ' This command has no transaction, so it reads through its own connection.
            cmd.Connection = cn
            cmd.CommandText = Me.query
            dr = cmd.ExecuteReader()
            ' idindice is UNIQUE, so at most one row can match and a single Read is enough.
            If dr.HasRows = True Then
                dr.Read()
                ' A new object is built, and the argument obj is left unchanged. It is only read
                ' for its id.
                Dim obj1 As New tabella_indici
                With obj1
                    .id = dr("idindice")
                    .tabella = dr("tabellaindice").ToString
                    .numero = dr("numeroindice")
                    .anno = dr("annoindice")
                    .contatore_per_anno = dr("contperanno")
                End With
                ' Assigned only after every field was read without error.
                dettagli_record = obj1
                obj1 = Nothing
            End If
            ' The reader is closed before the connection is closed.
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If cn IsNot Nothing Then cn.Close()
            ' The error is reported here and the caller receives Nothing, the same result as for a
            ' missing id.
            MsgBox(ex.Message, vbCritical, "Errore dettagli record")
            dettagli_record = Nothing
        End Try
        Return dettagli_record
    End Function

End Class
