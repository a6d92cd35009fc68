''' <summary>
''' Holds application-wide settings as public module fields that any code can read and write without
''' qualification: one Integer value and Boolean flags, each tied by name to one document column.
''' </summary>
Module mdlvariabilidiconfigurazione
    ''' <summary>
    ''' Stays 0 until some code assigns it, so anything that reads it earlier sees 0.
    ''' </summary>
    Public annoincorso As Integer
    ''' <summary>
    ''' Every flag starts False, so until some code sets them each column behaves as if its flag
    ''' were off.
    ''' </summary>
    Public NascColBarcodeDoc As Boolean
    Public NascColLottoDoc As Boolean
    Public NascColImballoDoc As Boolean
    Public NascColTipopedDoc As Boolean
    Public NascColRecDoc As Boolean
    Public NascColAnnataDoc As Boolean
    Public NascColUmdoc As Boolean
    Public NascColColoreTagliaDoc As Boolean
    Public NascColColliDoc As Boolean
    Public NascColQtaLordaDoc As Boolean
    Public NascColprezzonettoDoc As Boolean
    Public NascColprezzoIvatoDoc As Boolean
    Public NascColTipoOffertaDoc As Boolean
    Public NascColPrezzoAcquistoDoc As Boolean
    Public NascColPrezzoOrdineDoc As Boolean
    Public NascColDifferenzaDoc As Boolean
    Public NascColUtileeuroDoc As Boolean
    Public NascColUtilepercDoc As Boolean
    Public NascColTotalenettoDoc As Boolean
    Public NascColTotaleivatoDoc As Boolean
    Public NascColImpostaDoc As Boolean
    Public NascColTotalenettoAcqDoc As Boolean
    Public NascColContColliDoc As Boolean
    Public NascColPosizioneDoc As Boolean
    Public NascColTargaDoc As Boolean
    Public NascColMagazzinoDoc As Boolean
    Public NascColSpeseaccessorieDoc As Boolean
    Public NascColRitenutaDoc As Boolean
    Public NascColImmagineDoc As Boolean
End Module
