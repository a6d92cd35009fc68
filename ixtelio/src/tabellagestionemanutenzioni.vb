''' <summary>
''' Holds one gestionemanutenzioni row and the descriptions looked up for its keys, plus
''' attivascadenze, which is not a column but switches elenco_record into grouped, latest-date mode.
''' </summary>
Public Class tabellagestionemanutenzioni
    Property idmanu As Integer
    Property anno As Integer
    Property datamanu As Date
    Property fkclientemanu As Integer
    Property dscliente As String
    Property fktecnicomanu As Integer
    Property dstecnico As String
    Property fkarticolomanu As Integer
    Property dsarticolomanu As String
    Property fktipomanu As Integer
    Property dstipomanu As String
    Property seriale As String
    Property scadenza As Date
    Property annotazioni As String
    Property attivascadenze As Boolean


End Class
