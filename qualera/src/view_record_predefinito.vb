''' <summary>
''' Esiti di manager_bancadati.record_predefinito: 1 un altro record è già predefinito,
''' 2 nessun record predefinito, 3 errore nella lettura.
''' </summary>
Public Enum view_record_predefinito As Byte
    predefinito_giainserito = 1
    nessun_record = 2
    errore = 3
End Enum
