' Reads article and price-list data from an OleDb database into lists of tabella_articoli. Each
' public method opens its own connection from stringa_di_connesione, builds its SQL in the shared
' query field, reads rows with a data reader and copies the columns into new objects, turning
' non-numeric price, stock and VAT values into 0. elenco_record_1 is a filtered search that also
' works out stock from warehouse movements, elenco_raggruppato_listino_acquisti lists the distinct
' list types, and the two genera_elenco methods build price lists either from the articles table
' or from the rows of one opportunity and year. Every public method returns Nothing both when the
' query finds no rows and when an exception is caught after a message box, so callers must test
' for Nothing rather than for an empty list. The private giacenza computes stock for one article
' on a connection the caller already holds open.
Imports System.Data.OleDb
Partial Public Class manager_tabella_articoli
    ''' <summary>
    ''' Searches articles. Each non-empty text field and positive id of obj becomes an AND-ed
    ''' filter, and tipo_di_voci chooses how the text fields are matched. The result has one object
    ''' per article, with stock, prices and list type filled in.
    ''' </summary>
    Public Function elenco_record_1(ByVal obj As tabella_articoli, ByVal id_magazzino As Integer, ByVal tipo_di_voci As voci) As List(Of tabella_articoli)
        ' Stays Nothing unless the reader returns rows, so an empty search and a failure both come
        ' back as Nothing.
        Dim elenco As List(Of tabella_articoli) = Nothing
        Try
            ' gc is the article's stock: the sum of carico minus the sum of scarico over the
            ' joined magazzino rows. For example, loads of 10 and 5 with an unload of 3 give 12.
            ' All joins are LEFT, so articles with no cultivar, register, supplier or movements
            ' still appear.
            query = "SELECT id_prodotto,articoli.codice AS cdart,descrizione,articoli.psp AS p,articoli.ef AS e,articoli.bio AS b,articoli.ct AS c,articoli.incv AS z,cultivar.descrizione_cultivar AS dscutl,registro_movimenti.descrizione_registro AS dsreg " & _
                    ",scorta_minima,anagrafica.denominazione AS dnang,SUM(magazzino.carico)-SUM(magazzino.scarico) AS gc,barcode,prezzo_acquisto_netto,pathart,pz1,pz2,pz3,pz4,pz5,pz6,pz7,pz8,pz9,tiplst FROM (((articoli  LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar) LEFT JOIN registro_movimenti ON articoli.fkregistro=registro_movimenti.id_registro)" & _
                    " LEFT JOIN anagrafica ON articoli.fk_anagrafica=anagrafica.id_anagrafica) LEFT JOIN magazzino ON articoli.id_prodotto=magazzino.fk_articolo"
            ' The base WHERE is always present, so every filter added below must be joined with
            ' AND.
            query &= " WHERE id_prodotto>0"
            'condizioni di where
            Dim cn As OleDbConnection
            Dim cmd As OleDbCommand
            With obj
                ' This compares a column of the LEFT-joined magazzino table. Only articles with
                ' movement rows in that warehouse are kept, and the stock sum then covers that
                ' warehouse alone.
                If .fk_magazzino > 0 Then
                    query &= " AND magazzino.fk_magazzino=" & .fk_magazzino
                End If
                ' OleDb binds parameters by position, not by name. Each placeholder must therefore
                ' be appended in the same order as its aggiungi_parametro call below. @tiplst
                ' comes first in both sequences.
                If .tipo_listino <> "" Then
                    query &= " AND tiplst=@tiplst"
                End If
                If .fk_idanagrafica > 0 Then
                    query &= " AND articoli.fk_anagrafica=" & .fk_idanagrafica
                End If
                ' Set to True straight away because the base query already holds a WHERE clause,
                ' so each block below takes its AND branch.
                Dim inserito_where As Boolean = False
                inserito_where = True
                cn = New OleDbConnection
                cn.ConnectionString = Me.stringa_di_connesione
                cn.Open()
                cmd = New OleDbCommand
                ' The parameter is added only under the same test that appended its placeholder,
                ' which keeps parameters and placeholders aligned one to one.
                If .tipo_listino <> "" Then
                    function_dll.aggiungi_parametro(cmd, "@tiplst", OleDbType.VarChar, .tipo_listino)
                End If
                ' Filters on the article code. For the value AB, tipo_di_voci 0 binds AB%, 1 binds
                ' %AB% and 2 binds %AB. These match codes that start with, contain or end with AB.
                If .codice <> "" Then
                    If inserito_where = False Then
                        query &= " WHERE articoli.codice LIKE @articoli.codice"
                    Else
                        query &= " AND articoli.codice LIKE @articoli.codice"
                    End If
                    ' The voci value is compared with the plain numbers 0, 1 and 2.
                    Select Case tipo_di_voci
                        Case 0
                            'ricerca per iniziali   
                            function_dll.aggiungi_parametro(cmd, "@articoli.codice", OleDbType.VarChar, .codice & "%")
                        Case 1
                            'ricerca per contenuto
                            function_dll.aggiungi_parametro(cmd, "@articoli.codice", OleDbType.VarChar, "%" & .codice & "%")
                        Case 2
                            'ricerca per finale
                            function_dll.aggiungi_parametro(cmd, "@articoli.codice", OleDbType.VarChar, "%" & .codice)
                    End Select
                    inserito_where = True
                End If
                ' Uses the same three matching modes as the code, applied to the description. Its
                ' parameter is bound after the code parameter, in the same order as the
                ' placeholders appear in the text.
                If .descrizione <> "" Then
                    If inserito_where = False Then
                        query &= " WHERE descrizione LIKE @descrizione"
                    Else
                        query &= " AND descrizione LIKE @descrizione"
                    End If
                    Select Case tipo_di_voci
                        Case 0
                            'ricerca per iniziali   
                            function_dll.aggiungi_parametro(cmd, "@descrizione", OleDbType.VarChar, .descrizione & "%")
                        Case 1
                            'ricerca per contenuto
                            function_dll.aggiungi_parametro(cmd, "@descrizione", OleDbType.VarChar, "%" & .descrizione & "%")
                        Case 2
                            'ricerca per finale
                            function_dll.aggiungi_parametro(cmd, "@descrizione", OleDbType.VarChar, "%" & .descrizione)
                    End Select
                    inserito_where = True
                End If

                ' Barcode takes the same modes. For example, 123 with tipo_di_voci 2 binds %123
                ' and matches only barcodes ending in 123.
                If .barcode <> "" Then
                    If inserito_where = False Then
                        query &= " WHERE barcode LIKE @barcode"
                    Else
                        query &= " AND barcode LIKE @barcode"
                    End If
                    Select Case tipo_di_voci
                        Case 0
                            'ricerca per iniziali   
                            function_dll.aggiungi_parametro(cmd, "@barcode", OleDbType.VarChar, .barcode & "%")
                        Case 1
                            'ricerca per contenuto
                            function_dll.aggiungi_parametro(cmd, "@barcode", OleDbType.VarChar, "%" & .barcode & "%")
                        Case 2
                            'ricerca per finale
                            function_dll.aggiungi_parametro(cmd, "@barcode", OleDbType.VarChar, "%" & .barcode)
                    End Select
                    inserito_where = True
                End If

                ' Numeric keys are written into the SQL text directly and add no parameter, so
                ' they do not change the positional order of the bound values. A value of zero or
                ' less means no filter.
                If .fkregistro > 0 Then
                    If inserito_where = False Then
                        query &= " WHERE fkregistro=" & .fkregistro
                    Else
                        query &= " AND fkregistro=" & .fkregistro
                    End If
                    inserito_where = True
                End If

                ' Zero or less leaves the category key unfiltered, like the other numeric keys.
                If .fk_categoria_sian > 0 Then
                    If inserito_where = False Then
                        query &= " WHERE fk_idcatsian=" & .fk_categoria_sian
                    Else
                        query &= " AND fk_idcatsian=" & .fk_categoria_sian
                    End If
                    inserito_where = True
                End If

                If .fk_origine_sian > 0 Then
                    If inserito_where = False Then
                        query &= " WHERE fk_idorsian=" & .fk_origine_sian
                    Else
                        query &= " AND fk_idorsian=" & .fk_origine_sian
                    End If
                    inserito_where = True
                End If

                ' This is an exact match, not LIKE. Its value is the last one bound, after list
                ' type, code, description and barcode whenever those are present.
                If .descrizione_origine_specifica_sian <> "" Then
                    If inserito_where = False Then
                        query &= " WHERE dsorsp=@dsorsp"
                    Else
                        query &= " AND dsorsp=@dsorsp"
                    End If
                    function_dll.aggiungi_parametro(cmd, "@dsorsp", OleDbType.VarChar, .descrizione_origine_specifica_sian)
                    inserito_where = True
                End If

                ' The filter is switched on by the flag, not by the id, so fk_cultivar is applied
                ' as given, even when it is 0.
                If .attiva_ricerca_cultiva = True Then
                    If inserito_where = False Then
                        query &= " WHERE fkcultivar=" & .fk_cultivar
                    Else
                        query &= " AND fkcultivar=" & .fk_cultivar
                    End If
                    inserito_where = True
                End If

                'lavorazioni
                If .lavorazione = True Then
                    ' When lavorazione is True, all five flags ef, psp, bio, ct and incv must
                    ' equal obj's values exactly, false values included. For example, biologico
                    ' True with the others False returns only rows with bio true and ef, psp, ct
                    ' and incv false. When lavorazione is False, none of the five is filtered.
                    If .estratto_a_freddo = True Then
                        If inserito_where = False Then
                            query &= " WHERE articoli.ef=true"
                        Else
                            query &= " AND articoli.ef=true"
                        End If
                        inserito_where = True
                    Else
                        If inserito_where = True Then
                            query &= " AND articoli.ef=False"
                        Else
                            query &= " WHERE articoli.ef=False"
                        End If
                        inserito_where = True
                    End If
                    If .prima_spremitura = True Then
                        If inserito_where = False Then
                            query &= " WHERE articoli.psp=true"
                        Else
                            query &= " AND articoli.psp=true"
                        End If
                        inserito_where = True
                    Else
                        If inserito_where = False Then
                            query &= " WHERE articoli.psp=false"
                        Else
                            query &= " AND articoli.psp=false"
                        End If
                        inserito_where = True
                    End If
                    If .biologico = True Then
                        If inserito_where = False Then
                            query &= " WHERE articoli.bio=true"
                        Else
                            query &= " AND articoli.bio=true"
                        End If
                        inserito_where = True
                    Else
                        If inserito_where = False Then
                            query &= " WHERE articoli.bio=false"
                        Else
                            query &= " AND articoli.bio=false"
                        End If
                        inserito_where = True
                    End If
                    If .conto_terzi = True Then
                        If inserito_where = False Then
                            query &= " WHERE articoli.ct=true"
                        Else
                            query &= " AND articoli.ct=true"
                        End If
                        inserito_where = True
                    Else
                        If inserito_where = False Then
                            query &= " WHERE articoli.ct=false"
                        Else
                            query &= " AND articoli.ct=false"
                        End If
                        inserito_where = True
                    End If
                    If .in_conversione = True Then
                        If inserito_where = False Then
                            query &= " WHERE articoli.incv=true"
                        Else
                            query &= " AND articoli.incv=true"
                        End If
                        inserito_where = True
                    Else
                        If inserito_where = False Then
                            query &= " WHERE articoli.incv=false"
                        Else
                            query &= " AND articoli.incv=false"
                        End If
                        inserito_where = True
                    End If
                End If
            End With
            ' Every non-aggregated column in the SELECT is listed, so that the SUM is grouped per
            ' article. A column added to the SELECT must be added here too.
            query &= " GROUP BY id_prodotto,articoli.codice,descrizione,articoli.psp,articoli.ef,articoli.bio,articoli.ct,articoli.incv,cultivar.descrizione_cultivar,registro_movimenti.descrizione_registro,scorta_minima,anagrafica.denominazione" & _
                    ",barcode,prezzo_acquisto_netto,pathart,pz1,pz2,pz3,pz4,pz5,pz6,pz7,pz8,pz9,tiplst"
            ' Sorted by description first, then by cultivar name within the same description.
            query &= " ORDER BY descrizione,cultivar.descrizione_cultivar"

            ' The command receives its text only now, after every filter and parameter is in
            ' place.
            cmd.Connection = cn
            cmd.CommandText = query
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            If dr.HasRows = True Then
                elenco = New List(Of tabella_articoli)
                ' Each pass of the loop reads one row, and the loop ends after the last row is
                ' read.
                Do Until dr.Read = False
                    Dim articolo As New tabella_articoli
                    With articolo
                        ' The flag columns p, e, b, c and z are assigned directly. Text columns go
                        ' through ToString, so a Null becomes an empty string.
                        .id_prodotto = dr("id_prodotto")
                        .codice = dr("cdart").ToString
                        .descrizione = dr("descrizione").ToString
                        .denominazione_anagrafica = dr("dnang").ToString
                        .prima_spremitura = dr("p")
                        .estratto_a_freddo = dr("e")
                        .biologico = dr("b")
                        .descrizione_cultivar = dr("dscutl").ToString
                        .conto_terzi = dr("c")
                        .in_conversione = dr("z")
                        .descrizione_registro = dr("dsreg").ToString
                        ' A Null sum, which arises when the article has no movement rows, fails
                        ' IsNumeric and is stored as 0 stock.
                        If IsNumeric(dr("gc")) = True Then
                            .giacenza = dr("gc")
                        Else
                            .giacenza = 0
                        End If
                        ' A missing minimum stock becomes 0. With a minimum of 0, the
                        ' below-minimum test further down only keeps articles with negative stock.
                        If IsNumeric(dr("scorta_minima")) = True Then
                            .scorta_minima = dr("scorta_minima")
                        Else
                            .scorta_minima = 0
                        End If
                        .barcode = dr("barcode").ToString
                        If IsNumeric(dr("prezzo_acquisto_netto")) = True Then
                            .prezzo_acquistonetto = dr("prezzo_acquisto_netto")
                        Else
                            .prezzo_acquistonetto = 0
                        End If
                        .path_articolo = dr("pathart").ToString
                        ' The nine prices pz1 to pz9 all follow one rule: anything that is not
                        ' numeric, Null included, is stored as 0.
                        If IsNumeric(dr("pz1")) = True Then
                            .prezzo1 = dr("pz1")
                        Else
                            .prezzo1 = 0
                        End If
                        If IsNumeric(dr("pz2")) = True Then
                            .prezzo2 = dr("pz2")
                        Else
                            .prezzo2 = 0
                        End If
                        If IsNumeric(dr("pz3")) = True Then
                            .prezzo3 = dr("pz3")
                        Else
                            .prezzo3 = 0
                        End If
                        If IsNumeric(dr("pz4")) = True Then
                            .prezzo4 = dr("pz4")
                        Else
                            .prezzo4 = 0
                        End If
                        If IsNumeric(dr("pz5")) = True Then
                            .prezzo5 = dr("pz5")
                        Else
                            .prezzo5 = 0
                        End If
                        If IsNumeric(dr("pz6")) = True Then
                            .prezzo6 = dr("pz6")
                        Else
                            .prezzo6 = 0
                        End If
                        If IsNumeric(dr("pz7")) = True Then
                            .prezzo7 = dr("pz7")
                        Else
                            .prezzo7 = 0
                        End If
                        If IsNumeric(dr("pz8")) = True Then
                            .prezzo8 = dr("pz8")
                        Else
                            .prezzo8 = 0
                        End If
                        If IsNumeric(dr("pz9")) = True Then
                            .prezzo9 = dr("pz9")
                        Else
                            .prezzo9 = 0
                        End If
                        ' The list type is copied back so callers can see which list each article
                        ' belongs to when no tiplst filter was given.
                        .tipo_listino = dr("tiplst").ToString

                    End With
                    ' The below-minimum filter runs in memory after the SQL and keeps only
                    ' articles whose stock is strictly under scorta_minima. Stock 3 with a minimum
                    ' of 5 is kept, but stock 5 with a minimum of 5 is not. If every row is
                    ' dropped, the method returns an empty list, not Nothing.
                    If obj.abilita_sottoscorta = True Then
                        If articolo.giacenza < articolo.scorta_minima Then
                            elenco.Add(articolo)
                        End If
                    Else
                        elenco.Add(articolo)
                    End If
                    articolo = Nothing
                Loop
            End If
            ' The reader is closed before the command and the connection it depends on.
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            ' Errors are shown to the user and turned into Nothing instead of being rethrown, so
            ' callers never see the exception.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            elenco = Nothing
        End Try
        Return elenco
    End Function

    ''' <summary>
    ''' Lists each distinct value of tiplst, the list-type column the other methods filter on. Each
    ''' value comes back as an object in which only tipo_listino is set.
    ''' </summary>
    Public Function elenco_raggruppato_listino_acquisti() As List(Of tabella_articoli)
        Dim elenco As List(Of tabella_articoli) = Nothing
        Try
            ' GROUP BY returns one row per distinct value, and Null forms a group of its own.
            query = "SELECT tiplst  FROM articoli GROUP BY tiplst"

            Dim cn As New OleDbConnection
            cn.ConnectionString = Me.stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDbCommand
            cmd.Connection = cn
            cmd.CommandText = query
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            If dr.HasRows = True Then
                elenco = New List(Of tabella_articoli)
                Do Until dr.Read = False
                    Dim obj As New tabella_articoli
                    With obj
                        ' ToString turns a Null group into an empty string, which the next test
                        ' drops.
                        .tipo_listino = dr("tiplst").ToString
                    End With
                    ' Empty list types are skipped. If the only group is the Null or empty one,
                    ' the result is an empty list rather than Nothing.
                    If obj.tipo_listino <> "" Then
                        elenco.Add(obj)
                    End If
                    obj = Nothing
                Loop
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            elenco = Nothing
        End Try
        Return elenco
    End Function

    ''' <summary>
    ''' Builds a price list of every article, or of one list type when obj.tipo_listino is set. No
    ''' other field of obj is read.
    ''' </summary>
    Public Function genera_elenco_listino(ByVal obj As tabella_articoli) As List(Of tabella_articoli)
        Dim elenco As List(Of tabella_articoli) = Nothing
        Try
            ' The VAT rate comes from aliquote_iva and the category text from categorie_sian, both
            ' through LEFT JOINs. A missing lookup gives Null instead of dropping the article.
            query = "SELECT id_prodotto,articoli.codice AS cdart,articoli.descrizione AS dsart,cultivar.descrizione_cultivar AS dscutl,categorie_sian.descrizione AS dscat,aliquote_iva.iva AS iv,barcode,pathart,pz1,pz2,pz3,pz4,pz5,pz6,pz7,pz8,pz9 FROM ((articoli " & _
                " LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar) LEFT JOIN categorie_sian ON articoli.fk_idcatsian=categorie_sian.id) LEFT JOIN aliquote_iva ON articoli.fk_iva=aliquote_iva.id_iva"
            query &= " WHERE id_prodotto>0"
            With obj
                If .tipo_listino <> "" Then
                    query &= " AND tiplst=@tiplst"
                End If
            End With
            Dim cn As New OleDbConnection
            cn.ConnectionString = Me.stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDbCommand
            ' The parameter is added under the same test as its placeholder. The ORDER BY appended
            ' after it has no placeholder, so it does not disturb the binding.
            If obj.tipo_listino <> "" Then
                function_dll.aggiungi_parametro(cmd, "@tiplst", OleDbType.VarChar, obj.tipo_listino)
            End If
            query &= " ORDER BY articoli.descrizione,cultivar.descrizione_cultivar"
            cmd.Connection = cn
            cmd.CommandText = query
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            If dr.HasRows = True Then
                elenco = New List(Of tabella_articoli)
                Do Until dr.Read = False
                    Dim articolo As New tabella_articoli
                    With articolo
                        .id_prodotto = dr("id_prodotto")
                        .codice = dr("cdart").ToString
                        .descrizione = dr("dsart").ToString
                        .descrizione_cultivar = dr("dscutl").ToString
                        .descrizione_categoria_sian = dr("dscat").ToString
                        ' The cultivar name is appended to the description. For example, X with
                        ' cultivar Y becomes "X - Y", while articles without a cultivar keep the
                        ' plain description.
                        If .descrizione_cultivar <> "" Then
                            .descrizione &= " - " & .descrizione_cultivar
                        End If
                        .barcode = dr("barcode").ToString
                        .path_articolo = dr("pathart").ToString
                        ' Prices that are missing or not numeric become 0, as in elenco_record_1.
                        If IsNumeric(dr("pz1")) = True Then
                            .prezzo1 = dr("pz1")
                        Else
                            .prezzo1 = 0
                        End If
                        ' iva holds the linked rate value, or 0 when the article has no linked
                        ' rate.
                        If IsNumeric(dr("iv")) = True Then
                            .iva = dr("iv")
                        Else
                            .iva = 0
                        End If
                        If IsNumeric(dr("pz2")) = True Then
                            .prezzo2 = dr("pz2")
                        Else
                            .prezzo2 = 0
                        End If
                        If IsNumeric(dr("pz3")) = True Then
                            .prezzo3 = dr("pz3")
                        Else
                            .prezzo3 = 0
                        End If
                        If IsNumeric(dr("pz4")) = True Then
                            .prezzo4 = dr("pz4")
                        Else
                            .prezzo4 = 0
                        End If
                        If IsNumeric(dr("pz5")) = True Then
                            .prezzo5 = dr("pz5")
                        Else
                            .prezzo5 = 0
                        End If
                        If IsNumeric(dr("pz6")) = True Then
                            .prezzo6 = dr("pz6")
                        Else
                            .prezzo6 = 0
                        End If
                        If IsNumeric(dr("pz7")) = True Then
                            .prezzo7 = dr("pz7")
                        Else
                            .prezzo7 = 0
                        End If
                        If IsNumeric(dr("pz8")) = True Then
                            .prezzo8 = dr("pz8")
                        Else
                            .prezzo8 = 0
                        End If
                        If IsNumeric(dr("pz9")) = True Then
                            .prezzo9 = dr("pz9")
                        Else
                            .prezzo9 = 0
                        End If
                    End With
                    ' No stock filter is applied here, so every returned row is added.
                    elenco.Add(articolo)
                    articolo = Nothing
                Loop
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            elenco = Nothing
        End Try
        Return elenco
    End Function

    ''' <summary>
    ''' Builds a price list from the rows of opportunity header idop for the year anno. It uses each
    ''' row's own price instead of the article's list prices.
    ''' </summary>
    Public Function genera_elenco_listino_opportunita(ByVal idop As Integer, ByVal anno As Integer) As List(Of tabella_articoli)
        Dim elenco As List(Of tabella_articoli) = Nothing
        ' Declared before Try so that the Finally block can reach them.
        Dim cn As New OleDbConnection
        Dim dr As OleDbDataReader = Nothing
        Try
            ' The query starts from righe_opportunita and LEFT JOINs articoli, so each row gives
            ' one entry. Several rows pointing to the same article give several entries.
            query = "SELECT articoli.id_prodotto AS idart,articoli.codice AS cdart,articoli.descrizione AS dsart,cultivar.descrizione_cultivar AS dscutl,categorie_sian.descrizione AS dscat,aliquote_iva.iva AS iv,articoli.barcode,articoli.pathart,prezzorg FROM (((righe_opportunita " & _
                " LEFT JOIN articoli ON articoli.id_prodotto=righe_opportunita.fkartrg) LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar) LEFT JOIN categorie_sian ON articoli.fk_idcatsian=categorie_sian.id) LEFT JOIN aliquote_iva ON articoli.fk_iva=aliquote_iva.id_iva"
            ' Both filters are on row columns. The two integers go into the SQL text directly, and
            ' no parameters are bound.
            query &= " WHERE fktestatarg=" & idop & " AND annorg=" & anno
            cn.ConnectionString = Me.stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDbCommand
            query &= " ORDER BY articoli.descrizione,cultivar.descrizione_cultivar"
            cmd.Connection = cn
            cmd.CommandText = query
            dr = cmd.ExecuteReader
            If dr.HasRows = True Then
                elenco = New List(Of tabella_articoli)
                Do Until dr.Read = False
                    Dim obj As New tabella_articoli
                    With obj
                        .id_prodotto = dr("idart")
                        .codice = dr("cdart").ToString
                        .descrizione = dr("dsart").ToString
                        .descrizione_cultivar = dr("dscutl").ToString
                        .descrizione_categoria_sian = dr("dscat").ToString
                        If .descrizione_cultivar <> "" Then
                            .descrizione &= " - " & .descrizione_cultivar
                        End If
                        .barcode = dr("barcode").ToString
                        .path_articolo = dr("pathart").ToString
                        ' prezzorg, the row's price, is stored in prezzo1. The other prices of the
                        ' object are not set by this method.
                        If IsNumeric(dr("prezzorg")) = True Then
                            .prezzo1 = dr("prezzorg")
                        Else
                            .prezzo1 = 0
                        End If
                        If IsNumeric(dr("iv")) = True Then
                            .iva = dr("iv")
                        Else
                            .iva = 0
                        End If
                    End With
                    elenco.Add(obj)
                    obj = Nothing
                Loop
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            elenco = Nothing
        Finally
            ' On the normal path, dr and cn are set to Nothing after closing, so these checks skip
            ' them. After an exception they still hold the open objects, and they are released
            ' here.
            If dr IsNot Nothing Then dr.Close()
            If cn IsNot Nothing Then cn.Dispose()
        End Try
        Return elenco
    End Function

    ''' <summary>
    ''' Returns stock for one article as loads minus unloads. It covers all warehouses when id_mag
    ''' is 0 or less, or one warehouse otherwise. It works on the caller's open connection and
    ''' leaves it open.
    ''' </summary>
    Private Function giacenza(ByVal id_art As Integer, ByVal id_mag As Integer, ByVal cn As OleDbConnection) As Double
        Dim giacenza_art As Double
        Try
            ' This overwrites the shared query field, so it must not run while another method is
            ' still assembling its query there.
            query = "SELECT SUM(magazzino.carico)-SUM(magazzino.scarico) AS giac FROM magazzino WHERE fk_articolo=@fk_articolo"
            If id_mag > 0 Then
                query &= " AND fk_magazzino=@fk_magazzino"
            End If
            ' Because of GROUP BY, an article with no matching movements gives no row at all.
            ' ExecuteScalar then returns Nothing, which becomes 0 when assigned to the Double.
            query &= "  GROUP BY fk_articolo"
            Dim cmd As New OleDbCommand
            ' @fk_articolo is bound before @fk_magazzino, matching the order of the placeholders
            ' in the text.
            function_dll.aggiungi_parametro(cmd, "@fk_articolo", OleDbType.Integer, id_art)
            If id_mag > 0 Then
                function_dll.aggiungi_parametro(cmd, "@fk_magazzino", OleDbType.Integer, id_mag)
            End If
            cmd.Connection = cn
            cmd.CommandText = query
            ' For example, loads totalling 20 and unloads totalling 7 return 13.
            giacenza_art = cmd.ExecuteScalar
            cmd.Dispose()
            cmd = Nothing
        Catch ex As Exception
            ' Failures are shown and reported as 0 stock, which a caller cannot tell apart from a
            ' real zero.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            giacenza_art = 0
        End Try
        Return giacenza_art
    End Function
End Class
