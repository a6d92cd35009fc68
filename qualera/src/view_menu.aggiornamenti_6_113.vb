Imports System.Data.OleDb
Imports ixtelio

Partial Public Class view_menu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' OleDb parameters bind by position, so they must be added in the order of the placeholders.
    ''' The value is passed as a string and converted according to ptype.
    ''' </summary>
    Private Sub aggiungi_parametro(ByRef pcommand As OleDbCommand, ByVal pnomeparametro As String, ByVal ptype As OleDbType, ByVal valore As String)
        Try
            Dim info As OleDbParameter
            info = pcommand.CreateParameter()
            info.ParameterName = pnomeparametro
            info.OleDbType = ptype
            info.Value = valore
            pcommand.Parameters.Add(info)
            info = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Parametro anagrafica")
        End Try
    End Sub

    ''' <summary>
    ''' Records upgrade step id as applied (row id, 'AGGid' in aggiornamenti), like the
    ''' INSERISCI_*_STEP_AGGIORNAMENTI recorders. Returns True when the row was written.
    ''' </summary>
    Private Function INSERISCI_STEP_AGGIORNAMENTI(ByVal id As Integer) As Boolean
        INSERISCI_STEP_AGGIORNAMENTI = False
        Dim connessione As New OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            Dim comando As New OleDbCommand("INSERT INTO aggiornamenti (id,descrizione) VALUES(@id,@descrizione)", connessione)
            aggiungi_parametro(comando, "@id", OleDbType.Integer, id)
            aggiungi_parametro(comando, "@descrizione", OleDbType.VarChar, "AGG" & id)
            comando.ExecuteNonQuery()
            comando = Nothing
            INSERISCI_STEP_AGGIORNAMENTI = True
            connessione.Close()
            connessione = Nothing
        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Runs one DDL statement; an error (e.g. the column or table is already there) is
    ''' swallowed, as in the other upgrade steps, so the remaining statements still run.
    ''' </summary>
    Private Sub esegui_modifica_struttura(ByVal str As String)
        Dim connessione As New OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            Dim comando As New OleDbCommand(str, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing
            connessione.Close()
            connessione = Nothing
        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Step 6: recorded by its own recorder INSERISCI_SETSO_STEP_AGGIORNAMENTI.
    ''' </summary>
    Private Sub sesto_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_SETSO_STEP_AGGIORNAMENTI()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 7: records its marker only.
    ''' </summary>
    Private Sub settimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(7)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 8: records its marker only.
    ''' </summary>
    Private Sub ottavo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(8)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 9: records its marker only.
    ''' </summary>
    Private Sub nono_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(9)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 10: records its marker only.
    ''' </summary>
    Private Sub decimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(10)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 11: records its marker only.
    ''' </summary>
    Private Sub undicesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(11)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 12: records its marker only.
    ''' </summary>
    Private Sub dodicecimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(12)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 13: records its marker only.
    ''' </summary>
    Private Sub tredicesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(13)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 14: records its marker only.
    ''' </summary>
    Private Sub quartodicesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(14)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 15: records its marker only.
    ''' </summary>
    Private Sub quindicesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(15)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 16: records its marker only.
    ''' </summary>
    Private Sub sedicesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(16)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 17: records its marker only.
    ''' </summary>
    Private Sub diciasettesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(17)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 18: records its marker only.
    ''' </summary>
    Private Sub diciottesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(18)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 19: records its marker only.
    ''' </summary>
    Private Sub diciannovesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(19)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 20: records its marker only.
    ''' </summary>
    Private Sub ventesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(20)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 21: records its marker only.
    ''' </summary>
    Private Sub ventunesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(21)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 22: records its marker only.
    ''' </summary>
    Private Sub ventiduesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(22)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 23: records its marker only.
    ''' </summary>
    Private Sub ventitresimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(23)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 24: records its marker only.
    ''' </summary>
    Private Sub ventiquattresimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(24)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 25: records its marker only.
    ''' </summary>
    Private Sub venticinquesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(25)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 26: records its marker only.
    ''' </summary>
    Private Sub ventiseisimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(26)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 27: records its marker only.
    ''' </summary>
    Private Sub ventisettesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(27)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 28: records its marker only.
    ''' </summary>
    Private Sub ventottesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(28)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 29: records its marker only.
    ''' </summary>
    Private Sub ventinovesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(29)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 30: records its marker only.
    ''' </summary>
    Private Sub trentesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(30)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 31: records its marker only.
    ''' </summary>
    Private Sub trentunesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(31)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 32: records its marker only.
    ''' </summary>
    Private Sub trentduesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(32)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 33: records its marker only.
    ''' </summary>
    Private Sub trentatreesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(33)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 36: records its marker only.
    ''' </summary>
    Private Sub trentasesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(36)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 37: records its marker only.
    ''' </summary>
    Private Sub trentasettesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(37)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 38: records its marker only.
    ''' </summary>
    Private Sub trentottesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(38)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 40: records its marker only.
    ''' </summary>
    Private Sub quarantesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(40)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 42: records its marker only.
    ''' </summary>
    Private Sub quarantaduesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(42)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 43: records its marker only.
    ''' </summary>
    Private Sub quarantatresimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(43)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 44: records its marker only.
    ''' </summary>
    Private Sub quarantaquattresimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(44)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 45: records its marker only.
    ''' </summary>
    Private Sub quarantacinquesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(45)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 46: records its marker only.
    ''' </summary>
    Private Sub quarantaseiesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(46)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 47: records its marker only.
    ''' </summary>
    Private Sub quarantasettesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(47)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 48: records its marker only.
    ''' </summary>
    Private Sub quarantottesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(48)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 49: records its marker only.
    ''' </summary>
    Private Sub quarantanovesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(49)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 51: records its marker only.
    ''' </summary>
    Private Sub cinquantunesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(51)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 52: records its marker only.
    ''' </summary>
    Private Sub cinquantaduesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(52)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 53: records its marker only.
    ''' </summary>
    Private Sub cinquantatreesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(53)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 56: records its marker only.
    ''' </summary>
    Private Sub cinquantaseisimostep_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(56)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 57: records its marker only.
    ''' </summary>
    Private Sub cinquantasettesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(57)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 58: records its marker only.
    ''' </summary>
    Private Sub cinquantottesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(58)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 59: records its marker only.
    ''' </summary>
    Private Sub cinquantanovesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(59)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 60: records its marker only.
    ''' </summary>
    Private Sub sessantesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(60)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 61: records its marker only.
    ''' </summary>
    Private Sub sessantunesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(61)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 62: records its marker only.
    ''' </summary>
    Private Sub sessantaduesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(62)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 63: records its marker only.
    ''' </summary>
    Private Sub sessanttreismo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(63)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 64: records its marker only.
    ''' </summary>
    Private Sub sessanttaquattreismo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(64)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 65: records its marker only.
    ''' </summary>
    Private Sub sessanttacinquesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(65)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 66: records its marker only.
    ''' </summary>
    Private Sub sessanttaseiesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(66)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 67: records its marker only.
    ''' </summary>
    Private Sub sessanttasettesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(67)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 68: records its marker only.
    ''' </summary>
    Private Sub sessanttatottesim_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(68)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 69: records its marker only.
    ''' </summary>
    Private Sub sessanttanovesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(69)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 70: records its marker only.
    ''' </summary>
    Private Sub settantesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(70)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 71: records its marker only.
    ''' </summary>
    Private Sub settantunesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(71)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 72: records its marker only.
    ''' </summary>
    Private Sub settantaduesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(72)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 73: records its marker only.
    ''' </summary>
    Private Sub settantresimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(73)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 74: records its marker only.
    ''' </summary>
    Private Sub settanquattresimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(74)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 75: records its marker only.
    ''' </summary>
    Private Sub settancinquesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(75)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 76: records its marker only.
    ''' </summary>
    Private Sub settantaseiesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(76)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 77: records its marker only.
    ''' </summary>
    Private Sub settantasettesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(77)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 78: records its marker only.
    ''' </summary>
    Private Sub settantatottesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(78)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 79: records its marker only.
    ''' </summary>
    Private Sub settantanovesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(79)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 80: records its marker only.
    ''' </summary>
    Private Sub ottantesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(80)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 81: records its marker only.
    ''' </summary>
    Private Sub ottantunesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(81)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 82: records its marker only.
    ''' </summary>
    Private Sub ottantaduesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(82)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 83: records its marker only.
    ''' </summary>
    Private Sub ottantresimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(83)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 84: records its marker only.
    ''' </summary>
    Private Sub ottantaquattresimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(84)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Step 85: records its marker only.
    ''' </summary>
    Private Sub ottantacinquesimo_step_di_aggiornamenti()
        Me.Cursor = Cursors.WaitCursor
        INSERISCI_STEP_AGGIORNAMENTI(85)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Upgrade 86: records its marker only.
    ''' </summary>
    Private Function aggiornamento_86() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(86)
    End Function

    ''' <summary>
    ''' Upgrade 87: records its marker only.
    ''' </summary>
    Private Function aggiornamento_87() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(87)
    End Function

    ''' <summary>
    ''' Upgrade 88: records its marker only.
    ''' </summary>
    Private Function aggiornamento_88() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(88)
    End Function

    ''' <summary>
    ''' Upgrade 89: records its marker only.
    ''' </summary>
    Private Function aggiornamento_89() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(89)
    End Function

    ''' <summary>
    ''' Upgrade 90: records its marker only.
    ''' </summary>
    Private Function aggiornamento_90() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(90)
    End Function

    ''' <summary>
    ''' Upgrade 91: records its marker only.
    ''' </summary>
    Private Function aggiornamento_91() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(91)
    End Function

    ''' <summary>
    ''' Upgrade 92: records its marker only.
    ''' </summary>
    Private Function aggiornamento_92() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(92)
    End Function

    ''' <summary>
    ''' Upgrade 93: records its marker only.
    ''' </summary>
    Private Function aggiornamento_93() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(93)
    End Function

    ''' <summary>
    ''' Upgrade 94: records its marker only.
    ''' </summary>
    Private Function aggiornamento_94() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(94)
    End Function

    ''' <summary>
    ''' Upgrade 95 (installations activated on 17/07/2019, see view_avvio.aggiornamento_95,
    ''' which compacts the database once this marker is present). Records its marker.
    ''' </summary>
    Private Function aggiornamento_95() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(95)
    End Function

    ''' <summary>
    ''' Upgrade 96: records its marker only.
    ''' </summary>
    Private Function aggiornamento_96() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(96)
    End Function

    ''' <summary>
    ''' Upgrade 97: records its marker only.
    ''' </summary>
    Private Function aggiornamento_97() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(97)
    End Function

    ''' <summary>
    ''' Upgrade 98: records its marker only.
    ''' </summary>
    Private Function aggiornamento_98() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(98)
    End Function

    ''' <summary>
    ''' Upgrade 99: records its marker only.
    ''' </summary>
    Private Function aggiornamento_99() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(99)
    End Function

    ''' <summary>
    ''' Upgrade 100: records its marker only.
    ''' </summary>
    Private Function aggiornamento_100() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(100)
    End Function

    ''' <summary>
    ''' Upgrade 101: records its marker only.
    ''' </summary>
    Private Function aggiornamento_101() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(101)
    End Function

    ''' <summary>
    ''' Upgrade 102: records its marker only.
    ''' </summary>
    Private Function aggiornamento_102() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(102)
    End Function

    ''' <summary>
    ''' Upgrade 103: records its marker only.
    ''' </summary>
    Private Function aggiornamento_103() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(103)
    End Function

    ''' <summary>
    ''' Upgrade 104: records its marker only.
    ''' </summary>
    Private Function aggiornamento_104() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(104)
    End Function

    ''' <summary>
    ''' Upgrade 105: records its marker only.
    ''' </summary>
    Private Function aggiornamento_105() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(105)
    End Function

    ''' <summary>
    ''' Upgrade 106: records its marker only.
    ''' </summary>
    Private Function aggiornamento_106() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(106)
    End Function

    ''' <summary>
    ''' Upgrade 107: records its marker only.
    ''' </summary>
    Private Function aggiornamento_107() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(107)
    End Function

    ''' <summary>
    ''' Upgrade 108: records its marker only.
    ''' </summary>
    Private Function aggiornamento_108() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(108)
    End Function

    ''' <summary>
    ''' Upgrade 109: records its marker only.
    ''' </summary>
    Private Function aggiornamento_109() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(109)
    End Function

    ''' <summary>
    ''' Upgrade 110: records its marker only.
    ''' </summary>
    Private Function aggiornamento_110() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(110)
    End Function

    ''' <summary>
    ''' Upgrade 111: records its marker only.
    ''' </summary>
    Private Function aggiornamento_111() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(111)
    End Function

    ''' <summary>
    ''' Upgrade 112: records its marker only.
    ''' </summary>
    Private Function aggiornamento_112() As Boolean
        Return INSERISCI_STEP_AGGIORNAMENTI(112)
    End Function

    ''' <summary>
    ''' Upgrade 113 brings an older database to the schema the code uses: it creates the tables
    ''' whose managers hold a crea_tabella that no other step calls and the five tables the
    ''' queries use that nothing creates, adds the columns the queries use that no CREATE or other
    ''' step adds, and inserts the document types 18-20 (inserisci_fattura_proffesionisti and
    ''' inserisci_fattura_acquisto_diferrita_e_ddt). Each statement that finds its table or
    ''' column already there fails on its own and is skipped. The marker is written last.
    ''' </summary>
    Private Function aggiornamento_113() As Boolean
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim m_causali_pagamento As New manager_causali_pagamento(stringa_di_connesione)
            m_causali_pagamento.crea_tabella()
            m_causali_pagamento = Nothing
            Dim m_regole_olio_sfuso As New manager_regole_olio_sfuso(stringa_di_connesione)
            m_regole_olio_sfuso.crea_tabella()
            m_regole_olio_sfuso = Nothing
            Dim m_analitica As New manager_tabella_analitica(stringa_di_connesione)
            m_analitica.crea_tabella()
            m_analitica = Nothing
            Dim m_annata As New manager_tabella_annata(stringa_di_connesione)
            m_annata.crea_tabella()
            m_annata = Nothing
            Dim m_annotazione_rigo As New manager_tabella_annotazione_rigo(stringa_di_connesione)
            m_annotazione_rigo.crea_tabella()
            m_annotazione_rigo = Nothing
            Dim m_aromi As New manager_tabella_aromi(stringa_di_connesione)
            m_aromi.crea_tabella()
            m_aromi = Nothing
            Dim m_assegni As New manager_tabella_assegni(stringa_di_connesione)
            m_assegni.crea_tabella()
            m_assegni = Nothing
            Dim m_categoria_sian As New manager_tabella_categoria_sian(stringa_di_connesione)
            m_categoria_sian.crea_tabella()
            m_categoria_sian = Nothing
            Dim m_citta_comuni As New manager_tabella_citta_comuni(stringa_di_connesione)
            m_citta_comuni.crea_tabella()
            m_citta_comuni = Nothing
            Dim m_contatti As New manager_tabella_contatti(stringa_di_connesione)
            m_contatti.crea_tabella()
            m_contatti = Nothing
            Dim m_corrispettivi As New manager_tabella_corrispettivi(stringa_di_connesione)
            m_corrispettivi.crea_tabella()
            m_corrispettivi = Nothing
            Dim m_cultivar As New manager_tabella_cultivar(stringa_di_connesione)
            m_cultivar.crea_tabella()
            m_cultivar = Nothing
            Dim m_dipendenti As New manager_tabella_dipendenti(stringa_di_connesione)
            m_dipendenti.crea_tabella()
            m_dipendenti = Nothing
            Dim m_email As New manager_tabella_email(stringa_di_connesione)
            m_email.crea_tabella()
            m_email = Nothing
            Dim m_etichette As New manager_tabella_etichette(stringa_di_connesione)
            m_etichette.crea_tabella()
            m_etichette = Nothing
            Dim m_magazzini As New manager_tabella_magazzini(stringa_di_connesione)
            m_magazzini.crea_tabella()
            m_magazzini = Nothing
            Dim m_origine_sian As New manager_tabella_origine_sian(stringa_di_connesione)
            m_origine_sian.crea_tabella()
            m_origine_sian = Nothing
            Dim m_origine_specifica_sian As New manager_tabella_origine_specifica_sian(stringa_di_connesione)
            m_origine_specifica_sian.crea_tabella()
            m_origine_specifica_sian = Nothing
            Dim m_pedane As New manager_tabella_pedane(stringa_di_connesione)
            m_pedane.crea_tabella()
            m_pedane = Nothing
            Dim m_recipienti As New manager_tabella_recipienti(stringa_di_connesione)
            m_recipienti.crea_tabella()
            m_recipienti = Nothing
            Dim m_registro_imballaggi_primari As New manager_tabella_registro_imballaggi_primari(stringa_di_connesione)
            m_registro_imballaggi_primari.crea_tabella()
            m_registro_imballaggi_primari = Nothing
            Dim m_registro_movimenti As New manager_tabella_registro_movimenti(stringa_di_connesione)
            m_registro_movimenti.crea_tabella()
            m_registro_movimenti = Nothing
            Dim m_righe_opportunita As New manager_tabella_righe_opportunita(stringa_di_connesione)
            m_righe_opportunita.crea_tabella()
            m_righe_opportunita = Nothing
            Dim m_scalarino As New manager_tabella_scalarino(stringa_di_connesione)
            m_scalarino.crea_tabella()
            m_scalarino = Nothing
            Dim m_sottoimballi As New manager_tabella_sottoimballi(stringa_di_connesione)
            m_sottoimballi.crea_tabella()
            m_sottoimballi = Nothing
            Dim m_taglie_colori As New manager_tabella_taglie_colori(stringa_di_connesione)
            m_taglie_colori.crea_tabella()
            m_taglie_colori = Nothing
            Dim m_targa As New manager_tabella_targa(stringa_di_connesione)
            m_targa.crea_tabella()
            m_targa = Nothing
            Dim m_testata_opprtunita As New manager_tabella_testata_opprtunita(stringa_di_connesione)
            m_testata_opprtunita.crea_tabella()
            m_testata_opprtunita = Nothing
            Dim m_timbratura_dipendenti As New manager_tabella_timbratura_dipendenti(stringa_di_connesione)
            m_timbratura_dipendenti.crea_tabella()
            m_timbratura_dipendenti = Nothing
            Dim m_tipo_corrispettivo As New manager_tabella_tipo_corrispettivo(stringa_di_connesione)
            m_tipo_corrispettivo.crea_tabella()
            m_tipo_corrispettivo = Nothing
            Dim m_tracciabilita_frantoio As New manager_tabella_tracciabilita_frantoio(stringa_di_connesione)
            m_tracciabilita_frantoio.crea_tabella()
            m_tracciabilita_frantoio = Nothing
            Dim m_tipomanutenzione As New managertipomanutenzione(stringa_di_connesione)
            m_tipomanutenzione.crea_tabella()
            m_tipomanutenzione = Nothing

            esegui_modifica_struttura("CREATE TABLE risorsa (idrisorsa INTEGER PRIMARY KEY, dsrisorsa VARCHAR(255))")
            esegui_modifica_struttura("CREATE TABLE gestionemanutenzioni (idmanu INTEGER, anno INTEGER, fkclientemanu INTEGER, fktecnicomanu INTEGER, fkarticolomanu INTEGER, fktipomanu INTEGER, datamanu DATETIME, scadenza DATETIME, seriale VARCHAR(255), annotazioni VARCHAR(255))")
            esegui_modifica_struttura("CREATE TABLE contatori_codici (idcon INTEGER PRIMARY KEY, valore INTEGER)")
            esegui_modifica_struttura("CREATE TABLE contatorelottorec (idcont INTEGER)")
            esegui_modifica_struttura("CREATE TABLE codiceuscita (id INTEGER)")
            ' The three counters are read and updated in place, so each needs its single row.
            If conta_righe("SELECT COUNT(*) FROM contatori_codici WHERE idcon=1") = 0 Then
                esegui_inserimento_contatore("INSERT INTO contatori_codici (idcon,valore) VALUES(@idcon,@valore)", "@idcon", 1, "@valore")
            End If
            If conta_righe("SELECT COUNT(*) FROM contatorelottorec") = 0 Then
                esegui_inserimento_contatore("INSERT INTO contatorelottorec (idcont) VALUES(@idcont)", "@idcont", 0, "")
            End If
            If conta_righe("SELECT COUNT(*) FROM codiceuscita") = 0 Then
                esegui_inserimento_contatore("INSERT INTO codiceuscita (id) VALUES(@id)", "@id", 0, "")
            End If

            esegui_modifica_struttura("ALTER TABLE agenti ADD COLUMN codiceagente VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE agenti ADD COLUMN predagente YESNO")
            esegui_modifica_struttura("ALTER TABLE aliquote_iva ADD COLUMN reparto VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE aliquote_iva ADD COLUMN dit YESNO")
            esegui_modifica_struttura("ALTER TABLE anagrafica ADD COLUMN annotazionecontratto MEMO")
            esegui_modifica_struttura("ALTER TABLE anagrafica ADD COLUMN espsiancf YESNO")
            esegui_modifica_struttura("ALTER TABLE anagrafica ADD COLUMN fkartplafon INTEGER")
            esegui_modifica_struttura("ALTER TABLE anagrafica ADD COLUMN ncert VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE anagrafica ADD COLUMN plafoncert DOUBLE")
            esegui_modifica_struttura("ALTER TABLE anagrafica ADD COLUMN ricv YESNO")
            esegui_modifica_struttura("ALTER TABLE anagrafica ADD COLUMN scadcert DATETIME")
            esegui_modifica_struttura("ALTER TABLE anagrafica ADD COLUMN tecnico YESNO")
            esegui_modifica_struttura("ALTER TABLE anno_esercizio ADD COLUMN predanno YESNO")
            esegui_modifica_struttura("ALTER TABLE articoli ADD COLUMN f2 YESNO")
            esegui_modifica_struttura("ALTER TABLE articoli ADD COLUMN f3 YESNO")
            esegui_modifica_struttura("ALTER TABLE articoli ADD COLUMN f4 YESNO")
            esegui_modifica_struttura("ALTER TABLE articoli ADD COLUMN f5 YESNO")
            esegui_modifica_struttura("ALTER TABLE articoli ADD COLUMN pathart MEMO")
            esegui_modifica_struttura("ALTER TABLE articoli ADD COLUMN pcolore MEMO")
            esegui_modifica_struttura("ALTER TABLE articoli ADD COLUMN pscalarino MEMO")
            esegui_modifica_struttura("ALTER TABLE articoli ADD COLUMN predacqua YESNO")
            esegui_modifica_struttura("ALTER TABLE articoli ADD COLUMN predbio YESNO")
            esegui_modifica_struttura("ALTER TABLE articoli ADD COLUMN preddop YESNO")
            esegui_modifica_struttura("ALTER TABLE articoli ADD COLUMN tiplst VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE azienda ADD COLUMN annatalav VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE azienda ADD COLUMN cciaa VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE azienda ADD COLUMN codattv VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE azienda ADD COLUMN legrap VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE azienda ADD COLUMN lfe VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE azienda ADD COLUMN lgpz VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE azienda ADD COLUMN pathesian VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE azienda ADD COLUMN attvorar YESNO")
            esegui_modifica_struttura("ALTER TABLE azienda ADD COLUMN lavoralottirec YESNO")
            esegui_modifica_struttura("ALTER TABLE azienda ADD COLUMN visbarcode YESNO")
            esegui_modifica_struttura("ALTER TABLE azienda ADD COLUMN compattazione YESNO")
            esegui_modifica_struttura("ALTER TABLE azienda ADD COLUMN idintra INTEGER")
            esegui_modifica_struttura("ALTER TABLE azienda ADD COLUMN immagine LONGBINARY")
            esegui_modifica_struttura("ALTER TABLE azienda ADD COLUMN pathartcond MEMO")
            esegui_modifica_struttura("ALTER TABLE azienda ADD COLUMN prezzomolitura DOUBLE")
            esegui_modifica_struttura("ALTER TABLE citta_comuni ADD COLUMN codfisco VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE citta_comuni ADD COLUMN istat VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE corrispettivi ADD COLUMN entrate DOUBLE")
            esegui_modifica_struttura("ALTER TABLE corrispettivi ADD COLUMN uscite DOUBLE")
            esegui_modifica_struttura("ALTER TABLE corrispettivi ADD COLUMN fktipocorr INTEGER")
            esegui_modifica_struttura("ALTER TABLE fondi ADD COLUMN fkacqua1 INTEGER")
            esegui_modifica_struttura("ALTER TABLE fondi ADD COLUMN fkbio1 INTEGER")
            esegui_modifica_struttura("ALTER TABLE fondi ADD COLUMN fkdop1 INTEGER")
            esegui_modifica_struttura("ALTER TABLE imballi ADD COLUMN bliv YESNO")
            esegui_modifica_struttura("ALTER TABLE imballi ADD COLUMN cdlt1 VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE imballi ADD COLUMN um_imb VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE imballi ADD COLUMN fk_ivaimb INTEGER")
            esegui_modifica_struttura("ALTER TABLE imballi ADD COLUMN fkforn INTEGER")
            esegui_modifica_struttura("ALTER TABLE imballi ADD COLUMN scorta_imb DOUBLE")
            esegui_modifica_struttura("ALTER TABLE invio_sian ADD COLUMN notefile VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE invio_sian ADD COLUMN tp VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE invio_sian ADD COLUMN statofile YESNO")
            esegui_modifica_struttura("ALTER TABLE linea_lavorazione ADD COLUMN fkolive INTEGER")
            esegui_modifica_struttura("ALTER TABLE linea_lavorazione ADD COLUMN plafonlav DOUBLE")
            esegui_modifica_struttura("ALTER TABLE lotti ADD COLUMN dtdoclt DATETIME")
            esegui_modifica_struttura("ALTER TABLE lotti ADD COLUMN fkfondo_1 INTEGER")
            esegui_modifica_struttura("ALTER TABLE lotti ADD COLUMN fkimballo_1 INTEGER")
            esegui_modifica_struttura("ALTER TABLE lotti ADD COLUMN fkmg INTEGER")
            esegui_modifica_struttura("ALTER TABLE lotti ADD COLUMN fkrc INTEGER")
            esegui_modifica_struttura("ALTER TABLE lotti ADD COLUMN ndoclt VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE lotti ADD COLUMN ntlt VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN annatamol VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN barcode1 VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN codusc VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN colal VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN coldal VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN colore VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN lottorecipiente VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN numerocert VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN rifdoctrac VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN taglia VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN annopagprod INTEGER")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN fkartmol INTEGER")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN fkcodrectracc INTEGER")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN fkpagproduttori INTEGER")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN fkrecmol INTEGER")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN fksottoimballom INTEGER")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN fktracciaimb INTEGER")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN fktrasp11 INTEGER")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN idop_causale INTEGER")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN idtracciamol INTEGER")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN qtavendita INTEGER")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN rifcodmol INTEGER")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN capctconf DOUBLE")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN caricoimb DOUBLE")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN scaricoimb DOUBLE")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN resa_acqua_1 DOUBLE")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN resa_olio_1 DOUBLE")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN resa_sansa_1 DOUBLE")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN valoretotale DOUBLE")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN bloccaeliminazione YESNO")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN confezionato YESNO")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN emricv YESNO")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN moltrac YESNO")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN vendittracc YESNO")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN datacert DATETIME")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN datamol DATETIME")
            esegui_modifica_struttura("ALTER TABLE magazzino ADD COLUMN dataop1 DATETIME")
            esegui_modifica_struttura("ALTER TABLE nomeclatore_sian ADD COLUMN fktipodocnm INTEGER")
            esegui_modifica_struttura("ALTER TABLE nomeclatore_sian ADD COLUMN generaacquisto YESNO")
            esegui_modifica_struttura("ALTER TABLE nomeclatore_sian ADD COLUMN generavendita YESNO")
            esegui_modifica_struttura("ALTER TABLE nomeclatore_sian ADD COLUMN opzlotti YESNO")
            esegui_modifica_struttura("ALTER TABLE nomeclatore_sian ADD COLUMN idoperazione1 VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE nomeclatore_sian ADD COLUMN ldoc1 VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE nomeclatore_sian ADD COLUMN ndoc1 INTEGER")
            esegui_modifica_struttura("ALTER TABLE recipienti ADD COLUMN nascrec YESNO")
            esegui_modifica_struttura("ALTER TABLE riepilogo_scadenza_pagamento_documenti ADD COLUMN assn VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE riepilogo_scadenza_pagamento_documenti ADD COLUMN modalitapag VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE riepilogo_scadenza_pagamento_documenti ADD COLUMN fkcauspag INTEGER")
            esegui_modifica_struttura("ALTER TABLE riepilogo_scadenza_pagamento_documenti ADD COLUMN fkrisorsa INTEGER")
            esegui_modifica_struttura("ALTER TABLE riepilogo_scadenza_pagamento_documenti ADD COLUMN posz1 MEMO")
            esegui_modifica_struttura("ALTER TABLE righe_documenti ADD COLUMN confezionatorg YESNO")
            esegui_modifica_struttura("ALTER TABLE righe_documenti ADD COLUMN fkped INTEGER")
            esegui_modifica_struttura("ALTER TABLE righe_documenti ADD COLUMN fksottoimballo INTEGER")
            esegui_modifica_struttura("ALTER TABLE righe_documenti ADD COLUMN lottorec1 VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE righe_documenti ADD COLUMN ltrec VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE righe_documenti ADD COLUMN pclr VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE righe_documenti ADD COLUMN ptgl VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE righe_fondi1 ADD COLUMN annataf VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE righe_fondi1 ADD COLUMN fkimbf INTEGER")
            esegui_modifica_struttura("ALTER TABLE righe_fondi1 ADD COLUMN fkmag INTEGER")
            esegui_modifica_struttura("ALTER TABLE righe_opportunita ADD COLUMN pzacqrg DOUBLE")
            esegui_modifica_struttura("ALTER TABLE testata_documenti ADD COLUMN artagric2 YESNO")
            esegui_modifica_struttura("ALTER TABLE testata_documenti ADD COLUMN blmag YESNO")
            esegui_modifica_struttura("ALTER TABLE testata_documenti ADD COLUMN blocca YESNO")
            esegui_modifica_struttura("ALTER TABLE testata_documenti ADD COLUMN cc1 YESNO")
            esegui_modifica_struttura("ALTER TABLE testata_documenti ADD COLUMN noimballi YESNO")
            esegui_modifica_struttura("ALTER TABLE testata_documenti ADD COLUMN nolotti YESNO")
            esegui_modifica_struttura("ALTER TABLE testata_documenti ADD COLUMN dataprot VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE testata_documenti ADD COLUMN esgiva VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE testata_documenti ADD COLUMN idfe VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE testata_documenti ADD COLUMN idprot VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE testata_documenti ADD COLUMN lpz VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE testata_documenti ADD COLUMN notfe VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE testata_documenti ADD COLUMN pathpdfallegato VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE testata_documenti ADD COLUMN pathpdfallegatofe VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE testata_documenti ADD COLUMN trasp2 VARCHAR(255)")
            esegui_modifica_struttura("ALTER TABLE testata_documenti ADD COLUMN dsfondoprov MEMO")
            esegui_modifica_struttura("ALTER TABLE testata_documenti ADD COLUMN fkfondoprov INTEGER")
            esegui_modifica_struttura("ALTER TABLE testata_documenti ADD COLUMN impcassa2 DOUBLE")
            esegui_modifica_struttura("ALTER TABLE testata_documenti ADD COLUMN totaledasaldare DOUBLE")
            esegui_modifica_struttura("ALTER TABLE tipi_documenti ADD COLUMN conai YESNO")
            esegui_modifica_struttura("ALTER TABLE tipi_documenti ADD COLUMN ftag YESNO")
            esegui_modifica_struttura("ALTER TABLE tipi_documenti ADD COLUMN fknommag INTEGER")

            inserisci_fattura_proffesionisti()
            inserisci_fattura_acquisto_diferrita_e_ddt()

            aggiornamento_113 = INSERISCI_STEP_AGGIORNAMENTI(113)
        Catch ex As Exception
            MsgBox(ex.Message)
            aggiornamento_113 = False
        End Try
        Me.Cursor = Cursors.Default
        Return aggiornamento_113
    End Function

    ''' <summary>
    ''' Returns the count read by sqlconta, or -1 when the query fails.
    ''' </summary>
    Private Function conta_righe(ByVal sqlconta As String) As Integer
        conta_righe = -1
        Dim connessione As New OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            Dim comando As New OleDbCommand(sqlconta, connessione)
            conta_righe = comando.ExecuteScalar()
            comando = Nothing
            connessione.Close()
            connessione = Nothing
        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Writes the starting row of a one-row counter table: the first parameter gets valore,
    ''' the second one (when named) gets 0.
    ''' </summary>
    Private Sub esegui_inserimento_contatore(ByVal sqlinserisci As String, ByVal parametro1 As String, ByVal valore As Integer, ByVal parametro2 As String)
        Dim connessione As New OleDbConnection(stringa_di_connesione)
        connessione.Open()
        Try
            Dim comando As New OleDbCommand(sqlinserisci, connessione)
            aggiungi_parametro(comando, parametro1, OleDbType.Integer, valore)
            If parametro2 <> "" Then aggiungi_parametro(comando, parametro2, OleDbType.Integer, 0)
            comando.ExecuteNonQuery()
            comando = Nothing
            connessione.Close()
            connessione = Nothing
        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
        End Try
    End Sub

End Class
