''' <summary>
''' Computes the money figures of a document: a line total from quantity, price and a chain of
''' percentage discounts, a further discount chain on an amount, the VAT on an amount, and a final
''' allowance that is either percentages or a flat sum. The functions share no state, and each one
''' returns 0 when an exception is raised.
''' </summary>
Public Class conteggio_documento

    Public Function totale_rigo(ByVal qta As Double, ByVal prezzo As Double, ByVal sconto As String) As Double
        totale_rigo = 0
        Try
            totale_rigo = qta * prezzo
            Dim percentuali As String()
            ' Dots become commas so that a discount typed as "2.5" reads as a decimal under a
            ' culture that uses the comma as separator; the discounts then chain, so "10+5" on 2 ×
            ' 50 gives 100 → 90 → 85.5, not 85.
            sconto = Replace(sconto, ".", ",")
            If sconto <> "" Then
                percentuali = sconto.Split("+"c)
                Dim ripartito_sconto As Double
                Dim percentuale_singola As String
                For Each percentuale_singola In percentuali
                    ' A piece that is not numeric, such as the empty piece after "10+" or a stray
                    ' letter, counts as a 0% step instead of failing.
                    If Not IsNumeric(percentuale_singola) Then percentuale_singola = CStr(0)
                    ripartito_sconto = totale_rigo * CDbl(percentuale_singola) / 100
                    totale_rigo = totale_rigo - ripartito_sconto
                Next
            End If
        Catch ex As Exception
            totale_rigo = 0
        End Try
        ' Rounding is done once, on the final figure, with halves rounded away from zero, so 0.125
        ' becomes 0.13; the failure path also reaches this line and yields 0.
        totale_rigo = Math.Round(totale_rigo, 2, MidpointRounding.AwayFromZero)
        Return totale_rigo
    End Function

    Public Function totale_rigo_sconto_fattura(ByVal importo As Double, ByVal sconto As String) As Double
        totale_rigo_sconto_fattura = importo
        Try
            Dim percentuali As String()
            ' Unlike totale_rigo, dots are not turned into commas and the result is not rounded;
            ' an empty discount becomes a 0% step and leaves importo unchanged.
            If sconto = "" Then sconto = "0"
            percentuali = sconto.Split("+"c)
            Dim ripartito_sconto As Double
            Dim percentuale_singola As String
            For Each percentuale_singola In percentuali
                If Not IsNumeric(percentuale_singola) Then percentuale_singola = CStr(0)
                ripartito_sconto = totale_rigo_sconto_fattura * CDbl(percentuale_singola) / 100
                totale_rigo_sconto_fattura = totale_rigo_sconto_fattura - ripartito_sconto
            Next
        Catch ex As Exception
            totale_rigo_sconto_fattura = 0
        End Try
        Return totale_rigo_sconto_fattura
    End Function

    Public Function imposta_iva_rigo(ByVal importo As Double, ByVal iva As Double) As Double
        imposta_iva_rigo = 0
        Try
            ' With importo 100 and iva 22 this gives 22, which is then rounded to two decimals.
            imposta_iva_rigo = importo * iva / 100
        Catch ex As Exception
            imposta_iva_rigo = 0
        End Try
        imposta_iva_rigo = Math.Round(imposta_iva_rigo, 2, MidpointRounding.AwayFromZero)
        Return imposta_iva_rigo
    End Function

    Public Function abbuono_documento(ByVal totale As Double, ByVal sconto As String) As Double

        Try
            'SCONTI POSSONO ESSERE % +%+% o importo, abbuono sempre in euro
            'ESEMPIO 0,5% + 2.56
            Dim percentuali As String()
            sconto = Replace(sconto, ".", ",")
            'sostituisco
            If sconto <> "" Then
                ' A value that parses as a whole number, such as "2,56", is a flat amount
                ' subtracted from totale; anything else has its % signs removed and each "+" piece
                ' applied in turn as a percentage, so "10%+5%" on 200 gives 180, then 171.
                If Not IsNumeric(sconto) Then
                    sconto = Replace(sconto, "%", "")
                    percentuali = sconto.Split("+"c)
                    Dim ripartito_sconto As Double
                    Dim percentuale_singola As String
                    For Each percentuale_singola In percentuali
                        If Not IsNumeric(percentuale_singola) Then percentuale_singola = CStr(0)
                        ripartito_sconto = totale * CDbl(percentuale_singola) / 100
                        totale = totale - ripartito_sconto
                    Next
                Else
                    totale = totale - CDbl(sconto)
                End If
            End If
        Catch ex As Exception
            totale = 0
        End Try
        Return Math.Round(totale, 2, MidpointRounding.AwayFromZero)
    End Function


End Class
