' Reads and updates the single company-settings row of the azienda table, the row with id_azienda
' 1. It also provides insert, update, delete, filtered listing and single-record lookup for the
' citta_comuni table. All of this runs through the shared connection objcn and, when one is
' pending, the transaction objTr. Database work happens only while objcn is open; otherwise
' msg_Errore_connesione_database is called and the method returns its default of Nothing, False or
' 0. Values go in through aggiungi_parametro and come out by copying reader columns into
' model_azienda or model_citta_comuni objects. Each method catches its own errors, shows them in a
' message box and returns the same default, so callers must test the returned value rather than
' expect exceptions.
Imports System.Data.OleDb
Partial Public Class manager_bancadati
    Inherits Database

    'che mi legge il codice di attivazione e lo ritorna

    Public Function dettagli_codattv_tabella_azienda() As String

        ' Returns the codattv column of the company row as text. It returns Nothing when the row
        ' is missing, the connection is closed or the query fails, and a database null becomes an
        ' empty string through ToString.
        Dim ris As String = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                Dim SQLSTRING = "SELECT codattv FROM azienda  WHERE id_azienda=1"

                Dim objCmd = New OleDbCommand(SQLSTRING, objcn)

                ' When a transaction is pending on the shared connection, OleDb requires every
                ' command to be enlisted in it, or execution raises an error; the same step recurs
                ' in every method below.
                If IsNothing(objTr) = False Then objCmd.Transaction = objTr

                Dim objDr As OleDbDataReader = objCmd.ExecuteReader
                objCmd = Nothing

                ' Only the first row is read, since the fixed filter id_azienda=1 targets the
                ' single settings row.
                If objDr.HasRows = True Then
                    objDr.Read()
                    Dim obj As New model_azienda
                    With obj
                        .codice_attivazione = objDr("codattv").ToString
                    End With
                    ris = obj.codice_attivazione
                    obj = Nothing
                End If

                ' The reader is closed before returning because a connection with an open data
                ' reader cannot run further commands, and later calls reuse objcn.
                objDr.Close()
                objDr = Nothing

            Else
                msg_Errore_connesione_database()
            End If

        Catch ex As Exception
            MsgBox(ex.Message & " - dettagli_codattv", MsgBoxStyle.Critical, "DrateZo")
            ris = Nothing
        End Try

        Return ris

    End Function

    'update alla tabella azienda che mi cambia l'idintra
    Public Function aggiorna_intrast_tabella_azienda(ByVal valoreintra As Integer) As Boolean

        ' Returns True only when exactly one row changed, so False covers both a missing row with
        ' id_azienda 1 and a failed update.
        Dim ris As Boolean = False

        Try

            If objcn.State = ConnectionState.Open Then

                Dim SQLSTRING = "UPDATE azienda SET idintra=@idintra"

                SQLSTRING = SQLSTRING & " WHERE id_azienda=1"

                Dim objCmd = New OleDbCommand(SQLSTRING, objcn)

                ' The integer travels as its string form, for example 3 as "3", and is bound with
                ' OleDbType.Integer.
                aggiungi_parametro(objCmd, "@idintra", OleDbType.Integer, CStr(valoreintra))

                If IsNothing(objTr) = False Then objCmd.Transaction = objTr

                Dim intRecordAffected = objCmd.ExecuteNonQuery

                objCmd = Nothing


                If intRecordAffected = 1 Then
                    ris = True
                End If

            Else
                msg_Errore_connesione_database()
            End If

        Catch ex As Exception
            MsgBox(ex.Message & " - aggiorna_intrast", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return ris

    End Function

    'che mi legge il idintra dalla tebella azienda
    Public Function dettagli_intra_tabella_azienda() As Integer

        ' Returns idintra of the company row; 0 is returned alike for a missing row, a null or
        ' non-numeric column, a closed connection or an error, so callers cannot tell these cases
        ' apart.
        Dim ris As Integer = 0

        Try

            If objcn.State = ConnectionState.Open Then

                Dim SQLSTRING = "SELECT idintra FROM azienda  WHERE id_azienda=1"

                Dim objCmd = New OleDbCommand(SQLSTRING, objcn)

                If IsNothing(objTr) = False Then objCmd.Transaction = objTr

                Dim objDr As OleDbDataReader = objCmd.ExecuteReader
                objCmd = Nothing

                If objDr.HasRows = True Then
                    objDr.Read()
                    Dim obj As New model_azienda
                    With obj
                        ' IsNumeric is False for DBNull, so an empty idintra column yields 0
                        ' instead of a cast error.
                        If IsNumeric(objDr("idintra")) = True Then
                            .idintrasta = objDr("idintra")
                        Else
                            .idintrasta = 0
                        End If
                    End With
                    ris = obj.idintrasta
                    obj = Nothing
                End If

                objDr.Close()
                objDr = Nothing

            Else
                msg_Errore_connesione_database()
            End If

        Catch ex As Exception
            MsgBox(ex.Message & " - dettagli_intra", MsgBoxStyle.Critical, "DrateZo")
            ris = 0
        End Try

        Return ris

    End Function

    'che mi legge la tabella azienda e mi ritorna tutto il record
    Public Function dettagli_record_tabella_azienda(ByVal obj As model_azienda) As model_azienda

        ' Builds a new model_azienda from every listed column of the company row and, when a logo
        ' name is stored, also writes the logo image to disk as a side effect.
        Dim ris As model_azienda = Nothing
        ' The reader is declared outside Try so the Catch can close it if a column conversion
        ' fails halfway through the copy.
        Dim objDr As OleDbDataReader = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                ' Several column names differ from the model properties they fill, for example
                ' ntfsp fills notifica_spedizione and lgpz fills luogo_di_partenza, so adding a
                ' field means extending both this SELECT list and the With block below.
                Dim SQLSTRING = "SELECT id_azienda,denominazione,indirizzo,cap,citta,prov,partita_iva,codice_fiscale,telefono,fax,email,sito_web,cellulare,sottointestazione,rea,nome_immagine,immagine,commerciante,confezionatore,frantoiano,decimali,prezzo_ivato,pesopedana,pathsian,ussian,passian,decimali_qta,formcod,cartaint,bndo,rgfisc,nmfe,pivafe,pcffe,ppecfe,puserfe,ppassfe,ntfsp,ltdoc,dnfe,indfe,capfe,citfe,provfe,tprt,cspgrt,pathordini,solologo,provd,dsctgc,utilecedi,miocod,usacontsian,ncontsian,dscmr1,lgpz,visbarcode,cciaa,attvorar,pathesian,lfe,annatalav,pathartcond,prezzomolitura,lavoralottirec,legrap FROM azienda  WHERE id_azienda=1"

                Dim objCmd = New OleDbCommand(SQLSTRING, objcn)

                If IsNothing(objTr) = False Then objCmd.Transaction = objTr

                objDr = objCmd.ExecuteReader
                objCmd = Nothing

                If objDr.HasRows = True Then
                    objDr.Read()

                    Dim obj1 As New model_azienda
                    With obj1
                        .id_azienda = objDr("id_azienda")
                        .denominazione = objDr("denominazione").ToString
                        .indirizzo = objDr("indirizzo").ToString
                        .cap = objDr("cap").ToString
                        .citta = objDr("citta").ToString
                        .prov = objDr("prov").ToString
                        .partita_iva = objDr("partita_iva").ToString
                        .codice_fiscale = objDr("codice_fiscale").ToString
                        .telefono = objDr("telefono").ToString
                        .fax = objDr("fax").ToString
                        .email = objDr("email").ToString
                        .sito_web = objDr("sito_web").ToString
                        .cellulare = objDr("cellulare").ToString
                        .sottointestazione = objDr("sottointestazione").ToString
                        .rea = objDr("rea").ToString
                        .nome_immagine = objDr("nome_immagine").ToString
                        .notifica_spedizione = objDr("ntfsp").ToString
                        ' Only when nome_immagine is not empty, the immagine bytes are saved under
                        ' that file name in a fixed logo folder on drive C, creating the folder
                        ' first if it does not exist; FileMode.Create overwrites an existing file,
                        ' so each call refreshes the logo on disk.
                        If .nome_immagine <> "" Then
                            If System.IO.Directory.Exists("C:\dratezo_basedati\logo") = False Then
                                System.IO.Directory.CreateDirectory("C:\dratezo_basedati\logo")
                            End If
                            Dim bit() As Byte
                            bit = objDr("immagine")
                            Dim ms As New System.IO.MemoryStream(bit, True)
                            ms.Write(bit, 0, bit.Length)
                            Dim foto As New System.IO.FileStream("C:\dratezo_basedati\logo\" & .nome_immagine, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                            ms.WriteTo(foto)
                            foto.Close()
                            ms.Close()
                        End If
                        ' These flag columns are assigned without a null check; a null in any of
                        ' them raises a conversion error, handled by the Catch, and the method
                        ' then returns Nothing.
                        .commerciante = objDr("commerciante")
                        .confezionatore = objDr("confezionatore")
                        .frantoiano = objDr("frantoiano")
                        ' Numeric settings fall back to defaults when the column is null or not
                        ' numeric: 2 for price decimals, 0 for quantity decimals and 0 for pallet
                        ' weight.
                        If IsNumeric(objDr("decimali")) = False Then
                            .decimali = 2
                        Else
                            .decimali = objDr("decimali")
                        End If
                        If IsNumeric(objDr("decimali_qta")) = False Then
                            .decimali_qta = 0
                        Else
                            .decimali_qta = objDr("decimali_qta")
                        End If
                        .usa_prezzo_ivato = objDr("prezzo_ivato")
                        If IsNumeric(objDr("pesopedana")) = False Then
                            .peso_pedane = 0D
                        Else
                            .peso_pedane = objDr("pesopedana")
                        End If
                        .pathsian = objDr("pathsian").ToString
                        .usersian = objDr("ussian").ToString
                        .passwordsian = objDr("passian").ToString
                        .formato_codice = objDr("formcod").ToString
                        .carta_intestasta = objDr("cartaint")
                        .bndo = objDr("bndo").ToString
                        .regime_fiscale = objDr("rgfisc").ToString
                        ' The same fallback applies here and to utilecedi and prezzomolitura, each
                        ' defaulting to 0.
                        If IsNumeric(objDr("nmfe")) = True Then
                            .numerazione_fattura_elettronica = objDr("nmfe")
                        Else
                            .numerazione_fattura_elettronica = 0
                        End If
                        .partita_iva_fattura_elettronica = objDr("pivafe").ToString
                        .codice_fiscale_fattura_elettronica = objDr("pcffe").ToString
                        .pec_fattura_eletronica = objDr("ppecfe").ToString
                        .user_fattura_elettronica = objDr("puserfe").ToString
                        .password_fattura_elettronica = objDr("ppassfe").ToString
                        .lettera_documenti = objDr("ltdoc").ToString
                        .den_fattura_elettronica = objDr("dnfe").ToString
                        .ind_fattura_elettronica = objDr("indfe").ToString
                        .cap_fattura_elettronica = objDr("capfe").ToString
                        .cit_fattura_elettronica = objDr("citfe").ToString
                        .prov_fattura_elettronica = objDr("provfe").ToString
                        .tipo_ritenuta = objDr("tprt").ToString
                        .causale_pagamento_ritenuta = objDr("cspgrt").ToString
                        .path_ordini = objDr("pathordini").ToString
                        .usa_solo_logo = objDr("solologo")
                        .provider_ordine = objDr("provd").ToString
                        .disattiva_controllo_giacenze = objDr("dsctgc")
                        If IsNumeric(objDr("utilecedi")) = True Then
                            .utile_cedi = objDr("utilecedi")
                        Else
                            .utile_cedi = 0D
                        End If
                        .mio_codice_univoco = objDr("miocod").ToString
                        .contatore_sian = objDr("usacontsian")
                        .numero_contatore_sian = objDr("ncontsian").ToString
                        .descrizione_cmr = objDr("dscmr1").ToString
                        .luogo_di_partenza = objDr("lgpz").ToString
                        .visualizza_barcode_lotti = objDr("visbarcode")
                        .CCIAA = objDr("cciaa").ToString
                        .attiva_orario = objDr("attvorar")
                        .path_esporta_sian = objDr("pathesian").ToString
                        .lettera_numero_fattura_elettronica = objDr("lfe").ToString
                        .annata_lavorazione = objDr("annatalav").ToString
                        .patharticoli = objDr("pathartcond").ToString
                        If IsNumeric(objDr("prezzomolitura")) = True Then
                            .costomolitura = objDr("prezzomolitura")
                        Else
                            .costomolitura = 0D
                        End If
                        .lavora_lotti_recipiente = objDr("lavoralottirec")
                        .legalerappresentante = objDr("legrap").ToString
                    End With
                    ' ris stays Nothing when no row matched, so callers receive Nothing both for a
                    ' missing settings row and for an error.
                    ris = obj1
                    obj1 = Nothing

                End If

                objDr.Close()
                objDr = Nothing
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' Closes a reader left open by a failure while copying columns, so the shared
            ' connection can still run later commands.
            If IsNothing(objDr) = False Then objDr.Close()
            MsgBox(ex.Message & " - dettagli_record", MsgBoxStyle.Critical, "Errore dettagli record Azienda")
        End Try

        Return ris

    End Function

    'che mi legge la partita iva della teballa azienda
    Public Function dettagli_partita_iva_tabella_azienda() As String

        ' Returns the partita_iva of the company row, or Nothing for a missing row, a closed
        ' connection or an error.
        Dim ris As String = Nothing
        Try

            If objcn.State = ConnectionState.Open Then

                Dim SQLSTRING = "SELECT partita_iva FROM azienda  WHERE id_azienda=1"

                Dim objcn1 As New OleDbConnection
                objcn1.ConnectionString = stringa_di_connesione
                objcn1.Open()
                objcn1.Close()

                ' The query itself runs on the shared objcn, so it sees uncommitted changes made
                ' inside objTr.
                Dim objCmd = New OleDbCommand(SQLSTRING, objcn)

                If IsNothing(objTr) = False Then objCmd.Transaction = objTr

                Dim objDr As OleDbDataReader = objCmd.ExecuteReader
                objCmd = Nothing

                If objDr.HasRows = True Then
                    objDr.Read()
                    Dim obj As New model_azienda
                    With obj
                        .partita_iva = objDr("partita_iva").ToString
                    End With
                    ris = obj.partita_iva
                    obj = Nothing
                End If

                objDr.Close()
                objDr = Nothing

            Else
                msg_Errore_connesione_database()
            End If

        Catch ex As Exception
            MsgBox(ex.Message & " - dettagli_partita_iva", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return ris
    End Function

    'prosegue qui sotto con le funzioni generate da WordT4
    Public Function inserimento_record_tabella_citta_comuni(ByVal obj As model_citta_comuni) As Boolean
        ' Inserts one city row using the id supplied by the caller, and returns True only when
        ' exactly one row was inserted.
        Dim ris As Boolean = False
        Try
            'prima di inserire un record in questa tabella controllo se e stato azzerato il contatore
            'delle citta falso non e mai zero
            If obj.id_citta_comuni = -1 Then
                ' Exit Function skips Return ris, so the result is the Boolean default False and
                ' no insert is attempted.
                msg_Errore_contatore()
                Exit Function
            End If
            'qui prosegue normale
            If objcn.State = ConnectionState.Open Then

                ' The table column is named id_citta_comune while the model property is
                ' id_citta_comuni; both spellings must be kept as they are.
                Dim SQLSTRING = "INSERT INTO citta_comuni (id_citta_comune,cap,citta,prov,CodFisco,istat) VALUES (@id_citta_comune,@cap,@citta,@prov,@CodFisco,@istat)"

                ' OleDb binds parameters by position, not by name, so the aggiungi_parametro calls
                ' must follow the order of the placeholders in the VALUES list.
                Dim objCmd = New OleDbCommand(SQLSTRING, objcn)

                'qui eseguo direttamnte tutti i parametri inseriti nel model alla tabella
                aggiungi_parametro(objCmd, "@id_citta_comune", OleDbType.Integer, CStr(obj.id_citta_comuni))
                ' Concatenating "" turns a Nothing string into an empty string, so missing model
                ' fields are stored as empty text rather than database nulls.
                aggiungi_parametro(objCmd, "@cap", OleDbType.VarChar, obj.cap & "")
                aggiungi_parametro(objCmd, "@citta", OleDbType.VarChar, obj.citta & "")
                aggiungi_parametro(objCmd, "@prov", OleDbType.VarChar, obj.prov & "")
                aggiungi_parametro(objCmd, "@CodFisco", OleDbType.VarChar, obj.codice_fisco & "")
                aggiungi_parametro(objCmd, "@istat", OleDbType.VarChar, obj.codice_istat & "")

                If IsNothing(objTr) = False Then objCmd.Transaction = objTr

                Dim intRecordAffected = objCmd.ExecuteNonQuery

                objCmd = Nothing

                If intRecordAffected = 1 Then
                    ris = True
                End If

            Else
                msg_Errore_connesione_database()
            End If

        Catch ex As Exception
            ris = False
            MsgBox(ex.Message & " - inserimento_record_tabella_citta_comuni", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return ris
    End Function
    Public Function aggiornamento_record_tabella_citta_comuni(ByVal obj As model_citta_comuni) As Boolean

        ' Updates the row whose id matches obj.id_citta_comuni, and returns True only when exactly
        ' one row changed.
        Dim ris As Boolean = False

        Try

            If objcn.State = ConnectionState.Open Then

                Dim SQLSTRING = "UPDATE citta_comuni SET cap=@cap,citta=@citta,prov=@prov,CodFisco=@CodFisco,istat=@istat WHERE id_citta_comune=@id_citta_comune"

                Dim objCmd = New OleDbCommand(SQLSTRING, objcn)

                'qui eseguo direttamnte tutti i parametri inseriti nel model alla tabella
                aggiungi_parametro(objCmd, "@cap", OleDbType.VarChar, obj.cap & "")
                aggiungi_parametro(objCmd, "@citta", OleDbType.VarChar, obj.citta & "")
                aggiungi_parametro(objCmd, "@prov", OleDbType.VarChar, obj.prov & "")
                aggiungi_parametro(objCmd, "@CodFisco", OleDbType.VarChar, obj.codice_fisco & "")
                aggiungi_parametro(objCmd, "@istat", OleDbType.VarChar, obj.codice_istat & "")
                ' The id parameter is added last because its placeholder comes last, in the WHERE
                ' clause, and OleDb matches parameters by position.
                aggiungi_parametro(objCmd, "@id_citta_comune", OleDbType.Integer, CStr(obj.id_citta_comuni))

                If IsNothing(objTr) = False Then objCmd.Transaction = objTr

                Dim intRecordAffected = objCmd.ExecuteNonQuery

                objCmd = Nothing


                ' Zero affected rows, meaning no city with that id exists, leaves the result
                ' False.
                If intRecordAffected = 1 Then
                    ris = True
                End If

            Else
                msg_Errore_connesione_database()
            End If

        Catch ex As Exception
            ris = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_citta_comuni", MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return ris

    End Function
    Public Function elimina_record_tabella_citta_comuni(ByVal obj As model_citta_comuni) As Boolean

        ' Deletes the city row with obj's id only after the user confirms, and returns True only
        ' when exactly one row was removed.
        Dim ris As Boolean = False

        Dim risposta As Integer
        ' Answering No skips the database entirely and returns False, the same result as a failed
        ' delete.
        risposta = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        'se annulla
        If risposta = vbNo Then
        Else

            'se continua
            Try

                If objcn.State = ConnectionState.Open Then

                    Dim SQLSTRING = "DELETE FROM citta_comuni WHERE id_citta_comune=@id_citta_comune"

                    Dim objCmd = New OleDbCommand(SQLSTRING, objcn)

                    aggiungi_parametro(objCmd, "@id_citta_comune", OleDbType.Integer, CStr(obj.id_citta_comuni))

                    If IsNothing(objTr) = False Then objCmd.Transaction = objTr

                    Dim intRecordAffected = objCmd.ExecuteNonQuery

                    objCmd = Nothing


                    If intRecordAffected = 1 Then
                        ris = True
                    End If

                Else
                    msg_Errore_connesione_database()
                End If

            Catch ex As Exception
                ris = False
                MsgBox(ex.Message & " - elimina_record_tabella_citta_comuni", MsgBoxStyle.Critical, "DrateZo")
            End Try
        End If
        Return ris

    End Function
    'che mi legge e ritorna una elenco della tabella citta_comuni
    Public Function elenco_record_tabella_citta_comuni(ByVal obj As model_citta_comuni) As List(Of model_citta_comuni)

        ' Returns the matching cities ordered by citta, an empty list when nothing matches, and
        ' Nothing only for a closed connection or an error.
        Dim ris As List(Of model_citta_comuni) = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                Dim stringsql As String = "SELECT id_citta_comune,cap,citta,prov,istat,CodFisco FROM citta_comuni "
                ' The command starts without text so that the filter clauses and their parameters
                ' can be built first; the text and connection are attached afterwards.
                Dim objCmd = New OleDbCommand

                ' When obj is Nothing no filter is added and every row of the table is returned.
                If IsNothing(obj) = False Then
                    'qui devo impostare i filtri della ricerca
                    If obj.cap <> "" Then
                        ' The three flags decide where the % wildcard goes: cap "06" gives "06%"
                        ' with vocicheiniziano, "%06%" with vocichecontengono and "%06" with
                        ' vocichefiniscono.
                        stringsql = stringsql & " WHERE cap LIKE @cap"
                        If obj.vocicheiniziano = True Then aggiungi_parametro(objCmd, "@cap", OleDbType.VarChar, obj.cap & "%")
                        If obj.vocichecontengono = True Then aggiungi_parametro(objCmd, "@cap", OleDbType.VarChar, "%" & obj.cap & "%")
                        If obj.vocichefiniscono = True Then aggiungi_parametro(objCmd, "@cap", OleDbType.VarChar, "%" & obj.cap)
                    End If
                    If obj.citta <> "" Then
                        ' The Contains check chooses between AND and WHERE. For example, cap "06"
                        ' and prov "PG" with vocicheiniziano give "WHERE cap LIKE @cap AND prov
                        ' LIKE @prov ORDER BY citta" with values "06%" and "PG%". Parameters are
                        ' added in clause order (cap, citta, prov) as positional binding requires.
                        stringsql = stringsql & If(stringsql.Contains(" WHERE "), " AND", " WHERE") & " citta LIKE @citta"
                        If obj.vocicheiniziano = True Then aggiungi_parametro(objCmd, "@citta", OleDbType.VarChar, obj.citta & "%")
                        If obj.vocichecontengono = True Then aggiungi_parametro(objCmd, "@citta", OleDbType.VarChar, "%" & obj.citta & "%")
                        If obj.vocichefiniscono = True Then aggiungi_parametro(objCmd, "@citta", OleDbType.VarChar, "%" & obj.citta)
                    End If
                    If obj.prov <> "" Then
                        stringsql = stringsql & If(stringsql.Contains(" WHERE "), " AND", " WHERE") & " prov LIKE @prov"
                        If obj.vocicheiniziano = True Then aggiungi_parametro(objCmd, "@prov", OleDbType.VarChar, obj.prov & "%")
                        If obj.vocichecontengono = True Then aggiungi_parametro(objCmd, "@prov", OleDbType.VarChar, "%" & obj.prov & "%")
                        If obj.vocichefiniscono = True Then aggiungi_parametro(objCmd, "@prov", OleDbType.VarChar, "%" & obj.prov)
                    End If
                End If

                'qui imposto l'ordine della ricerca
                stringsql = stringsql & " ORDER BY citta"

                objCmd.CommandText = stringsql
                If IsNothing(objTr) = False Then objCmd.Transaction = objTr
                ' The connection is set after the text and parameters because the command was
                ' created empty.
                objCmd.Connection = objcn

                Dim objDR As OleDbDataReader
                objDR = objCmd.ExecuteReader
                objCmd = Nothing

                ' The list is created before the HasRows test, so an empty result still returns an
                ' empty list rather than Nothing.
                Dim objlista As New List(Of model_citta_comuni)

                If objDR.HasRows = True Then

                    Do While objDR.Read = True

                        Dim obj1 As New model_citta_comuni
                        With obj1

                            ' The id is assigned without a null check, so a row with a null id
                            ' raises an error that the Catch turns into Nothing.
                            .id_citta_comuni = objDR("id_citta_comune")
                            .cap = objDR("cap").ToString
                            .citta = objDR("citta").ToString
                            .prov = objDR("prov").ToString
                            .codice_istat = objDR("istat").ToString
                            .codice_fisco = objDR("CodFisco").ToString

                        End With

                        objlista.Add(obj1)
                        obj1 = Nothing

                    Loop

                End If

                objDR.Close()
                objDR = Nothing
                ris = objlista

            Else
                msg_Errore_connesione_database()
            End If

        Catch ex As Exception
            MsgBox(ex.Message & " - elenco_record_tabella_citta_comuni", MsgBoxStyle.Critical, "DrateZo")
            ris = Nothing
        End Try
        Return ris
    End Function
    'che mi legge e ritorna i dettagli di un record della tabella citta_comuni
    Public Function dettagli_record_tabella_citta_comuni(ByVal obj As model_citta_comuni) As model_citta_comuni

        ' Returns a single city either by cap or by id, or Nothing when no row matches, the
        ' connection is closed or an error occurs.
        Dim ris As model_citta_comuni = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                Dim SQLSTRING = "SELECT id_citta_comune,cap,citta,prov,CodFisco,istat FROM citta_comuni "
                Dim objcmd = New OleDbCommand

                ' A non-empty cap takes priority over the id. When several rows share that cap,
                ' only the first one the reader returns is used, and with no ORDER BY which row
                ' that is not fixed. obj must not be Nothing, since reading obj.cap would throw
                ' and the method would return Nothing.
                If obj.cap <> "" Then
                    SQLSTRING = SQLSTRING & " WHERE cap=@cap"
                    aggiungi_parametro(objcmd, "@cap", OleDbType.VarChar, obj.cap & "")
                    objcmd.CommandText = SQLSTRING
                Else
                    SQLSTRING = SQLSTRING & " WHERE id_citta_comune=@id_citta_comune"
                    aggiungi_parametro(objcmd, "@id_citta_comune", OleDbType.Integer, CStr(obj.id_citta_comuni))
                    objcmd.CommandText = SQLSTRING
                End If

                ' The connection and transaction are attached after choosing the filter because
                ' the command was created without them.
                objcmd.Connection = objcn
                If IsNothing(objTr) = False Then objcmd.Transaction = objTr
                Dim objDR As OleDbDataReader
                objDR = objcmd.ExecuteReader
                objcmd = Nothing

                If objDR.HasRows = True Then
                    objDR.Read()

                    Dim obj1 As New model_citta_comuni
                    With obj1
                        .id_citta_comuni = objDR("id_citta_comune")
                        .cap = objDR("cap").ToString
                        .citta = objDR("citta").ToString
                        .prov = objDR("prov").ToString
                        .codice_fisco = objDR("CodFisco").ToString
                        .codice_istat = objDR("istat").ToString
                    End With
                    ' ris is set only when a row was found, so Nothing also signals that no city
                    ' matched the cap or id.
                    ris = obj1
                    obj1 = Nothing

                End If

                objDR.Close()
                objDR = Nothing

            Else
                msg_Errore_connesione_database()
            End If

        Catch ex As Exception
            MsgBox(ex.Message & " - dettagli_record_tabella_citta_comuni", MsgBoxStyle.Critical, "DrateZo")
            ris = Nothing
        End Try

        Return ris

    End Function

End Class
