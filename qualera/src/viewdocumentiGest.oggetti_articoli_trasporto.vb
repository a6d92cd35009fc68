' Pairs of private helpers manage the lifetime of the form's model objects and lists: each
' crea_oggetto routine builds a new instance only when its field is Nothing, and the matching
' distruggi_oggetto routine sets that field back to Nothing. Callers must run the create routine
' before reading a field, because until then the field can be Nothing. A repeated create keeps the
' existing object and any data already in it, so getting a fresh, empty object means running the
' destroy routine and then the create routine. Each pair touches only its own field, so clearing
' one leaves every other field as it was.
Imports ixtelio.moduloGenerale
Imports ixtelio.moduloFatturazioneElettronica
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class viewdocumentiGest
    Inherits System.Windows.Forms.Form

#Region "Oggetto testatadocumento data di riferimento"
  'questo oggetto server solo per restituire la data del documento sorgente di riferimento

  Private Sub crea_oggetto_TestatadocumentoRif()
    ' Because of the guard, a second call finds the field already set and leaves the reference
    ' header, with whatever date it holds, unchanged.
    If IsNothing(infoTestatadocumentodiRif) Then
      infoTestatadocumentodiRif = New model_testata_documento
    End If
  End Sub

  ''' <summary>
  ''' Releasing only drops the form's reference; nothing is disposed, so any other variable that
  ''' still points at the same object keeps it alive.
  ''' </summary>
  Private Sub distruggi_oggetto_TestatadocumentoRif()
    ' The test only skips an assignment that would change nothing; setting an already empty field
    ' to Nothing gives the same result.
    If Not IsNothing(infoTestatadocumentodiRif) Then
      infoTestatadocumentodiRif = Nothing
    End If
  End Sub
#End Region
#Region "ANNATE - tipopedana - recipienti -  prezzi - lotti gestione "

  'oggetto tipo pedana
  Private Sub crea_oggetto_Tipopedana()
    If IsNothing(infoTipopedane) Then
      infoTipopedane = New model_tipopedane
    End If
  End Sub

  Private Sub distruggi_oggetto_Tipopedana()
    If Not IsNothing(infoTipopedane) Then
      infoTipopedane = Nothing
    End If
  End Sub

  'annate

  Private Sub crea_oggetto_annate()
    ' Annate, tipo pedana, recipienti and lotti follow the same rule: create is a no-op on a live
    ' object, so stale values survive unless destroy runs first.
    If IsNothing(infoannate) Then
      infoannate = New model_annate
    End If
  End Sub

  Private Sub distruggi_oggetto_annate()
    If Not IsNothing(infoannate) Then
      infoannate = Nothing
    End If
  End Sub

  'recipienti

  Private Sub crea_oggetto_recipienti()
    If IsNothing(inforecipienti) Then
      inforecipienti = New model_recipienti
    End If
  End Sub

  Private Sub distruggi_oggetto_recipienti()
    If Not IsNothing(inforecipienti) Then
      inforecipienti = Nothing
    End If
  End Sub
  'lotti

  Private Sub crea_oggetto_lotti()
    If IsNothing(infolotti) Then
      infolotti = New model_lotti
    End If
  End Sub

  Private Sub distruggi_oggetto_lotti()
    If Not IsNothing(infolotti) Then
      infolotti = Nothing
    End If
  End Sub
#End Region 'annate - tipopedana - recipienti -  prezzi - lotti gestione
#Region "Sottoimballi creazione distruzione oggetto"

  'sottoimballi oggetto 
  Private Sub crea_oggetto_sottoImballi()
    If IsNothing(infosottoImballi) Then
      infosottoImballi = New model_sottoimballi
    End If
  End Sub

  Private Sub distruggi_oggetto_sottoImballi()
    If Not IsNothing(infosottoImballi) Then
      infosottoImballi = Nothing
    End If
  End Sub
#End Region
#Region "Testa di riga : imballo "
  'imballi

  Private Sub crea_oggetto_Imballi()
    If IsNothing(infoImballi) Then
      infoImballi = New model_imballi
    End If
  End Sub

  Private Sub distruggi_oggetto_Imballi()
    If Not IsNothing(infoImballi) Then
      infoImballi = Nothing
    End If
  End Sub
#End Region

