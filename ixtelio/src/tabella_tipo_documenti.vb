' A plain data holder whose properties carry one row of document-type settings; it has no
' behaviour of its own and every value is read and written directly by callers.
Imports System.Data.OleDb
''' <summary>
''' A new instance starts with each Integer at 0, each Boolean False and each String Nothing, so
''' callers that build one by hand must set every field they rely on.
''' </summary>
Public Class tabella_tipo_documenti
    Public Property id_tipodocumento As Integer
    Public Property descrizione_documento As String
    Public Property numero_documento As Integer
    Public Property scarico As Boolean
    Public Property magazzino As Boolean
    Public Property carico As Boolean
    Public Property lettera As String
    Public Property annotazione_documento As String
    Public Property disattiva_numerazione As Boolean
    Public Property file_report As String
    Public Property negativo As Boolean
    Public Property clienti As Boolean
    Public Property fornitori As Boolean
    Public Property registro_operazioni As String
    Public Property codice_sian As String
    Public Property usa_prezzo_ivato As Boolean
    Public Property copie As Integer
    Public Property pagamenti As Boolean
    Public Property tipo_doc_fattura_elettronica As String
    Public Property usa_contatore_fatture_vendita As Boolean
    Public Property attiva As Boolean
    Public Property passiva As Boolean
    Public Property visibile As Boolean
    Public Property contatore_documento_numero As Integer
    Public Property aggiorna_prezzo_qta As Boolean
    Public Property contributo_conai As Boolean
    Public Property fattura_agricola As Boolean
    Public Property fknomeclatoremag As Integer
    Public Property descrizione_nomeclatore As String
End Class
