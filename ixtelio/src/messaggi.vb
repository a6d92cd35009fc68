''' <summary>
''' Shows standard information boxes confirming that an insert or an update completed successfully.
''' </summary>
Module messaggi

    Public Sub conferma_inserimento()
        MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Messaggio")
    End Sub

    Public Sub conferma_aggiornamento()
        MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Messaggio")
    End Sub

End Module
