' Shared helpers for Italian fiscal identifiers, fixed warning dialogs, price, VAT, weight and
' margin arithmetic, and a writer and a reader for FatturaPA invoice XML. The identifier routines
' compute check characters: one validates a VAT number, one validates a tax code, and one builds a
' tax code. The calculation helpers round with MidpointRounding.AwayFromZero. On an exception they
' show the message in a dialog titled DrateZo and return 0 (or an unset Date), so callers get a
' value instead of an exception. importa_xml parses an invoice into the model objects and then
' recomputes row and header amounts through those helpers. The writer and the reader share two
' string encodings: discounts as percentages joined by "+", and delivery notes as number]date
' pairs joined by "}".
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.IO
Imports System.Xml
Imports System.Text

Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Xml.Serialization


''' <summary>
''' Members of a Module are shared and can be called unqualified from anywhere in the project, so
''' these helpers have no instance state; titolo_libreria is the only field.
''' </summary>
Module function_dll
    Public titolo_libreria As String = "dratezo"

    ''' <summary>
    ''' Returns 0 when the eleventh digit matches a Luhn-style check digit computed over the first
    ''' ten. Returns -1 for an empty string. Otherwise returns the character code of the expected
    ''' digit. For example, "12345678903" gives 0, while "12345678905" gives 51, the code of "3".
    ''' </summary>
    Public Function CheckPartitaIva(sz_Codice As String) As Integer
        Dim idx As Integer, m As Integer, c As Integer
        Dim d2 As Integer, d As Integer, check As Integer
        ' The empty test runs before trimming, so a string of spaces is not caught here. It goes
        ' through the arithmetic and is treated as all zeros.
        If sz_Codice = "" Then
            CheckPartitaIva = -1
            Exit Function
        End If
        ' A leading pair of non-numeric characters, such as a country prefix like "IT", is dropped
        ' so that the digit positions below start at the first digit.
        If Not IsNumeric(Mid(Trim(sz_Codice), 1, 2)) Then
            sz_Codice = Mid(Trim(sz_Codice), 3, Len(sz_Codice))
        Else
            If Not IsNumeric(Mid(Trim(sz_Codice), 1, 3)) Then
                sz_Codice = Mid(Trim(sz_Codice), 4, Len(sz_Codice))
            End If
        End If
        m = 0
        ' Odd positions 1, 3, 5, 7 and 9 are added as they are. Even positions 2 to 10 are doubled
        ' and their two digits summed, so 7 becomes 14 and adds 1 + 4 = 5. Val turns a non-digit
        ' into 0, so stray characters count as zero.
        For idx = 1 To 9 Step 2
            d = Val(Mid(sz_Codice, idx, 1))
            m = m + d
            d2 = Val(Mid(sz_Codice, idx + 1, 1))
            m = m + Int((d2 * 2) / 10) + (d2 * 2 Mod 10)
        Next idx
        ' With the digits 1 to 9 and then 0 in the first ten places, the odd positions give 25 and
        ' the doubled even positions give 22, so m = 47 and c = 10 - 7 = 3. When m is a multiple
        ' of 10, c is 10, and it is folded to 0 below.
        c = 10 - (m Mod 10)
        If c = 10 Then
            c = 0
        End If
        d = Val(Mid(sz_Codice, 11, 1))
        ' The expected digit is returned as a character code (48 to 57) rather than as a digit.
        ' This keeps a mismatch nonzero even when the expected digit is 0.
        If c = d Then
            CheckPartitaIva = 0
        Else
            CheckPartitaIva = c + Asc("0")
        End If
    End Function

    ''' <summary>
    ''' Validates the sixteenth character of a tax code against a check letter computed from the
    ''' first fifteen. Returns 0 on a match, otherwise the character code of the letter the code
    ''' should end with. The input is uppercased and padded or cut to exactly 16 characters first.
    ''' </summary>
    Public Function CheckCodiceFiscale(ByVal sz_Codice As String) As Integer
        Dim sz_C As String
        Dim m As Integer, d As Integer
        Dim chCarat As String

        ' Preliminar operation, convert UCase and Left 16
        sz_Codice = Left$(UCase$(sz_Codice) & Space(16), 16)

        ' Check 1
        For m = 2 To 14 Step 2
            ' Even positions 2 to 14 (seven characters): a digit adds its value plus one and a
            ' letter adds its alphabet position with A = 1, because InStr is 1-based. Padding
            ' spaces and other symbols match neither case and add nothing.
            sz_C = Mid$(sz_Codice, m, 1)
            chCarat = sz_C
            Select Case chCarat
                Case "0" To "9"
                    d = d + InStr("0123456789", sz_C)
                Case "A" To "Z"
                    d = d + InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", sz_C)
            End Select
        Next m
        ' Check 2
        For m = 1 To 15 Step 2
            ' Odd positions 1 to 15 (eight characters) add the 1-based position of the character
            ' inside the two lookup strings. The spaces in the digit string place each digit at
            ' its required position, and characters that are not found add nothing.
            sz_C = Mid$(sz_Codice, m, 1)
            chCarat = sz_C
            Select Case chCarat
                ' Numbers
                Case "0" To "9"
                    d = d + InStr("10   2 3 4   5 6 7 8 9    ", sz_C)
                    ' Chars
                Case "A" To "Z"
                    d = d + InStr("BAKPLCQDREVOSFTGUHMINJWZYX", sz_C)
            End Select
        Next m
        ' Each of the 15 characters read carries one extra unit from the 1-based InStr, so
        ' subtracting 15 yields the 0-based sum. Taking it mod 26 and adding 65 gives a letter
        ' from "A" to "Z". For example, a sum of 45 gives (45 - 15) mod 26 = 4, which gives code
        ' 69, "E". For an all-blank input the sum is 0, VB's Mod keeps the sign of -15, and the
        ' result is code 50, which never equals the padded space, so nonzero is returned.
        d = 1 + (d - 15) Mod 26 + 64
        sz_C = Chr(d)
        ' Codice da codice letto
        chCarat = Mid$(sz_Codice, 16, 1)
        ' The comparison is on the uppercased, padded copy, so a lowercase code validates the same
        ' as an uppercase one.
        If sz_C = chCarat Then
            CheckCodiceFiscale = 0
        Else
            CheckCodiceFiscale = d

        End If

    End Function


    ''' <summary>
    ''' Builds a tax code from its parts: three letters from the surname, three from the name, then
    ''' a date and sex segment, the comune code as given, and a computed check letter. Everything is
    ''' assembled in lowercase so the case-sensitive Select Case labels match, and the result is
    ''' uppercased on return. Characters outside a to z and 0 to 9, such as spaces, apostrophes or
    ''' accented letters, are skipped by every Select Case below.
    ''' </summary>
    Function crea_codice_fiscale(ByVal nome As String, ByVal cognome As String, ByVal data As String, ByVal sesso As String, ByVal comune As String) As String
        'tipo data = dd/mm/yyyy
        Dim lunghezza_nome As Integer
        Dim indice As Short
        Dim registro_temp As String
        Dim output As String
        Dim sigla_cognome As String
        Dim sigla_nome As String
        Dim segno_controllo As String
        Dim codice_fiscale As String
        Dim variabile_somma_controllo As Decimal
        Dim somma1, somma2 As Long
        Dim indice_numero As Integer
        Dim giorno As String
        Dim mese As String
        Dim anno As String
        Dim modulo As Long
        Dim lunghezza_cognome As Integer
        Dim i As Integer
        Dim data_base As String
        Dim lunghezza_data As Integer
        Dim caratteri_data As Integer
        Dim appoggio As String
        Dim prima_parte_data As String
        Dim seconda_parte_data As String
        Dim terza_parte_data As String
        Dim prossima_parte_codice As String
        Dim risultato_somma1, risultato_somma2 As Long

        sigla_nome = ""
        sigla_cognome = ""


        segno_controllo = ""
        ' modulo is the 1-based start position shared by the name and surname consonant scans and
        ' by the odd-position checksum loop.
        modulo = 1


        lunghezza_nome = Len(nome)
        lunghezza_cognome = Len(cognome)


        ' The first pass keeps only consonants, in order and lowercased. Vowels are considered
        ' only later, and only when fewer than three consonants are found.
        For i = modulo To lunghezza_nome
            registro_temp = LCase(Mid(nome, i, 1))

            Select Case registro_temp

                Case "b"
                    sigla_nome = sigla_nome & registro_temp
                Case "c"
                    sigla_nome = sigla_nome & registro_temp
                Case "d"
                    sigla_nome = sigla_nome & registro_temp
                Case "f"
                    sigla_nome = sigla_nome & registro_temp
                Case "g"
                    sigla_nome = sigla_nome & registro_temp
                Case "h"
                    sigla_nome = sigla_nome & registro_temp
                Case "j"
                    sigla_nome = sigla_nome & registro_temp
                Case "k"
                    sigla_nome = sigla_nome & registro_temp
                Case "l"
                    sigla_nome = sigla_nome & registro_temp
                Case "m"
                    sigla_nome = sigla_nome & registro_temp
                Case "n"
                    sigla_nome = sigla_nome & registro_temp
                Case "p"
                    sigla_nome = sigla_nome & registro_temp
                Case "q"
                    sigla_nome = sigla_nome & registro_temp
                Case "r"
                    sigla_nome = sigla_nome & registro_temp
                Case "s"
                    sigla_nome = sigla_nome & registro_temp
                Case "t"
                    sigla_nome = sigla_nome & registro_temp
                Case "v"
                    sigla_nome = sigla_nome & registro_temp
                Case "w"
                    sigla_nome = sigla_nome & registro_temp
                Case "x"
                    sigla_nome = sigla_nome & registro_temp
                Case "y"
                    sigla_nome = sigla_nome & registro_temp
                Case "z"
                    sigla_nome = sigla_nome & registro_temp
            End Select
        Next i

        ' With four or more consonants the name uses the first, third and fourth. For example,
        ' "Gianfranco" yields g, n, f, r, n, c, which becomes "gfr". After this step the length is
        ' exactly 3, so the following truncation does not change it.
        If Len(sigla_nome) >= 4 Then
            registro_temp = LCase(sigla_nome)
            sigla_nome = Mid(registro_temp, 1, 1) & Mid(registro_temp, 3, 1) & Mid(registro_temp, 4, 1)
        End If
        If Len(sigla_nome) > 3 Then
            sigla_nome = Mid(sigla_nome, 1, 3)
        ElseIf Len(sigla_nome) < 3 Then

            ' When there are fewer than three consonants, all vowels of the name are appended
            ' after the consonants, not interleaved. For example, "Anna" gives "nn" + "aa" =
            ' "nnaa", which is cut to "nna".
            For i = 1 To Len(nome)

                registro_temp = LCase(Mid(nome, i, 1))

                Select Case registro_temp
                    Case "a"
                        sigla_nome = sigla_nome & registro_temp
                    Case "e"
                        sigla_nome = sigla_nome & registro_temp
                    Case "i"
                        sigla_nome = sigla_nome & registro_temp
                    Case "o"
                        sigla_nome = sigla_nome & registro_temp
                    Case "u"
                        sigla_nome = sigla_nome & registro_temp
                End Select

            Next i

            If Len(sigla_nome) > 3 Then
                sigla_nome = Mid(sigla_nome, 1, 3)
            ElseIf Len(sigla_nome) < 3 Then
                ' The loop runs from the current length up to 2, so it adds exactly the missing
                ' letters: 0 letters gives three "x", 1 gives two, and 2 gives one.
                For i = Len(sigla_nome) To 2

                    sigla_nome = sigla_nome & "x"

                Next i

            End If

        End If


        ' The surname takes its first three consonants directly, without the first-third-fourth
        ' rule used for the name. For example, "Rossi" gives "rss".
        For i = modulo To lunghezza_cognome

            registro_temp = LCase(Mid(cognome, i, 1))

            Select Case registro_temp
                Case "b"
                    sigla_cognome = sigla_cognome & registro_temp
                Case "c"
                    sigla_cognome = sigla_cognome & registro_temp
                Case "d"
                    sigla_cognome = sigla_cognome & registro_temp
                Case "f"
                    sigla_cognome = sigla_cognome & registro_temp
                Case "g"
                    sigla_cognome = sigla_cognome & registro_temp
                Case "h"
                    sigla_cognome = sigla_cognome & registro_temp
                Case "j"
                    sigla_cognome = sigla_cognome & registro_temp
                Case "k"
                    sigla_cognome = sigla_cognome & registro_temp
                Case "l"
                    sigla_cognome = sigla_cognome & registro_temp
                Case "m"
                    sigla_cognome = sigla_cognome & registro_temp
                Case "n"
                    sigla_cognome = sigla_cognome & registro_temp
                Case "p"
                    sigla_cognome = sigla_cognome & registro_temp
                Case "q"
                    sigla_cognome = sigla_cognome & registro_temp
                Case "r"
                    sigla_cognome = sigla_cognome & registro_temp
                Case "s"
                    sigla_cognome = sigla_cognome & registro_temp
                Case "t"
                    sigla_cognome = sigla_cognome & registro_temp
                Case "v"
                    sigla_cognome = sigla_cognome & registro_temp
                Case "w"
                    sigla_cognome = sigla_cognome & registro_temp
                Case "x"
                    sigla_cognome = sigla_cognome & registro_temp
                Case "y"
                    sigla_cognome = sigla_cognome & registro_temp
                Case "z"
                    sigla_cognome = sigla_cognome & registro_temp
            End Select
        Next i

        If Len(sigla_cognome) > 3 Then
            sigla_cognome = Mid(sigla_cognome, 1, 3)
        ElseIf Len(sigla_cognome) < 3 Then

            ' The same vowel fallback and "x" padding as for the name apply here. For example,
            ' "Ko" gives "k" + "o" = "ko", which is padded to "kox".
            For i = 1 To Len(cognome)

                registro_temp = LCase(Mid(cognome, i, 1))

                Select Case registro_temp
                    Case "a"
                        sigla_cognome = sigla_cognome & registro_temp
                    Case "e"
                        sigla_cognome = sigla_cognome & registro_temp
                    Case "i"
                        sigla_cognome = sigla_cognome & registro_temp
                    Case "o"
                        sigla_cognome = sigla_cognome & registro_temp
                    Case "u"
                        sigla_cognome = sigla_cognome & registro_temp
                End Select

            Next i

            If Len(sigla_cognome) > 3 Then
                sigla_cognome = Mid(sigla_cognome, 1, 3)

            ElseIf Len(sigla_cognome) < 3 Then
                For i = Len(sigla_cognome) To 2
                    sigla_cognome = sigla_cognome & "x"
                Next i
            End If
        End If

        ' codice data e sesso
        registro_temp = data
        indice = InStr(registro_temp, "/")
        anno = Mid(data, 1, indice - 1)
        registro_temp = Mid(data, 4)
        indice = InStr(registro_temp, "/")
        mese = Mid(registro_temp, 1, indice - 1)

        registro_temp = Mid(registro_temp, 4)

        giorno = Mid(registro_temp, 3)

        data_base = giorno

        ' The month is matched only as the two-character strings "01" to "12". Any other value,
        ' such as "1", appends no letter and leaves the code one character short.
        Select Case mese

            Case "01"
                data_base = data_base & "a"
            Case "02"
                data_base = data_base & "b"
            Case "03"
                data_base = data_base & "c"
            Case "04"
                data_base = data_base & "d"
            Case "05"
                data_base = data_base & "e"
            Case "06"
                data_base = data_base & "h"
            Case "07"
                data_base = data_base & "l"
            Case "08"
                data_base = data_base & "m"
            Case "09"
                data_base = data_base & "p"
            Case "10"
                data_base = data_base & "r"
            Case "11"
                data_base = data_base & "s"
            Case "12"
                data_base = data_base & "t"
        End Select

        ' For "F", adding 40 to a string relies on late-bound conversion: the text is read as a
        ' number, increased, and appended back as text, so "12" becomes "52". Any sesso other than
        ' "M" or "F" appends nothing.
        If sesso = "M" Then
            data_base = data_base & anno
        ElseIf sesso = "F" Then
            anno = anno + 40
            data_base = data_base & anno
        End If
        ' The comune code is appended exactly as passed. The checksum below reads only positions 1
        ' to 15 of this string, so parts of unexpected length shift which characters fall on odd
        ' and even positions.
        output = LCase(sigla_cognome & sigla_nome & data_base & comune)
        ' Odd positions use a dedicated weight table in which a digit and the letter of the same
        ' rank share a weight, so "0" and "a" both add 1 and "2" and "c" both add 5. A character
        ' not listed, including a blank beyond the string's end, adds nothing.
        For i = modulo To 15 Step 2
            registro_temp = Mid(output, i, 1)

            Select Case registro_temp
                Case "0"
                    somma1 = somma1 + 1    '0/1
                Case "1"
                    somma1 = somma1 + 0
                Case "2"
                    somma1 = somma1 + 5   '2/5
                Case "3"
                    somma1 = somma1 + 7
                Case "4"
                    somma1 = somma1 + 9   '4/9
                Case "5"
                    somma1 = somma1 + 13  '5/13
                Case "6"
                    somma1 = somma1 + 15  '6/15
                Case "7"
                    somma1 = somma1 + 17  '7/17
                Case "8"
                    somma1 = somma1 + 19  '8/19
                Case "9"
                    somma1 = somma1 + 21

                Case "a"
                    somma1 = somma1 + 1
                Case "b"
                    somma1 = somma1 + 0
                Case "c"
                    somma1 = somma1 + 5
                Case "d"
                    somma1 = somma1 + 7
                Case "e"
                    somma1 = somma1 + 9
                Case "f"
                    somma1 = somma1 + 13
                Case "g"
                    somma1 = somma1 + 15
                Case "h"
                    somma1 = somma1 + 17
                Case "i"
                    somma1 = somma1 + 19
                Case "j"
                    somma1 = somma1 + 21

                Case "k"
                    somma1 = somma1 + 2
                Case "l"
                    somma1 = somma1 + 4
                Case "m"
                    somma1 = somma1 + 18
                Case "n"
                    somma1 = somma1 + 20
                Case "o"
                    somma1 = somma1 + 11
                Case "p"
                    somma1 = somma1 + 3
                Case "q"
                    somma1 = somma1 + 6
                Case "r"
                    somma1 = somma1 + 8
                Case "s"
                    somma1 = somma1 + 12
                Case "t"
                    somma1 = somma1 + 14

                Case "u"
                    somma1 = somma1 + 16
                Case "v"
                    somma1 = somma1 + 10
                Case "w"
                    somma1 = somma1 + 22
                Case "x"
                    somma1 = somma1 + 25
                Case "y"
                    somma1 = somma1 + 24
                Case "z"
                    somma1 = somma1 + 23


            End Select

        Next i


        ' Even positions 2 to 14 use plain values: a digit counts as itself and a letter as its
        ' 0-based alphabet index, so "c" adds 2 and "z" adds 25.
        For indice_numero = 2 To 14 Step 2
            registro_temp = Mid(output, indice_numero, 1)
            Select Case registro_temp
                Case "0"
                    somma2 = somma2 + 0   '0/0
                Case "1"
                    somma2 = somma2 + 1   '1/1
                Case "2"
                    somma2 = somma2 + 2    '2/2
                Case "3"
                    somma2 = somma2 + 3  '3/3
                Case "4"
                    somma2 = somma2 + 4   '4/4
                Case "5"
                    somma2 = somma2 + 5   '5/5
                Case "6"
                    somma2 = somma2 + 6  '6/6
                Case "7"
                    somma2 = somma2 + 7 '7/7
                Case "8"
                    somma2 = somma2 + 8  '8/8
                Case "9"
                    somma2 = somma2 + 9  '9/9

                Case "a"
                    somma2 = somma2 + 0   'a/0
                Case "b"
                    somma2 = somma2 + 1   'b/1
                Case "c"
                    somma2 = somma2 + 2    'c/2
                Case "d"
                    somma2 = somma2 + 3  'd/3
                Case "e"
                    somma2 = somma2 + 4   'e/4
                Case "f"
                    somma2 = somma2 + 5   'f/5
                Case "g"
                    somma2 = somma2 + 6
                Case "h"
                    somma2 = somma2 + 7
                Case "i"
                    somma2 = somma2 + 8
                Case "j"
                    somma2 = somma2 + 9
                Case "k"
                    somma2 = somma2 + 10
                Case "l"
                    somma2 = somma2 + 11
                Case "m"
                    somma2 = somma2 + 12
                Case "n"
                    somma2 = somma2 + 13
                Case "o"
                    somma2 = somma2 + 14
                Case "p"
                    somma2 = somma2 + 15
                Case "q"
                    somma2 = somma2 + 16
                Case "r"
                    somma2 = somma2 + 17
                Case "s"
                    somma2 = somma2 + 18
                Case "t"
                    somma2 = somma2 + 19

                Case "u"
                    somma2 = somma2 + 20
                Case "v"
                    somma2 = somma2 + 21
                Case "w"
                    somma2 = somma2 + 22
                Case "x"
                    somma2 = somma2 + 23
                Case "y"
                    somma2 = somma2 + 24
                Case "z"
                    somma2 = somma2 + 25

            End Select
        Next indice_numero

        ' Both sums are non-negative, so the remainder is always between 0 and 25 and exactly one
        ' case below matches. For example, somma1 = 40 and somma2 = 13 give 53, and 53 mod 26 = 1,
        ' which selects "b".
        risultato_somma1 = somma1 + somma2
        variabile_somma_controllo = risultato_somma1 Mod 26
        Select Case variabile_somma_controllo

            Case 0
                segno_controllo = "a"
            Case 1
                segno_controllo = "b"
            Case 2
                segno_controllo = "c"
            Case 3
                segno_controllo = "d"
            Case 4
                segno_controllo = "e"
            Case 5
                segno_controllo = "f"
            Case 6
                segno_controllo = "g"
            Case 7
                segno_controllo = "h"
            Case 8
                segno_controllo = "i"
            Case 9
                segno_controllo = "j"
            Case 10
                segno_controllo = "k"
            Case 11
                segno_controllo = "l"
            Case 12
                segno_controllo = "m"
            Case 13
                segno_controllo = "n"
            Case 14
                segno_controllo = "o"
            Case 15
                segno_controllo = "p"
            Case 16
                segno_controllo = "q"
            Case 17
                segno_controllo = "r"
            Case 18
                segno_controllo = "s"
            Case 19
                segno_controllo = "t"
            Case 20
                segno_controllo = "u"
            Case 21
                segno_controllo = "v"
            Case 22
                segno_controllo = "w"
            Case 23
                segno_controllo = "x"
            Case 24
                segno_controllo = "y"
            Case 25
                segno_controllo = "z"
        End Select


        ' With three surname letters, three name letters, a five-character date segment and a
        ' four-character comune code, output is 15 characters and the result is 16.
        crea_codice_fiscale = UCase(output & segno_controllo)


    End Function

    ''' <summary>
    ''' These four routines each show one fixed Italian message in a modal box titled DrateZo with
    ''' an OK button only, and return nothing to the caller.
    ''' </summary>
    Public Sub msg_Errore_connesione_database()
        MsgBox("La connesione del database è chiusa", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "DrateZo")
    End Sub


    Public Sub msg_Errore_contatore()
        MsgBox("Errore contatore", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
    End Sub


    Public Sub msg_Errore_indice()
        MsgBox("Indice già inserito", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
    End Sub
    Public Sub msg_Errore_campo_predefinito()
        MsgBox("Attenzione è presente un record già predefinito", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
    End Sub

    ' FUNZIONI DI CALCOLO
    Public Function crea_prezzo_ivato(ByVal prezzonetto As Double, ByVal iva As Double, ByVal decimali As Integer) As Double
        ' Only the VAT amount is rounded, not the final sum. For example, 9.99 at 22% with 2
        ' decimals gives a VAT of 2.1978, rounded to 2.20, so the result is 12.19.
        Dim ritorno As Double = 0
        ' Math.Round raises ArgumentOutOfRangeException when decimali is below 0 or above 15. The
        ' handler then shows the message and 0 is returned, the same pattern every calculation
        ' helper below follows.
        Try
            Dim importoIva As Double = prezzonetto * iva / 100
            importoIva = Math.Round(importoIva, decimali, MidpointRounding.AwayFromZero)
            ritorno = prezzonetto + importoIva
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return ritorno
    End Function

    Public Function crea_prezzo_netto(ByVal prezzoivato As Double, ByVal iva As Double, ByVal decimali As Integer) As Double
        ' Reverses crea_prezzo_ivato by dividing by 1 + rate/100 and rounding the quotient. For
        ' example, 12.19 at 22% gives 12.19 / 1.22 = 9.9918, which rounds to 9.99.
        Dim ritorno As Double = 0
        Try
            Dim percentualeIVa As Double = (100 + iva) / 100
            ritorno = prezzoivato / percentualeIVa
            ritorno = Math.Round(ritorno, decimali, MidpointRounding.AwayFromZero)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return ritorno
    End Function

    Public Function crea_prezzoNettoScontato(ByVal prezzoNetto As Double, ByVal sconto As String, ByVal decimali As Integer) As Double
        ' Applies a chain of percentage discounts written as "10+5" one after another, each on the
        ' already discounted price, and rounds only the final result.
        Dim ritorno As Double = 0
        Dim percentuali() As String
        Dim percentuale As String
        Dim importoPercentuale As Double
        Try

            If sconto <> "" Then

                ' An empty string and the literal "0" both skip the parsing and just round the
                ' price. Other zero spellings, such as "0,0", go through the loop and also leave
                ' the price unchanged.
                If sconto = "0" Then
                    ritorno = Math.Round(prezzoNetto, decimali, MidpointRounding.AwayFromZero)
                Else

                    ' Dots become commas so that "2.5" is read as two and a half when the current
                    ' culture uses a comma as its decimal separator; IsNumeric and the implicit
                    ' string-to-Double conversion both follow that culture.
                    sconto = Replace(sconto, ".", ",")
                    percentuali = sconto.Split("+")
                    ' Each step subtracts a percentage of the running price. For example, 100 with
                    ' "10+5" becomes 90 and then 90 - 4.5 = 85.5.
                    For Each percentuale In percentuali
                        ' A piece that is not numeric counts as 0. This includes the empty piece
                        ' left by a trailing "+", so "10+" behaves like "10".
                        If Not IsNumeric(percentuale) Then
                            percentuale = 0
                        End If
                        importoPercentuale = prezzoNetto * percentuale / 100
                        prezzoNetto = prezzoNetto - importoPercentuale
                    Next
                    ritorno = Math.Round(prezzoNetto, decimali, MidpointRounding.AwayFromZero)
                End If
            Else
                ritorno = Math.Round(prezzoNetto, decimali, MidpointRounding.AwayFromZero)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return ritorno
    End Function


    ''' <summary>
    ''' Line total: quantity times the discounted unit price, rounded to the requested decimals.
    ''' </summary>
    Public Function crea_totaleNetto(ByVal prezzoNettoscontato As Double, ByVal qtaNetta As Double, ByVal decimali As Integer) As Double
        Dim ritorno As Double = 0
        Try
            Dim totale As Double = (qtaNetta * prezzoNettoscontato)
            ritorno = Math.Round(totale, decimali, MidpointRounding.AwayFromZero)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return ritorno
    End Function

    ''' <summary>
    ''' Returns 0 without computing when either input is zero. Otherwise the tax is kept to 5
    ''' decimals regardless of the caller's precision, so 33.33 at 22% gives 7.3326. Rounding to
    ''' cents happens later, in crea_totaleIvato.
    ''' </summary>
    Public Function crea_importoImposta(ByVal totaleNetto As Double, ByVal iva As Double) As Double
        Dim ritorno As Double = 0
        Try
            If Not totaleNetto = 0 And Not iva = 0 Then
                Dim calcoloImposta As Double = totaleNetto * iva / 100
                ritorno = Math.Round(calcoloImposta, 5, MidpointRounding.AwayFromZero)
            Else
                ritorno = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return ritorno
    End Function

    ''' <summary>
    ''' This is where the 5-decimal tax from crea_importoImposta meets the requested precision. For
    ''' example, 33.33 + 7.3326 = 40.6626, which rounds to 40.66.
    ''' </summary>
    Public Function crea_totaleIvato(ByVal totaleNetto As Double, ByVal importoImposta As Double, ByVal decimali As Integer) As Double
        Dim ritorno As Double = 0
        Try
            Dim totale As Double = totaleNetto + importoImposta
            ritorno = Math.Round(totale, decimali, MidpointRounding.AwayFromZero)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return ritorno
    End Function


    ''' <summary>
    ''' Total packages as pallets times packages per pallet. For example, 3 pallets of 40 give 120.
    ''' A zero in either input returns 0.
    ''' </summary>
    Public Function crea_totale_colli(ByVal numeroPedane As Double, ByVal numeroColli As Double, ByVal numero_decimali As Integer) As Double
        Dim ritorno As Double = 0
        Try
            If Not numeroPedane = 0 And Not numeroColli = 0 Then
                Dim calcolo_pedane_Colli As Double = numeroPedane * numeroColli
                ritorno = Math.Round(calcolo_pedane_Colli, numero_decimali, MidpointRounding.AwayFromZero)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return ritorno
    End Function

    ''' <summary>
    ''' Gross weight as packages times gross weight per package, rounded. A zero in either input
    ''' returns 0.
    ''' </summary>
    Public Function crea_totale_pesoLordo(ByVal numeroColli As Double, ByVal pesoLordoImballo As Double, ByVal numero_decimali As Integer) As Double
        Dim ritorno As Double = 0
        Try
            If Not pesoLordoImballo = 0 And Not numeroColli = 0 Then
                Dim calcolo_pesoLordo As Double = pesoLordoImballo * numeroColli
                ritorno = Math.Round(calcolo_pesoLordo, numero_decimali, MidpointRounding.AwayFromZero)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return ritorno
    End Function

    ''' <summary>
    ''' Net weight as total packages times net weight per package, rounded. A zero in either input
    ''' returns 0.
    ''' </summary>
    Public Function crea_totale_pesoNetto(ByVal numerototaleColli As Double, ByVal pesoNettoImballo As Double, ByVal numero_decimali As Integer) As Double
        Dim ritorno As Double = 0
        Try
            If Not numerototaleColli = 0 And Not pesoNettoImballo = 0 Then
                Dim calcolo_pesoNetto As Double = pesoNettoImballo * numerototaleColli
                ritorno = Math.Round(calcolo_pesoNetto, numero_decimali, MidpointRounding.AwayFromZero)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return ritorno
    End Function

    ''' <summary>
    ''' Net weight by subtracting the total tare from the gross weight. Only the tare is rounded, so
    ''' 120 packages of 0.35 tare against a gross weight of 500 give 42 and then 458. A zero in any
    ''' of the three inputs, including the gross weight, returns 0.
    ''' </summary>
    Public Function crea_totale_pesoNettodaTara(ByVal numerototaleColli As Double, ByVal taraImballo As Double, ByVal totalepesoLordo As Double, ByVal numero_decimali As Integer) As Double
        Dim ritorno As Double = 0
        Try
            If Not numerototaleColli = 0 And Not taraImballo = 0 And Not totalepesoLordo = 0 Then

                Dim totaleTara As Double = taraImballo * numerototaleColli
                totaleTara = Math.Round(totaleTara, numero_decimali, MidpointRounding.AwayFromZero)
                ritorno = totalepesoLordo - totaleTara
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return ritorno
    End Function

    Public Function conteggia_utlile_percentuale(ByVal prezzovendita As Double, ByVal prezzoacquisto As Double, ByVal decimali As Integer) As Double
        Dim ritorno As Double = 0
        Try

            ' The margin is relative to the purchase price. A purchase price of 0 is replaced by 1
            ' to avoid dividing by zero, so a sale of 5 at cost 0 reports 500. A sale price of 0
            ' or below returns 0.
            If prezzovendita > 0 Then
                Dim divisore As Double = prezzoacquisto
                If divisore = 0 Then divisore = 1
                Dim utile As Double = (prezzovendita - prezzoacquisto) / divisore
                ' Assigning to Integer rounds to a whole number, with halves going to even.
                ' Selling at 12 with a cost of 10 gives 0.2, which becomes 20, and Math.Round then
                ' has no fractional digits left to keep.
                Dim percentuale As Integer = utile * 100
                ritorno = Math.Round(percentuale, decimali, MidpointRounding.AwayFromZero)

            Else
                ritorno = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return ritorno
    End Function


    Public Function conteggia_utlile_euro(ByVal prezzovendita As Double, ByVal prezzoacquisto As Double, ByVal decimali As Integer) As Double
        Dim ritorno As Double = 0
        Try
            ' Absolute margin as sale minus purchase price. It can be negative and is rounded to
            ' the requested decimals.
            Dim saldo As Double = prezzovendita - prezzoacquisto
            ritorno = Math.Round(saldo, decimali, MidpointRounding.AwayFromZero)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return ritorno
    End Function

    Public Function calcola_scadenza_pagamento(ByVal dataPartenza As Date, ByVal giorni As Integer) As Date
        ' Zero days leaves the result at Nothing, which for Date is the default value (midnight of
        ' 1 January of year 1), not the start date. Negative days move the date backwards. If
        ' AddDays goes past the Date range, the exception leaves that default in place.
        calcola_scadenza_pagamento = Nothing
        Try
            If giorni <> 0 Then
                calcola_scadenza_pagamento = dataPartenza.AddDays(giorni)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return calcola_scadenza_pagamento
    End Function

    Public Function calcola_importo_pagamento_rata(ByVal importo As Double, ByVal percentuale As Double) As Double
        ' Share of an amount for one instalment, always rounded to 2 decimals: 1000 at 30% gives
        ' 300. A zero amount or a zero percentage returns 0.
        Dim ritorno As Double = 0
        Try
            If Not importo = 0 And Not percentuale = 0 Then
                Dim importo_rata As Double = importo * percentuale / 100
                ritorno = Math.Round(importo_rata, 2, MidpointRounding.AwayFromZero)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return ritorno
    End Function

    ''' <summary>
    ''' Writes one FatturaPA 1.2 XML file into path, named by infoTestata.nome_fattura_elettronica.
    ''' Returns True only after the writer has been closed. When cessione_committente is True, the
    ''' seller and buyer blocks swap sources: the seller data comes from infoTestata and the buyer
    ''' data from infoAzienda. Amounts are written as absolute values, and several of those sign
    ''' changes and defaults are stored back into the objects passed in.
    ''' </summary>
    Public Function genera_Xmlperfatturaelettronica(ByVal infoAzienda As model_azienda, ByVal infoTestata As model_testata_documento, ByVal lstRighedoc As List(Of model_righeDocumenti), lstPagamenti As List(Of model_pagamenti), ByVal path As String, ByVal stileAsso As Boolean) As Boolean
        ' A folder picked under Mono is a path with "/" and its files are joined with "/"; the code's own "C:\dratezo_basedati" keeps "\".
        Dim separatore As String = If(path.Contains("/"), "/", "\")
        genera_Xmlperfatturaelettronica = False

        Dim xmldoc As XmlTextWriter = Nothing
        Dim xmlfilename As String
        Dim vat, taxcode As String
        Try

            ' The stylesheet is copied beside the XML so that the relative href in the processing
            ' instruction below resolves when the file is opened. stileAsso selects which of the
            ' two stylesheets is used, and an existing copy is kept rather than overwritten.
            If stileAsso = False Then
                If Not System.IO.File.Exists(path & separatore & "Schema_del_file_xml_FatturaPA_versione_1.2.xsl") Then
                    IO.File.Copy(System.Windows.Forms.Application.StartupPath + "\report\Schema_del_file_xml_FatturaPA_versione_1.2.xsl", path + separatore + "Schema_del_file_xml_FatturaPA_versione_1.2.xsl")
                End If
            Else

                If Not System.IO.File.Exists(path & separatore & "Schema_del_file_xml_FatturaPA_versione_1.2_1.xsl") Then
                    IO.File.Copy(System.Windows.Forms.Application.StartupPath + "\report\Schema_del_file_xml_FatturaPA_versione_1.2_1.xsl", path + separatore + "Schema_del_file_xml_FatturaPA_versione_1.2_1.xsl")
                End If
            End If
            vat = infoAzienda.partita_iva

            xmlfilename = path & separatore & infoTestata.nome_fattura_elettronica
            ' The writer creates or overwrites the target file. Encoding.UTF8 emits a byte-order
            ' mark before the declaration.
            xmldoc = New XmlTextWriter(xmlfilename, Encoding.UTF8)

            With xmldoc

                ' Passing True writes standalone="yes" into the XML declaration.
                .WriteStartDocument(True)

                .Formatting = System.Xml.Formatting.Indented
                .Indentation = 2

                If stileAsso = False Then
                    .WriteProcessingInstruction("xml-stylesheet", "type='text/xsl' href='Schema_del_file_xml_FatturaPA_versione_1.2.xsl'")
                Else
                    .WriteProcessingInstruction("xml-stylesheet", "type='text/xsl' href='Schema_del_file_xml_FatturaPA_versione_1.2_1.xsl'")
                End If


                ' Only the root carries the p prefix bound to the FatturaPA namespace. Children
                ' are started with a bare name, so they are written in no namespace, which is the
                ' unqualified form the schema expects. The xmlns attributes that follow add the ds
                ' and xsi declarations to the root.
                .WriteStartElement("p", "FatturaElettronica", "http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2")

                ' FPR12 must agree with the FormatoTrasmissione value written in the transmission
                ' data.
                .WriteAttributeString("versione", Nothing, "FPR12")
                .WriteAttributeString("xmlns:ds", "http://www.w3.org/2000/09/xmldsig#")
                .WriteAttributeString("xmlns:xsi", "http://www.w3.org/2001/XMLSchema-instance")

                .WriteStartElement("FatturaElettronicaHeader")

                'dati trasmissione
                .WriteStartElement("DatiTrasmissione")
                'dati trasmissione - trasmittente
                .WriteStartElement("IdTrasmittente")
                .WriteStartElement("IdPaese")
                .WriteString("IT")
                .WriteEndElement()

                .WriteStartElement("IdCodice")

                ' When both credentials are empty, IdCodice is the tax code of whoever issues the
                ' file: the counterparty in infoTestata when cessione_committente is True,
                ' otherwise the company.
                If infoAzienda.user_fattura_elettronica = "" And infoAzienda.password_fattura_elettronica = "" Then
                    'continua con codice fiscale
                    If infoTestata.cessione_committente = True Then
                        .WriteString(infoTestata.codice_fiscale)
                    Else

                        .WriteString(infoAzienda.codice_fiscale)
                    End If

                Else
                    'invia con intermediario
                    .WriteString("12345678901")
                End If

                .WriteEndElement()
                .WriteEndElement()

                'dati trasmissione - progressivo invio
                .WriteStartElement("ProgressivoInvio")
                Dim array1() As String
                Dim array2() As String
                ' The progressive number is the text between the first "_" and the next "." of the
                ' file name, so "X_00042.xml" gives "00042". A name without "_" makes array1(1)
                ' fail, and the method returns False through the handler.
                array1 = Split(infoTestata.nome_fattura_elettronica, "_")
                array2 = Split(array1(1), ".")

                .WriteString(array2(0))
                .WriteEndElement()


                'dati trasmissione - formato trasmissione
                .WriteStartElement("FormatoTrasmissione")
                .WriteString("FPR12")
                .WriteEndElement()

                'dati trasmissione - codice destinatario
                If infoTestata.cessione_committente = True Then
                    'codice destinatario siamo noi

                    .WriteStartElement("CodiceDestinatario")
                    ' In the swapped case the recipient code written is the company's own, and
                    ' seven zeros stand in when it is empty.
                    If infoAzienda.mio_codice_univoco = "" Then
                        .WriteString("0000000")
                    Else


                        .WriteString(Trim(infoAzienda.mio_codice_univoco))
                    End If
                    .WriteEndElement()
                Else


                    ' Otherwise the recipient code comes from the document, with the same
                    ' seven-zero default when it is empty.
                    If Not infoTestata.codicefe = "" Then
                        .WriteStartElement("CodiceDestinatario")
                        .WriteString(Trim(infoTestata.codicefe))
                        .WriteEndElement()
                    Else
                        .WriteStartElement("CodiceDestinatario")
                        .WriteString("0000000")
                        .WriteEndElement()
                    End If

                End If
                'dati trasmissione - email pec destinatario
                If Not infoTestata.emailfe = "" Then
                    ' PECDestinatario is written only when a PEC address is present, and it is
                    ' independent of the recipient code chosen above.
                    .WriteStartElement("PECDestinatario")
                    .WriteString(Trim(infoTestata.emailfe))
                    .WriteEndElement()
                End If
                .WriteEndElement() 'end dati trasmissione


                ' From here to the end of the header, each If cessione_committente pair follows
                ' one swap. The True branch fills the seller from infoTestata and the buyer from
                ' infoAzienda, and the False branch does the reverse.
                .WriteStartElement("CedentePrestatore")

                'dati cedente - dati anagrafici

                .WriteStartElement("DatiAnagrafici")
                ' In the swapped case the seller IdFiscaleIVA is written only when the
                ' counterparty has a VAT number, and no CodiceFiscale element is written for the
                ' seller.
                If infoTestata.cessione_committente = True Then
                    'codice destinatario siamo noi
                    If Not infoTestata.partita_iva = "" Then

                        .WriteStartElement("IdFiscaleIVA")
                        .WriteStartElement("IdPaese")
                        .WriteString("IT")
                        .WriteEndElement()

                        .WriteStartElement("IdCodice")
                        .WriteString(Trim(infoTestata.partita_iva))
                        .WriteEndElement()

                        .WriteEndElement()
                    End If
                Else

                    .WriteStartElement("IdFiscaleIVA")
                    .WriteStartElement("IdPaese")
                    .WriteString("IT")
                    .WriteEndElement()

                    .WriteStartElement("IdCodice")
                    .WriteString(Trim(infoAzienda.partita_iva))
                    .WriteEndElement()

                    .WriteEndElement()


                    If Not infoAzienda.codice_fiscale = "" Then

                        .WriteStartElement("CodiceFiscale")
                        .WriteString(Trim(idaziendagenerale.codice_fiscale))
                        .WriteEndElement()
                    End If

                End If



                .WriteStartElement("Anagrafica")
                .WriteStartElement("Denominazione")
                If infoTestata.cessione_committente = True Then
                    .WriteString(Replace(infoTestata.denominazione, vbCrLf, " "))
                Else
                    .WriteString(Replace(infoAzienda.denominazione, vbCrLf, " "))
                End If


                .WriteEndElement()
                .WriteEndElement() 'end anag

                ' RF04 is fixed for the swapped case. Otherwise the company's regime_fiscale is
                ' converted with ToString and written unchanged.
                .WriteStartElement("RegimeFiscale")
                If infoTestata.cessione_committente = True Then

                    .WriteString("RF04")
                Else

                    .WriteString(infoAzienda.regime_fiscale.ToString)
                End If

                .WriteEndElement() ' regime fiscale
                .WriteEndElement() ' end dati anagrafici

                'cedente sede
                .WriteStartElement("Sede")
                .WriteStartElement("Indirizzo")
                If infoTestata.cessione_committente = True Then

                    .WriteString(infoTestata.indirizzo)
                Else
                    .WriteString(infoAzienda.indirizzo)
                End If

                .WriteEndElement()

                .WriteStartElement("CAP")
                If infoTestata.cessione_committente = True Then
                    .WriteString(Trim(infoTestata.cap))
                Else

                    .WriteString(Trim(infoAzienda.cap))
                End If

                .WriteEndElement()
                .WriteStartElement("Comune")

                If infoTestata.cessione_committente = True Then
                    .WriteString(infoTestata.citta)
                Else

                    .WriteString(infoAzienda.citta)
                End If

                .WriteEndElement()
                .WriteStartElement("Provincia")

                If infoTestata.cessione_committente = True Then
                    .WriteString(Trim(infoTestata.prov))
                Else

                    .WriteString(Trim(infoAzienda.prov))
                End If

                .WriteEndElement()

                ' The seller's Nazione is "IT" in both cases, while the buyer's Nazione below can
                ' come from idpaesefe.
                .WriteStartElement("Nazione")

                .WriteString("IT")
                .WriteEndElement()

                .WriteEndElement()
                .WriteEndElement()

                ' The buyer block mirrors the seller block with the sources reversed. Only the
                ' non-swapped branch can write a CodiceFiscale or a foreign IdPaese for the buyer.
                .WriteStartElement("CessionarioCommittente")

                'dati cessionario - dati anagrafici

                .WriteStartElement("DatiAnagrafici")

                If infoTestata.cessione_committente = True Then
                    'cessionario siamo noi
                    If Not infoAzienda.partita_iva = "" Then
                        .WriteStartElement("IdFiscaleIVA")
                        .WriteStartElement("IdPaese")
                        .WriteString("IT")
                        .WriteEndElement()
                        .WriteStartElement("IdCodice")
                        .WriteString(Trim(infoAzienda.partita_iva))
                        .WriteEndElement()

                        .WriteEndElement()
                    End If

                Else

                    If Not infoTestata.partita_iva = "" Then

                        .WriteStartElement("IdFiscaleIVA")
                        .WriteStartElement("IdPaese")
                        ' An empty idpaesefe defaults to "IT" here and in the buyer's Nazione
                        ' below.
                        If infoTestata.idpaesefe = "" Then
                            .WriteString("IT")
                        Else
                            .WriteString(Trim(infoTestata.idpaesefe))
                        End If

                        .WriteEndElement()
                        .WriteStartElement("IdCodice")
                        .WriteString(Trim(infoTestata.partita_iva))
                        .WriteEndElement()

                        .WriteEndElement()
                    End If


                    If Not infoTestata.codice_fiscale = "" Then

                        .WriteStartElement("CodiceFiscale")
                        .WriteString(Trim(infoTestata.codice_fiscale))
                        .WriteEndElement()

                    End If


                End If

                .WriteStartElement("Anagrafica")
                .WriteStartElement("Denominazione")

                If infoTestata.cessione_committente = True Then
                    .WriteString(infoAzienda.denominazione)
                Else
                    .WriteString(infoTestata.denominazione)
                End If


                .WriteEndElement()
                .WriteEndElement() 'end anag
                .WriteEndElement() 'end datianagrafici

                'id sede
                .WriteStartElement("Sede")
                .WriteStartElement("Indirizzo")
                If infoTestata.cessione_committente = True Then
                    .WriteString(infoAzienda.indirizzo)
                Else
                    .WriteString(infoTestata.indirizzo)
                End If

                .WriteEndElement()
                .WriteStartElement("CAP")
                If infoTestata.cessione_committente = True Then
                    .WriteString(Trim(infoAzienda.cap))
                Else
                    .WriteString(Trim(infoTestata.cap))
                End If

                .WriteEndElement()
                .WriteStartElement("Comune")
                If infoTestata.cessione_committente = True Then
                    .WriteString(infoAzienda.citta)
                Else
                    .WriteString(infoTestata.citta)
                End If

                .WriteEndElement()
                .WriteStartElement("Provincia")
                If infoTestata.cessione_committente = True Then
                    .WriteString(Trim(infoAzienda.prov))
                Else
                    .WriteString(Trim(infoTestata.prov))
                End If

                .WriteEndElement()
                .WriteStartElement("Nazione")
                If infoTestata.cessione_committente = True Then

                    .WriteString("IT")
                Else


                    If infoTestata.idpaesefe = "" Then
                        .WriteString("IT")
                    Else
                        .WriteString(Trim(infoTestata.idpaesefe))
                    End If
                End If

                .WriteEndElement()

                .WriteEndElement()
                .WriteEndElement()

                ' SoggettoEmittente CC is added only in the swapped case, after both party blocks
                ' and before the header is closed.
                If infoTestata.cessione_committente = True Then
                    .WriteStartElement("SoggettoEmittente")
                    .WriteString("CC")
                    .WriteEndElement()
                End If
                .WriteEndElement() 'end header

                'fattura elettroncia - body
                .WriteStartElement("FatturaElettronicaBody")

                ' dati generali
                .WriteStartElement("DatiGenerali")

                .WriteStartElement("DatiGeneraliDocumento")
                ' TipoDocumento is copied as given, so codice_fattura_elettronica must already
                ' hold the schema code.
                .WriteStartElement("TipoDocumento")
                .WriteString(infoTestata.codice_fattura_elettronica)
                .WriteEndElement()

                .WriteStartElement("Divisa")
                .WriteString("EUR")
                .WriteEndElement()


                .WriteStartElement("Data")
                .WriteString(infoTestata.data_documento.ToString("yyyy-MM-dd"))
                .WriteEndElement()
                'gestione numeri progressivi
                Dim numero_doc As String

                ' The letter is appended after a slash, so number 15 with letter "A" is written as
                ' "15/A". importa_xml does not reverse this exactly, because it splits a number
                ' into its digits and its other characters.
                numero_doc = infoTestata.numero_documento

                If Not infoTestata.lettera = "" Then
                    numero_doc = numero_doc & "/" & infoTestata.lettera
                End If

                .WriteStartElement("Numero")
                .WriteString(numero_doc)

                .WriteEndElement()

                If Not infoTestata.tipo_ritenuta = "" Then
                    'dati ritenuta inizio
                    .WriteStartElement("DatiRitenuta")
                    .WriteStartElement("TipoRitenuta")
                    Dim ardatiritenuta() As String
                    ' Only the text before the first dash is written, so a value such as "RT02 -
                    ' description" writes "RT02". Without a dash the whole trimmed string is
                    ' written.
                    ardatiritenuta = Split(infoTestata.tipo_ritenuta, "-")
                    .WriteString(Trim(ardatiritenuta(0).ToString))
                    .WriteEndElement()
                    'importo ritenuta
                    .WriteStartElement("ImportoRitenuta")
                    ' Negative amounts are made positive here and stored back into infoTestata, so
                    ' a later caller sees the positive value.
                    If infoTestata.totale_ritenuta_acconto < 0 Then
                        infoTestata.totale_ritenuta_acconto = infoTestata.totale_ritenuta_acconto * -1
                    End If
                    Dim numero As String = ""
                    ' N2 follows the current culture. With dot grouping and comma decimals, 1234.5
                    ' becomes "1.234,50", then "1234,50", then "1234.50", the plain form the XML
                    ' expects. Every amount below repeats this three-step pattern.
                    numero = infoTestata.totale_ritenuta_acconto.ToString("N2")
                    numero = Replace(numero, ".", "")
                    .WriteString(Replace(numero, ",", "."))
                    .WriteEndElement()

                    'aliquota ritenuta
                    .WriteStartElement("AliquotaRitenuta")
                    numero = ""
                    If infoTestata.ritenuta_acconto < 0 Then
                        infoTestata.ritenuta_acconto = infoTestata.ritenuta_acconto * -1
                    End If
                    numero = infoTestata.ritenuta_acconto.ToString("N2")
                    numero = Replace(numero, ".", "")
                    .WriteString(Replace(numero, ",", "."))
                    .WriteEndElement()

                    'causale ritenuta
                    .WriteStartElement("CausalePagamento")
                    Dim arrcausale() As String
                    arrcausale = Split(infoTestata.codice_causale_pagamento_ritenuta, "-")
                    .WriteString(Trim(arrcausale(0).ToString))
                    .WriteEndElement()

                    .WriteEndElement()
                    'dati ritenuta fine
                End If
                'dati bollo inizio
                If infoTestata.bolli > 0 Then


                    ' The stamp-duty block is written only when bolli is positive, and
                    ' BolloVirtuale is always "SI".
                    .WriteStartElement("DatiBollo")
                    .WriteStartElement("BolloVirtuale")
                    .WriteString("SI")
                    .WriteEndElement()

                    .WriteStartElement("ImportoBollo")
                    Dim numero As String = ""
                    numero = infoTestata.bolli.ToString("N2")
                    numero = Replace(numero, ".", "")
                    .WriteString(Replace(numero, ",", "."))

                    .WriteEndElement()

                    .WriteEndElement()
                End If
                'dati bollo fine

                'dati cassa
                If Not infoTestata.tipo_cassa = "" Then
                    'dati cassa
                    .WriteStartElement("DatiCassaPrevidenziale")
                    'tipo cassa
                    .WriteStartElement("TipoCassa")
                    ' The cassa type is the text before the first dash, as with the withholding
                    ' type above.
                    Dim ardatiritenuta() As String
                    ardatiritenuta = Split(infoTestata.tipo_cassa, "-")
                    .WriteString(Trim(ardatiritenuta(0).ToString))
                    .WriteEndElement()

                    .WriteStartElement("AlCassa")
                    Dim numero As String = ""
                    numero = infoTestata.percentuale_cassa.ToString("N2")
                    numero = Replace(numero, ".", "")
                    .WriteString(Replace(numero, ",", "."))

                    .WriteEndElement()


                    ' ImportoContributoCassa is taken from ritenuta_enasarco, the field that
                    ' importa_xml fills with the recomputed contribution, made positive first.
                    .WriteStartElement("ImportoContributoCassa")
                    numero = ""
                    If infoTestata.ritenuta_enasarco < 0 Then
                        infoTestata.ritenuta_enasarco = infoTestata.ritenuta_enasarco * -1
                    End If

                    numero = infoTestata.ritenuta_enasarco.ToString("N2")
                    numero = Replace(numero, ".", "")
                    .WriteString(Replace(numero, ",", "."))

                    .WriteEndElement()


                    .WriteStartElement("ImponibileCassa")
                    numero = ""
                    numero = infoTestata.imponibileCassaCalcolo.ToString("N2")
                    numero = Replace(numero, ".", "")
                    .WriteString(Replace(numero, ",", "."))

                    .WriteEndElement()

                    .WriteStartElement("AliquotaIVA")
                    numero = ""
                    numero = infoTestata.percentuale_iva_cassa.ToString("N2")
                    numero = Replace(numero, ".", "")
                    .WriteString(Replace(numero, ",", "."))

                    .WriteEndElement()
                    ' Natura belongs only to a zero cassa VAT rate. The schema allows no
                    ' RiferimentoNormativo in this block (only in DatiRiepilogo).
                    If infoTestata.percentuale_iva_cassa = 0 Then

                        .WriteStartElement("Natura")
                        .WriteString(infoTestata.codiva_cassa)
                        .WriteEndElement()
                    End If

                    .WriteEndElement()
                End If
                'dati cassa fine

                'totale documento
                .WriteStartElement("ImportoTotaleDocumento")
                ' The document total is written as a positive value and the change is kept in
                ' infoTestata.
                If infoTestata.totale < 0 Then
                    infoTestata.totale = infoTestata.totale * -1
                End If
                Dim numer As String = ""
                numer = infoTestata.totale.ToString("N2")
                numer = Replace(numer, ".", "")
                .WriteString(Replace(numer, ",", "."))
                .WriteEndElement()


                ' Arrotondamento is written only when nonzero and keeps its sign, unlike the other
                ' amounts.
                If Not infoTestata.arrotonda = 0 Then

                    .WriteStartElement("Arrotondamento")
                    numer = ""
                    numer = infoTestata.arrotonda.ToString("N2")
                    numer = Replace(numer, ".", "")
                    .WriteString(Replace(numer, ",", "."))
                    .WriteEndElement()

                End If


                'causali fattura
                If infoTestata.usa_di = True Then
                    'utilizzo dichiarazione intento
                    If Not infoTestata.annotazione_anagrafica = "" Then
                        ' The declaration-of-intent text is used only when usa_di is True and the
                        ' text is not empty.
                        .WriteStartElement("Causale")
                        .WriteString(infoTestata.annotazione_anagrafica)
                        .WriteEndElement()
                    End If

                End If

                ' A fixed Causale line is added whenever conai is set, independently of the other
                ' Causale lines.
                If infoTestata.conai = True Then
                    .WriteStartElement("Causale")
                    .WriteString("Contributo CONAI assolto ove dvuto")
                    .WriteEndElement()

                End If

                If infoTestata.fattura_agricola = True Then

                    ' Fixed Causale text for agricultural invoices. In the swapped case a second
                    ' Causale line follows, so both texts can be present together.
                    .WriteStartElement("Causale")
                    .WriteString("Assolve gli obblighi di cui all'art. 62, comma 1, del decreto legge 24 gennaio 2012, n. 1, convertito, con modificazioni, dalla legge 24 marzo 2012, n. 27")
                    .WriteEndElement()
                End If

                If infoTestata.cessione_committente = True And infoTestata.fattura_agricola = True Then
                    .WriteStartElement("Causale")
                    .WriteString("MERCE ACQUISTATA DA AGRICOLTORE CHE SI DICHIARA ESONERATO DALL'OBBLIGO DELLA FATTURAZIONE AI SENSI DELL.34 COMMA 6, DPR 633/72")
                    .WriteEndElement()

                End If

                'luogo destinazione u pubbliche amministrazione
                If Not infoTestata.denominazione_dest = "" Then
                    ' Destination data is packed into one Causale line: the name followed by each
                    ' non-empty address part, separated by spaces.
                    .WriteStartElement("Causale")
                    Dim cariche As String = infoTestata.denominazione_dest
                    If Not infoTestata.indirizzo_dest = "" Then
                        cariche = cariche & " " & infoTestata.indirizzo_dest
                    End If
                    If Not infoTestata.cap_dest = "" Then
                        cariche = cariche & " " & infoTestata.cap_dest
                    End If

                    If Not infoTestata.citta_dest = "" Then
                        cariche = cariche & " " & infoTestata.citta_dest
                    End If

                    If Not infoTestata.prov_dest = "" Then
                        cariche = cariche & " " & infoTestata.prov_dest
                    End If
                    .WriteString(cariche)
                    .WriteEndElement()
                End If

                ' This closes DatiGeneraliDocumento. The order, reception and delivery-note blocks
                ' that follow are its siblings inside DatiGenerali.
                .WriteEndElement()
                Dim numindex As Integer = 0
                Dim rifordacq As String = ""
                'dati ordine acquisto
                For i = 0 To lstRighedoc.Count - 1
                    numindex = numindex + 1
                    If Not lstRighedoc.Item(i).posizione = "" Then
                        If rifordacq <> lstRighedoc.Item(i).posizione Then
                            .WriteStartElement("DatiOrdineAcquisto")
                            .WriteStartElement("RiferimentoNumeroLinea")
                            .WriteString(numindex)
                            .WriteEndElement()

                            .WriteStartElement("IdDocumento")
                            .WriteString(lstRighedoc.Item(i).posizione)
                            .WriteEndElement()

                            .WriteEndElement()
                            rifordacq = lstRighedoc.Item(i).posizione
                        End If
                    End If

                Next

                'dati ricezione
                If Not infoTestata.id_protocollo = "" And IsDate(infoTestata.data_protocollo) Then

                    ' Reception data is written only when the protocol id is non-empty and
                    ' data_protocollo is recognised by IsDate.
                    .WriteStartElement("DatiRicezione")
                    .WriteStartElement("IdDocumento")
                    .WriteString(infoTestata.id_protocollo)
                    .WriteEndElement()

                    Dim data As Date
                    data = infoTestata.data_protocollo
                    .WriteStartElement("Data")
                    .WriteString(data.ToString("yyyy-MM-dd"))
                    .WriteEndElement()
                    .WriteEndElement()
                End If

                'dati ddt
                If Not infoTestata.note_ddt = "" Then
                    ' note_ddt holds entries such as number]date joined by "}", the same form
                    ' importa_xml builds. Each entry becomes one DatiDDT, and its date text is
                    ' converted to Date under the current culture. An entry without "]" or with an
                    ' unreadable date raises an exception, and the method returns False.
                    Dim ddt() As String = infoTestata.note_ddt.Split("}")

                    If ddt.Count > 0 Then

                        Dim rigadett As String
                        Dim rigesplittata() As String
                        For Each rigadett In ddt
                            rigesplittata = rigadett.Split("]")
                            .WriteStartElement("DatiDDT")
                            .WriteStartElement("NumeroDDT")
                            .WriteString(rigesplittata(0))
                            .WriteEndElement()

                            .WriteStartElement("DataDDT")
                            Dim data2 As Date
                            data2 = rigesplittata(1)

                            .WriteString(data2.ToString("yyyy-MM-dd"))
                            .WriteEndElement()

                            .WriteEndElement()
                        Next
                    End If
                End If
                'fine dati ddt
                .WriteEndElement()

                ' dati beni servizi
                .WriteStartElement("DatiBeniServizi")

                Dim codice_iva As String = ""
                Dim descrizione_iva As String = ""
                Dim aliquota_iva As Double
                Dim fk_iva As Integer

                ' lstiva collects one summary entry per VAT key. It is filled while the rows are
                ' written and is emitted afterwards as DatiRiepilogo.
                Dim lstiva As New List(Of model_riepilogoIva)
                ' dati riepilogo da righe caso od cassa previdenziale

                If Not infoTestata.fk_ivacassa = Nothing Then
                    ' When the header has a cassa VAT key, its summary entry is created first. The
                    ' contribution is its taxable amount and totaleIvacassa its tax, and rows with
                    ' the same key are later added to this entry.
                    Dim ivac As New model_riepilogoIva
                    ivac.fk_iva = infoTestata.fk_ivacassa
                    ivac.codice_iva = infoTestata.codiva_cassa
                    ivac.descrizione_iva = infoTestata.rif_normativo_cassa
                    ivac.iva = infoTestata.percentuale_iva_cassa
                    ivac.totale_imponibile = infoTestata.ritenuta_enasarco
                    ivac.totale_imposta = infoTestata.totaleIvacassa

                    lstiva.Add(ivac)
                    ivac = Nothing
                End If


                For d = 0 To lstRighedoc.Count - 1
                    ' Each row becomes one DettaglioLinee, numbered from 1 in list order.
                    .WriteStartElement("DettaglioLinee")

                    .WriteStartElement("NumeroLinea")
                    .WriteString(d + 1)
                    .WriteEndElement()
                    .WriteStartElement("CodiceArticolo")
                    .WriteStartElement("CodiceTipo")
                    .WriteString("INTERNO")
                    .WriteEndElement()

                    .WriteStartElement("CodiceValore")

                    ' Rows without an article code, such as note lines, are written with the fixed
                    ' value "(NOTA)".
                    If Not lstRighedoc.Item(d).codice_articolo = "" Then
                        .WriteString(lstRighedoc.Item(d).codice_articolo)

                    Else
                        .WriteString("(NOTA)")
                    End If

                    .WriteEndElement()
                    .WriteEndElement()


                    .WriteStartElement("Descrizione")
                    ' Line breaks become spaces and apostrophes are removed from the description
                    ' before it is written.
                    Dim descrizioneitem As String = Replace(lstRighedoc.Item(d).descrizione_articolo, vbCrLf, " ")
                    descrizioneitem = Replace(descrizioneitem, "'", "")
                    .WriteString(descrizioneitem)
                    .WriteEndElement()

                    .WriteStartElement("Quantita")

                    Dim qta As Double
                    Dim numero1 As String = ""
                    ' The quantity is the net weight, or the package count when conteggio_acolli
                    ' is set, always as an absolute value.
                    If lstRighedoc.Item(d).conteggio_acolli = False Then
                        qta = Math.Abs(lstRighedoc.Item(d).peso_netto)
                    Else
                        qta = Math.Abs(lstRighedoc.Item(d).colli)
                    End If

                    ' A quantity precision of 0 or 1 is raised to 2 and stored in infoAzienda, so
                    ' later rows and later callers see 2.
                    If infoAzienda.decimali_qta = 0 Then
                        infoAzienda.decimali_qta = 2
                    End If
                    If infoAzienda.decimali_qta = 1 Then
                        infoAzienda.decimali_qta = 2
                    End If


                    ' For example, "N3" writes 2.5 as "2.500" once the separators are swapped. The
                    ' unit price below uses infoAzienda.decimali in the same way.
                    numero1 = qta.ToString("N" & infoAzienda.decimali_qta)
                    numero1 = Replace(numero1, ".", "")
                    .WriteString(Replace(numero1, ",", "."))

                    .WriteEndElement()

                    If Not lstRighedoc.Item(d).um = "" Then


                        .WriteStartElement("UnitaMisura")
                        .WriteString(lstRighedoc.Item(d).um)
                        .WriteEndElement()
                    End If


                    .WriteStartElement("PrezzoUnitario")
                    Dim numero As String = ""

                    numero = lstRighedoc.Item(d).prezzo_netto.ToString("N" & infoAzienda.decimali)
                    numero = Replace(numero, ".", "")
                    .WriteString(Replace(numero, ",", "."))

                    .WriteEndElement()

                    ' The percent sign is removed and each "+" piece that is above zero becomes
                    ' its own SC discount element. Zero pieces are skipped.
                    If Not lstRighedoc.Item(d).sconto = "" Then

                        Dim sconti As String
                        sconti = Replace(lstRighedoc.Item(d).sconto, "%", "")
                        Dim itemsconto() As String = sconti.Split("+")
                        Dim numerostring As String
                        Dim iperc As Double

                        For Each numerostring In itemsconto
                            ' The implicit conversion follows the current culture. A piece that
                            ' cannot be read as a number raises an exception, and the method
                            ' returns False through the handler.
                            iperc = numerostring
                            If iperc > 0 Then

                                .WriteStartElement("ScontoMaggiorazione")
                                .WriteStartElement("Tipo")
                                .WriteString("SC")
                                .WriteEndElement()

                                .WriteStartElement("Percentuale")
                                numero = ""
                                numero = iperc.ToString("N2")
                                numero = Replace(numero, ".", "")
                                .WriteString(Replace(numero, ",", "."))
                                .WriteEndElement()
                                .WriteEndElement()

                            End If
                        Next


                    End If

                    .WriteStartElement("PrezzoTotale")
                    numero = ""

                    ' When the unit price is positive, a negative line amount is made positive and
                    ' stored back into the row, so the summary below adds the positive value.
                    If lstRighedoc.Item(d).prezzo_netto > 0 And lstRighedoc.Item(d).importo_netto < 0 Then
                        lstRighedoc.Item(d).importo_netto = lstRighedoc.Item(d).importo_netto * -1
                    End If

                    numero = lstRighedoc.Item(d).importo_netto.ToString("N2")
                    numero = Replace(numero, ".", "")
                    .WriteString(Replace(numero, ",", "."))
                    .WriteEndElement()

                    'aliquotaIVA
                    If lstRighedoc.Item(d).fk_iva = 0 And fk_iva <> 0 Then
                        lstRighedoc.Item(d).fk_iva = fk_iva
                        lstRighedoc.Item(d).codice_iva = codice_iva
                        lstRighedoc.Item(d).descrizione_iva = descrizione_iva.ToString
                        lstRighedoc.Item(d).iva = aliquota_iva
                    End If
                    .WriteStartElement("AliquotaIVA")
                    numero = ""
                    numero = lstRighedoc.Item(d).iva.ToString("N2")
                    numero = Replace(numero, ".", "")
                    .WriteString(Replace(numero, ",", "."))

                    .WriteEndElement()

                    'ritenuta
                    If lstRighedoc.Item(d).ritenuta = True Then
                        .WriteStartElement("Ritenuta")
                        .WriteString("SI")
                        .WriteEndElement()
                    End If

                    ' Natura is required for a zero-rate row, and its value is the row's
                    ' codice_iva.
                    If lstRighedoc.Item(d).iva = 0 Then
                        .WriteStartElement("Natura")
                        .WriteString(lstRighedoc.Item(d).codice_iva)
                        .WriteEndElement()
                    End If

                    ' When totale_enasarco is positive, the same AltriDatiGestionali block is
                    ' written inside every line.
                    If infoTestata.totale_enasarco > 0 Then
                        ' enasarco
                        .WriteStartElement("AltriDatiGestionali")
                        .WriteStartElement("TipoDato")
                        .WriteString("CASSA PREV")
                        .WriteEndElement()

                        .WriteStartElement("RiferimentoTesto")
                        .WriteString("TC07 - ENASARCO")
                        .WriteEndElement()

                        .WriteStartElement("RiferimentoNumero")
                        numero = ""
                        numero = infoTestata.totale_enasarco.ToString("N2")
                        numero = Replace(numero, ".", "")
                        .WriteString(Replace(numero, ",", "."))
                        .WriteEndElement()

                        .WriteEndElement()
                    End If
                    .WriteEndElement()

                    ' Rows are merged into summary entries by fk_iva. For example, rows with keys
                    ' 5, 5 and 7 and amounts 100, 50 and 30 give one entry of 150 for key 5 and
                    ' one of 30 for key 7, added to the cassa entry if the cassa key is also 5.
                    Dim trovato_aliquota As Boolean = False
                    'riepilogo iva
                    For f = 0 To lstiva.Count - 1
                        ' A row whose fk_iva is 0 (Nothing for an Integer) never matches, so each
                        ' such row gets its own summary entry.
                        If Not lstRighedoc.Item(d).fk_iva = Nothing Then


                            If lstiva(f).fk_iva = lstRighedoc.Item(d).fk_iva Then

                                lstiva(f).totale_imponibile = lstiva(f).totale_imponibile + lstRighedoc.Item(d).importo_netto
                                lstiva(f).totale_imposta = lstiva(f).totale_imposta + lstRighedoc.Item(d).imposta
                                trovato_aliquota = True
                                Exit For
                            End If
                        End If
                    Next

                    If trovato_aliquota = False Then
                        Dim iva As New model_riepilogoIva
                        iva.fk_iva = lstRighedoc.Item(d).fk_iva
                        iva.codice_iva = lstRighedoc.Item(d).codice_iva
                        iva.descrizione_iva = lstRighedoc.Item(d).descrizione_iva
                        iva.iva = lstRighedoc.Item(d).iva
                        iva.totale_imponibile = lstRighedoc.Item(d).importo_netto
                        iva.totale_imposta = lstRighedoc.Item(d).imposta
                        lstiva.Add(iva)
                        iva = Nothing

                    End If

                Next


                'riepilogo iva cassa

                For d = 0 To lstiva.Count - 1
                    ' One DatiRiepilogo is written per entry, in the order the entries were added,
                    ' so the cassa entry comes first when it exists.
                    .WriteStartElement("DatiRiepilogo")
                    .WriteStartElement("AliquotaIVA")
                    Dim numero As String = ""
                    numero = lstiva.Item(d).iva.ToString("N2")
                    numero = Replace(numero, ".", "")
                    .WriteString(Replace(numero, ",", "."))

                    .WriteEndElement()
                    If lstiva.Item(d).iva = 0 Then

                        .WriteStartElement("Natura")
                        .WriteString(lstiva.Item(d).codice_iva)
                        .WriteEndElement()

                    End If

                    .WriteStartElement("ImponibileImporto")
                    numero = ""
                    ' The taxable and tax amounts are written as absolute values, and the sign
                    ' change is stored in the summary entry.
                    If lstiva.Item(d).totale_imponibile < 0 Then
                        lstiva.Item(d).totale_imponibile = lstiva.Item(d).totale_imponibile * -1
                    End If
                    numero = lstiva.Item(d).totale_imponibile.ToString("N2")
                    numero = Replace(numero, ".", "")
                    .WriteString(Replace(numero, ",", "."))
                    .WriteEndElement()

                    .WriteStartElement("Imposta")
                    numero = ""
                    If lstiva.Item(d).totale_imposta < 0 Then
                        lstiva.Item(d).totale_imposta = lstiva.Item(d).totale_imposta * -1
                    End If
                    numero = lstiva.Item(d).totale_imposta.ToString("N2")
                    numero = Replace(numero, ".", "")
                    .WriteString(Replace(numero, ",", "."))
                    .WriteEndElement()

                    'vare da anagrafica aziendale
                    If Not infoTestata.esigibilita_iva = "" Then
                        ' Esigibilità is written in every summary as the code before the first
                        ' dash of the header value.
                        .WriteStartElement("EsigibilitaIVA")
                        Dim arrdatiesig() As String
                        arrdatiesig = Split(infoTestata.esigibilita_iva, "-")
                        .WriteString(Trim(arrdatiesig(0).ToString))
                        .WriteEndElement()
                    End If

                    ' For zero-rate entries, RiferimentoNormativo carries descrizione_iva. For the
                    ' cassa entry this comes from rif_normativo_cassa.
                    If lstiva.Item(d).iva = 0 Then
                        .WriteStartElement("RiferimentoNormativo")
                        .WriteString(lstiva.Item(d).descrizione_iva)
                        .WriteEndElement()
                    End If

                    .WriteEndElement()
                Next

                .WriteEndElement()
                ' fine dati beni servizi

                If Not IsNothing(lstPagamenti) Then
                    ' dati pagamento

                    .WriteStartElement("DatiPagamento")

                    ' CondizioniPagamento is TP01 when any instalment falls due on a date other
                    ' than the document date, and TP02 otherwise, including when the list is
                    ' empty. An empty list still writes DatiPagamento with this element alone.
                    .WriteStartElement("CondizioniPagamento")
                    'condizione del pagamento logica iva esigibilita
                    ' di base il documento è esigibile immediatamente
                    Dim ritardi As Boolean = False

                    For i = 0 To lstPagamenti.Count - 1
                        If lstPagamenti.Item(i).scadenza <> infoTestata.data_documento Then
                            ritardi = True
                            Exit For
                        End If
                    Next

                    If ritardi = True Then
                        .WriteString("TP01")
                    Else
                        .WriteString("TP02")
                    End If
                    .WriteEndElement()


                    If lstPagamenti.Count > 0 Then
                        ''default pagamento da anagrafica o preso dopo
                        For i = 0 To lstPagamenti.Count - 1
                            ' One DettaglioPagamento is written per instalment, with its due date,
                            ' its entrate amount and the bank data.
                            .WriteStartElement("DettaglioPagamento")

                            .WriteStartElement("ModalitaPagamento")
                            ' An empty method defaults to MP02. Otherwise the text must match one
                            ' of the labels below exactly, including case; an unmatched label
                            ' leaves ModalitaPagamento empty.
                            If lstPagamenti.Item(i).modalita_pagamento = "" Then
                                .WriteString("MP02")
                            Else

                                If lstPagamenti.Item(i).modalita_pagamento = "Contanti" Then
                                    .WriteString("MP01")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "Assegno" Then
                                    .WriteString("MP02")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "Assegno circolare" Then
                                    .WriteString("MP03")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "Contanti presso Tesoreria" Then
                                    .WriteString("MP04")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "Bonifico" Then
                                    .WriteString("MP05")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "Vaglia cambiario" Then
                                    .WriteString("MP06")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "Bollettino bancario" Then
                                    .WriteString("MP07")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "Carta di pagamento" Then
                                    .WriteString("MP08")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "RID" Then
                                    .WriteString("MP09")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "RID utenze" Then
                                    .WriteString("MP10")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "RID veloce" Then
                                    .WriteString("MP11")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "Riba" Then
                                    .WriteString("MP12")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "MAV" Then
                                    .WriteString("MP13")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "Quietanza erario" Then
                                    .WriteString("MP14")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "Giroconto su conti di contabilità speciale" Then
                                    .WriteString("MP15")
                                End If
                                If lstPagamenti.Item(i).modalita_pagamento = "Domiciliazione bancaria" Then
                                    .WriteString("MP16")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "Domiciliazione postale" Then
                                    .WriteString("MP17")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "Bollettino di c/c postale" Then
                                    .WriteString("MP18")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "SEPA Direct Debit" Then
                                    .WriteString("MP19")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "SEPA Direct Debit CORE" Then
                                    .WriteString("MP20")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "SEPA Direct Debit B2B" Then
                                    .WriteString("MP21")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "Trattenuta su somme già riscosse" Then
                                    .WriteString("MP22")
                                End If

                                If lstPagamenti.Item(i).modalita_pagamento = "PagoPA" Then
                                    .WriteString("MP23")
                                End If

                            End If

                            .WriteEndElement()

                            .WriteStartElement("DataScadenzaPagamento")
                            .WriteString(lstPagamenti.Item(i).scadenza.ToString("yyyy-MM-dd"))
                            .WriteEndElement()

                            .WriteStartElement("ImportoPagamento")
                            Dim numero As String = ""
                            numero = lstPagamenti.Item(i).entrate.ToString("N2")
                            numero = Replace(numero, ".", "")
                            .WriteString(Replace(numero, ",", "."))
                            .WriteEndElement()

                            ' IBAN and BIC are written only when the document has a bank key, and
                            ' each only when it is non-empty.
                            If infoTestata.fk_banca > 0 Then
                                If Not infoTestata.iban = "" Then
                                    .WriteStartElement("IBAN")
                                    .WriteString(infoTestata.iban)
                                    .WriteEndElement()
                                End If
                                If Not infoTestata.bic = "" Then
                                    .WriteStartElement("BIC")
                                    .WriteString(infoTestata.bic)
                                    .WriteEndElement()
                                End If

                            End If

                            .WriteEndElement()
                        Next
                    End If
                    .WriteEndElement()

                End If

                'allegati
                If Not infoTestata.pathallegatofilefe = "" Then
                    ' The attachment is embedded only if the file exists. Its name is stored
                    ' without the folder and its full contents are written as Base64.
                    If System.IO.File.Exists(infoTestata.pathallegatofilefe) Then

                        .WriteStartElement("Allegati")
                        .WriteStartElement("NomeAttachment")
                        Dim infofile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(infoTestata.pathallegatofilefe)

                        .WriteString(infofile.Name)
                        .WriteEndElement()

                        .WriteStartElement("Attachment")
                        Dim bytedoc() As Byte = System.IO.File.ReadAllBytes(infoTestata.pathallegatofilefe)
                        .WriteString(Convert.ToBase64String(bytedoc))
                        .WriteEndElement()

                        .WriteEndElement()
                    End If
                End If

                ' These close FatturaElettronicaBody and the root. WriteEndDocument would close
                ' any element still open.
                .WriteEndElement()
                .WriteEndElement()
                .WriteEndDocument()

                xmldoc.Close()
            End With
            ' True is set only after the writer has been closed, so a True result means the file
            ' was fully written.
            genera_Xmlperfatturaelettronica = True
        Catch ex As Exception
            ' On failure the writer is closed and the method returns False. The partly written
            ' file is not deleted.
            If xmldoc IsNot Nothing Then xmldoc.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            genera_Xmlperfatturaelettronica = False
        End Try
        Return genera_Xmlperfatturaelettronica
    End Function
    ' calcolo ritenuta cassa

    Public Function calcola_imponibile_cassa(ByVal percCassa As Double, ByVal ImpCassa As Double) As Double
        ' Cassa contribution as base times rate, rounded to 2 decimals. For example, 1000 at 4%
        ' gives 40. A zero base or a zero rate returns 0.
        Dim ritorno As Double = 0
        Try
            If Not ImpCassa = 0 And Not percCassa = 0 Then
                Dim imposta As Double = ImpCassa * percCassa / 100
                imposta = Math.Round(imposta, 2, MidpointRounding.AwayFromZero)
                ritorno = imposta
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return ritorno
    End Function

    ''' <summary>
    ''' With a zero rate or a zero amount, 0 is returned. For example,
    ''' 40 at 22% gives 8.80.
    ''' </summary>
    Public Function calcola_imposta_cassa(ByVal impCassa As Double, ByVal percIvaCassa As Double) As Double
        Dim ritorno As Double = 0
        Try
            If Not impCassa = 0 And Not percIvaCassa = 0 Then
                Dim imposta As Double = impCassa * percIvaCassa / 100
                imposta = Math.Round(imposta, 2, MidpointRounding.AwayFromZero)
                ritorno = imposta
            Else
                ritorno = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            ritorno = 0
        End Try
        Return ritorno
    End Function

    Public Function calcola_imponibile_ritenuta(ByVal percRitenuta As Double, ByVal Impritenuta As Double, ByVal percImp As Double) As Double
        Dim ritorno As Double = 0
        Try
            ' A two-step withholding. First the share of the base that is subject to withholding
            ' is taken, then the withholding rate is applied to that share, with rounding after
            ' each step. For example, 1000 with a 50% share at 20% gives 500 and then 100. A zero
            ' in any input returns 0.
            If Not percRitenuta = 0 And Not Impritenuta = 0 And Not percImp = 0 Then
                Dim imposta As Double = Impritenuta * percImp / 100
                imposta = Math.Round(imposta, 2, MidpointRounding.AwayFromZero)
                Dim importo As Double = imposta * percRitenuta / 100
                importo = Math.Round(importo, 2, MidpointRounding.AwayFromZero)

                ritorno = importo
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return ritorno
    End Function

    ''' <summary>
    ''' Reads a FatturaPA file. Supplier data goes into a new anagrafica, the header into a new
    ''' testata, and the lines and payment instalments into new lists. The amounts are then
    ''' recomputed with this module's helpers rather than taken from the file totals. The ByRef
    ''' outputs are replaced only after all steps succeed, so on failure the caller keeps its
    ''' previous objects and gets False. objAzienda is used only for the discounted-price precision.
    ''' </summary>
    Public Function importa_xml(
                                    ByVal filexml As String,
                                    ByVal objAzienda As model_azienda,
                                    ByRef objAnag As model_anagrafica,
                                    ByRef objTestata As model_testata_documento,
                                    ByRef objlistRigheDoc As List(Of model_righeDocumenti),
                                    ByRef objlistRighePag As List(Of model_pagamenti)) As Boolean
        importa_xml = False
        Dim filecorpo As System.IO.FileStream = Nothing
        Try
            Dim importoritenuta As Double = 0
            Dim doc As New XmlDocument
            ' With no resolver, loading does not fetch external resources such as a DTD referenced
            ' by the file.
            doc.XmlResolver = Nothing

            ' The stream is closed explicitly once parsing is done and again in the handler,
            ' because it is not wrapped in a Using block.
            filecorpo = New System.IO.FileStream(filexml, IO.FileMode.Open)
            doc.Load(filecorpo)
            Dim rootNode As XmlElement
            rootNode = doc.DocumentElement

            Dim manager_dati As New manager_bancadati
            Dim testata As New model_testata_documento
            ' The year comes from annoincorso, not from the invoice date.
            testata.anno = annoincorso

            Dim nodotemp As Xml.XmlNode
            Dim anagrafica As New model_anagrafica

            'parte cedente 

            nodotemp = rootNode.SelectSingleNode("*/CedentePrestatore/DatiAnagrafici/IdFiscaleIVA/IdPaese")
            If Not IsNothing(nodotemp) Then
                anagrafica.id_paese = nodotemp.InnerText
            End If

            nodotemp = rootNode.SelectSingleNode("*/CedentePrestatore/DatiAnagrafici/IdFiscaleIVA/IdCodice")
            If Not IsNothing(nodotemp) Then
                anagrafica.partita_iva = nodotemp.InnerText
            End If

            nodotemp = rootNode.SelectSingleNode("*/CedentePrestatore/DatiAnagrafici/CodiceFiscale")
            If Not IsNothing(nodotemp) Then
                anagrafica.codice_fiscale = nodotemp.InnerText
            End If

            nodotemp = rootNode.SelectSingleNode("*/CedentePrestatore/DatiAnagrafici/Anagrafica/Denominazione")
            If Not IsNothing(nodotemp) Then
                anagrafica.denominazione = nodotemp.InnerText
            End If

            nodotemp = rootNode.SelectSingleNode("*/CedentePrestatore/DatiAnagrafici/Anagrafica/Nome")
            If Not IsNothing(nodotemp) Then
                anagrafica.nome = nodotemp.InnerText
            End If

            nodotemp = rootNode.SelectSingleNode("*/CedentePrestatore/DatiAnagrafici/Anagrafica/Cognome")
            If Not IsNothing(nodotemp) Then
                anagrafica.cognome = nodotemp.InnerText
            End If

            ' When a person's first and last name are both present, they replace any
            ' Denominazione, joined as "nome cognome".
            If Not anagrafica.nome = "" And Not anagrafica.cognome = "" Then
                anagrafica.denominazione = anagrafica.nome & " " & anagrafica.cognome
            End If

            nodotemp = rootNode.SelectSingleNode("*/CedentePrestatore/Sede/Indirizzo")
            If Not IsNothing(nodotemp) Then
                anagrafica.indirizzo = nodotemp.InnerText
            End If

            ' The street number, when present, is appended to the address after a space.
            nodotemp = rootNode.SelectSingleNode("*/CedentePrestatore/Sede/NumeroCivico")
            If Not IsNothing(nodotemp) Then
                anagrafica.indirizzo = anagrafica.indirizzo & " " & nodotemp.InnerText
            End If


            nodotemp = rootNode.SelectSingleNode("*/CedentePrestatore/Sede/CAP")
            If Not IsNothing(nodotemp) Then
                anagrafica.cap = nodotemp.InnerText
            End If

            nodotemp = rootNode.SelectSingleNode("*/CedentePrestatore/Sede/Comune")
            If Not IsNothing(nodotemp) Then
                anagrafica.citta = nodotemp.InnerText
            End If

            nodotemp = rootNode.SelectSingleNode("*/CedentePrestatore/Sede/Provincia")
            If Not IsNothing(nodotemp) Then
                anagrafica.prov = nodotemp.InnerText
            End If

            nodotemp = rootNode.SelectSingleNode("*/CedentePrestatore/Sede/Nazione")
            If Not IsNothing(nodotemp) Then
                anagrafica.descrizione_nazione = nodotemp.InnerText
            End If

            nodotemp = rootNode.SelectSingleNode("*/CedentePrestatore/Contatti/Telefono")
            If Not IsNothing(nodotemp) Then
                anagrafica.telefono = nodotemp.InnerText
            End If

            nodotemp = rootNode.SelectSingleNode("*/CedentePrestatore/Contatti/Fax")
            If Not IsNothing(nodotemp) Then
                anagrafica.fax = nodotemp.InnerText
            End If

            nodotemp = rootNode.SelectSingleNode("*/CedentePrestatore/Contatti/Email")
            If Not IsNothing(nodotemp) Then
                anagrafica.email = nodotemp.InnerText
            End If
            'legge la struttura del file
            nodotemp = rootNode.SelectSingleNode("*/DatiGenerali/DatiGeneraliDocumento/TipoDocumento")
            ' TipoDocumento, Data and Numero are read without a null test. A file missing any of
            ' them raises an exception, and the method returns False through the handler.
            testata.codice_fattura_elettronica = nodotemp.InnerText
            Dim data As Date
            nodotemp = rootNode.SelectSingleNode("*/DatiGenerali/DatiGeneraliDocumento/Data")
            ' The ISO date text is converted to Date, and then stored as dd/MM/yyyy text, which is
            ' converted back under the current culture when it is assigned to the header.
            data = nodotemp.InnerText
            testata.data_documento = data.ToString("dd/MM/yyyy")

            'gestione numeri
            nodotemp = rootNode.SelectSingleNode("*/DatiGenerali/DatiGeneraliDocumento/Numero")
            Dim primaparte As String = nodotemp.InnerText
            ' The document number is split into its digits and its other characters. For example,
            ' "FT/123/A" gives numero "123" and lettera "FT//A", cut to 9 and 5 characters.
            Dim secondaparte As String = New String(primaparte.Where(Function(c) Char.IsNumber(c)).ToArray)
            Dim numeroParziale As String = Strings.Left(secondaparte, 9)
            testata.numero_documento = numeroParziale
            'lettera
            Dim secondaparteMask As String = New String(primaparte.Where(Function(c) Not Char.IsNumber(c)).ToArray)
            testata.lettera = Strings.Left(secondaparteMask, 5)

            nodotemp = rootNode.SelectSingleNode("*/DatiGenerali/DatiGeneraliDocumento/DatiRitenuta/ImportoRitenuta")
            If Not IsNothing(nodotemp) Then
                ' XML amounts use a dot. Swapping it for a comma lets the implicit conversion read
                ' them under a comma-decimal culture, and every amount read below follows the same
                ' pattern.
                importoritenuta = Replace(nodotemp.InnerText, ".", ",")
            End If

            nodotemp = rootNode.SelectSingleNode("*/DatiGenerali/DatiGeneraliDocumento/DatiRitenuta/AliquotaRitenuta")
            If Not IsNothing(nodotemp) Then
                testata.ritenuta_acconto = Replace(nodotemp.InnerText, ".", ",")
            End If

            nodotemp = rootNode.SelectSingleNode("*/DatiGenerali/DatiGeneraliDocumento/DatiRitenuta/CausalePagamento")
            If Not IsNothing(nodotemp) Then
                testata.codice_causale_pagamento_ritenuta = nodotemp.InnerText
            End If

            nodotemp = rootNode.SelectSingleNode("*/DatiGenerali/DatiGeneraliDocumento/DatiCassaPrevidenziale/AlCassa")
            If Not IsNothing(nodotemp) Then
                testata.percentuale_cassa = Replace(nodotemp.InnerText, ".", ",")
            End If

            nodotemp = rootNode.SelectSingleNode("*/DatiGenerali/DatiGeneraliDocumento/DatiCassaPrevidenziale/ImportoContributoCassa")
            If Not IsNothing(nodotemp) Then
                testata.ritenuta_enasarco = Replace(nodotemp.InnerText, ".", ",")
            End If

            nodotemp = rootNode.SelectSingleNode("*/DatiGenerali/DatiGeneraliDocumento/DatiCassaPrevidenziale/ImponibileCassa")
            If Not IsNothing(nodotemp) Then
                testata.imponibileCassaCalcolo = Replace(nodotemp.InnerText, ".", ",")
            End If

            nodotemp = rootNode.SelectSingleNode("*/DatiGenerali/DatiGeneraliDocumento/DatiCassaPrevidenziale/AliquotaIVA")
            If Not IsNothing(nodotemp) Then
                testata.percentuale_iva_cassa = Replace(nodotemp.InnerText, ".", ",")
            End If

            nodotemp = rootNode.SelectSingleNode("*/DatiGenerali/DatiGeneraliDocumento/DatiCassaPrevidenziale/Natura")
            If Not IsNothing(nodotemp) Then
                testata.codiva_cassa = nodotemp.InnerText
            End If

            nodotemp = rootNode.SelectSingleNode("*/DatiGenerali/DatiGeneraliDocumento/Arrotondamento")
            If Not IsNothing(nodotemp) Then
                testata.arrotonda = Replace(nodotemp.InnerText, ".", ",")
            End If

            'dati ddt
            Dim nodocollection As XmlNodeList = doc.GetElementsByTagName("DatiDDT")
            ' Each DatiDDT becomes number]dd/MM/yyyy, and the entries are joined with "}". This is
            ' the note_ddt form that genera_Xmlperfatturaelettronica splits back into DatiDDT
            ' blocks.
            Dim doc_temp As String = ""
            If nodocollection.Count > 0 Then

                For i = 0 To nodocollection.Count - 1
                    Dim pag As New model_pagamenti
                    For ind = 0 To nodocollection.Item(i).ChildNodes.Count - 1


                        If nodocollection.Item(i).ChildNodes.Item(ind).Name = "NumeroDDT" Then

                            doc_temp = nodocollection.Item(i).ChildNodes.Item(ind).InnerText
                        End If


                        If nodocollection.Item(i).ChildNodes.Item(ind).Name = "DataDDT" Then

                            Dim data_ddt As Date
                            data_ddt = nodocollection.Item(i).ChildNodes.Item(ind).InnerText
                            doc_temp = doc_temp & "]" & data_ddt.ToString("dd/MM/yyyy")
                        End If

                    Next

                    If testata.note_ddt = "" Then
                        testata.note_ddt = doc_temp
                    Else
                        testata.note_ddt = testata.note_ddt & "}" & doc_temp
                    End If
                    doc_temp = ""
                Next


            End If

            'LEGGE LE RIGHE 
            Dim nodocollectionRighe As XmlNodeList = doc.GetElementsByTagName("DettaglioLinee")

            ' Each DettaglioLinee becomes one row. Its children are matched by name, so their
            ' order does not matter except inside ScontoMaggiorazione.
            Dim listarighe As New List(Of model_righeDocumenti)

            If nodocollectionRighe.Count > 0 Then
                For d = 0 To nodocollectionRighe.Count - 1

                    Dim rigadoc As New model_righeDocumenti

                    For ind = 0 To nodocollectionRighe.Item(d).ChildNodes.Count - 1

                        ' TipoCessionePrestazione "AC" marks the row as an ancillary expense, and
                        ' any other value clears the flag.
                        If nodocollectionRighe.Item(d).ChildNodes.Item(ind).Name = "TipoCessionePrestazione" Then
                            If nodocollectionRighe.Item(d).ChildNodes.Item(ind).InnerText = "AC" Then
                                rigadoc.spese_accessorie = True
                            Else
                                rigadoc.spese_accessorie = False
                            End If

                        End If

                        If nodocollectionRighe.Item(d).ChildNodes.Item(ind).Name = "CodiceArticolo" Then
                            If nodocollectionRighe.Item(d).ChildNodes.Item(ind).ChildNodes.Count > 0 Then


                                For i = 0 To nodocollectionRighe.Item(d).ChildNodes.Item(ind).ChildNodes.Count - 1

                                    If nodocollectionRighe.Item(d).ChildNodes.Item(ind).ChildNodes.Item(i).Name = "CodiceValore" Then
                                        rigadoc.codice_articolo = nodocollectionRighe.Item(d).ChildNodes.Item(ind).ChildNodes.Item(i).InnerText
                                    End If
                                Next
                            End If
                        End If

                        If nodocollectionRighe.Item(d).ChildNodes.Item(ind).Name = "Descrizione" Then
                            rigadoc.descrizione_articolo = nodocollectionRighe.Item(d).ChildNodes.Item(ind).InnerText
                        End If

                        If nodocollectionRighe.Item(d).ChildNodes.Item(ind).Name = "Quantita" Then
                            rigadoc.peso_netto = Replace(nodocollectionRighe.Item(d).ChildNodes.Item(ind).InnerText, ".", ",")
                        End If

                        ' This test runs after every child, so a row with no Quantita, or a
                        ' quantity of 0, ends up with a quantity of 1.
                        If rigadoc.peso_netto = 0 Then
                            rigadoc.peso_netto = 1
                        End If

                        If nodocollectionRighe.Item(d).ChildNodes.Item(ind).Name = "UnitaMisura" Then
                            rigadoc.um = nodocollectionRighe.Item(d).ChildNodes.Item(ind).InnerText
                        End If

                        If nodocollectionRighe.Item(d).ChildNodes.Item(ind).Name = "PrezzoUnitario" Then
                            rigadoc.prezzo_netto = Replace(nodocollectionRighe.Item(d).ChildNodes.Item(ind).InnerText, ".", ",")
                        End If

                        ' The flag is reset for each child node. Inside one ScontoMaggiorazione,
                        ' Tipo must be SC and must come before Percentuale, so surcharges and
                        ' amount-only discounts are ignored.
                        Dim trovato_sc As Boolean = False
                        If nodocollectionRighe.Item(d).ChildNodes.Item(ind).Name = "ScontoMaggiorazione" Then
                            If nodocollectionRighe.Item(d).ChildNodes.Item(ind).ChildNodes.Count > 0 Then


                                For i = 0 To nodocollectionRighe.Item(d).ChildNodes.Item(ind).ChildNodes.Count - 1
                                    If nodocollectionRighe.Item(d).ChildNodes.Item(ind).ChildNodes.Item(i).Name = "Tipo" Then
                                        If nodocollectionRighe.Item(d).ChildNodes.Item(ind).ChildNodes.Item(i).InnerText = "SC" Then
                                            trovato_sc = True
                                        End If
                                    End If
                                    If trovato_sc = True Then
                                        If nodocollectionRighe.Item(d).ChildNodes.Item(ind).ChildNodes.Item(i).Name = "Percentuale" Then

                                            ' Several discounts are joined with "+", the same form
                                            ' crea_prezzoNettoScontato applies in cascade.
                                            If rigadoc.sconto = "" Then
                                                rigadoc.sconto = Replace(nodocollectionRighe.Item(d).ChildNodes.Item(ind).ChildNodes.Item(i).InnerText, ".", ",")
                                            Else
                                                rigadoc.sconto = rigadoc.sconto & "+" & Replace(nodocollectionRighe.Item(d).ChildNodes.Item(ind).ChildNodes.Item(i).InnerText, ".", ",")
                                            End If

                                        End If

                                    End If
                                Next
                            End If
                        End If

                        If nodocollectionRighe.Item(d).ChildNodes.Item(ind).Name = "Ritenuta" Then
                            If nodocollectionRighe.Item(d).ChildNodes.Item(ind).InnerText = "SI" Then
                                rigadoc.ritenuta = True
                            Else
                                rigadoc.ritenuta = False

                            End If
                        End If

                        If nodocollectionRighe.Item(d).ChildNodes.Item(ind).Name = "AliquotaIVA" Then
                            ' Only the rate is read from the row. The VAT key and description stay
                            ' unset, and a non-empty Natura becomes codice_iva.
                            rigadoc.iva = Replace(nodocollectionRighe.Item(d).ChildNodes.Item(ind).InnerText, ".", ",")
                        End If

                        If nodocollectionRighe.Item(d).ChildNodes.Item(ind).Name = "Natura" Then
                            If Not nodocollectionRighe.Item(d).ChildNodes.Item(ind).InnerText = "" Then
                                rigadoc.codice_iva = nodocollectionRighe.Item(d).ChildNodes.Item(ind).InnerText
                            End If

                        End If

                    Next
                    listarighe.Add(rigadoc)
                    rigadoc = Nothing
                Next
            End If

            'scadenze pagamento pagamento
            Dim nodocollectionScadenze As XmlNodeList = doc.GetElementsByTagName("DettaglioPagamento")

            ' Each DettaglioPagamento becomes one instalment with its due date and amount.
            Dim listapagamenti As New List(Of model_pagamenti)

            If nodocollectionScadenze.Count > 0 Then
                For d = 0 To nodocollectionScadenze.Count - 1
                    Dim pag As New model_pagamenti
                    For ind = 0 To nodocollectionScadenze.Item(d).ChildNodes.Count - 1
                        If nodocollectionScadenze.Item(d).ChildNodes.Item(ind).Name = "DataScadenzaPagamento" Then

                            ' A due date that IsDate does not recognise falls back to the document
                            ' date. An instalment with no DataScadenzaPagamento element gets no
                            ' due date at all.
                            If IsDate(nodocollectionScadenze.Item(d).ChildNodes.Item(ind).InnerText) Then
                                Dim datatemp As Date
                                datatemp = nodocollectionScadenze.Item(d).ChildNodes.Item(ind).InnerText
                                pag.scadenza = datatemp.ToString("dd/MM/yyyy")


                            Else


                                pag.scadenza = testata.data_documento.ToString("dd/MM/yyyy")

                            End If
                        End If

                        If nodocollectionScadenze.Item(d).ChildNodes.Item(ind).Name = "ImportoPagamento" Then

                            ' The amount is stored in uscite. The writer, by contrast, reads
                            ' instalment amounts from entrate.
                            pag.uscite = Replace(nodocollectionScadenze.Item(d).ChildNodes.Item(ind).InnerText, ".", ",")
                        End If

                    Next
                    listapagamenti.Add(pag)
                    pag = Nothing

                Next
            End If

            'chiusura file 
            doc = Nothing
            ' The file is released before the totals are computed, since nothing below reads the
            ' XML.
            filecorpo.Close()
            filecorpo = Nothing
            'fse calcolo imponibile totale

            Dim importototaleimp As Double = 0
            Dim ritenutaimporto As Double = 0
            Dim importorenitenuteacconto As Double = 0
            Dim importototale As Double = 0
            Dim imponibile_ritenuta As Double = 0
            Dim imposta_cassa As Double = 0
            Dim totale_iva As Double = 0

            ' Each row is recomputed from its unit price, discount string and quantity: the
            ' VAT-inclusive price to 2 decimals, the discounted price to objAzienda.decimali, the
            ' line amount to 2, the tax to 5, and the VAT-inclusive amount to 2.
            For i = 0 To listarighe.Count - 1
                listarighe(i).prezzo_ivato = crea_prezzo_ivato(listarighe(i).prezzo_netto, listarighe(i).iva, 2)
                listarighe(i).prezzo_scontato = crea_prezzoNettoScontato(listarighe(i).prezzo_netto, listarighe(i).sconto, objAzienda.decimali)
                listarighe(i).importo_netto = crea_totaleNetto(listarighe(i).prezzo_scontato, listarighe(i).peso_netto, 2)
                listarighe(i).imposta = crea_importoImposta(listarighe(i).importo_netto, listarighe(i).iva)
                listarighe(i).importo_ivato = crea_totaleIvato(listarighe(i).importo_netto, listarighe(i).imposta, 2)
                importototaleimp = importototaleimp + listarighe(i).importo_netto

                ' Rows marked Ritenuta SI form the withholding base, and every row adds its tax to
                ' the VAT total.
                If listarighe(i).ritenuta = True Then
                    imponibile_ritenuta = imponibile_ritenuta + listarighe(i).importo_netto

                End If
                totale_iva = totale_iva + listarighe(i).imposta
            Next
            testata.totale_imponibile = importototaleimp
            'cassa
            If Not testata.percentuale_cassa = 0 Then
                ritenutaimporto = calcola_imponibile_cassa(testata.percentuale_cassa, testata.imponibileCassaCalcolo)
            End If

            testata.ritenuta_enasarco = ritenutaimporto
            If Not ritenutaimporto = 0 Then
                ' When the cassa VAT rate is 0, calcola_imposta_cassa returns 0, so no VAT on
                ' the contribution is added to totale_iva.
                imposta_cassa = calcola_imposta_cassa(ritenutaimporto, testata.percentuale_iva_cassa)
            End If
            testata.totaleIvacassa = imposta_cassa
            totale_iva = totale_iva + imposta_cassa

            testata.totale_iva = totale_iva

            ' The total is taxable amount plus contribution plus VAT, including VAT on the
            ' contribution. For example, 1000 + 40 + (220 + 8.80) gives 1268.80.
            importototale = importototaleimp + ritenutaimporto + totale_iva

            testata.totale = importototale

            ' When the file has a withholding rate but no row is marked, every row is marked and
            ' the whole taxable amount becomes the base.
            If Not testata.ritenuta_acconto = 0 And imponibile_ritenuta = 0 Then
                imponibile_ritenuta = importototaleimp

                For i = 0 To listarighe.Count - 1
                    listarighe(i).ritenuta = True
                Next
            End If

            If Not imponibile_ritenuta = 0 And Not testata.ritenuta_acconto = 0 Then

                ' The base implied by the file's ImportoRitenuta is rebuilt and expressed as a
                ' percentage of the rows' base, and the withholding is then recomputed from it.
                ' For example, a withholding of 100 at 20% implies 500. On a rows' base of 1000
                ' that is 50%, and calcola_imponibile_ritenuta returns 1000 × 50% × 20% = 100.
                importorenitenuteacconto = importoritenuta * 100 / testata.ritenuta_acconto
                importorenitenuteacconto = Math.Round(importorenitenuteacconto, 2, MidpointRounding.AwayFromZero)

                testata.percentuale_imponibile_ritenuta = 100 * importorenitenuteacconto / imponibile_ritenuta
                testata.percentuale_imponibile_ritenuta = Math.Round(testata.percentuale_imponibile_ritenuta, 2, MidpointRounding.AwayFromZero)

                importorenitenuteacconto = calcola_imponibile_ritenuta(testata.ritenuta_acconto, imponibile_ritenuta, testata.percentuale_imponibile_ritenuta)

            End If

            testata.totale_ritenuta_acconto = importorenitenuteacconto

            ' The amount due is the total less the withholding plus the rounding read from
            ' Arrotondamento.
            Dim totale As Double = importototale - importorenitenuteacconto
            totale = totale + testata.arrotonda
            testata.totale_documento = totale

            ' The outputs are assigned only here, after every step has succeeded.
            objAnag = anagrafica
            objTestata = testata
            objlistRigheDoc = listarighe
            objlistRighePag = listapagamenti
            importa_xml = True
        Catch ex As Exception
            ' On failure the stream is closed if it is still open, the message is shown, and False
            ' is returned with the ByRef arguments unchanged.
            If filecorpo IsNot Nothing Then filecorpo.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try

        Return importa_xml
    End Function

End Module
