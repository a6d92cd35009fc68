' Provides shared helpers: one appends a typed parameter to an OleDb command, two compute the
' check character of an identification code, and one tests whether an id, optionally paired with a
' year, is present in a table. The validators return integer codes rather than Booleans. The
' database helpers show errors in a message box instead of throwing them.
Imports System.Data.OleDb
Public Module function_dll
    Public titolo_libreria As String = "dratezo"

    ''' <summary>
    ''' The string value is converted by the provider according to ptype. OleDb text commands bind
    ''' parameters by position, so calls must follow the order of the ? placeholders. On failure the
    ''' command is left without this parameter.
    ''' </summary>
    Public Sub aggiungi_parametro(ByRef pcommand As OleDb.OleDbCommand, ByVal pnomeparametro As String, ByVal ptype As OleDbType, ByVal valore As String)

        Try
            Dim ndrparanag As OleDbParameter
            ndrparanag = pcommand.CreateParameter
            ndrparanag.ParameterName = pnomeparametro
            ndrparanag.OleDbType = ptype
            ndrparanag.Value = valore
            pcommand.Parameters.Add(ndrparanag)
            ndrparanag = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Parametro anagrafica")
        End Try

    End Sub

    ''' <summary>
    ''' Luhn-style check on eleven digits. Returns -1 for empty input and 1 if over 11 characters
    ''' remain. Returns 0 when the 11th digit matches, otherwise the character code of the expected
    ''' digit (48 to 57).
    ''' </summary>
    Public Function CheckPartitaIva(ByVal sz_Codice As String) As Integer
        Dim i_I As Integer
        Dim i_S As Integer
        Dim i_V As Integer
        Dim i_Code As Integer

        If (sz_Codice = "") Then
            CheckPartitaIva = -1
            Exit Function
        End If

        ' A leading non-numeric pair, such as a country prefix, is dropped before checking.
        If Not IsNumeric(Mid(Trim(sz_Codice), 1, 2)) Then
            sz_Codice = Mid(Trim(sz_Codice), 3, Len(sz_Codice))
        ElseIf Not IsNumeric(Mid(Trim(sz_Codice), 1, 3)) Then
            sz_Codice = Mid(Trim(sz_Codice), 4, Len(sz_Codice))
        End If
        If sz_Codice.Length > 11 Then
            CheckPartitaIva = 1
            Exit Function
        End If
        i_S = 0
        i_I = 1
        Do While (i_I <= 9)
            i_V = Val(Mid(sz_Codice, i_I, 1))
            i_S = (i_S + i_V)
            i_V = Val(Mid(sz_Codice, (i_I + 1), 1))
            ' Even positions are doubled and their digits summed: 7 gives 14, so Int(1.4) + 4 adds
            ' 5.
            i_S = CInt(i_S + Int(((i_V * 2) / 10)) + ((i_V * 2) Mod 10))
            i_I += 2
        Loop

        ' A sum of 37 gives check digit 3; a sum of 40 gives 10, folded to 0.
        i_Code = (10 - (i_S Mod 10))
        If (i_Code = 10) Then
            i_Code = 0
        End If

        i_V = Val(Mid(sz_Codice, 11, 1))
        If (i_Code = i_V) Then
            CheckPartitaIva = 0
        Else
            CheckPartitaIva = (i_Code + Asc("0"))
        End If
    End Function

    ''' <summary>
    ''' Returns 1 if over 16 characters, 0 when the 16th character equals the computed letter,
    ''' otherwise that letter's code (65 to 90). Input is uppercased and space-padded to 16.
    ''' </summary>
    Public Function CheckCodiceFiscale(ByVal sz_Codice As String) As Integer
        Dim sz_S As String
        Dim sz_L As String
        Dim i_I As Integer
        Dim i_S As Integer

        If sz_Codice.Length > 16 Then
            CheckCodiceFiscale = 1
            Exit Function
        End If
        sz_Codice = Left((UCase(sz_Codice) & Space(16)), 16)

        i_I = 2
        Do While (i_I <= 14)
            sz_L = Mid$(sz_Codice, i_I, 1)
            Select Case sz_L
                Case "0" To "9"
                    ' Even positions add their 1-based rank: digits 1 to 10, letters 1 to 26.
                    i_S = (i_S + InStr("0123456789", sz_L))
                Case "A" To "Z"
                    i_S = (i_S + InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", sz_L))
            End Select
            i_I = (i_I + 2)
        Loop

        i_I = 1
        Do While (i_I <= 15)
            sz_L = Mid$(sz_Codice, i_I, 1)
            Select Case sz_L
                Case "0" To "9"
                    ' Odd positions add their 1-based position in these lookup strings.
                    i_S = (i_S + InStr("10   2 3 4   5 6 7 8 9    ", sz_L))
                Case "A" To "Z"
                    i_S = (i_S + InStr("BAKPLCQDREVOSFTGUHMINJWZYX", sz_L))
            End Select
            i_I = (i_I + 2)
        Loop

        ' Fifteen 1-based ranks were added, so subtracting 15 makes the sum zero-based: a
        ' zero-based 30 gives 30 Mod 26 = 4, then 1 + 4 + 64 = 69, the letter E.
        i_S = (((1 + ((i_S - 15) Mod 26)) + 64))
        sz_S = Chr(i_S)

        sz_L = Mid$(sz_Codice, 16, 1)
        If (sz_S = sz_L) Then
            CheckCodiceFiscale = 0
        Else
            CheckCodiceFiscale = (i_S)
        End If
    End Function

    ''' <summary>
    ''' No matching row makes ExecuteScalar yield Nothing, which converts to 0 and gives True; an
    ''' error gives False.
    ''' </summary>
    Public Function verifica_id(ByVal tabella As String, ByVal campoid As String, ByVal campoanno As String, ByVal id As Integer, ByVal anno As Integer, ByVal connessione As OleDb.OleDbConnection, ByVal transazione As OleDb.OleDbTransaction)
        verifica_id = False
        Try
            Dim nscalar As Integer
            Dim mycommand2 As OleDbCommand
            Dim strqry As String
            If campoanno <> "" Then
                strqry = "SELECT " & campoid & " FROM " & tabella & " WHERE " & campoid & "=" & id & " AND " & campoanno & "=" & anno
            Else
                strqry = "SELECT " & campoid & " FROM " & tabella & " WHERE " & campoid & "=" & id
            End If
            mycommand2 = New OleDbCommand
            mycommand2.Connection = connessione
            mycommand2.CommandText = strqry
            ' OleDb refuses to run a command on a connection with a pending transaction unless the
            ' command carries it.
            If Not IsNothing(transazione) Then
                mycommand2.Transaction = transazione
            End If
            nscalar = mycommand2.ExecuteScalar()
            mycommand2 = Nothing
            If nscalar = 0 Then
                verifica_id = True
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return verifica_id
    End Function

End Module
