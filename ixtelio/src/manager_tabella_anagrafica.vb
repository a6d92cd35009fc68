' Manages the anagrafica table through OleDb: it creates the table, inserts, updates, marks as
' exported and deletes records, lists them with LIKE searches, loads single records with derived
' plafon figures, counts subsets, sums per-year document totals, advances a counter kept in the
' indici table and imports rows from a comma-separated file. Each database method opens its own
' connection from the string passed to the constructor and first writes its SQL into the shared
' query field. Most problems are reported with a message box and a return flag rather than an
' exception. crea_codice_fiscale computes an Italian fiscal code with no database access.
Imports System.Windows.Forms

Public Class manager_tabella_anagrafica
    ''' <summary>
    ''' Shared SQL buffer that every method overwrites before building its command. elenco_record
    ''' and dettagli_record call plafon_evaso while their reader is open, and plafon_evaso rewrites
    ''' this field mid-run. That does no harm only because their CommandText was already assigned
    ''' before the call, so any new code must also assign CommandText before calling another method
    ''' of this class.
    ''' </summary>
    Dim query As String
    ''' <summary>
    ''' Connection string received by the constructor. Each database method builds a fresh
    ''' OleDbConnection from it instead of keeping one open between calls, so methods never share a
    ''' connection unless one is passed explicitly, as importa_soggetti_sian does.
    ''' </summary>
    Dim stringa_di_connesione As String

    ''' <summary>
    ''' Builds a new list on every call holding the three fixed codes IT, CE and NE in that order.
    ''' Callers can therefore bind or change the list without affecting what later calls return.
    ''' </summary>
    Function stato_ditta() As ArrayList
        Dim lista As New ArrayList
        lista.Add("IT").ToString
        lista.Add("CE").ToString
        lista.Add("NE").ToString
        stato_ditta = lista
    End Function
    ''' <summary>
    ''' Returns True when a required value is missing, so True means failure here.
    ''' inserimento_record and aggiornamento_record abort when it is True. Checks stop at the first
    ''' failure, so the user sees one message at a time, in the order id, denominazione, role flags.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_anagrafica) As Boolean
        'verifico che tutti i campi obbligatori siano stati inseriti
        campi_obbligatori = False
        ' Comparing with Nothing matches the default value of the id's type, so an id left at its
        ' default is reported as missing.
        If obj.id_anagrafica = Nothing Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True
            Exit Function
        End If
        'denominazione
        If obj.denominazione = "" Then
            MsgBox("Campo denominazione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True
            Exit Function

        End If
        'se non à cliente, fornitore e trasportatore
        If obj.cliente = False And obj.fornitore = False And obj.trasportatore = False And obj.tecnico = False Then
            ' Reached only when all four role flags are False. A record must be at least one of
            ' cliente, fornitore, trasportatore or tecnico, and any single one satisfies the rule.
            MsgBox("Campo cliente/fornitore/trasportatore/tecnico obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True
            Exit Function

        End If
    End Function
    ''' <summary>
    ''' verifica correttezza della partita iva
    ''' </summary>
    Function controllo_partita_iva(ByVal partita_iva As String) As Boolean
        ' An empty VAT number is accepted, so the field is optional. Otherwise any result above
        ' zero from CheckPartitaIva shows a warning and returns False, and zero or less returns
        ' True. The warning is shown from here, so callers only need to check the flag.
        If partita_iva <> "" Then
            If CheckPartitaIva(partita_iva) > 0 Then
                MsgBox("Attenzione la partita iva inserita non è corretta", MsgBoxStyle.Exclamation, titolo_libreria)
                controllo_partita_iva = False
            Else
                controllo_partita_iva = True
            End If
        Else
            controllo_partita_iva = True
        End If

    End Function
    ''' <summary>
    ''' verifica correttezza codice fiscale
    ''' </summary>
    Function controllo_codicefiscale(ByVal codicefiscale As String) As Boolean
        ' Same pattern as controllo_partita_iva. Empty input passes, a positive result from
        ' CheckCodiceFiscale warns the user and yields False, and zero or less yields True.
        If codicefiscale <> "" Then
            If CheckCodiceFiscale(codicefiscale) > 0 Then
                MsgBox("Attenzione il codice fiscale inserito non è corretto", MsgBoxStyle.Exclamation, titolo_libreria)
                controllo_codicefiscale = False
            Else
                controllo_codicefiscale = True
            End If
        Else
            controllo_codicefiscale = True
        End If

    End Function
    ''' <summary>
    ''' Builds an Italian fiscal code from surname, name, birth date, sex and a municipality code,
    ''' returned in uppercase. data must be text in dd/mm/yyyy form with a two-digit day and month,
    ''' and sesso must be exactly 'M' or 'F'. comune is appended unchanged, so the check letter is
    ''' computed over whatever it contains. No input is validated: a date without slashes makes Mid
    ''' receive a length of -1 and throw, and no exception is caught here.
    ''' </summary>
    Function crea_codice_fiscale(ByVal nome As String, ByVal cognome As String, ByVal data As String, ByVal sesso As String, ByVal comune As String) As String
        'dichiarazione variabili locali
        Dim ConSP, ConCS, SumC, SumV, ConC, ConV As Long
        Dim Cfs, ln, Cfc, c2, Cft, PP, X As String
        Dim Pari As Long, CrtL As Decimal, strmonth As String
        Dim Monthchar, strGmA, LnCar, LnCsCar As String
        Dim NumCar As Short
        Dim lng As String, ConCR, i As Integer
        Dim Ix As Integer
        ' The pieces start empty and grow by concatenation: Cfs holds the name part, Cft the
        ' surname part, Cfc the day and X the check letter. ConV and ConC are Long and start at 0,
        ' which the two scoring loops below rely on.
        Cfs = ""
        Cft = ""
        Cfc = ""
        X = ""
        ConSP = 1
        'ciclo per verificare se le lettere sono vocali o consonanti !!
        For i = 1 To Len(nome)
            ' Collects the consonants of the name, lowercased, in the order they appear. Vowels,
            ' spaces, apostrophes, accented letters and any other characters are dropped at this
            ' step.
            c2 = LCase(Mid$(nome, i, 1))
            Select Case c2
                ''''''''''''''''' tutte le consonanti !!!
                Case "b", "c", "d", "f", "g", "h", "j", "k", "l", "m", "n", "p", "q", "r", "s", "t", "v", "w", "x", "y", "z"
                    Cfs = Cfs & c2

            End Select
        Next


        ' With four or more consonants the name part takes the first, third and fourth. For
        ' example 'Francesco' has consonants f, r, n, c, s, c and gives 'fnc'.
        If Len(Cfs) >= 4 Then
            c2 = LCase(Cfs)
            Cfs = Mid$(c2, 1, 1) & Mid$(c2, 3, 1) & Mid$(c2, 4, 1)
        End If
        'caso numero consonanti piu lungo di 3 caratteri
        If Len(Cfs) > 3 Then
            Cfs = Mid$(Cfs, 1, 3)
            'caso in cui il numero di consonanti sia minore di 3
        ElseIf Len(Cfs) < 3 Then
            For i = 1 To Len(nome)
                LnCar = Mid$(nome, i, 1)
                Select Case LnCar
                    Case "a"
                        Cfs = Cfs + "a"
                    Case "e"
                        Cfs = Cfs + "e"
                    Case "i"
                        Cfs = Cfs + "i"
                    Case "o"
                        Cfs = Cfs + "o"
                    Case "u"
                        Cfs = Cfs + "u"
                End Select
            Next i
            If Len(Cfs) > 3 Then
                Cfs = Mid$(Cfs, 1, 3)
            ElseIf Len(Cfs) < 3 Then
                ' Pads to three characters. The loop runs from the current length up to 2 and adds
                ' one x per pass. A two-letter result such as 'lo' runs once and becomes 'lox'. An
                ' empty one runs for 0, 1 and 2 and becomes 'xxx'.
                For ConCR = Len(Cfs) To 2
                    Cfs = Cfs + "x"
                Next ConCR
            End If
        End If
        ' The surname takes its first three consonants in order, with no skipping rule like the
        ' one for the name. For example 'Bianchi' has b, n, c, h and gives 'bnc'. With fewer than
        ' three, vowels and then x are added exactly as for the name.
        For i = 1 To Len(cognome)
            c2 = LCase(Mid$(cognome, i, 1))
            Select Case c2
                ''''''''''''''''' tutte le consonanti !!!
                Case "b", "c", "d", "f", "g", "h", "j", "k", "l", "m", "n", "p", "q", "r", "s", "t", "v", "w", "x", "y", "z"
                    Cft = Cft & c2

            End Select
        Next
        'caso numero consonanti piu lungo di 3 caratteri
        If Len(Cft) > 3 Then
            Cft = Mid$(Cft, 1, 3)
            'caso in cui il numero di consonanti sia minore di 3
        ElseIf Len(Cft) < 3 Then
            For i = 1 To Len(cognome)
                LnCar = Mid$(cognome, i, 1)
                Select Case LnCar
                    Case "a"
                        Cft = Cft + "a"
                    Case "e"
                        Cft = Cft + "e"
                    Case "i"
                        Cft = Cft + "i"
                    Case "o"
                        Cft = Cft + "o"
                    Case "u"
                        Cft = Cft + "u"
                End Select
            Next i
            If Len(Cft) > 3 Then
                Cft = Mid$(Cft, 1, 3)
            ElseIf Len(Cft) < 3 Then
                For ConCR = Len(Cft) To 2
                    Cft = Cft + "x"
                Next ConCR
            End If

        End If
        'ricavo anno mese e giorno della data di nascita
        c2 = data
        ' Splits the date by position. The day is the text before the first slash, and the rest is
        ' taken from character 4 onward, which assumes a two-digit day. For '05/03/1985' this
        ' gives Cfc = '05' and then c2 = '03/1985'.
        NumCar = InStr(c2, "/")
        Cfc = Mid$(data, 1, NumCar - 1)
        c2 = Mid$(data, 4)
        NumCar = InStr(c2, "/")
        ' The month is the text before the next slash, and Mid(c2, 4) again assumes two digits,
        ' leaving the four-digit year. Continuing the example, strmonth = '03' and c2 = '1985'.
        strmonth = Mid$(c2, 1, NumCar - 1)
        c2 = Mid$(c2, 4)

        ' Drops the first two year digits, so '1985' becomes '85'. These two digits start the date
        ' part of the code.
        ln = Mid$(c2, 3)
        c2 = ln
        ' Maps months 1 to 12 to the letters a, b, c, d, e, h, l, m, p, r, s, t. The match is on
        ' text, so the month needs a leading zero: '3' matches no case, and no letter is appended.
        ' March gives '85c' in the running example.
        Select Case strmonth
            Case "01"

                c2 = c2 + "a"
            Case "02"
                c2 = c2 + "b"
            Case "03"
                c2 = c2 + "c"
            Case "04"
                c2 = c2 + "d"
            Case "05"
                c2 = c2 + "e"
            Case "06"
                c2 = c2 + "h"
            Case "07"
                c2 = c2 + "l"
            Case "08"
                c2 = c2 + "m"
            Case "09"
                c2 = c2 + "p"
            Case "10"
                c2 = c2 + "r"
            Case "11"
                c2 = c2 + "s"
            Case "12"
                c2 = c2 + "t"
        End Select
        'calcolo giorno di nascita a seconda del sesso 
        If sesso = "M" Then
            c2 = c2 + Cfc
        ElseIf sesso = "F" Then
            Cfc = Cfc + 40
            c2 = c2 + Cfc
        End If
        ' Joins surname part, name part, year, month letter, day and the municipality code in that
        ' order, then lowercases the result so the tables below only need lowercase letters.
        ' Continuing the examples: 'bnc' + 'fnc' + '85c05' + comune.
        PP = LCase(Cft + Cfs + c2 + comune)
        ' First half of the check calculation. The characters at positions 1, 3, 5 … 15 are scored
        ' with the fixed odd-position table, in which a digit and the letter of the same rank
        ' share a value (0 and a score 1, 1 and b score 0, and so on). Characters outside 0-9 and
        ' a-z add nothing. Positions past the end of the string yield an empty string and also add
        ' nothing.
        For ConCR = 1 To 15 Step 2
            lng = Mid$(PP, ConCR, 1)
            Select Case lng
                Case "0"
                    ConV = ConV + 1
                Case "1"
                    ConV = ConV + 0
                Case "2"
                    ConV = ConV + 5
                Case "3"
                    ConV = ConV + 7
                Case "4"
                    ConV = ConV + 9
                Case "5"
                    ConV = ConV + 13
                Case "6"
                    ConV = ConV + 15
                Case "7"
                    ConV = ConV + 17
                Case "8"
                    ConV = ConV + 19
                Case "9"
                    ConV = ConV + 21
                Case "a"
                    ConV = ConV + 1
                Case "b"
                    ConV = ConV + 0
                Case "c"
                    ConV = ConV + 5
                Case "d"
                    ConV = ConV + 7
                Case "e"
                    ConV = ConV + 9
                Case "f"
                    ConV = ConV + 13
                Case "g"
                    ConV = ConV + 15
                Case "h"
                    ConV = ConV + 17
                Case "i"
                    ConV = ConV + 19
                Case "j"
                    ConV = ConV + 21
                Case "k"
                    ConV = ConV + 2
                Case "l"
                    ConV = ConV + 4
                Case "m"
                    ConV = ConV + 18
                Case "n"
                    ConV = ConV + 20
                Case "o"
                    ConV = ConV + 11
                Case "p"
                    ConV = ConV + 3
                Case "q"
                    ConV = ConV + 6
                Case "r"
                    ConV = ConV + 8
                Case "s"
                    ConV = ConV + 12
                Case "t"
                    ConV = ConV + 14
                Case "u"
                    ConV = ConV + 16
                Case "v"
                    ConV = ConV + 10
                Case "w"
                    ConV = ConV + 22
                Case "x"
                    ConV = ConV + 25
                Case "y"
                    ConV = ConV + 24
                Case "z"
                    ConV = ConV + 23
            End Select
        Next ConCR
        ' Second half. Positions 2, 4 … 14 score their plain rank: digits 0-9 as themselves and
        ' letters a-z as 0-25. Only the first 15 characters take part in the calculation. Anything
        ' after the fifteenth still appears in the returned code but does not affect the check
        ' letter.
        For ConCR = 2 To 14 Step 2
            Ln = Mid$(PP, ConCR, 1)
            Select Case Ln
                Case "0"
                    ConC = ConC + 0
                Case "1"
                    ConC = ConC + 1
                Case "2"
                    ConC = ConC + 2
                Case "3"
                    ConC = ConC + 3
                Case "4"
                    ConC = ConC + 4
                Case "5"
                    ConC = ConC + 5
                Case "6"
                    ConC = ConC + 6
                Case "7"
                    ConC = ConC + 7
                Case "8"
                    ConC = ConC + 8
                Case "9"
                    ConC = ConC + 9
                Case "a"
                    ConC = ConC + 0
                Case "b"
                    ConC = ConC + 1
                Case "c"
                    ConC = ConC + 2
                Case "d"
                    ConC = ConC + 3
                Case "e"
                    ConC = ConC + 4
                Case "f"
                    ConC = ConC + 5
                Case "g"
                    ConC = ConC + 6
                Case "h"
                    ConC = ConC + 7
                Case "i"
                    ConC = ConC + 8
                Case "j"
                    ConC = ConC + 9
                Case "k"
                    ConC = ConC + 10
                Case "l"
                    ConC = ConC + 11
                Case "m"
                    ConC = ConC + 12
                Case "n"
                    ConC = ConC + 13
                Case "o"
                    ConC = ConC + 14
                Case "p"
                    ConC = ConC + 15
                Case "q"
                    ConC = ConC + 16
                Case "r"
                    ConC = ConC + 17
                Case "s"
                    ConC = ConC + 18
                Case "t"
                    ConC = ConC + 19
                Case "u"
                    ConC = ConC + 20
                Case "v"
                    ConC = ConC + 21
                Case "w"
                    ConC = ConC + 22
                Case "x"
                    ConC = ConC + 23
                Case "y"
                    ConC = ConC + 24
                Case "z"
                    ConC = ConC + 25
            End Select
        Next ConCR
        ' The check letter is the combined sum modulo 26, mapped to a-z. A total of 57 leaves 5
        ' and gives 'f'; a total of 26 leaves 0 and gives 'a'. Both sums are never negative, so
        ' the remainder lies between 0 and 25 and one case always matches.
        Pari = ConV + ConC
        CrtL = Pari Mod 26
        Select Case CrtL

            Case Is = 0
                X = "a"
            Case Is = 1
                X = "b"
            Case Is = 2
                X = "c"
            Case Is = 3
                X = "d"
            Case Is = 4
                X = "e"
            Case Is = 5
                X = "f"
            Case Is = 6
                X = "g"
            Case Is = 7
                X = "h"
            Case Is = 8
                X = "i"
            Case Is = 9
                X = "j"
            Case Is = 10
                X = "k"
            Case Is = 11
                X = "l"
            Case Is = 12
                X = "m"
            Case Is = 13
                X = "n"
            Case Is = 14
                X = "o"
            Case Is = 15
                X = "p"
            Case Is = 16
                X = "q"
            Case Is = 17
                X = "r"
            Case Is = 18
                X = "s"
            Case Is = 19
                X = "t"
            Case Is = 20
                X = "u"
            Case Is = 21
                X = "v"
            Case Is = 22
                X = "w"
            Case Is = 23
                X = "x"
            Case Is = 24
                X = "y"
            Case Is = 25
                X = "z"

        End Select
        ' Returns the whole prefix plus the check letter in uppercase, so the result is uppercase
        ' even though the computation ran on lowercase text.
        crea_codice_fiscale = UCase(PP + X)
    End Function
    ''' <summary>
    ''' Stores the connection string only. No connection is opened here, so an invalid string only
    ''' shows up as an error in the first database call.
    ''' </summary>
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Creates the anagrafica table and returns True on success. Any exception, including the table
    ''' already existing, is swallowed with no message and reported only as False.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        crea_tabella = False

        Try
            ' YESNO, MEMO and DATETIME are Access/Jet SQL types. They match the Boolean,
            ' LongVarChar and Date parameter types used by the insert and update methods.
            query = "CREATE TABLE anagrafica (id_anagrafica INTEGER PRIMARY KEY,codice VARCHAR(50),denominazione VARCHAR(250),indirizzo VARCHAR(250),cap VARCHAR(50),citta VARCHAR(250),prov VARCHAR(50),partita_iva VARCHAR(50),codice_fiscale VARCHAR(50),telefono VARCHAR(50),fax VARCHAR(50),email VARCHAR(250),sito_web VARCHAR(250),cellulare VARCHAR(50),referente VARCHAR(50),cliente YESNO,fornitore YESNO,sconto VARCHAR(50),fk_listino INTEGER,annotazione VARCHAR(250),ds_nazione VARCHAR(50),fk_iva INTEGER,fk_pagamento INTEGER,fk_banca INTEGER,coordinate_bancarie VARCHAR(250),annotazione_doc VARCHAR(250),trasportatore YESNO,nome VARCHAR(250),cognome VARCHAR(250),luogo_di_nascita VARCHAR(250),data_di_nascita DATETIME,cod_fisco VARCHAR(10),sesso VARCHAR(1),statoditta VARCHAR(50),email_acq MEMO,email_vend MEMO,indagg MEMO,fkagente INTEGER,plafon DOUBLE,cfe VARCHAR(50),codisc VARCHAR(50),dsdi VARCHAR(250),completa YESNO,idpaese VARCHAR(50),codice2 VARCHAR(50),esportato YESNO,codprov VARCHAR(50),codcom VARCHAR(50),autoft YESNO,ft YESNO,committente YESNO,pedanedate DOUBLE,pedanerese DOUBLE,plafonpedane DOUBLE,cciaa1 VARCHAR(50))"

            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()


            Dim cmd As New OleDb.OleDbCommand(query, cn)
            cmd.ExecuteNonQuery()

            cmd = Nothing
            cn.Close()
            cn = Nothing
            crea_tabella = True

        Catch ex As Exception
            crea_tabella = False
        End Try

    End Function
    ''' <summary>
    ''' restituisce il totale delle pedane per anno
    ''' </summary>
    Function totale_pedane(ByVal idanagrafica As Integer, ByVal anno As Integer) As Double
        ' Returns the sum of totalepedane over one year's testata_documenti rows whose fktrasp is
        ' the given record. The id and year are concatenated into the SQL as numbers. With GROUP
        ' BY and no matching documents the query returns no row, ExecuteScalar gives Nothing, and
        ' the Double receives 0. A total of zero or less is also returned as 0, and any error
        ' returns 0 with no message.
        totale_pedane = 0
        Try

            query = "SELECT SUM(totalepedane) AS totpdn FROM testata_documenti WHERE fktrasp=" & idanagrafica & " AND anno=" & anno & " GROUP BY fktrasp"

            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn
            cmd.CommandText = query

            Dim r As Double = cmd.ExecuteScalar
            If r > 0 Then
                totale_pedane = r
            Else
                totale_pedane = 0
            End If

            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing

        Catch ex As Exception
            totale_pedane = 0
        End Try
    End Function
    ''' <summary>
    ''' effettua l'inserimento del record nella base dati
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_anagrafica) As Boolean
        ' Inserts one record inside a transaction and returns True only after the commit. The
        ' order of steps matters: required fields are checked first, then the id, then the id's
        ' uniqueness inside the open transaction, and only then are parameters bound and the
        ' insert run. -1 is the value contatore_record returns on failure, so it is refused here.
        ' Every failure shows a message and returns False.
        inserimento_record = False
        'verifica campi obbligatori
        If campi_obbligatori(obj) = True Then
            inserimento_record = False
            Exit Function
        End If
        If obj.id_anagrafica = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            inserimento_record = False

            Exit Function
        End If
        ' dichiaro
        Dim transazione_oledb As OleDb.OleDbTransaction = Nothing
        Dim cn As OleDb.OleDbConnection = Nothing
        Try

            cn = New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            ' The transaction is started before verifica_id, and both connection and transaction
            ' are passed to it. The uniqueness check therefore runs on the same connection and
            ' transaction as the later insert.
            transazione_oledb = cn.BeginTransaction()
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn

            ' The column list is built in three pieces. The VALUES list must name the same columns
            ' in the same order, because each placeholder is filled by position.
            query = "INSERT INTO anagrafica (id_anagrafica,codice,denominazione,indirizzo,cap,citta,prov,partita_iva,codice_fiscale,telefono,fax,email,sito_web,cellulare,referente,cliente,fornitore,sconto,fk_listino,annotazione,ds_nazione,fk_iva,fk_pagamento,fk_banca,coordinate_bancarie,annotazione_doc,trasportatore,nome,cognome,luogo_di_nascita"
            query += ",data_di_nascita"
            query += ",cod_fisco,sesso,statoditta,email_acq,email_vend,indagg,fkagente,plafon,cfe,codisc,dsdi,completa,idpaese,codice2,esportato,codprov,codcom,autoft,ft,committente,pedanedate,pedanerese,plafonpedane,cciaa1,ricv,espsiancf,fkartplafon,scadcert,ncert,plafoncert,annotazionecontratto,tecnico"
            query += ") VALUES (@id_anagrafica,@codice,@denominazione,@indirizzo,@cap,@citta,@prov,@partita_iva,@codice_fiscale,@telefono,@fax,@email,@sito_web,@cellulare,@referente,@cliente,@fornitore,@sconto,@fk_listino,@annotazione,@ds_nazione,@fk_iva,@fk_pagamento,@fk_banca,@coordinate_bancarie,@annotazione_doc,@trasportatore,@nome,@cognome,@luogo_di_nascita"
            query += ",@data_di_nascita"
            query += ",@cod_fisco,@sesso,@statoditta,@email_acq,@email_vend,@indagg,@fkagente,@plafon,@cfe,@codisc,@dsdi,@completa,@idpaese,@codice2,@esportato,@codprov,@codcom,@autoft,@ft,@committente,@pedanedate,@pedanerese,@plafonpedane,@cciaa1,@ricv,@espsiancf,@fkartplafon,@scadcert,@ncert,@plafoncert,@annotazionecontratto,@tecnico"
            query += ")"

            'verifico se l'indice già inserito
            If verifica_id("anagrafica", "id_anagrafica", "", obj.id_anagrafica, 0, cn, transazione_oledb) = False Then
                ' A False result from verifica_id is treated as the id already being present, as
                ' the message says. The connection is closed without a commit, so nothing from
                ' this call is written.
                MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                transazione_oledb = Nothing
                cn.Close()
                cn = Nothing
                inserimento_record = False
                Exit Function
            End If
            ' OleDb binds parameters to placeholders by position, not by name. These calls must
            ' follow the placeholder order in query exactly, and adding, removing or moving a
            ' column means moving its call too. String values get "" appended, so a Nothing
            ' property is sent as an empty string rather than a null.
            aggiungi_parametro(cmd, "@id_anagrafica", OleDb.OleDbType.Integer, obj.id_anagrafica)
            aggiungi_parametro(cmd, "@codice", OleDb.OleDbType.VarChar, obj.codice & "")
            aggiungi_parametro(cmd, "@denominazione", OleDb.OleDbType.VarChar, obj.denominazione & "")
            aggiungi_parametro(cmd, "@indirizzo", OleDb.OleDbType.VarChar, obj.indirizzo & "")
            aggiungi_parametro(cmd, "@cap", OleDb.OleDbType.VarChar, obj.cap & "")
            aggiungi_parametro(cmd, "@citta", OleDb.OleDbType.VarChar, obj.citta & "")
            aggiungi_parametro(cmd, "@prov", OleDb.OleDbType.VarChar, obj.prov & "")
            aggiungi_parametro(cmd, "@partita_iva", OleDb.OleDbType.VarChar, obj.partita_iva & "")
            aggiungi_parametro(cmd, "@codice_fiscale", OleDb.OleDbType.VarChar, obj.codice_fiscale & "")
            aggiungi_parametro(cmd, "@telefono", OleDb.OleDbType.VarChar, obj.telefono & "")
            aggiungi_parametro(cmd, "@fax", OleDb.OleDbType.VarChar, obj.fax & "")
            aggiungi_parametro(cmd, "@email", OleDb.OleDbType.VarChar, obj.email & "")
            aggiungi_parametro(cmd, "@sito_web", OleDb.OleDbType.VarChar, obj.sito_web & "")
            aggiungi_parametro(cmd, "@cellulare", OleDb.OleDbType.VarChar, obj.cellulare & "")
            aggiungi_parametro(cmd, "@referente", OleDb.OleDbType.VarChar, obj.referente & "")
            aggiungi_parametro(cmd, "@cliente", OleDb.OleDbType.Boolean, obj.cliente)
            aggiungi_parametro(cmd, "@fornitore", OleDb.OleDbType.Boolean, obj.fornitore)
            aggiungi_parametro(cmd, "@sconto", OleDb.OleDbType.VarChar, obj.sconto & "")
            aggiungi_parametro(cmd, "@fk_listino", OleDb.OleDbType.Integer, obj.fk_listino)
            aggiungi_parametro(cmd, "@annotazione", OleDb.OleDbType.VarChar, obj.annotazione & "")
            aggiungi_parametro(cmd, "@ds_nazione", OleDb.OleDbType.VarChar, obj.descrizione_nazione & "")
            aggiungi_parametro(cmd, "@fk_iva", OleDb.OleDbType.Integer, obj.fk_iva)
            aggiungi_parametro(cmd, "@fk_pagamento", OleDb.OleDbType.Integer, obj.fk_pagamento)
            aggiungi_parametro(cmd, "@fk_banca", OleDb.OleDbType.Integer, obj.fk_banca)
            aggiungi_parametro(cmd, "@coordinate_bancarie", OleDb.OleDbType.VarChar, obj.coordinate_bancarie & "")
            aggiungi_parametro(cmd, "@annotazione_doc", OleDb.OleDbType.VarChar, obj.annotazione_documento & "")
            aggiungi_parametro(cmd, "@trasportatore", OleDb.OleDbType.Boolean, obj.trasportatore)
            aggiungi_parametro(cmd, "@nome", OleDb.OleDbType.VarChar, obj.nome & "")
            aggiungi_parametro(cmd, "@cognome", OleDb.OleDbType.VarChar, obj.cognome & "")
            aggiungi_parametro(cmd, "@luogo_di_nascita", OleDb.OleDbType.VarChar, obj.luogo_di_nascita & "")
            ' A birth date that IsDate rejects, such as an empty string, is stored as a database
            ' null instead of causing a conversion error.
            If IsDate(obj.data_nascita) Then
                aggiungi_parametro(cmd, "@data_di_nascita", OleDb.OleDbType.Date, obj.data_nascita)
            Else
                ' The null parameter still occupies this position in the list, which keeps every
                ' later parameter aligned with its placeholder.
                cmd.Parameters.AddWithValue("@data_di_nascita", DBNull.Value)
            End If
            aggiungi_parametro(cmd, "@cod_fisco", OleDb.OleDbType.VarChar, obj.cod_fisco & "")
            aggiungi_parametro(cmd, "@sesso", OleDb.OleDbType.VarChar, obj.sesso & "")
            aggiungi_parametro(cmd, "@statoditta", OleDb.OleDbType.VarChar, obj.stato_ditta & "")
            aggiungi_parametro(cmd, "@email_acq", OleDb.OleDbType.LongVarChar, obj.email_acquisti & "")
            aggiungi_parametro(cmd, "@email_vend", OleDb.OleDbType.LongVarChar, obj.email_vendite & "")
            aggiungi_parametro(cmd, "@indagg", OleDb.OleDbType.LongVarChar, obj.indirizzo_aggiuntivo & "")
            aggiungi_parametro(cmd, "@fkagente", OleDb.OleDbType.Integer, obj.fk_agente)
            aggiungi_parametro(cmd, "@plafon", OleDb.OleDbType.Double, obj.plafon)
            aggiungi_parametro(cmd, "@cfe", OleDb.OleDbType.VarChar, obj.codice_fattureelettronica & "")
            aggiungi_parametro(cmd, "@codisc", OleDb.OleDbType.VarChar, obj.codiceceiscrizione & "")
            aggiungi_parametro(cmd, "@dsdi", OleDb.OleDbType.VarChar, obj.descrizione_dichiarazione_intendo & "")
            aggiungi_parametro(cmd, "@completa", OleDb.OleDbType.Boolean, obj.completa)
            aggiungi_parametro(cmd, "@idpaese", OleDb.OleDbType.VarChar, obj.id_paese & "")
            aggiungi_parametro(cmd, "@codice2", OleDb.OleDbType.VarChar, obj.codice2 & "")
            aggiungi_parametro(cmd, "@esporta", OleDb.OleDbType.Boolean, obj.esportato)
            aggiungi_parametro(cmd, "@codprov", OleDb.OleDbType.VarChar, obj.codice_provincia & "")
            aggiungi_parametro(cmd, "@codcom", OleDb.OleDbType.VarChar, obj.codice_comune & "")
            aggiungi_parametro(cmd, "@autoft", OleDb.OleDbType.Boolean, obj.autofattura)
            aggiungi_parametro(cmd, "@ft", OleDb.OleDbType.Boolean, obj.emette_fattura)
            aggiungi_parametro(cmd, "@committente", OleDb.OleDbType.Boolean, obj.committente)
            aggiungi_parametro(cmd, "@pedanedate", OleDb.OleDbType.Double, obj.pedane_date)
            aggiungi_parametro(cmd, "@pedanerese", OleDb.OleDbType.Double, obj.pedane_rese)
            aggiungi_parametro(cmd, "@plafonpedane", OleDb.OleDbType.Double, obj.plafon_pedane)
            aggiungi_parametro(cmd, "@cciaa1", OleDb.OleDbType.VarChar, obj.cciaa & "")
            aggiungi_parametro(cmd, "@ricv", OleDb.OleDbType.Boolean, obj.ricevuta_fiscale)
            aggiungi_parametro(cmd, "@espsiancf", OleDb.OleDbType.Boolean, obj.esporta_sian_come_cdo_fisc)
            aggiungi_parametro(cmd, "@fkartplafon", OleDb.OleDbType.Integer, obj.fk_articoloplafon)

            ' Same rule for the certificate expiry. dettagli_record loads a missing expiry as an
            ' empty string, which IsDate rejects, so a record read and then saved again keeps a
            ' null here.
            If IsDate(obj.scadenza_cert) Then
                aggiungi_parametro(cmd, "@scadcert", OleDb.OleDbType.Date, obj.scadenza_cert)
            Else
                cmd.Parameters.AddWithValue("@scadcert", DBNull.Value)
            End If
            aggiungi_parametro(cmd, "@ncert", OleDb.OleDbType.VarChar, obj.numero_cert & "")
            aggiungi_parametro(cmd, "@plafoncert", OleDb.OleDbType.Double, obj.plafoncert)
            aggiungi_parametro(cmd, "@annotazionecontratto", OleDb.OleDbType.LongVarChar, obj.annotazione_contratto & "")
            aggiungi_parametro(cmd, "@tecnico", OleDb.OleDbType.Boolean, obj.tecnico)
            cmd.CommandText = query
            ' An OleDb command on a connection with a pending local transaction must carry that
            ' transaction, otherwise ExecuteNonQuery fails. That is why it is assigned just before
            ' execution.
            cmd.Transaction = transazione_oledb
            cmd.ExecuteNonQuery()

            'eseguo la transazione
            transazione_oledb.Commit()
            cmd.Dispose()
            cmd = Nothing
            transazione_oledb.Dispose()
            transazione_oledb = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing

            'restituisce il valore di ritorno
            inserimento_record = True

        Catch ex As Exception
            ' Both variables are checked because the failure may come from opening the connection,
            ' before any transaction exists.
            If transazione_oledb IsNot Nothing Then transazione_oledb.Rollback()
            If cn IsNot Nothing Then
                cn.Close()
                cn.Dispose()
            End If
            inserimento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
        End Try


    End Function
    ''' <summary>
    ''' Sets esportato to True on every row of anagrafica in one transaction. There is no WHERE
    ''' clause, so the whole table is marked at once. Returns True after the commit and then shows
    ''' the confirmation from messaggi.
    ''' </summary>
    Function spunta_come_inviati_sian() As Boolean
        spunta_come_inviati_sian = False
        Dim transazione_oledb As OleDb.OleDbTransaction = Nothing
        Try


            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            transazione_oledb = cn.BeginTransaction()
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn

            query = "UPDATE anagrafica SET esportato=true"

            cmd.CommandText = query
            cmd.Transaction = transazione_oledb
            cmd.ExecuteNonQuery()

            transazione_oledb.Commit()
            cmd.Dispose()
            cmd = Nothing
            transazione_oledb.Dispose()
            transazione_oledb = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing

            'restituisce il valore di ritorno
            spunta_come_inviati_sian = True

            ' Shown only after the commit and after the connection has been released, so the
            ' update is already permanent when the user sees it.
            messaggi.conferma_aggiornamento()
        Catch ex As Exception

            ' Rolls the update back so no row keeps a partial change. The message shows the
            ' provider's error text.
            transazione_oledb.Rollback()
            spunta_come_inviati_sian = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
        End Try


    End Function
    ''' <summary>
    ''' effettua l'aggiornamnento del record nella base dati
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_anagrafica) As Boolean
        ' Updates every stored column of the record identified by obj.id_anagrafica, inside a
        ' transaction, after the same required-field check as the insert. An id with no matching
        ' row is not an error: the update affects zero rows and still returns True.
        aggiornamento_record = False

        'verifica campi obbligatori
        If campi_obbligatori(obj) = True Then
            aggiornamento_record = False
            Exit Function
        End If
        Dim transazione_oledb As OleDb.OleDbTransaction = Nothing
        Try


            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            transazione_oledb = cn.BeginTransaction()
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn


            ' The SET list is the insert's column list minus id_anagrafica, which moves to the
            ' WHERE clause at the end.
            query = "UPDATE anagrafica SET codice=@codice,denominazione=@denominazione,indirizzo=@indirizzo,cap=@cap,citta=@citta,prov=@prov,partita_iva=@partita_iva,codice_fiscale=@codice_fiscale,telefono=@telefono,fax=@fax,email=@email,sito_web=@sito_web,cellulare=@cellulare,referente=@referente,cliente=@cliente,fornitore=@fornitore,sconto=@sconto,fk_listino=@fk_listino,annotazione=@annotazione,ds_nazione=@ds_nazione,fk_iva=@fk_iva,fk_pagamento=@fk_pagamento,fk_banca=@fk_banca,coordinate_bancarie=@coordinate_bancarie,annotazione_doc=@annotazione_doc,trasportatore=@trasportatore,nome=@nome,cognome=@cognome,luogo_di_nascita=@luogo_di_nascita"
            query += ",data_di_nascita=@data_di_nascita"
            query += ",cod_fisco=@cod_fisco,sesso=@sesso,statoditta=@statoditta,email_acq=@email_acq,email_vend=@email_vend,indagg=@indagg,fkagente=@fkagente,plafon=@plafon,cfe=@cfe,codisc=@codisc,dsdi=@dsdi,completa=@completa,idpaese=@idpaese,codice2=@codice2,esportato=@esportato,codprov=@codprov,codcom=@codcom,autoft=@autoft,ft=@ft,committente=@committente,pedanedate=@pedanedate,pedanerese=@pedanerese,plafonpedane=@plafonpedane,cciaa1=@cciaa1,ricv=@ricv,espsiancf=@espsiancf,fkartplafon=@fkartplafon,scadcert=@scadcert,ncert=@ncert,plafoncert=@plafoncert,annotazionecontratto=@annotazionecontratto,tecnico=@tecnico"
            query += " WHERE id_anagrafica=@id_anagrafica"


            aggiungi_parametro(cmd, "@codice", OleDb.OleDbType.VarChar, obj.codice & "")
            aggiungi_parametro(cmd, "@denominazione", OleDb.OleDbType.VarChar, obj.denominazione & "")
            aggiungi_parametro(cmd, "@indirizzo", OleDb.OleDbType.VarChar, obj.indirizzo & "")
            aggiungi_parametro(cmd, "@cap", OleDb.OleDbType.VarChar, obj.cap & "")
            aggiungi_parametro(cmd, "@citta", OleDb.OleDbType.VarChar, obj.citta & "")
            aggiungi_parametro(cmd, "@prov", OleDb.OleDbType.VarChar, obj.prov & "")
            aggiungi_parametro(cmd, "@partita_iva", OleDb.OleDbType.VarChar, obj.partita_iva & "")
            aggiungi_parametro(cmd, "@codice_fiscale", OleDb.OleDbType.VarChar, obj.codice_fiscale & "")
            aggiungi_parametro(cmd, "@telefono", OleDb.OleDbType.VarChar, obj.telefono & "")
            aggiungi_parametro(cmd, "@fax", OleDb.OleDbType.VarChar, obj.fax & "")
            aggiungi_parametro(cmd, "@email", OleDb.OleDbType.VarChar, obj.email & "")
            aggiungi_parametro(cmd, "@sito_web", OleDb.OleDbType.VarChar, obj.sito_web & "")
            aggiungi_parametro(cmd, "@cellulare", OleDb.OleDbType.VarChar, obj.cellulare & "")
            aggiungi_parametro(cmd, "@referente", OleDb.OleDbType.VarChar, obj.referente & "")
            aggiungi_parametro(cmd, "@cliente", OleDb.OleDbType.Boolean, obj.cliente)
            aggiungi_parametro(cmd, "@fornitore", OleDb.OleDbType.Boolean, obj.fornitore)
            aggiungi_parametro(cmd, "@sconto", OleDb.OleDbType.VarChar, obj.sconto & "")
            aggiungi_parametro(cmd, "@fk_listino", OleDb.OleDbType.Integer, obj.fk_listino)
            aggiungi_parametro(cmd, "@annotazione", OleDb.OleDbType.VarChar, obj.annotazione & "")
            aggiungi_parametro(cmd, "@ds_nazione", OleDb.OleDbType.VarChar, obj.descrizione_nazione & "")
            aggiungi_parametro(cmd, "@fk_iva", OleDb.OleDbType.Integer, obj.fk_iva)
            aggiungi_parametro(cmd, "@fk_pagamento", OleDb.OleDbType.Integer, obj.fk_pagamento)
            aggiungi_parametro(cmd, "@fk_banca", OleDb.OleDbType.Integer, obj.fk_banca)
            aggiungi_parametro(cmd, "@coordinate_bancarie", OleDb.OleDbType.VarChar, obj.coordinate_bancarie & "")
            aggiungi_parametro(cmd, "@annotazione_doc", OleDb.OleDbType.VarChar, obj.annotazione_documento & "")
            aggiungi_parametro(cmd, "@trasportatore", OleDb.OleDbType.Boolean, obj.trasportatore)
            aggiungi_parametro(cmd, "@nome", OleDb.OleDbType.VarChar, obj.nome & "")
            aggiungi_parametro(cmd, "@cognome", OleDb.OleDbType.VarChar, obj.cognome & "")
            aggiungi_parametro(cmd, "@luogo_di_nascita", OleDb.OleDbType.VarChar, obj.luogo_di_nascita & "")
            If IsDate(obj.data_nascita) Then
                aggiungi_parametro(cmd, "@data_di_nascita", OleDb.OleDbType.Date, obj.data_nascita)
            Else
                cmd.Parameters.AddWithValue("@data_di_nascita", DBNull.Value)
            End If
            aggiungi_parametro(cmd, "@cod_fisco", OleDb.OleDbType.VarChar, obj.cod_fisco & "")
            aggiungi_parametro(cmd, "@sesso", OleDb.OleDbType.VarChar, obj.sesso & "")
            aggiungi_parametro(cmd, "@statoditta", OleDb.OleDbType.VarChar, obj.stato_ditta & "")
            aggiungi_parametro(cmd, "@email_acq", OleDb.OleDbType.LongVarChar, obj.email_acquisti & "")
            aggiungi_parametro(cmd, "@email_vend", OleDb.OleDbType.LongVarChar, obj.email_vendite & "")
            aggiungi_parametro(cmd, "@indagg", OleDb.OleDbType.LongVarChar, obj.indirizzo_aggiuntivo & "")
            aggiungi_parametro(cmd, "@fkagente", OleDb.OleDbType.Integer, obj.fk_agente)
            aggiungi_parametro(cmd, "@plafon", OleDb.OleDbType.Double, obj.plafon)
            aggiungi_parametro(cmd, "@cfe", OleDb.OleDbType.VarChar, obj.codice_fattureelettronica & "")
            aggiungi_parametro(cmd, "@codisc", OleDb.OleDbType.VarChar, obj.codiceceiscrizione & "")
            aggiungi_parametro(cmd, "@dsdi", OleDb.OleDbType.VarChar, obj.descrizione_dichiarazione_intendo & "")
            aggiungi_parametro(cmd, "@completa", OleDb.OleDbType.Boolean, obj.completa)
            aggiungi_parametro(cmd, "@idpaese", OleDb.OleDbType.VarChar, obj.id_paese & "")
            aggiungi_parametro(cmd, "@codice2", OleDb.OleDbType.VarChar, obj.codice2 & "")
            aggiungi_parametro(cmd, "@esporta", OleDb.OleDbType.Boolean, obj.esportato)
            aggiungi_parametro(cmd, "@codprov", OleDb.OleDbType.VarChar, obj.codice_provincia & "")
            aggiungi_parametro(cmd, "@codcom", OleDb.OleDbType.VarChar, obj.codice_comune & "")
            aggiungi_parametro(cmd, "@autoft", OleDb.OleDbType.Boolean, obj.autofattura)
            aggiungi_parametro(cmd, "@ft", OleDb.OleDbType.Boolean, obj.emette_fattura)
            aggiungi_parametro(cmd, "@committente", OleDb.OleDbType.Boolean, obj.committente)
            aggiungi_parametro(cmd, "@pedanedate", OleDb.OleDbType.Double, obj.pedane_date)
            aggiungi_parametro(cmd, "@pedanerese", OleDb.OleDbType.Double, obj.pedane_rese)
            aggiungi_parametro(cmd, "@plafonpedane", OleDb.OleDbType.Double, obj.plafon_pedane)
            aggiungi_parametro(cmd, "@cciaa1", OleDb.OleDbType.VarChar, obj.cciaa & "")
            aggiungi_parametro(cmd, "@ricv", OleDb.OleDbType.Boolean, obj.ricevuta_fiscale)
            aggiungi_parametro(cmd, "@espsiancf", OleDb.OleDbType.Boolean, obj.esporta_sian_come_cdo_fisc)
            aggiungi_parametro(cmd, "@fkartplafon", OleDb.OleDbType.Integer, obj.fk_articoloplafon)
            If IsDate(obj.scadenza_cert) Then
                aggiungi_parametro(cmd, "@scadcert", OleDb.OleDbType.Date, obj.scadenza_cert)
            Else
                cmd.Parameters.AddWithValue("@scadcert", DBNull.Value)
            End If
            aggiungi_parametro(cmd, "@ncert", OleDb.OleDbType.VarChar, obj.numero_cert & "")
            aggiungi_parametro(cmd, "@plafoncert", OleDb.OleDbType.Double, obj.plafoncert)
            aggiungi_parametro(cmd, "@annotazionecontratto", OleDb.OleDbType.LongVarChar, obj.annotazione_contratto & "")
            aggiungi_parametro(cmd, "@tecnico", OleDb.OleDbType.Boolean, obj.tecnico)
            ' Bound last because its placeholder is the last one in the text, in the WHERE clause.
            ' With positional binding, adding it first would write the id into codice and shift
            ' every other value by one column.
            aggiungi_parametro(cmd, "@id_anagrafica", OleDb.OleDbType.Integer, obj.id_anagrafica)
            cmd.CommandText = query
            cmd.Transaction = transazione_oledb
            cmd.ExecuteNonQuery()

            transazione_oledb.Commit()
            cmd.Dispose()
            cmd = Nothing
            transazione_oledb.Dispose()
            transazione_oledb = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            aggiornamento_record = True

        Catch ex As Exception
            transazione_oledb.Rollback()
            aggiornamento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
        End Try

    End Function
    ''' <summary>
    ''' Marks a single record as exported by id, in its own transaction. Only id_anagrafica is read
    ''' from obj, so the required-field check of aggiornamento_record is not run. Zero matching rows
    ''' still returns True.
    ''' </summary>
    Function aggiornamento_record_esportato(ByVal obj As tabella_anagrafica) As Boolean
        aggiornamento_record_esportato = False


        Dim transazione_oledb As OleDb.OleDbTransaction = Nothing
        Try


            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            transazione_oledb = cn.BeginTransaction()
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn


            query = "UPDATE anagrafica SET  esportato=True"

            query += " WHERE id_anagrafica=@id_anagrafica"


            aggiungi_parametro(cmd, "@id_anagrafica", OleDb.OleDbType.Integer, obj.id_anagrafica)

            cmd.CommandText = query
            cmd.Transaction = transazione_oledb
            cmd.ExecuteNonQuery()

            transazione_oledb.Commit()
            cmd.Dispose()
            cmd = Nothing
            transazione_oledb.Dispose()
            transazione_oledb = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            aggiornamento_record_esportato = True

        Catch ex As Exception
            transazione_oledb.Rollback()
            aggiornamento_record_esportato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
        End Try

    End Function
    ''' <summary>
    ''' Deletes a record and its dependent rows after the user confirms. The order is: confirm,
    ''' refuse if magazzino still references the id, then delete the record and its
    ''' indirizzi_aggiuntivi, contatti and fondi rows inside one transaction. Either all of them are
    ''' removed or, on error, none are. Returns True only after the commit.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_anagrafica) As Boolean
        elimina_record = False
        'verifica preventiva integrita referenziale
        Dim er As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        ' Any answer other than No goes ahead; with a Yes/No box that means only Yes.
        If er = vbNo Then
            elimina_record = False
            Exit Function
        End If
        Dim transazione_oledb As OleDb.OleDbTransaction = Nothing
        Try


            'elimino il record
            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            transazione_oledb = cn.BeginTransaction()
            'controllo dei movimemnti in magazzino
            Dim cm As New OleDb.OleDbCommand
            cm.Connection = cn
            ' Counts the magazzino rows pointing to this record. The check runs inside the same
            ' transaction as the deletes that follow, and the id is concatenated into the text as
            ' a number.
            query = "SELECT COUNT(fk_anagrafica) FROM magazzino  WHERE fk_anagrafica=" & obj.id_anagrafica
            cm.CommandText = query
            cm.Transaction = transazione_oledb
            Dim cp As Integer = cm.ExecuteScalar
            ' Any movement blocks the deletion. The transaction is rolled back before anything has
            ' changed, and the method returns False.
            If cp > 0 Then
                elimina_record = False
                MsgBox("Attenzione non possibile eliminare il record selezionato perchè sono presenti dei movimenti in magazzino", MsgBoxStyle.Exclamation, "Errore")
                transazione_oledb.Rollback()
                cm = Nothing
                cn.Close()
                cn.Dispose()
                cn = Nothing

                Exit Function
            End If
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn


            query = "DELETE FROM anagrafica  WHERE id_anagrafica=@id_anagrafica"

            aggiungi_parametro(cmd, "@id_anagrafica", OleDb.OleDbType.Integer, obj.id_anagrafica)

            cmd.CommandText = query
            cmd.Transaction = transazione_oledb
            cmd.ExecuteNonQuery()

            'elimino gli indirizzi associati 
            Dim cmd2 As New OleDb.OleDbCommand
            cmd2.Connection = cn
            ' Dependent rows are deleted after the main row but in the same transaction, so the
            ' order is not visible outside it. Zero matching rows is normal and not an error.
            query = "DELETE FROM indirizzi_aggiuntivi  WHERE fk_anagrafica=@fk_anagrafica"
            aggiungi_parametro(cmd2, "@fk_anagrafica", OleDb.OleDbType.Integer, obj.id_anagrafica)
            cmd2.CommandText = query
            cmd2.Transaction = transazione_oledb
            cmd2.ExecuteNonQuery()

            'elimino i contatti associati
            Dim cmd3 As New OleDb.OleDbCommand
            cmd3.Connection = cn
            query = "DELETE FROM contatti  WHERE fk_anagrafica=@fk_anagrafica"
            aggiungi_parametro(cmd3, "@fk_anagrafica", OleDb.OleDbType.Integer, obj.id_anagrafica)
            cmd3.CommandText = query
            cmd3.Transaction = transazione_oledb
            cmd3.ExecuteNonQuery()

            'elimino i fondi associati
            Dim cmd4 As New OleDb.OleDbCommand
            cmd4.Connection = cn
            query = "DELETE FROM fondi  WHERE fk_anagrafica=@fk_anagrafica"
            aggiungi_parametro(cmd4, "@fk_anagrafica", OleDb.OleDbType.Integer, obj.id_anagrafica)
            cmd4.CommandText = query
            cmd4.Transaction = transazione_oledb
            cmd4.ExecuteNonQuery()


            'eseguo la transazione
            transazione_oledb.Commit()
            cmd.Dispose()
            cmd = Nothing
            transazione_oledb.Dispose()
            transazione_oledb = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing

            'restituisce il valore di ritorno
            elimina_record = True

        Catch ex As Exception
            transazione_oledb.Rollback()
            elimina_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
        End Try

    End Function
    ''' <summary>
    ''' Selects which column elenco_record filters with LIKE. tutto adds no WHERE clause at all.
    ''' partitaiva is an alias with the same value as partita_iva, so both select the same branch.
    ''' </summary>
    Enum cerca_per
        tutto
        codice
        denominazione
        citta
        partita_iva
        codice_fiscale
        partitaiva = partita_iva
    End Enum
    ''' <summary>
    ''' Sets where the search text sits in the LIKE pattern: iniziano puts % after it, contegono on
    ''' both sides, finiscono before it. The other members are aliases sharing those three values,
    ''' so a Select Case on the base names also covers them.
    ''' </summary>
    Enum voci
        iniziano
        contegono
        finiscono
        inizia = iniziano
        contiene = contegono
        copertura = contegono
        termina = finiscono
        finisce = finiscono
    End Enum
    ''' <summary>
    ''' Role filter applied by elenco_record. entrambi adds no condition, dacompletare selects
    ''' completa = True and daesportare selects esportato = False. Every other member is an alias of
    ''' one of the seven base values.
    ''' </summary>
    Enum tipo_anagrafica
        cliente
        fornitore
        trasportatore
        tecnico
        entrambi
        dacompletare
        daesportare
        clienti = cliente
        solo_clienti = cliente
        fornitori = fornitore
        trasportatori = trasportatore
        tecnici = tecnico
        tecnici_installatori = tecnico
        datovalidare = dacompletare
        davalidare = dacompletare
        da_esportare = daesportare
        da_esportare_SIAN = daesportare
    End Enum
    ''' <summary>
    ''' Returns the records matching one LIKE search plus optional filters, ordered by
    ''' denominazione. It returns Nothing, not an empty list, both when no row matches and after an
    ''' error, so callers must test for Nothing. obj supplies only the search text for the chosen
    ''' column, the three invoice flags and anno.
    ''' </summary>
    Public Function elenco_record(ByVal obj As tabella_anagrafica, ByVal tipo_di_ricerca As cerca_per, ByVal tipo_di_voci As voci, ByVal tipologia_anagrafica As tipo_anagrafica) As List(Of tabella_anagrafica)
        elenco_record = Nothing
        Try

            ' The LEFT JOINs keep records whose listino, IVA, payment or bank reference has no
            ' match. Those joined descriptions then come back as null and are turned into empty
            ' strings by ToString when read.
            query = "SELECT id_anagrafica,denominazione,codice,indirizzo,cap,citta,prov,partita_iva,codice_fiscale,telefono,fax,email,sito_web,cellulare,referente,cliente,fornitore,sconto,fk_listino,listino_vendite.descrizione_listino AS ds_list,annotazione,ds_nazione,fk_iva,aliquote_iva.codice_iva AS cd_iva,fk_pagamento ,tipi_pagamenti.descrizione_pagamento AS ds_pag,fk_banca ,banca.descrizione_banca AS ds_banc,coordinate_bancarie,cfe,trasportatore,completa,plafon,statoditta,codice2,esportato,idpaese,codprov,codcom,pedanedate,pedanerese,plafonpedane,autoft,ft,ricv,espsiancf FROM (((anagrafica  LEFT JOIN listino_vendite ON anagrafica.fk_listino=listino_vendite.id_listino) LEFT JOIN aliquote_iva ON anagrafica.fk_iva=aliquote_iva.id_iva) LEFT JOIN tipi_pagamenti ON anagrafica.fk_pagamento=tipi_pagamenti.id_pagamento) LEFT JOIN banca ON anagrafica.fk_banca=banca.id_banca"

            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDb.OleDbCommand
            ' With cerca_per.tutto no branch runs, so there is no WHERE clause and the role filter
            ' is ignored too. The role filter is only ever added inside a search branch.
            Select Case tipo_di_ricerca
                Case cerca_per.codice
                    query += " WHERE codice LIKE @codice"
                    Select Case tipo_di_voci
                        Case voci.iniziano
                            ' Example: codice 'AB' becomes 'AB%' for iniziano, '%AB%' for
                            ' contegono and '%AB' for finiscono. An empty search text with
                            ' contegono gives '%%', which matches every non-null value of the
                            ' column.
                            aggiungi_parametro(cmd, "@codice", OleDb.OleDbType.VarChar, obj.codice & "%")
                        Case voci.contegono
                            aggiungi_parametro(cmd, "@codice", OleDb.OleDbType.VarChar, "%" & obj.codice & "%")
                        Case voci.finiscono
                            aggiungi_parametro(cmd, "@codice", OleDb.OleDbType.VarChar, "%" & obj.codice)
                    End Select

                    ' Each role condition is joined with AND to the LIKE condition, and its
                    ' parameter is added right after the LIKE parameter. This keeps the
                    ' placeholder order and the parameter order the same.
                    Select Case tipologia_anagrafica
                        Case tipo_anagrafica.cliente
                            query += " AND cliente=@cliente"
                            aggiungi_parametro(cmd, "@cliente", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.fornitore
                            query += " AND fornitore=@fornitore"
                            aggiungi_parametro(cmd, "@fornitore", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.trasportatore
                            query += " AND trasportatore=@trasportatore"
                            aggiungi_parametro(cmd, "@trasportatore", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.tecnico
                            query += " AND tecnico=@tecnico"
                            aggiungi_parametro(cmd, "@tecnico", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.dacompletare
                            query += " AND completa=@completa"
                            aggiungi_parametro(cmd, "@completa", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.daesportare
                            query += " AND esportato=@esportato"
                            aggiungi_parametro(cmd, "@esportato", OleDb.OleDbType.Boolean, False)
                        Case tipo_anagrafica.entrambi

                    End Select
                Case cerca_per.denominazione

                    query += " WHERE denominazione LIKE @denominazione"
                    Select Case tipo_di_voci
                        Case voci.iniziano
                            aggiungi_parametro(cmd, "@denominazione", OleDb.OleDbType.VarChar, obj.denominazione & "%")
                        Case voci.contegono
                            aggiungi_parametro(cmd, "@denominazione", OleDb.OleDbType.VarChar, "%" & obj.denominazione & "%")
                        Case voci.finiscono
                            aggiungi_parametro(cmd, "@denominazione", OleDb.OleDbType.VarChar, "%" & obj.denominazione)
                    End Select

                    Select Case tipologia_anagrafica
                        Case tipo_anagrafica.cliente
                            query += " AND cliente=@cliente"
                            aggiungi_parametro(cmd, "@cliente", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.fornitore
                            query += " AND fornitore=@fornitore"
                            aggiungi_parametro(cmd, "@fornitore", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.trasportatore
                            query += " AND trasportatore=@trasportatore"
                            aggiungi_parametro(cmd, "@trasportatore", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.tecnico
                            query += " AND tecnico=@tecnico"
                            aggiungi_parametro(cmd, "@tecnico", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.dacompletare
                            query += " AND completa=@completa"
                            aggiungi_parametro(cmd, "@completa", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.daesportare
                            query += " AND esportato=@esportato"
                            aggiungi_parametro(cmd, "@esportato", OleDb.OleDbType.Boolean, False)
                        Case tipo_anagrafica.entrambi
                    End Select
                Case cerca_per.citta

                    query += " WHERE citta LIKE @citta"
                    Select Case tipo_di_voci
                        Case voci.iniziano
                            aggiungi_parametro(cmd, "@citta", OleDb.OleDbType.VarChar, obj.citta & "%")
                        Case voci.contegono
                            aggiungi_parametro(cmd, "@citta", OleDb.OleDbType.VarChar, "%" & obj.citta & "%")
                        Case voci.finiscono
                            aggiungi_parametro(cmd, "@citta", OleDb.OleDbType.VarChar, "%" & obj.citta)
                    End Select


                    Select Case tipologia_anagrafica
                        Case tipo_anagrafica.cliente
                            query += " AND cliente=@cliente"
                            aggiungi_parametro(cmd, "@cliente", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.fornitore
                            query += " AND fornitore=@fornitore"
                            aggiungi_parametro(cmd, "@fornitore", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.trasportatore
                            query += " AND trasportatore=@trasportatore"
                            aggiungi_parametro(cmd, "@trasportatore", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.tecnico
                            query += " AND tecnico=@tecnico"
                            aggiungi_parametro(cmd, "@tecnico", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.dacompletare
                            query += " AND completa=@completa"
                            aggiungi_parametro(cmd, "@completa", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.daesportare
                            query += " AND esportato=@esportato"
                            aggiungi_parametro(cmd, "@esportato", OleDb.OleDbType.Boolean, False)
                        Case tipo_anagrafica.entrambi
                    End Select
                Case cerca_per.partita_iva

                    query += " WHERE partita_iva LIKE @partita_iva"
                    Select Case tipo_di_voci
                        Case voci.iniziano
                            aggiungi_parametro(cmd, "@partita_iva", OleDb.OleDbType.VarChar, obj.partita_iva & "%")
                        Case voci.contegono
                            aggiungi_parametro(cmd, "@partita_iva", OleDb.OleDbType.VarChar, "%" & obj.partita_iva & "%")
                        Case voci.finiscono
                            aggiungi_parametro(cmd, "@partita_iva", OleDb.OleDbType.VarChar, "%" & obj.partita_iva)

                    End Select

                    Select Case tipologia_anagrafica
                        Case tipo_anagrafica.cliente
                            query += " AND cliente=@cliente"
                            aggiungi_parametro(cmd, "@cliente", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.fornitore
                            query += " AND fornitore=@fornitore"
                            aggiungi_parametro(cmd, "@fornitore", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.trasportatore
                            query += " AND trasportatore=@trasportatore"
                            aggiungi_parametro(cmd, "@trasportatore", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.tecnico
                            query += " AND tecnico=@tecnico"
                            aggiungi_parametro(cmd, "@tecnico", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.dacompletare
                            query += " AND completa=@completa"
                            aggiungi_parametro(cmd, "@completa", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.daesportare
                            query += " AND esportato=@esportato"
                            aggiungi_parametro(cmd, "@esportato", OleDb.OleDbType.Boolean, False)
                        Case tipo_anagrafica.entrambi
                    End Select
                Case cerca_per.codice_fiscale

                    query += " WHERE codice_fiscale LIKE @codice_fiscale"
                    Select Case tipo_di_voci
                        Case voci.iniziano
                            aggiungi_parametro(cmd, "@codice_fiscale", OleDb.OleDbType.VarChar, obj.codice_fiscale & "%")

                        Case voci.contegono
                            aggiungi_parametro(cmd, "@codice_fiscale", OleDb.OleDbType.VarChar, "%" & obj.codice_fiscale & "%")
                        Case voci.finiscono
                            aggiungi_parametro(cmd, "@codice_fiscale", OleDb.OleDbType.VarChar, "%" & obj.codice_fiscale)
                    End Select

                    Select Case tipologia_anagrafica
                        Case tipo_anagrafica.cliente
                            query += " AND cliente=@cliente"
                            aggiungi_parametro(cmd, "@cliente", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.fornitore
                            query += " AND fornitore=@fornitore"
                            aggiungi_parametro(cmd, "@fornitore", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.trasportatore
                            query += " AND trasportatore=@trasportatore"
                            aggiungi_parametro(cmd, "@trasportatore", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.tecnico
                            query += " AND tecnico=@tecnico"
                            aggiungi_parametro(cmd, "@tecnico", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.dacompletare
                            query += " AND completa=@completa"
                            aggiungi_parametro(cmd, "@completa", OleDb.OleDbType.Boolean, True)
                        Case tipo_anagrafica.daesportare
                            query += " AND esportato=@esportato"
                            aggiungi_parametro(cmd, "@esportato", OleDb.OleDbType.Boolean, False)
                        Case tipo_anagrafica.entrambi
                    End Select
            End Select
            ' The invoice flags are literal conditions with no parameters, so they do not affect
            ' binding order. Contains(" WHERE ") decides between AND and WHERE. The base SELECT
            ' holds no such text, so only a search branch or an earlier flag can have added it.
            If obj.autofattura = True Then
                query += If(query.Contains(" WHERE "), " AND", " WHERE") & " autoft=true"
            End If
            If obj.emette_fattura = True Then
                query += If(query.Contains(" WHERE "), " AND", " WHERE") & " ft=true"
            End If
            If obj.ricevuta_fiscale = True Then
                query += If(query.Contains(" WHERE "), " AND", " WHERE") & " ricv=true"
            End If
            ' ORDER BY must come after every condition, so it is appended only once all WHERE and
            ' AND pieces are in place.
            query += " ORDER BY denominazione"
            cmd.Connection = cn
            cmd.CommandText = query
            ' The reader keeps this connection busy for the whole loop. plafon_evaso, when called
            ' for a row, opens its own connection instead of sharing this one.
            Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader
            If dr.HasRows Then
                Dim lista As New List(Of tabella_anagrafica)
                While dr.Read
                    Dim row_obj As New tabella_anagrafica
                    With row_obj
                        .id_anagrafica = dr("id_anagrafica")
                        .codice = dr("codice").ToString
                        .denominazione = dr("denominazione").ToString
                        .indirizzo = dr("indirizzo").ToString
                        .cap = dr("cap").ToString
                        .citta = dr("citta").ToString
                        .prov = dr("prov").ToString
                        .partita_iva = dr("partita_iva").ToString
                        .codice_fiscale = dr("codice_fiscale").ToString
                        .telefono = dr("telefono").ToString
                        .fax = dr("fax").ToString
                        .email = dr("email").ToString
                        .sito_web = dr("sito_web").ToString
                        .cellulare = dr("cellulare").ToString
                        .referente = dr("referente").ToString
                        .cliente = dr("cliente")
                        .fornitore = dr("fornitore")
                        .sconto = dr("sconto").ToString
                        .fk_listino = dr("fk_listino")
                        .descrizione_listino = dr("ds_list").ToString
                        .annotazione = dr("annotazione").ToString
                        .descrizione_nazione = dr("ds_nazione").ToString
                        .fk_iva = dr("fk_iva")
                        .descrizione_codice_iva = dr("cd_iva").ToString
                        .fk_pagamento = dr("fk_pagamento")
                        .descrizione_pagamento = dr("ds_pag").ToString
                        .fk_banca = dr("fk_banca")
                        .descrizione_banca = dr("ds_banc").ToString
                        .coordinate_bancarie = dr("coordinate_bancarie").ToString
                        'se e fornitore leggo i dati per la creazione dei pagamenti delle cambiali
                        .trasportatore = dr("trasportatore")
                        .completa = dr("completa")
                        'valori plafon
                        If IsNumeric(dr("plafon")) Then
                            .plafon = dr("plafon")
                        Else
                            .plafon = 0
                        End If
                        ' With a positive plafon, the used amount comes from plafon_evaso for
                        ' obj.anno, and the available amount is plafon minus it: 10000 - 3500 =
                        ' 6500. This opens a second connection for each such row. Without a
                        ' plafon, the available amount is simply the plafon value.
                        If row_obj.plafon > 0 Then
                            .plafon_speso = plafon_evaso(obj.anno, row_obj.id_anagrafica, row_obj.data_richiesta_plafon)
                            .plafon_disponobile = .plafon - .plafon_speso
                        Else
                            .plafon_disponobile = .plafon

                        End If
                        .stato_ditta = dr("statoditta").ToString
                        .codice2 = dr("codice2").ToString
                        .esportato = dr("esportato")
                        .id_paese = dr("idpaese").ToString
                        .codice_provincia = dr("codprov").ToString
                        .codice_comune = dr("codcom").ToString
                        .codice_fattureelettronica = dr("cfe").ToString
                        If IsNumeric(dr("pedanedate")) Then
                            .pedane_date = dr("pedanedate")
                        Else
                            .pedane_date = 0
                        End If
                        If IsNumeric(dr("plafonpedane")) Then
                            .plafon_pedane = dr("plafonpedane")
                        Else
                            .plafon_pedane = 0

                        End If
                        If IsNumeric(dr("pedanerese")) Then
                            .pedane_rese = dr("pedanerese")
                        Else
                            .pedane_rese = 0
                        End If
                        .autofattura = dr("autoft")
                        .emette_fattura = dr("ft")
                        .ricevuta_fiscale = dr("ricv")
                        .esporta_sian_come_cdo_fisc = dr("espsiancf")
                    End With
                    lista.Add(row_obj)
                End While
                elenco_record = lista
            End If

            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
            elenco_record = Nothing
        End Try

    End Function
    ''' <summary>
    ''' verifica la presenza della partita iva
    ''' </summary>
    Public Function partita_iva_trovata(ByVal obj As tabella_anagrafica) As Boolean
        ' Counts rows whose partita_iva equals the given value exactly. An empty string matches
        ' records stored with an empty partita_iva. After an error it returns False, the same as
        ' not found.
        partita_iva_trovata = False
        Try
            query = "SELECT Count(*) FROM anagrafica WHERE partita_iva=@partita_iva"
            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDb.OleDbCommand
            aggiungi_parametro(cmd, "@partita_iva", OleDb.OleDbType.VarChar, obj.partita_iva)
            cmd.Connection = cn
            cmd.CommandText = query
            ' COUNT(*) always returns one row, so t is 0 when nothing matches.
            Dim t As Integer = cmd.ExecuteScalar
            If t > 0 Then
                partita_iva_trovata = True
            Else
                partita_iva_trovata = False
            End If
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
            partita_iva_trovata = False

        End Try

    End Function
    ''' <summary>
    ''' Returns the net amount of this record's documents for the year that have usadi set and lines
    ''' on an IVA rate with dit set, minus the same amount for documents of type 8, never below 0.
    ''' Both sums run as separate queries on one connection.
    ''' </summary>
    Function plafon_evaso(ByVal anno As Integer, ByVal idanagrafica As Integer, ByVal data As Object) As Double
        Dim cn As New OleDb.OleDbConnection
        plafon_evaso = 0
        cn.ConnectionString = stringa_di_connesione
        ' The connection is opened before the Try, so a failure to open it is not caught here and
        ' reaches the caller.
        cn.Open()
        Try
            Dim datadoc As DateTime
            'verifico la data di riferimento 
            If IsDate(data) = False Then
                datadoc = Date.Today
            Else
                datadoc = data
            End If
            ' First sum: documents whose fk_tipodocumento is not 8. Header and line are joined on
            ' both id_testata and anno, so a line only counts against a header of the same year.
            ' SUM over no rows returns one null row, which IsNumeric later rejects.
            query = "SELECT  SUM(importo_netto) AS totdc FROM (righe_documenti  INNER JOIN aliquote_iva ON aliquote_iva.id_iva=righe_documenti.fk_iva) INNER JOIN testata_documenti ON testata_documenti.id_testata=righe_documenti.fk_testata AND testata_documenti.anno=righe_documenti.anno  WHERE testata_documenti.fk_anagrafica=" & idanagrafica & " AND testata_documenti.anno=" & anno & " AND testata_documenti.usadi=true AND aliquote_iva.dit=true AND testata_documenti.fk_tipodocumento <>8"

            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn
            cmd.CommandText = query
            Dim plafondarificcare As Object = cmd.ExecuteScalar()
            cmd.Dispose()
            cmd = Nothing
            ' Second sum: the same filter, but only for fk_tipodocumento = 8. This amount is
            ' subtracted from the first.
            query = "SELECT  SUM(importo_netto) AS totdc FROM (righe_documenti  INNER JOIN aliquote_iva ON aliquote_iva.id_iva=righe_documenti.fk_iva) INNER JOIN testata_documenti ON testata_documenti.id_testata=righe_documenti.fk_testata AND testata_documenti.anno=righe_documenti.anno  WHERE testata_documenti.fk_anagrafica=" & idanagrafica & " AND testata_documenti.anno=" & anno & " AND testata_documenti.usadi=true AND aliquote_iva.dit=true AND testata_documenti.fk_tipodocumento =8"

            Dim cmd1 As New OleDb.OleDbCommand
            cmd1.Connection = cn
            cmd1.CommandText = query
            ' Both results are Objects that may hold DBNull, which is why each one is checked with
            ' IsNumeric before it is converted.
            Dim note_credito As Object = cmd1.ExecuteScalar()
            cmd1 = Nothing
            Dim plafondanoncaricabile As Double = 0
            If IsNumeric(note_credito) Then
                plafondanoncaricabile = Convert.ToDouble(note_credito)
            End If
            ' Example: 1000 from the first query and 200 from the second give 800. 150 against 300
            ' gives -150, which is returned as 0. If the first sum is null, the result stays 0
            ' whatever the second sum is.
            If IsNumeric(plafondarificcare) Then
                plafondarificcare = plafondarificcare - plafondanoncaricabile
                If Convert.ToDouble(plafondarificcare) > 0 Then
                    plafon_evaso = Convert.ToDouble(plafondarificcare)
                Else
                    plafon_evaso = 0
                End If
            End If
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            cn.Close()
            cn.Dispose()
            cn = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            plafon_evaso = 0
        End Try

    End Function
    ''' <summary>
    ''' Sums importo_netto minus the record's plafon over the year's qualifying lines, grouped by
    ''' record. The subtraction sits inside SUM, so the plafon is subtracted once per line: two
    ''' lines of 100 with a plafon of 150 give 200 - 300 = -100. ExecuteScalar reads only the first
    ''' group returned. No rows yield Nothing, which the Double turns into 0, and an error shows a
    ''' message and returns 0.
    ''' </summary>
    Function conta_dichiazioni_dintendo_negative(ByVal anno As Integer) As Double
        conta_dichiazioni_dintendo_negative = 0
        Try
            query = "SELECT SUM(importo_netto-anagrafica.plafon) AS totdc FROM ((righe_documenti  INNER JOIN aliquote_iva ON aliquote_iva.id_iva=righe_documenti.fk_iva) INNER JOIN testata_documenti ON testata_documenti.id_testata=righe_documenti.fk_testata) INNER JOIN anagrafica ON anagrafica.id_anagrafica=testata_documenti.fk_anagrafica  WHERE testata_documenti.anno=" & anno & " AND testata_documenti.usadi=true AND aliquote_iva.dit=true GROUP BY testata_documenti.fk_anagrafica"
            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn
            cmd.CommandText = query
            Dim totdichiarazioni As Double = cmd.ExecuteScalar
            conta_dichiazioni_dintendo_negative = totdichiarazioni
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
            conta_dichiazioni_dintendo_negative = 0
        End Try

    End Function
    Public Function conta_soggetti_da_inviare_sian() As Integer
        conta_soggetti_da_inviare_sian = 0
        Try
            ' Counts records not yet exported whose codice is not empty. A null codice is not
            ' counted either, because <> '' is not true for null. Errors return 0 with no message.
            query = "SELECT COUNT(id_anagrafica) FROM anagrafica WHERE esportato=false and codice <>''"
            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn
            cmd.CommandText = query
            Dim r As Integer = cmd.ExecuteScalar
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            conta_soggetti_da_inviare_sian = r
        Catch ex As Exception
            conta_soggetti_da_inviare_sian = 0
        End Try

    End Function
    Public Function conta_soggetti_da_completare() As Integer
        conta_soggetti_da_completare = 0
        Try
            ' Uses the same condition elenco_record applies for tipo_anagrafica.dacompletare.
            ' Errors return 0 with no message.
            query = "SELECT COUNT(id_anagrafica) FROM anagrafica WHERE completa=True"
            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn
            cmd.CommandText = query
            Dim r As Integer = cmd.ExecuteScalar
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            conta_soggetti_da_completare = r
        Catch ex As Exception
            conta_soggetti_da_completare = 0
        End Try

    End Function
    Public Function conta_soggetti_senza_partita_iva_codice_fiscale() As Integer
        conta_soggetti_senza_partita_iva_codice_fiscale = 0
        Try
            ' Counts records whose partita_iva and codice_fiscale are both the empty string. Null
            ' values are not matched by = '', so a record with nulls in those columns is not
            ' counted. Errors return 0 silently.
            query = "SELECT COUNT(id_anagrafica) FROM anagrafica WHERE partita_iva='' AND codice_fiscale=''"
            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn
            cmd.CommandText = query
            Dim r As Integer = cmd.ExecuteScalar
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            conta_soggetti_senza_partita_iva_codice_fiscale = r
        Catch ex As Exception
            conta_soggetti_senza_partita_iva_codice_fiscale = 0
        End Try

    End Function
    ''' <summary>
    ''' restituisce le informazioni complete relative a un record
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_anagrafica) As tabella_anagrafica
        ' Loads one full record, with looked-up descriptions, plafon figures and certificate
        ' availability. It filters on id_anagrafica when that is positive and on partita_iva when
        ' that is not empty, joined with AND when both are given. With neither, there is no WHERE
        ' and the first row returned is used. Returns Nothing when nothing matches.
        dettagli_record = Nothing
        Try
            ' anagrafica.codice and anagrafica.fk_iva are selected under the aliases cd and fkiv
            ' and must be read back by those names below. aliquote_iva is joined a second time as
            ' aliva to supply descrizione_iva separately from codice_iva.
            query = "SELECT id_anagrafica,denominazione,anagrafica.codice AS cd,indirizzo,cap,citta,prov,partita_iva,codice_fiscale,telefono,fax,email,sito_web,cellulare,referente,cliente,fornitore,sconto,fk_listino,listino_vendite.descrizione_listino AS ds_list,annotazione,ds_nazione,anagrafica.fk_iva AS fkiv,aliquote_iva.codice_iva AS cd_iva,fk_pagamento ,tipi_pagamenti.descrizione_pagamento AS ds_pag,fk_banca ,banca.descrizione_banca AS ds_banc,coordinate_bancarie,annotazione_doc,trasportatore,nome,cognome,luogo_di_nascita,data_di_nascita,cod_fisco,sesso,statoditta,email_acq,email_vend,indagg,fkagente,agenti.denominazione_agente AS dnagente,plafon,cfe,codisc,dsdi,completa,idpaese,esportato,codprov,codcom,autoft,ft,committente,aliva.descrizione_iva AS dsiva,pedanedate,pedanerese,plafonpedane,cciaa1,ricv,espsiancf,fkartplafon,scadcert,ncert,plafoncert,articoli.descrizione AS dsart,annotazionecontratto,tecnico FROM ((((((anagrafica  LEFT JOIN listino_vendite ON anagrafica.fk_listino=listino_vendite.id_listino) LEFT JOIN aliquote_iva ON anagrafica.fk_iva=aliquote_iva.id_iva) LEFT JOIN tipi_pagamenti ON anagrafica.fk_pagamento=tipi_pagamenti.id_pagamento) LEFT JOIN banca ON anagrafica.fk_banca=banca.id_banca) LEFT JOIN agenti ON anagrafica.fkagente=agenti.id_agente) LEFT JOIN aliquote_iva AS aliva ON anagrafica.fk_iva=aliva.id_iva) LEFT JOIN articoli ON articoli.id_prodotto=anagrafica.fkartplafon"
            If obj.id_anagrafica > 0 Then
                query += " WHERE id_anagrafica=@id_anagrafica"
            End If
            If obj.partita_iva <> "" Then
                ' Example: id 12 with partita_iva 'X1' gives ' WHERE id_anagrafica=@id_anagrafica
                ' AND partita_iva=@partita_iva'. Id 0 with the same value gives ' WHERE
                ' partita_iva=@partita_iva'.
                query += If(obj.id_anagrafica > 0, " AND", " WHERE") & " partita_iva=@partita_iva"
            End If
            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDb.OleDbCommand
            ' Parameters are added under the same two conditions and in the same order as their
            ' placeholders, as positional binding requires.
            If obj.id_anagrafica > 0 Then
                aggiungi_parametro(cmd, "@id_anagrafica", OleDb.OleDbType.Integer, obj.id_anagrafica)
            End If
            If obj.partita_iva <> "" Then
                aggiungi_parametro(cmd, "@partita_iva", OleDb.OleDbType.VarChar, obj.partita_iva)
            End If

            cmd.Connection = cn
            cmd.CommandText = query
            Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader

            If dr.HasRows Then
                ' Only the first row is read. If the filter matches several records, the others
                ' are ignored.
                dr.Read()
                Dim row_obj As New tabella_anagrafica
                With row_obj
                    .id_anagrafica = dr("id_anagrafica")
                    .codice = dr("cd").ToString
                    .denominazione = dr("denominazione").ToString
                    .indirizzo = dr("indirizzo").ToString
                    .cap = dr("cap").ToString
                    .citta = dr("citta").ToString
                    .prov = dr("prov").ToString
                    .partita_iva = dr("partita_iva").ToString
                    .codice_fiscale = dr("codice_fiscale").ToString
                    .telefono = dr("telefono").ToString
                    .fax = dr("fax").ToString
                    .email = dr("email").ToString
                    .sito_web = dr("sito_web").ToString
                    .cellulare = dr("cellulare").ToString
                    .referente = dr("referente").ToString
                    .cliente = dr("cliente")
                    .fornitore = dr("fornitore")
                    .sconto = dr("sconto").ToString
                    .fk_listino = dr("fk_listino")
                    .descrizione_listino = dr("ds_list").ToString
                    .annotazione = dr("annotazione").ToString
                    .descrizione_nazione = dr("ds_nazione").ToString
                    .fk_iva = dr("fkiv")
                    .descrizione_codice_iva = dr("cd_iva").ToString
                    .fk_pagamento = dr("fk_pagamento")
                    .descrizione_pagamento = dr("ds_pag").ToString
                    .fk_banca = dr("fk_banca")
                    .descrizione_banca = dr("ds_banc").ToString
                    .coordinate_bancarie = dr("coordinate_bancarie").ToString
                    .annotazione_documento = dr("annotazione_doc").ToString
                    .trasportatore = dr("trasportatore")
                    .nome = dr("nome").ToString
                    .cognome = dr("cognome").ToString
                    .luogo_di_nascita = dr("luogo_di_nascita").ToString
                    .data_nascita = dr("data_di_nascita")
                    .cod_fisco = dr("cod_fisco").ToString
                    .sesso = dr("sesso").ToString
                    .stato_ditta = dr("statoditta").ToString
                    .email_acquisti = dr("email_acq").ToString
                    .email_vendite = dr("email_vend").ToString
                    .indirizzo_aggiuntivo = dr("indagg").ToString
                    ' A null fkagente is stored as 0. The LEFT JOIN to agenti then finds no name,
                    ' and denominazione_agente becomes an empty string.
                    If IsNumeric(dr("fkagente")) Then
                        .fk_agente = dr("fkagente")
                    Else
                        .fk_agente = 0
                    End If
                    .denominazione_agente = dr("dnagente").ToString
                    If IsNumeric(dr("plafon")) Then
                        .plafon = dr("plafon")
                    Else
                        .plafon = 0
                    End If
                    .codice_fattureelettronica = dr("cfe").ToString
                    .codiceceiscrizione = dr("codisc").ToString
                    .descrizione_dichiarazione_intendo = dr("dsdi").ToString
                    .completa = dr("completa")
                    'valori plafon
                    If row_obj.plafon > 0 Then

                        ' plafon_evaso receives obj.anno, the caller's year, not a value from the
                        ' row. The available amount is the plafon minus what it returns, or the
                        ' whole plafon when the plafon is not positive.
                        .plafon_speso = plafon_evaso(obj.anno, row_obj.id_anagrafica, row_obj.data_richiesta_plafon)
                        .plafon_disponobile = .plafon - .plafon_speso
                    Else
                        .plafon_speso = 0
                        .plafon_disponobile = .plafon

                    End If
                    .id_paese = dr("idpaese").ToString
                    .esportato = dr("esportato")
                    .codice_provincia = dr("codprov").ToString
                    .codice_comune = dr("codcom").ToString
                    .autofattura = dr("autoft")
                    .emette_fattura = dr("ft")
                    .committente = dr("committente")
                    .descrizione_iva = dr("dsiva").ToString
                    If IsNumeric(dr("pedanedate")) Then
                        .pedane_date = dr("pedanedate")
                    Else
                        .pedane_date = 0
                    End If
                    If IsNumeric(dr("plafonpedane")) Then
                        .plafon_pedane = dr("plafonpedane")
                    Else
                        .plafon_pedane = 0

                    End If
                    If IsNumeric(dr("pedanerese")) Then
                        .pedane_rese = dr("pedanerese")
                    Else
                        .pedane_rese = 0

                    End If
                    .cciaa = dr("cciaa1").ToString
                    .ricevuta_fiscale = dr("ricv")
                    .esporta_sian_come_cdo_fisc = dr("espsiancf")
                    If IsNumeric(dr("fkartplafon")) Then
                        .fk_articoloplafon = dr("fkartplafon")
                    Else
                        .fk_articoloplafon = 0
                    End If
                    .descrizione_articolo_plafon = dr("dsart").ToString
                    ' A missing expiry is stored as an empty string rather than DBNull, so the
                    ' save methods' IsDate test turns it back into a null.
                    If IsDate(dr("scadcert")) Then
                        .scadenza_cert = dr("scadcert")
                    Else
                        .scadenza_cert = ""
                    End If
                    .numero_cert = dr("ncert").ToString
                    If IsNumeric(dr("plafoncert")) Then
                        .plafoncert = dr("plafoncert")
                    Else
                        .plafoncert = 0
                    End If
                    ' Certificate availability is computed only when both a certificate plafon and
                    ' a plafon article are set. The value returned by
                    ' giacenza_prodotto_persoggetto for this record, article and the row object's
                    ' anno is subtracted from plafoncert. Otherwise dispcert keeps its default.
                    If .plafoncert > 0 And .fk_articoloplafon > 0 Then
                        'calcolo prodotti presi rispetto
                        Dim mm As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                        ' The helper is built from the same connection string, so it opens its own
                        ' connection while this reader is still open.
                        Dim prodottipresi = mm.giacenza_prodotto_persoggetto(.id_anagrafica, .fk_articoloplafon, .anno)
                        mm = Nothing
                        .dispcert = .plafoncert - prodottipresi
                    End If
                    .annotazione_contratto = dr("annotazionecontratto").ToString
                    .tecnico = dr("tecnico")
                End With

                dettagli_record = row_obj
                row_obj = Nothing
            End If

            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
            ' On error the result stays Nothing. If it had already been assigned, it keeps its
            ' data but its id_anagrafica is set to -1.
            If dettagli_record IsNot Nothing Then dettagli_record.id_anagrafica = -1
        End Try

    End Function
    ''' <summary>
    ''' Loads the first record whose partita_iva equals obj.partita_iva. It reads fewer columns than
    ''' dettagli_record: the certificate, pedane, espsiancf and cciaa1 values are not read and keep
    ''' the defaults of a new object. Returns Nothing when no row matches or after an error.
    ''' </summary>
    Public Function dettagli_record_partita_iva(ByVal obj As tabella_anagrafica) As tabella_anagrafica
        dettagli_record_partita_iva = Nothing
        Try
            query = "SELECT id_anagrafica,denominazione,codice,indirizzo,cap,citta,prov,partita_iva,codice_fiscale,telefono,fax,email,sito_web,cellulare,referente,cliente,fornitore,sconto,fk_listino,listino_vendite.descrizione_listino AS ds_list,annotazione,ds_nazione,fk_iva,aliquote_iva.codice_iva AS cd_iva,fk_pagamento ,tipi_pagamenti.descrizione_pagamento AS ds_pag,fk_banca ,banca.descrizione_banca AS ds_banc,coordinate_bancarie,annotazione_doc,trasportatore,nome,cognome,luogo_di_nascita,data_di_nascita,cod_fisco,sesso,statoditta,email_acq,email_vend,indagg,fkagente,agenti.denominazione_agente AS dnagente,plafon,cfe,codisc,dsdi,completa,idpaese,esportato,codprov,codcom,autoft,ft,committente,aliva.descrizione_iva AS dsiva,ricv,tecnico FROM (((((anagrafica  LEFT JOIN listino_vendite ON anagrafica.fk_listino=listino_vendite.id_listino) LEFT JOIN aliquote_iva ON anagrafica.fk_iva=aliquote_iva.id_iva) LEFT JOIN tipi_pagamenti ON anagrafica.fk_pagamento=tipi_pagamenti.id_pagamento) LEFT JOIN banca ON anagrafica.fk_banca=banca.id_banca) LEFT JOIN agenti ON anagrafica.fkagente=agenti.id_agente) LEFT JOIN aliquote_iva AS aliva ON anagrafica.fk_iva=aliva.id_iva"
            ' The WHERE clause is always in the text, so obj.partita_iva must be non-empty for its
            ' parameter to be bound.
            query += " WHERE partita_iva=@partita_iva"

            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDb.OleDbCommand
            If obj.partita_iva <> "" Then
                aggiungi_parametro(cmd, "@partita_iva", OleDb.OleDbType.VarChar, obj.partita_iva)
            End If

            cmd.Connection = cn
            cmd.CommandText = query
            Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader

            If dr.HasRows Then
                dr.Read()
                Dim row_obj As New tabella_anagrafica
                With row_obj
                    .id_anagrafica = dr("id_anagrafica")
                    .codice = dr("codice").ToString
                    .denominazione = dr("denominazione").ToString
                    .indirizzo = dr("indirizzo").ToString
                    .cap = dr("cap").ToString
                    .citta = dr("citta").ToString
                    .prov = dr("prov").ToString
                    .partita_iva = dr("partita_iva").ToString
                    .codice_fiscale = dr("codice_fiscale").ToString
                    .telefono = dr("telefono").ToString
                    .fax = dr("fax").ToString
                    .email = dr("email").ToString
                    .sito_web = dr("sito_web").ToString
                    .cellulare = dr("cellulare").ToString
                    .referente = dr("referente").ToString
                    .cliente = dr("cliente")
                    .fornitore = dr("fornitore")
                    .sconto = dr("sconto").ToString
                    .fk_listino = dr("fk_listino")
                    .descrizione_listino = dr("ds_list").ToString
                    .annotazione = dr("annotazione").ToString
                    .descrizione_nazione = dr("ds_nazione").ToString
                    .fk_iva = dr("fk_iva")
                    .descrizione_codice_iva = dr("cd_iva").ToString
                    .fk_pagamento = dr("fk_pagamento")
                    .descrizione_pagamento = dr("ds_pag").ToString
                    .fk_banca = dr("fk_banca")
                    .descrizione_banca = dr("ds_banc").ToString
                    .coordinate_bancarie = dr("coordinate_bancarie").ToString
                    .annotazione_documento = dr("annotazione_doc").ToString
                    .trasportatore = dr("trasportatore")
                    .nome = dr("nome").ToString
                    .cognome = dr("cognome").ToString
                    .luogo_di_nascita = dr("luogo_di_nascita").ToString
                    .data_nascita = dr("data_di_nascita")
                    .cod_fisco = dr("cod_fisco").ToString
                    .sesso = dr("sesso").ToString
                    .stato_ditta = dr("statoditta").ToString
                    .email_acquisti = dr("email_acq").ToString
                    .email_vendite = dr("email_vend").ToString
                    .indirizzo_aggiuntivo = dr("indagg").ToString
                    If IsNumeric(dr("fkagente")) Then
                        .fk_agente = dr("fkagente")
                    Else
                        .fk_agente = 0
                    End If
                    .denominazione_agente = dr("dnagente").ToString
                    If IsNumeric(dr("plafon")) Then
                        .plafon = dr("plafon")
                    Else
                        .plafon = 0
                    End If
                    .codice_fattureelettronica = dr("cfe").ToString
                    .codiceceiscrizione = dr("codisc").ToString
                    .descrizione_dichiarazione_intendo = dr("dsdi").ToString
                    .completa = dr("completa")
                    'valori plafon
                    If row_obj.plafon > 0 Then

                        .plafon_speso = plafon_evaso(obj.anno, row_obj.id_anagrafica, row_obj.data_richiesta_plafon)
                        .plafon_disponobile = .plafon - .plafon_speso
                    Else
                        .plafon_speso = 0
                        .plafon_disponobile = .plafon

                    End If
                    .id_paese = dr("idpaese").ToString
                    .esportato = dr("esportato")
                    .codice_provincia = dr("codprov").ToString
                    .codice_comune = dr("codcom").ToString
                    .autofattura = dr("autoft")
                    .emette_fattura = dr("ft")
                    .committente = dr("committente")
                    .descrizione_iva = dr("dsiva").ToString
                    .ricevuta_fiscale = dr("ricv")
                    .tecnico = dr("tecnico")

                End With

                dettagli_record_partita_iva = row_obj
                row_obj = Nothing
            End If

            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
        End Try

    End Function
    ''' <summary>
    ''' Advances the counter stored in the indici row with idindice 3 and returns the new value, or
    ''' -1 after an error. The read and the update run in one transaction, so the new value is
    ''' written before it is returned.
    ''' </summary>
    Function contatore_record() As Integer
        'funzione generica che restituisce gli indici
        contatore_record = -1
        Dim transazione_oledb As OleDb.OleDbTransaction = Nothing
        Try


            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            transazione_oledb = cn.BeginTransaction()
            Dim cmd As New OleDb.OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=3"
            cmd.Connection = cn
            cmd.CommandText = query
            cmd.Transaction = transazione_oledb
            Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader
            Dim ny As Integer = 0

            dr.Read()
            ' Example: a stored numeroindice of 41 is returned as 42, and 42 is written back. If
            ' the row is missing, Read returns False, reading the column throws, and the method
            ' returns -1.
            ny = dr("numeroindice")
            ny = ny + 1
            dr.Close()
            dr = Nothing
            Dim cmd2 As New OleDb.OleDbCommand
            query = "UPDATE indici SET numeroindice=" & ny & " WHERE idindice=3"

            cmd2.Connection = cn
            cmd2.CommandText = query
            cmd2.Transaction = transazione_oledb
            cmd2.ExecuteNonQuery()

            cmd.Dispose()
            cmd = Nothing
            cmd2.Dispose()
            cmd2 = Nothing
            transazione_oledb.Commit()
            transazione_oledb.Dispose()
            transazione_oledb = Nothing
            cn.Dispose()
            cn.Close()
            cn = Nothing
            contatore_record = ny
        Catch ex As Exception
            ' After the rollback the stored counter is unchanged, so a later call offers the same
            ' number again.
            transazione_oledb.Rollback()
            transazione_oledb.Dispose()
            transazione_oledb = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
            contatore_record = -1

        End Try

    End Function

    ''' <summary>
    ''' Reads the same counter as contatore_record and returns its value plus one without writing it
    ''' back. Repeated calls return the same number until contatore_record advances the counter.
    ''' Returns -1 on error.
    ''' </summary>
    Function crea_codice() As Integer
        'funzione generica che restituisce gli indici
        crea_codice = -1
        Dim transazione_oledb As OleDb.OleDbTransaction = Nothing
        Try


            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            transazione_oledb = cn.BeginTransaction()
            Dim cmd As New OleDb.OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=3"
            cmd.Connection = cn
            cmd.CommandText = query
            cmd.Transaction = transazione_oledb
            Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader
            Dim ny As Integer = 0

            dr.Read()
            ny = dr("numeroindice")
            ny = ny + 1
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing

            transazione_oledb.Commit()
            transazione_oledb.Dispose()
            transazione_oledb = Nothing
            cn.Dispose()
            cn.Close()
            cn = Nothing
            crea_codice = ny
        Catch ex As Exception
            transazione_oledb.Rollback()
            transazione_oledb.Dispose()
            transazione_oledb = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
            crea_codice = -1

        End Try

    End Function
    ''' <summary>
    ''' Imports records from a text file the user picks. Each line is split on commas and inserted
    ''' through inserimento_record_excel on one shared connection. Cancelling the dialog does
    ''' nothing. A line with fewer than ten fields throws an index error that ends the import, and
    ''' rows already inserted stay, because no transaction wraps the loop.
    ''' </summary>
    Public Sub importa_soggetti_sian()
        Dim fnum As Integer = 0
        Dim cn As OleDb.OleDbConnection = Nothing
        Try
            Dim dlg As New OpenFileDialog
            Dim result As DialogResult

            ' ShowDialog blocks until the user closes the dialog. Any result other than OK skips
            ' the import without a message.
            result = dlg.ShowDialog

            If result = Windows.Forms.DialogResult.OK Then
                ' FreeFile returns an unused file number. fnum stays 0 until then, which is how
                ' the Catch knows whether a file has to be closed.
                fnum = FreeFile()
                Dim s, TEMParray() As String

                Dim objstringa As String
                objstringa = dlg.FileName
                ' The file is read as plain lines with no header handling, so a header line would
                ' be imported as a record like any other.
                FileOpen(fnum, objstringa, OpenMode.Input)

                cn = New OleDb.OleDbConnection(stringa_di_connesione)

                cn.Open()
                Dim conta_riga As Integer = 1
                Dim rw As tabella_anagrafica
                While EOF(fnum) = False
                    s = LineInput(fnum)
                    ' Fields used: 0 codice, 1 partita_iva, 3 denominazione, 5 indirizzo, 7 citta,
                    ' 9 prov; the other fields are ignored. Split does not honour quotes, so a
                    ' comma inside a value shifts every later field.
                    TEMParray = Split(s, ",")

                    rw = New tabella_anagrafica
                    With rw
                        ' The id is the line number, 1 for the first line, not a value from
                        ' contatore_record. When an insert fails, inserimento_record_excel shows
                        ' its own message and returns False. That result is not checked here, so
                        ' the loop goes on with the next line.
                        .id_anagrafica = conta_riga
                        .codice = TEMParray(0)
                        .denominazione = TEMParray(3)
                        .indirizzo = TEMParray(5)
                        .cap = ""
                        .citta = TEMParray(7)
                        .prov = TEMParray(9)
                        .partita_iva = TEMParray(1)
                        .codice_fiscale = ""
                        .telefono = ""
                        .fax = ""
                        .email = ""
                        .sito_web = ""
                        .cellulare = ""
                        .cliente = True
                        .fornitore = True
                        .referente = ""
                        ' sconto is bound as text with "" appended, so 0 is stored as '0'.
                        .sconto = 0
                        .annotazione = ""
                        .coordinate_bancarie = ""
                        .annotazione_documento = ""
                        .trasportatore = False
                        .descrizione_nazione = ""
                        .stato_ditta = ""
                    End With
                    ' The connection opened once above is reused for every line instead of being
                    ' reopened for each insert.
                    inserimento_record_excel(rw, cn)
                    conta_riga = conta_riga + 1
                    rw = Nothing
                End While
                ' The file is closed and the completion message shown even when some lines failed
                ' to insert.
                FileClose(fnum)
                MsgBox("Aggiornameto terminato", MsgBoxStyle.Information, "Informazione")
                cn.Close()
                cn = Nothing
            End If


        Catch ex As Exception
            If fnum <> 0 Then FileClose(fnum)
            If cn IsNot Nothing Then
                cn.Close()
                cn.Dispose()
                cn = Nothing
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one record on the caller's open connection, with no transaction and without the
    ''' required-field and id checks of inserimento_record. Only the columns up to statoditta are
    ''' written; the rest are left to the table's defaults. Returns True on success, or False after
    ''' showing the error.
    ''' </summary>
    Private Function inserimento_record_excel(ByVal obj As tabella_anagrafica, ByVal cn As OleDb.OleDbConnection) As Boolean
        inserimento_record_excel = False


        Try
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn

            query = "INSERT INTO anagrafica (id_anagrafica,codice,denominazione,indirizzo,cap,citta,prov,partita_iva,codice_fiscale,telefono,fax,email,sito_web,cellulare,referente,cliente,fornitore,sconto,fk_listino,annotazione,ds_nazione,fk_iva,fk_pagamento,fk_banca,coordinate_bancarie,annotazione_doc,trasportatore,nome,cognome,luogo_di_nascita"
            ' The birth-date column and its placeholder are included only when the date is valid,
            ' and the parameter below follows the same test. This keeps the column list, the
            ' VALUES list and the bound parameters the same length and order.
            If IsDate(obj.data_nascita) Then
                query += ",data_di_nascita"
            End If
            query += ",cod_fisco,sesso,statoditta"
            query += ") VALUES (@id_anagrafica,@codice,@denominazione,@indirizzo,@cap,@citta,@prov,@partita_iva,@codice_fiscale,@telefono,@fax,@email,@sito_web,@cellulare,@referente,@cliente,@fornitore,@sconto,@fk_listino,@annotazione,@ds_nazione,@fk_iva,@fk_pagamento,@fk_banca,@coordinate_bancarie,@annotazione_doc,@trasportatore,@nome,@cognome,@luogo_di_nascita"
            If IsDate(obj.data_nascita) Then
                query += ",@data_di_nascita"
            End If
            query += ",@cod_fisco,@sesso,@statoditta"
            query += ")"


            aggiungi_parametro(cmd, "@id_anagrafica", OleDb.OleDbType.Integer, obj.id_anagrafica)
            aggiungi_parametro(cmd, "@codice", OleDb.OleDbType.VarChar, obj.codice & "")
            aggiungi_parametro(cmd, "@denominazione", OleDb.OleDbType.VarChar, obj.denominazione & "")
            aggiungi_parametro(cmd, "@indirizzo", OleDb.OleDbType.VarChar, obj.indirizzo & "")
            aggiungi_parametro(cmd, "@cap", OleDb.OleDbType.VarChar, obj.cap & "")
            aggiungi_parametro(cmd, "@citta", OleDb.OleDbType.VarChar, obj.citta & "")
            aggiungi_parametro(cmd, "@prov", OleDb.OleDbType.VarChar, obj.prov & "")
            aggiungi_parametro(cmd, "@partita_iva", OleDb.OleDbType.VarChar, obj.partita_iva & "")
            aggiungi_parametro(cmd, "@codice_fiscale", OleDb.OleDbType.VarChar, obj.codice_fiscale & "")
            aggiungi_parametro(cmd, "@telefono", OleDb.OleDbType.VarChar, obj.telefono & "")
            aggiungi_parametro(cmd, "@fax", OleDb.OleDbType.VarChar, obj.fax & "")
            aggiungi_parametro(cmd, "@email", OleDb.OleDbType.VarChar, obj.email & "")
            aggiungi_parametro(cmd, "@sito_web", OleDb.OleDbType.VarChar, obj.sito_web & "")
            aggiungi_parametro(cmd, "@cellulare", OleDb.OleDbType.VarChar, obj.cellulare & "")
            aggiungi_parametro(cmd, "@referente", OleDb.OleDbType.VarChar, obj.referente & "")
            aggiungi_parametro(cmd, "@cliente", OleDb.OleDbType.Boolean, obj.cliente)
            aggiungi_parametro(cmd, "@fornitore", OleDb.OleDbType.Boolean, obj.fornitore)
            aggiungi_parametro(cmd, "@sconto", OleDb.OleDbType.VarChar, obj.sconto & "")
            aggiungi_parametro(cmd, "@fk_listino", OleDb.OleDbType.Integer, obj.fk_listino)
            aggiungi_parametro(cmd, "@annotazione", OleDb.OleDbType.VarChar, obj.annotazione & "")
            aggiungi_parametro(cmd, "@ds_nazione", OleDb.OleDbType.VarChar, obj.descrizione_nazione & "")
            aggiungi_parametro(cmd, "@fk_iva", OleDb.OleDbType.Integer, obj.fk_iva)
            aggiungi_parametro(cmd, "@fk_pagamento", OleDb.OleDbType.Integer, obj.fk_pagamento)
            aggiungi_parametro(cmd, "@fk_banca", OleDb.OleDbType.Integer, obj.fk_banca)
            aggiungi_parametro(cmd, "@coordinate_bancarie", OleDb.OleDbType.VarChar, obj.coordinate_bancarie & "")
            aggiungi_parametro(cmd, "@annotazione_doc", OleDb.OleDbType.VarChar, obj.annotazione_documento & "")
            aggiungi_parametro(cmd, "@trasportatore", OleDb.OleDbType.Boolean, obj.trasportatore)
            aggiungi_parametro(cmd, "@nome", OleDb.OleDbType.VarChar, obj.nome & "")
            aggiungi_parametro(cmd, "@cognome", OleDb.OleDbType.VarChar, obj.cognome & "")
            aggiungi_parametro(cmd, "@luogo_di_nascita", OleDb.OleDbType.VarChar, obj.luogo_di_nascita & "")
            If IsDate(obj.data_nascita) Then
                aggiungi_parametro(cmd, "@data_di_nascita", OleDb.OleDbType.Date, obj.data_nascita)
            End If
            aggiungi_parametro(cmd, "@cod_fisco", OleDb.OleDbType.VarChar, obj.cod_fisco & "")
            aggiungi_parametro(cmd, "@sesso", OleDb.OleDbType.VarChar, obj.sesso & "")
            aggiungi_parametro(cmd, "@statoditta", OleDb.OleDbType.VarChar, obj.stato_ditta & "")
            cmd.CommandText = query
            ' No Transaction is assigned, so the connection passed in must not have a pending
            ' transaction, as with the one importa_soggetti_sian opens.
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = Nothing

            'restituisce il valore di ritorno
            inserimento_record_excel = True

        Catch ex As Exception
            inserimento_record_excel = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
        End Try

    End Function
    ''' <summary>
    ''' Returns True when no stored record has the same codice, partita_iva or codice_fiscale,
    ''' checking only the fields that are not empty. A match shows a warning and returns False, and
    ''' an error also returns False.
    ''' </summary>
    Public Function controllo(ByVal obj As tabella_anagrafica) As Boolean
        'controllo il codice, la partita iva ed il codice fiscale
        controllo = False
        Try
            Dim cn As New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn

            Dim filtro As String = ""
            If obj.codice <> "" Then
                ' Each non-empty field appends ' OR ...' and then adds its parameter, so
                ' placeholders and parameters stay in the same order.
                filtro += " OR codice=@codice"
                aggiungi_parametro(cmd, "@codice", OleDb.OleDbType.VarChar, obj.codice)

            End If
            If obj.partita_iva <> "" Then
                filtro += " OR partita_iva=@partita_iva"
                aggiungi_parametro(cmd, "@partita_iva", OleDb.OleDbType.VarChar, obj.partita_iva)

            End If
            If obj.codice_fiscale <> "" Then
                filtro += " OR codice_fiscale=@codice_fiscale"
                aggiungi_parametro(cmd, "@codice_fiscale", OleDb.OleDbType.VarChar, obj.codice_fiscale)

            End If
            ' With no code, VAT number or tax code there is nothing to look up.
            Dim nr As Integer = 0
            If filtro <> "" Then
                ' Mid(filtro, 5) drops the leading ' OR ', which is four characters. Example: ' OR
                ' codice=@codice OR partita_iva=@partita_iva' becomes 'codice=@codice OR
                ' partita_iva=@partita_iva'.
                query = "SELECT COUNT(id_anagrafica) FROM anagrafica  WHERE " & Mid(filtro, 5)
                cmd.CommandText = query
                ' COUNT returns one row, so nr is the number of records matching any supplied
                ' value. That includes the record itself if it is already stored.
                nr = cmd.ExecuteScalar
            End If

            If nr > 0 Then
                MsgBox("Attenzione credenziali già inserite" _
                       , MsgBoxStyle.Exclamation, "DrateZo")
                cmd = Nothing
                cn.Close()
                cn.Dispose()
                cn = Nothing
                controllo = False
                Exit Function
            End If

            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            controllo = True



        Catch ex As Exception
            controllo = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Function
    ''' <summary>
    ''' Returns False only when the year's total_documento for this record's usadi documents is
    ''' greater than plafon. Example: a plafon of 5000 with a total of 5200 gives False, while a
    ''' total of exactly 5000 gives True. A plafon of 0 or less skips the query and returns True,
    ''' and any error also returns True.
    ''' </summary>
    Function dichiarazione_dintendo(ByVal plafon As Double, ByVal anno As Double, ByVal idanagrafica As Integer) As Boolean
        'effettua il controllo sul rispetto della dichiarazione d'intendo
        dichiarazione_dintendo = True
        Try
            'controllo il plafon concesso al cliente *
            If plafon > 0 Then
                query = "SELECT SUM(totale_documento) AS totdc FROM testata_documenti WHERE fk_anagrafica=" & idanagrafica & " AND anno=" & anno & " AND usadi=true GROUP BY fk_anagrafica"

                Dim cn As New OleDb.OleDbConnection
                cn.ConnectionString = stringa_di_connesione
                cn.Open()
                Dim cmd As New OleDb.OleDbCommand
                cmd.Connection = cn
                cmd.CommandText = query
                ' With GROUP BY and no matching documents the query returns no row. ExecuteScalar
                ' then gives Nothing, which the Double turns into 0, and the check passes.
                Dim totdichiarazione As Double = cmd.ExecuteScalar
                If totdichiarazione > 0 Then
                    If totdichiarazione > plafon Then
                        dichiarazione_dintendo = False
                    End If
                End If

                cmd.Dispose()
                cmd = Nothing
                cn.Close()
                cn.Dispose()
                cn = Nothing
            End If
        Catch ex As Exception
            dichiarazione_dintendo = True
        End Try

    End Function
End Class