#Region "Barcode lista e creazione distruzione oggetto"

  ''' <summary>
  ''' The list starts empty; calling this again on an existing list keeps every item in it, so
  ''' emptying the list takes a destroy followed by a create.
  ''' </summary>
  Private Sub crea_oggetto_listaBarcodeTaglieColori()
    If IsNothing(lstartBarcode) Then
      lstartBarcode = New List(Of model_barcode_taglie_colori)
    End If
  End Sub

  Private Sub distruggi_oggetto_listaBarcodeTaglieColori()
    If Not IsNothing(lstartBarcode) Then
      lstartBarcode = Nothing
    End If
  End Sub

#End Region
#Region "Articoli oggetto lista e infoartcerca Creazione Distruzione oggetto"

  'questo model serve per la ricerca dell articolo 
  Private Sub crea_oggetto_listaArticolo()
    If IsNothing(lstArticoli) Then
      lstArticoli = New List(Of model_articoli)
    End If
  End Sub

  Private Sub distruggi_oggetto_listaArticolo()
    If Not IsNothing(lstArticoli) Then
      lstArticoli = Nothing
    End If
  End Sub

  ''' <summary>
  ''' infoartcerca is a model_articoli held apart from lstArticoli, so creating or clearing one
  ''' never touches the other.
  ''' </summary>
  Private Sub crea_oggetto_infocercaArticolo()
    If IsNothing(infoartcerca) Then
      infoartcerca = New model_articoli
    End If
  End Sub

  Private Sub distruggi_oggetto_infocercaArticolo()
    If Not IsNothing(infoartcerca) Then
      infoartcerca = Nothing
    End If
  End Sub
#End Region

#Region "Oggetto infoanagraficaTrasportatore - anagraficaTrasportatore2 Creazione Distruzione oggetto"
  'questo oggetto mi serve se voglio inserire come trasportatore un altra anagrafica diversa dalla assegnata in  cliente fornitore 

  Private Sub crea_oggetto_anagrafica_trasportatore2()
    ' Both transporter fields are model_anagrafica but are separate fields, so filling or clearing
    ' this one leaves infoanagraficaTrasportatore as it was.
    If IsNothing(infoanagraficaTrasportatore2) Then
      infoanagraficaTrasportatore2 = New model_anagrafica
    End If
  End Sub

  Private Sub distruggi_oggetto_anagrafica_trasportatore2()
    If Not IsNothing(infoanagraficaTrasportatore2) Then
      infoanagraficaTrasportatore2 = Nothing
    End If
  End Sub

  'questo oggetto server per caricare l'anagrafica del trasportatore assegnata neell'anagrafica fornitore quando effettuo una ricerca di un documento 

  Private Sub crea_oggetto_anagrafica_trasportatore()
    If IsNothing(infoanagraficaTrasportatore) Then
      infoanagraficaTrasportatore = New model_anagrafica
    End If
  End Sub

  Private Sub distruggi_oggetto_anagrafica_trasportatore()
    If Not IsNothing(infoanagraficaTrasportatore) Then
      infoanagraficaTrasportatore = Nothing
    End If
  End Sub
#End Region
#Region "Oggetto causale - aspetto - trasporto Creazione Distruzione oggetto"

  Private Sub crea_oggetto_causale()
    ' Causale, aspetto and trasporto each keep their own field; after a destroy, code that reads
    ' one of them without first calling its create routine gets Nothing.
    If IsNothing(infoCausale) Then
      infoCausale = New model_causali
    End If
  End Sub

  Private Sub distruggi_oggetto_causale()
    If Not IsNothing(infoCausale) Then
      infoCausale = Nothing
    End If
  End Sub


  Private Sub crea_oggetto_aspetto()
    If IsNothing(infoAspetto) Then
      infoAspetto = New model_aspetto
    End If
  End Sub

  Private Sub distruggi_oggetto_aspetto()
    If Not IsNothing(infoAspetto) Then
      infoAspetto = Nothing
    End If
  End Sub

  Private Sub crea_oggetto_trasporto()
    If IsNothing(infoTrasporto) Then
      infoTrasporto = New model_trasporto
    End If
  End Sub

  ''' <summary>
  ''' As with the other pairs, running destroy and then create leaves a newly built model_trasporto
  ''' with none of the previous values.
  ''' </summary>
  Private Sub distruggi_oggetto_trasporto()
    If Not IsNothing(infoTrasporto) Then
      infoTrasporto = Nothing
    End If
  End Sub

#End Region

End Class
