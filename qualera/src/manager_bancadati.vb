' Reads and writes company settings and record counters through OleDb commands on the shared
' connection objcn, enlisting each command in objTr when a transaction is pending. Counters come
' in two steps: recupera_ultimo_contatore_record returns the stored numeroindice plus one without
' writing it, and conferma_ultimo_contatore_record later stores the number the caller actually
' used. Between those calls the stored value stays unchanged, so two callers that both read before
' either confirms receive the same number. The azienda methods bind values through
' aggiungi_parametro and, except for the full update, address only the row with id_azienda=1.
' Errors are shown in a message box and turned into a False, -1 or Nothing result, so callers must
' check the return value.
Imports System.Data.OleDb
Imports System.IO
Imports System.Data.Odbc
Imports System.Drawing.Imaging
Imports ixtelio

Partial Public Class manager_bancadati
    Inherits Database


#Region "Metodi per la gestione della tabella indici "


    ''' <summary>
    ''' Returns the next counter for index idind as the stored numeroindice plus one; for example, a
    ''' stored value of 41 returns 42. It returns -1 when the connection is not open or anything
    ''' fails, and it writes nothing, so the value is only reserved once
    ''' conferma_ultimo_contatore_record stores it.
    ''' </summary>
    Public Function recupera_ultimo_contatore_record(ByVal idind As Integer) As Integer
        Dim ultContatore As Integer = -1
        Try
            If (objcn.State = ConnectionState.Open) Then
                ' idind is an Integer, so the concatenation can only add digits to the SQL text.
                Dim sqlSelect As String = "SELECT * FROM indici WHERE idindice=" & idind
                Dim cmSelect As OleDbCommand = New OleDbCommand(sqlSelect, objcn)
                ' A command on a connection with a pending OleDb transaction must carry that
                ' transaction, otherwise execution throws, so every command in this class attaches
                ' objTr when it is set.
                If Not IsNothing(objTr) Then
                    cmSelect.Transaction = objTr
                End If
                Dim drIstanza As OleDbDataReader = cmSelect.ExecuteReader()
                cmSelect = Nothing
                Dim codice As Integer = 0
                Try
                    ' The result of Read is not checked: when no row matches idindice, the Item
                    ' access below throws and the outer Catch turns the call into -1.
                    Dim ok = drIstanza.Read()
                    codice = drIstanza.Item("numeroindice")
                    codice = codice + 1
                Finally
                    drIstanza.Close()
                End Try
                drIstanza = Nothing
                ultContatore = codice
            End If
        Catch ex As Exception
            ' The -1 written here is the same value that conferma_ultimo_contatore_record rejects,
            ' so a failed read cannot be confirmed.
            MsgBox(ex.Message + " - recupera_ultimo_contatore_record", MsgBoxStyle.Critical, "DrateZo")
            ultContatore = -1
        End Try
        Return ultContatore
    End Function
    ''' <summary>
    ''' Stores id as the new numeroindice for idindice, which is normally the value returned earlier
    ''' by recupera_ultimo_contatore_record. A -1 in either argument returns False without touching
    ''' the database, and a closed connection also returns False with no message. True means the
    ''' UPDATE ran; the affected row count is not checked, so an idindice with no row still gives
    ''' True.
    ''' </summary>
    Public Function conferma_ultimo_contatore_record(ByVal idindice As Integer, ByVal id As Integer) As Boolean
        Dim res As Boolean = False
        Try
            If (idindice = -1 OrElse id = -1) Then
                Return res
            End If

            If (objcn.State = ConnectionState.Open) Then
                Dim sqlUpdate As String = "UPDATE indici SET numeroindice=" & id & " WHERE idindice=" & idindice
                Dim cmUpdate As OleDbCommand = New OleDbCommand(sqlUpdate, objcn)
                If Not IsNothing(objTr) Then
                    cmUpdate.Transaction = objTr
                End If
                cmUpdate.ExecuteNonQuery()
                cmUpdate = Nothing
                res = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message + " - contatore_record", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return res
    End Function

#End Region


#Region "Metodi generici"

    ''' <summary>
    ''' Adds one typed parameter to pcommand. The value is taken as a String, so Boolean, Integer
    ''' and Double arguments are converted to text on the call and the provider converts them back
    ''' to ptype. OleDb binds parameters by position, not by name, so calls must follow the order of
    ''' the placeholders in the command text.
    ''' </summary>
    Private Sub aggiungi_parametro(ByRef pcommand As OleDbCommand, ByVal pnomeparametro As String, ByVal ptype As OleDbType, ByVal valore As String)
        Try
            Dim parametro As OleDbParameter = pcommand.CreateParameter()
            parametro.ParameterName = pnomeparametro
            parametro.OleDbType = ptype
            parametro.Value = valore
            pcommand.Parameters.Add(parametro)
            parametro = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Parametro anagrafica")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when no row in tabella has campoid equal to id (and, when campoanno is given,
    ''' campoanno equal to anno), meaning the id is free; otherwise it returns False. It runs on the
    ''' connection and transaction passed in, not on objcn, and any error, including a missing
    ''' connection, shows a message and returns False.
    ''' </summary>
    Private Function verifica_indice(ByVal tabella As String, ByVal campoid As String, Optional ByVal campoanno As String = "", Optional ByVal id As Integer = 0, Optional ByVal anno As Integer = 0, Optional ByVal connessione As OleDbConnection = Nothing, Optional ByVal transazione As OleDbTransaction = Nothing) As Object
        Dim res As Object = False
        Try
            Dim sqlverifica As String
            ' With an empty campoanno the check uses the id column alone; otherwise the pair id
            ' plus year must be unique.
            If campoanno <> "" Then
                sqlverifica = "SELECT " & campoid & " FROM " & tabella & " WHERE " & campoid & "=" & id & " AND " & campoanno & "=" & anno
            Else
                sqlverifica = "SELECT " & campoid & " FROM " & tabella & " WHERE " & campoid & "=" & id
            End If

            Dim cmverifica As OleDbCommand = New OleDbCommand()
            cmverifica.Connection = connessione
            cmverifica.CommandText = sqlverifica
            If Not IsNothing(transazione) Then
                cmverifica.Transaction = transazione
            End If
            ' ExecuteScalar returns the matched id, or Nothing when no row matches, and Nothing
            ' converts to 0 here. For example, id 5 with a matching row gives 5 and a False
            ' result, while no match gives 0 and True. An existing row with id 0 therefore also
            ' reads as free.
            Dim risultato As Integer = cmverifica.ExecuteScalar()
            cmverifica = Nothing
            If risultato = 0 Then
                res = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Checks whether record id may be the default in tabella by reading the first row whose
    ''' campopred column is True. The result is 0 when no row is marked or the marked row is id
    ''' itself, predefinito_giainserito when another record already holds the flag, and errore when
    ''' the query fails. Only the first marked row is compared.
    ''' </summary>
    Public Function record_predefinito(ByVal tabella As String, ByVal campoid As String, ByVal id As Integer, ByVal campopred As String) As Byte
        Dim res As Byte = 0
        Try
            Dim sqlverifica As String = "SELECT " & campoid & " FROM " & tabella & " WHERE " & campopred & "=" & "True"
            Dim cmverifica As OleDbCommand = New OleDbCommand()
            cmverifica.Connection = objcn
            cmverifica.CommandText = sqlverifica
            If Not IsNothing(objTr) Then
                cmverifica.Transaction = objTr
            End If
            Dim drverifica As OleDbDataReader = cmverifica.ExecuteReader()
            If drverifica.HasRows Then
                drverifica.Read()
                ' The field value is an Object and is compared late-bound with the Integer id.
                If drverifica.Item(campoid) = id Then
                    res = 0
                Else
                    res = view_record_predefinito.predefinito_giainserito
                End If
            End If
            drverifica.Close()
            drverifica = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            res = view_record_predefinito.errore
        End Try
        Return res
    End Function

#End Region

#Region "Metodi per la gestione della tabella azienda "

    ''' <summary>
    ''' Writes every company setting from obj into the azienda row with obj.id_azienda, replacing
    ''' the logo image only when obj.path_immagine is not empty. It returns True only when exactly
    ''' one row was updated. A closed connection calls function_dll.msg_Errore_connesione_database
    ''' and returns False, and any other error shows a message and returns False.
    ''' </summary>
    Public Function aggiornamento_record_tabella_azienda(ByVal obj As model_azienda) As Boolean
        Dim res As Boolean = False
        Try
            If (objcn.State = ConnectionState.Open) Then
                Dim sqlUpdate As String = "UPDATE azienda SET denominazione=@denominazione,indirizzo=@indirizzo,cap=@cap,citta=@citta,prov=@prov,partita_iva=@partita_iva,codice_fiscale=@codice_fiscale,telefono=@telefono,fax=@fax,email=@email,sito_web=@sito_web,cellulare=@cellulare,sottointestazione=@sottointestazione,rea=@rea,nome_immagine=@nome_immagine"
                ' With no image path the immagine column is left out of the SET list, so the
                ' stored image is kept.
                If Not obj.path_immagine = "" Then
                    sqlUpdate = sqlUpdate + ",immagine=@immagine"
                End If
                ' These placeholders follow the optional image one, and the parameters below are
                ' added in the same sequence, because OleDb binds them by position.
                sqlUpdate = sqlUpdate + ",commerciante=@commerciante,confezionatore=@confezionatore,frantoiano=@frantoiano,decimali=@decimali,prezzo_ivato=@prezzo_ivato,pesopedana=@pesopedana,pathsian=@pathsian,ussian=@ussian,passian=@passian,decimali_qta=@decimali_qta,formcod=@formcod,cartaint=@cartaint,bndo=@bndo,rgfisc=@rgfisc,nmfe=@nmfe,pivafe=@pivafe,pcffe=@pcffe,ppecfe=@ppecfe,puserfe=@puserfe,ppassfe=@ppassfe,ntfsp=@ntfsp,ltdoc=@ltdoc,dnfe=@dnfe,indfe=@indfe,capfe=@capfe,citfe=@citfe,provfe=@provfe,tprt=@tprt,cspgrt=@cspgrt,pathordini=@pathordini,solologo=@solologo,provd=@provd,dsctgc=@dsctgc,utilecedi=@utilecedi,miocod=@miocod,usacontsian=@usacontsian,ncontsian=@ncontsian,dscmr1=@dscmr1,lgpz=@lgpz,visbarcode=@visbarcode,cciaa=@cciaa,attvorar=@attvorar,pathesian=@pathesian,lfe=@lfe,annatalav=@annatalav,pathartcond=@pathartcond,prezzomolitura=@prezzomolitura,lavoralottirec=@lavoralottirec,legrap=@legrap"
                sqlUpdate = sqlUpdate + " WHERE id_azienda=@id_azienda"
                Dim cmUpdate As OleDbCommand = New OleDbCommand(sqlUpdate, objcn)
                ' Concatenating with an empty string turns a Nothing text field into an empty
                ' string, so every text parameter receives a value.
                aggiungi_parametro(cmUpdate, "@denominazione", OleDbType.VarChar, obj.denominazione & "")
                aggiungi_parametro(cmUpdate, "@indirizzo", OleDbType.VarChar, obj.indirizzo & "")
                aggiungi_parametro(cmUpdate, "@cap", OleDbType.VarChar, obj.cap & "")
                aggiungi_parametro(cmUpdate, "@citta", OleDbType.VarChar, obj.citta & "")
                aggiungi_parametro(cmUpdate, "@prov", OleDbType.VarChar, obj.prov & "")
                aggiungi_parametro(cmUpdate, "@partita_iva", OleDbType.VarChar, obj.partita_iva & "")
                aggiungi_parametro(cmUpdate, "@codice_fiscale", OleDbType.VarChar, obj.codice_fiscale & "")
                aggiungi_parametro(cmUpdate, "@telefono", OleDbType.VarChar, obj.telefono & "")
                aggiungi_parametro(cmUpdate, "@fax", OleDbType.VarChar, obj.fax & "")
                aggiungi_parametro(cmUpdate, "@email", OleDbType.VarChar, obj.email & "")
                aggiungi_parametro(cmUpdate, "@sito_web", OleDbType.VarChar, obj.sito_web & "")
                aggiungi_parametro(cmUpdate, "@cellulare", OleDbType.VarChar, obj.cellulare & "")
                aggiungi_parametro(cmUpdate, "@sottointestazione", OleDbType.VarChar, obj.sottointestazione & "")
                aggiungi_parametro(cmUpdate, "@rea", OleDbType.VarChar, obj.rea & "")
                aggiungi_parametro(cmUpdate, "@nome_immagine", OleDbType.VarChar, obj.nome_immagine & "")
                ' The image parameter is added at this point so that it lands between
                ' nome_immagine and commerciante, matching its position in the SQL text.
                If Not obj.path_immagine = "" Then
                    ' Reads the whole file into a byte array sized from the stream length; an
                    ' empty file gives a zero-length array. A file larger than Integer range fails
                    ' at CInt and the update is abandoned through the Catch.
                    Dim stream As System.IO.FileStream = New System.IO.FileStream(obj.path_immagine, System.IO.FileMode.Open, FileAccess.Read)
                    Dim reader As BinaryReader = New BinaryReader(stream)
                    Dim jpeg() As Byte
                    ReDim jpeg(CInt(stream.Length) - 1)
                    reader.Read(jpeg, 0, stream.Length)
                    stream.Close()
                    ' The image is built directly instead of through aggiungi_parametro, which can
                    ' only carry a String value.
                    Dim parametro As New OleDbParameter()
                    parametro.ParameterName = "@immagine"
                    parametro.DbType = DbType.Binary
                    parametro.Value = jpeg
                    cmUpdate.Parameters.Add(parametro)
                End If
                ' Boolean, Integer and Double fields pass through the String parameter of
                ' aggiungi_parametro and are converted back by the provider according to the given
                ' type.
                aggiungi_parametro(cmUpdate, "@commerciante", OleDbType.Boolean, obj.commerciante)
                aggiungi_parametro(cmUpdate, "@confezionatore", OleDbType.Boolean, obj.confezionatore)
                aggiungi_parametro(cmUpdate, "@frantoiano", OleDbType.Boolean, obj.frantoiano)
                aggiungi_parametro(cmUpdate, "@decimali", OleDbType.Integer, obj.decimali)
                aggiungi_parametro(cmUpdate, "@prezzo_ivato", OleDbType.Boolean, obj.usa_prezzo_ivato)
                aggiungi_parametro(cmUpdate, "@pesopedana", OleDbType.Double, obj.peso_pedane)
                aggiungi_parametro(cmUpdate, "@pathsian", OleDbType.VarChar, obj.pathsian & "")
                aggiungi_parametro(cmUpdate, "@ussian", OleDbType.VarChar, obj.usersian & "")
                aggiungi_parametro(cmUpdate, "@passian", OleDbType.VarChar, obj.passwordsian & "")
                aggiungi_parametro(cmUpdate, "@decimali_qta", OleDbType.Integer, obj.decimali_qta)
                aggiungi_parametro(cmUpdate, "@formcod", OleDbType.VarChar, obj.formato_codice & "")
                aggiungi_parametro(cmUpdate, "@cartaint", OleDbType.Boolean, obj.carta_intestasta)
                aggiungi_parametro(cmUpdate, "@bndo", OleDbType.VarChar, obj.bndo & "")
                aggiungi_parametro(cmUpdate, "@rgfisc", OleDbType.VarChar, obj.regime_fiscale & "")
                aggiungi_parametro(cmUpdate, "@nmfe", OleDbType.Integer, obj.numerazione_fattura_elettronica)
                aggiungi_parametro(cmUpdate, "@pivafe", OleDbType.VarChar, obj.partita_iva_fattura_elettronica & "")
                aggiungi_parametro(cmUpdate, "@pcffe", OleDbType.VarChar, obj.codice_fiscale_fattura_elettronica & "")
                aggiungi_parametro(cmUpdate, "@ppecfe", OleDbType.VarChar, obj.pec_fattura_eletronica & "")
                aggiungi_parametro(cmUpdate, "@puserfe", OleDbType.VarChar, obj.user_fattura_elettronica & "")
                aggiungi_parametro(cmUpdate, "@ppassfe", OleDbType.VarChar, obj.password_fattura_elettronica & "")
                aggiungi_parametro(cmUpdate, "@ntfsp", OleDbType.VarChar, obj.notifica_spedizione & "")
                aggiungi_parametro(cmUpdate, "@ltdoc", OleDbType.LongVarChar, obj.lettera_documenti & "")
                aggiungi_parametro(cmUpdate, "@dnfe", OleDbType.VarChar, obj.den_fattura_elettronica & "")
                aggiungi_parametro(cmUpdate, "@indfe", OleDbType.VarChar, obj.ind_fattura_elettronica & "")
                aggiungi_parametro(cmUpdate, "@capfe", OleDbType.VarChar, obj.cap_fattura_elettronica & "")
                aggiungi_parametro(cmUpdate, "@citfe", OleDbType.VarChar, obj.cit_fattura_elettronica & "")
                aggiungi_parametro(cmUpdate, "@provfe", OleDbType.VarChar, obj.prov_fattura_elettronica & "")
                aggiungi_parametro(cmUpdate, "@tprt", OleDbType.VarChar, obj.tipo_ritenuta & "")
                aggiungi_parametro(cmUpdate, "@cspgrt", OleDbType.VarChar, obj.causale_pagamento_ritenuta & "")
                aggiungi_parametro(cmUpdate, "@pathordini", OleDbType.VarChar, obj.path_ordini & "")
                aggiungi_parametro(cmUpdate, "@solologo", OleDbType.Boolean, obj.usa_solo_logo)
                aggiungi_parametro(cmUpdate, "@provd", OleDbType.VarChar, obj.provider_ordine & "")
                aggiungi_parametro(cmUpdate, "@dsctgc", OleDbType.Boolean, obj.disattiva_controllo_giacenze)
                aggiungi_parametro(cmUpdate, "@utilecedi", OleDbType.Double, obj.utile_cedi)
                aggiungi_parametro(cmUpdate, "@miocod", OleDbType.VarChar, obj.mio_codice_univoco & "")
                aggiungi_parametro(cmUpdate, "@usacontsian", OleDbType.Boolean, obj.contatore_sian)
                aggiungi_parametro(cmUpdate, "@ncontsian", OleDbType.VarChar, obj.numero_contatore_sian & "")
                aggiungi_parametro(cmUpdate, "@dscmr1", OleDbType.VarChar, obj.descrizione_cmr & "")
                aggiungi_parametro(cmUpdate, "@lgpz", OleDbType.VarChar, obj.luogo_di_partenza & "")
                aggiungi_parametro(cmUpdate, "@visbarcode", OleDbType.Boolean, obj.visualizza_barcode_lotti)
                aggiungi_parametro(cmUpdate, "@cciaa", OleDbType.VarChar, obj.CCIAA & "")
                aggiungi_parametro(cmUpdate, "@attvorar", OleDbType.Boolean, obj.attiva_orario)
                aggiungi_parametro(cmUpdate, "@pathesian", OleDbType.VarChar, obj.path_esporta_sian & "")
                aggiungi_parametro(cmUpdate, "@lfe", OleDbType.VarChar, obj.lettera_numero_fattura_elettronica & "")
                aggiungi_parametro(cmUpdate, "@annatalav", OleDbType.VarChar, obj.annata_lavorazione & "")
                aggiungi_parametro(cmUpdate, "@pathartcond", OleDbType.LongVarChar, obj.patharticoli & "")
                aggiungi_parametro(cmUpdate, "@prezzomolitura", OleDbType.Double, obj.costomolitura)
                aggiungi_parametro(cmUpdate, "@lavoralottirec", OleDbType.Boolean, obj.lavora_lotti_recipiente)
                aggiungi_parametro(cmUpdate, "@legrap", OleDbType.VarChar, obj.legalerappresentante & "")
                ' The id parameter goes last because the WHERE placeholder is the last one in the
                ' SQL text.
                aggiungi_parametro(cmUpdate, "@id_azienda", OleDbType.Integer, obj.id_azienda)
                If Not IsNothing(objTr) Then
                    cmUpdate.Transaction = objTr
                End If
                Dim value As Integer = cmUpdate.ExecuteNonQuery()
                cmUpdate = Nothing
                ' Any count other than one, including zero when no row has that id, leaves the
                ' result False.
                If (value = 1) Then
                    res = True

                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message + " - Aggiornamento", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Sets partita_iva on the fixed company row id_azienda=1. It returns True only when that row
    ''' exists and was updated; a closed connection or an error returns False after a message.
    ''' </summary>
    Public Function aggiorna_partita_iva_tabella_azienda(ByVal piva As String) As Boolean
        Dim res As Boolean = False
        Try
            If (objcn.State = ConnectionState.Open) Then
                Dim sqlUpdate As String = "UPDATE azienda SET partita_iva=@partita_iva"
                sqlUpdate = sqlUpdate + " WHERE id_azienda=1"
                Dim cmUpdate As OleDbCommand = New OleDbCommand(sqlUpdate, objcn)
                aggiungi_parametro(cmUpdate, "@partita_iva", OleDbType.VarChar, piva & "")
                If Not IsNothing(objTr) Then
                    cmUpdate.Transaction = objTr
                End If
                Dim value As Integer = cmUpdate.ExecuteNonQuery()
                cmUpdate = Nothing
                If (value = 1) Then
                    res = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message + " - aggiorna_partita_iva", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Stores the activation code in codattv on company row 1, with the same True-only-on-one-row
    ''' result and error handling as the other single-field updates.
    ''' </summary>
    Public Function aggiorna_codice_attivazione_tabella_azienda(ByVal codattv As String) As Boolean
        Dim res As Boolean = False
        Try
            If (objcn.State = ConnectionState.Open) Then
                Dim sqlUpdate As String = "UPDATE azienda SET codattv=@codattv"
                sqlUpdate = sqlUpdate + " WHERE id_azienda=1"
                Dim cmUpdate As OleDbCommand = New OleDbCommand(sqlUpdate, objcn)
                aggiungi_parametro(cmUpdate, "@codattv", OleDbType.VarChar, codattv & "")
                If Not IsNothing(objTr) Then
                    cmUpdate.Transaction = objTr
                End If
                Dim value As Integer = cmUpdate.ExecuteNonQuery()
                cmUpdate = Nothing
                If (value = 1) Then
                    res = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message + " - aggiorna_codice_attivazione", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Updates the two counter fields, ncontsian and usacontsian, on company row 1 from obj; no
    ''' other fields of obj are read. Parameters are added in the same order as the placeholders.
    ''' </summary>
    Public Function aggiorna_codice_contatore_tabella_azienda(ByVal obj As model_azienda) As Boolean
        Dim res As Boolean = False
        Try
            If (objcn.State = ConnectionState.Open) Then
                Dim sqlUpdate As String = "UPDATE azienda SET ncontsian=@ncontsian,usacontsian=@usacontsian"
                sqlUpdate = sqlUpdate + " WHERE id_azienda=1"
                Dim cmUpdate As OleDbCommand = New OleDbCommand(sqlUpdate, objcn)
                aggiungi_parametro(cmUpdate, "@ncontsian", OleDbType.VarChar, obj.numero_contatore_sian & "")
                aggiungi_parametro(cmUpdate, "@usacontsian", OleDbType.Boolean, obj.contatore_sian)
                If Not IsNothing(objTr) Then
                    cmUpdate.Transaction = objTr
                End If
                Dim value As Integer = cmUpdate.ExecuteNonQuery()
                cmUpdate = Nothing
                If (value = 1) Then
                    res = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message + " - aggiorna_codice_contatore_tabella_azienda", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Stores obj.numerazione_fattura_elettronica in nmfe on company row 1 and returns True only
    ''' when that single row was updated.
    ''' </summary>
    Public Function aggiorna_codice_contatoreXml_tabella_azienda(ByVal obj As model_azienda) As Boolean
        Dim res As Boolean = False
        Try
            If (objcn.State = ConnectionState.Open) Then
                Dim sqlUpdate As String = "UPDATE azienda SET nmfe=@nmfe"
                sqlUpdate = sqlUpdate + " WHERE id_azienda=1"
                Dim cmUpdate As OleDbCommand = New OleDbCommand(sqlUpdate, objcn)
                aggiungi_parametro(cmUpdate, "@nmfe", OleDbType.Integer, obj.numerazione_fattura_elettronica)
                If Not IsNothing(objTr) Then
                    cmUpdate.Transaction = objTr
                End If
                Dim value As Integer = cmUpdate.ExecuteNonQuery()
                cmUpdate = Nothing
                If (value = 1) Then
                    res = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message + " - aggiorna_codice_contatoreXml_tabella_azienda", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Reads ncontsian and usacontsian from company row 1 into a new model_azienda whose other
    ''' fields keep their defaults. It returns Nothing when the row is missing, when the connection
    ''' is closed, or when reading fails.
    ''' </summary>
    Public Function dettagli_contatore_tabella_azienda() As model_azienda
        Dim res As model_azienda = Nothing
        Try
            Dim obj As model_azienda
            If (objcn.State = ConnectionState.Open) Then
                Dim sqlSelect As String = "SELECT ncontsian,usacontsian FROM azienda  WHERE id_azienda=1"
                Dim cmSelect As OleDbCommand = New OleDbCommand(sqlSelect, objcn)
                If Not IsNothing(objTr) Then
                    cmSelect.Transaction = objTr
                End If
                Dim drIstanza As OleDbDataReader = cmSelect.ExecuteReader()
                cmSelect = Nothing
                If drIstanza.HasRows Then
                    drIstanza.Read()
                    obj = New model_azienda
                    With obj
                        ' ToString turns a null database value into an empty string, so
                        ' numero_contatore_sian is never Nothing.
                        .numero_contatore_sian = drIstanza.Item("ncontsian").ToString
                        ' A null usacontsian cannot convert to the Boolean property, so it throws
                        ' and the Catch makes the result Nothing.
                        .contatore_sian = drIstanza.Item("usacontsian")
                    End With
                    res = obj
                    obj = Nothing
                End If
                drIstanza.Close()
                drIstanza = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message + " - dettagli_contatore_tabella_azienda", MsgBoxStyle.Critical, "DrateZo")
            res = Nothing
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Reads only formcod from company row 1 into a new model_azienda and returns Nothing when the
    ''' row is missing, when the connection is closed, or when reading fails.
    ''' </summary>
    Public Function dettagli_formato_codice_tabella_azienda() As model_azienda
        Dim res As model_azienda = Nothing
        Try
            Dim obj As model_azienda
            If (objcn.State = ConnectionState.Open) Then
                Dim sqlSelect As String = "SELECT formcod FROM azienda  WHERE id_azienda=1"

                Dim cmSelect As OleDbCommand = New OleDbCommand(sqlSelect, objcn)
                If Not IsNothing(objTr) Then
                    cmSelect.Transaction = objTr
                End If
                Dim drIstanza As OleDbDataReader = cmSelect.ExecuteReader()
                cmSelect = Nothing
                If drIstanza.HasRows Then
                    drIstanza.Read()
                    obj = New model_azienda
                    With obj
                        ' A null formcod becomes an empty string through ToString, so callers get
                        ' either a text value or a Nothing result and never a Nothing field.
                        .formato_codice = drIstanza.Item("formcod").ToString
                    End With
                    res = obj
                    obj = Nothing
                End If
                drIstanza.Close()
                drIstanza = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message + " - dettagli_contatore_tabella_azienda", MsgBoxStyle.Critical, "DrateZo")
            res = Nothing
        End Try
        Return res
    End Function

#End Region

End Class
