''' <summary>
''' Counter ids of the indici table (idindice) that manager_bancadati.recupera_ultimo_contatore_record
''' and conferma_ultimo_contatore_record take. The values are the ids ixtelio's manager_tabella_indici
''' gives those tables.
''' </summary>
Public Enum ContatoreTabella
    A_agenti = 1
    Trasporto = 52
    Unita_di_misura = 53
    targhe_mezzi = 64
End Enum
