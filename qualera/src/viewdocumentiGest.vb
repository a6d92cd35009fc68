' Declares the grid columns, one menu item and the per-instance state of a Windows Forms form that
' inherits Form and carries the DesignerGenerated attribute. The column and menu fields are Friend
' WithEvents, so any handler bound with Handles follows whichever instance is assigned to the
' field. The other fields are private instance state: model references and lists that start as
' Nothing, flags that start False, counters that start at zero, DateTime fields that start at
' DateTime.MinValue, and a manager_bancadati created along with the form. The one Public field is
' the only state a caller can set from outside.
Imports ixtelio
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports licenza
Imports Microsoft.Reporting.WinForms
Imports System.Deployment.Application

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class viewdocumentiGest
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Grid column fields. Friend lets code in the same assembly reach them, and WithEvents means
    ''' replacing an instance moves its Handles-bound handlers to the new object. Most are text-box
    ''' columns; check-box and image columns are noted where they appear.
    ''' </summary>
    Friend WithEvents fkimballo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dsimballo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fksottoimballo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sottoimballo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pesonettoimballo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pesolordoimballo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkped As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipoped As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkimb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents imballo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents annt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents um As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents taglia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colli1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totcolli As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents psnt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents peso_lrd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents prezzoivato As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents prezzoscont As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipoacqusito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents prezzoacquisto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pzord As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents diffacqord As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents utl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents utilpercrg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents importo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totaleivato As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totaleimposta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totalenettoacquisto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkiva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codiva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descrizione_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iva As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Check-box column, as are movmag, spacc, rigoritacc and sel below. A cell's value is not
    ''' text, so code reading these cells must convert it to Boolean and not parse it as a string.
    ''' </summary>
    Friend WithEvents contcolli As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents poszn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents targa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents movmag As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents spacc As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents rigoritacc As System.Windows.Forms.DataGridViewCheckBoxColumn
    ''' <summary>
    ''' Image column, the only one in this list whose cells hold pictures rather than text or ticks.
    ''' </summary>
    Friend WithEvents immagine As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents colorericerca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents scalarinoricerca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lottorec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rigoddt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents testataddt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents annoddt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Documento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lettera As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Soggetto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Netto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stato As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idsdi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkanagrafica As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Menu item declared WithEvents so that a Click handler can be bound to it with Handles.
    ''' </summary>
    Friend WithEvents DocumentoAgganciatoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    'automatismi 
    Dim transconf As Boolean
    ''' <summary>
    ''' Reference fields like this one are Nothing until something assigns them, so reading a member
    ''' before assignment throws NullReferenceException.
    ''' </summary>
    Dim infotipodoc As model_tipodocumento
    Dim infoanagrafica As model_anagrafica

    Dim infodestinazioni As model_altriindirizzi
    Dim infoListini As model_listino_vendite
    Dim infoNomeclatore As modelnomeclatore_magazzino

    Dim infoAgente As model_agenti
    Dim infoMagazzini As model_magazzini
    Dim infoivacassa As model_aliquote_iva
    Dim infobanca As model_nostrebanche
    Dim infoCausale As model_causali
    Dim infoPorto As model_porto
    Dim infoTrasporto As model_trasporto
    Dim infoAspetto As model_aspetto
    ''' <summary>
    ''' This and the next field share the model_anagrafica type with infoanagrafica but are separate
    ''' variables, so assigning one leaves the references held by the others unchanged.
    ''' </summary>
    Dim infoanagraficaTrasportatore As model_anagrafica
    Dim infoanagraficaTrasportatore2 As model_anagrafica

    Dim infoartcerca As model_articoli
    ''' <summary>
    ''' Both lists are Nothing until an instance is created with New; calling Add or iterating
    ''' before that throws.
    ''' </summary>
    Dim lstArticoli As List(Of model_articoli)
    Dim lstartBarcode As List(Of model_barcode_taglie_colori)
    Dim infoazienda As model_azienda
    Dim inforigoopportunita As model_righeopportunita
    Dim infoiva As model_aliquote_iva
    Dim infotipoPagamento As model_tipi_pagamenti
    Dim infoTestatadocumento As model_testata_documento
    ''' <summary>
    ''' Same type as infoTestatadocumento above, held in a separate slot so both references can be
    ''' kept at once.
    ''' </summary>
    Dim infoTestatadocumentodiRif As model_testata_documento
    Dim lstrigo As List(Of model_righeDocumenti)
    Dim lstpagamenti As List(Of model_pagamenti)
    Dim infoImballi As model_imballi
    Dim infosottoImballi As model_sottoimballi
    Dim infolotti As model_lotti
    Dim inforecipienti As model_recipienti
    Dim infoannate As model_annate
    Dim infoTipopedane As model_tipopedane



    ''' <summary>
    ''' Starts False until code sets it.
    ''' </summary>
    Dim attivaeliminazionePagagganciati As Boolean

    ''' <summary>
    ''' Created by the field initializer when the form object is constructed, so it already exists
    ''' before any event handler runs, and all methods of this instance share it.
    ''' </summary>
    Dim mng As New manager_bancadati

    ''' <summary>
    ''' The only Public field, so the code that creates the form can set it after New and before
    ''' showing the form. It starts False when left unset.
    ''' </summary>
    Public caricoDaImportazioneXML As Boolean













    ''' <summary>
    ''' Both counters start at 0 for each new form instance.
    ''' </summary>
    Dim totaleFatturedainviare As Integer
    Dim posizioneFattura As Integer
    Dim sdi As managerSDI

    Dim aruba As autetinfication
    ''' <summary>
    ''' These three DateTime fields start at DateTime.MinValue, so before assignment any test such
    ''' as DateTime.Now &gt; fineConteggioToken is already True and the time limit counts as passed.
    ''' </summary>
    Dim fineConteggioToken As DateTime
    Dim fineConteggioTrans As DateTime
    Dim fineConteggioAvvio As DateTime
    ''' <summary>
    ''' Starts False, the same as the other Boolean fields here.
    ''' </summary>
    Dim primachiamataSdi As Boolean
    Dim contatransazioni As Integer
    ''' <summary>
    ''' Declares two Integer fields on one line, and each starts at 0.
    ''' </summary>
    Dim totaleconerrori, totalesenzaerrori As Integer


    ''' <summary>
    ''' Starts at 0 until assigned, so code reading it before assignment gets zero rather than an
    ''' error.
    ''' </summary>
    Dim idanagraficaperTrasformazione As Integer



End Class
