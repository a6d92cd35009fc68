' Builds the database schema by creating one table manager per table, each given the same
' connection string, and calling its crea_tabella in a fixed order. configura_tabelle hands a
' separate setup step to the tipo_documenti manager. The class holds no state besides the
' connection string, so every call builds fresh managers, and each manager opens its own
' connections. Neither sub returns anything, so callers get no indication of which steps
' succeeded.
Imports System.Data.OleDb
Public Class struttura_database
    ''' <summary>
    ''' Passed unchanged to every manager that is constructed.
    ''' </summary>
    Private stringa_di_connesione As String
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Calls each manager's crea_tabella one after another and discards every Boolean result. For
    ''' the aspetto manager, a failure such as an existing table only yields False, so the sequence
    ''' carries on to the next table.
    ''' </summary>
    Public Sub crea_tabelle()
        Dim objmanagertabellaaliquoteiva As New manager_tabella_aliquoteiva(stringa_di_connesione)
        objmanagertabellaaliquoteiva.crea_tabella()
        Dim objmanagertabellaanagrafica As New manager_tabella_anagrafica(stringa_di_connesione)
        objmanagertabellaanagrafica.crea_tabella()
        Dim objmanagertabellaannoesercizio As New manager_tabella_anno_esercizio(stringa_di_connesione)
        objmanagertabellaannoesercizio.crea_tabella()
        Dim objmanagertabellaannotazionidocumenti As New manager_tabella_annotazioni_documenti(stringa_di_connesione)
        objmanagertabellaannotazionidocumenti.crea_tabella()
        Dim objmanagertabellaarticoli As New manager_tabella_articoli(stringa_di_connesione)
        objmanagertabellaarticoli.crea_tabella()
        ' This crea_tabella swallows its own errors, so running crea_tabelle against a database
        ' that already has an aspetto table leaves the existing table untouched.
        Dim objmanagertabellaaspetto As New manager_tabella_aspetto(stringa_di_connesione)
        objmanagertabellaaspetto.crea_tabella()
        Dim objmanagertabellaazienda As New manager_tabella_azienda(stringa_di_connesione)
        objmanagertabellaazienda.crea_tabella()
        Dim objmanagertabellabanca As New manager_tabella_banca(stringa_di_connesione)
        objmanagertabellabanca.crea_tabella()
        Dim objmanagertabellacategorie As New manager_tabella_categorie(stringa_di_connesione)
        objmanagertabellacategorie.crea_tabella()
        Dim objmanagertabellacausali As New manager_tabella_causali(stringa_di_connesione)
        objmanagertabellacausali.crea_tabella()
        Dim objmanagertabellaimballi As New manager_tabella_imballi(stringa_di_connesione)
        objmanagertabellaimballi.crea_tabella()
        Dim objmanagertabellaindirizziaggiuntivi As New manager_tabella_indirizzi_aggiuntivi(stringa_di_connesione)
        objmanagertabellaindirizziaggiuntivi.crea_tabella()
        Dim objmanagertabellalistinovendite As New manager_tabella_listinovendite(stringa_di_connesione)
        objmanagertabellalistinovendite.crea_tabella()
        Dim objmanagertabellalotti As New manager_tabella_lotti(stringa_di_connesione)
        objmanagertabellalotti.crea_tabella()
        Dim objmanagertabellamovimentimagazzino As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        objmanagertabellamovimentimagazzino.crea_tabella()
        Dim objmanagertabellanazioni As New manager_tabella_nazioni(stringa_di_connesione)
        objmanagertabellanazioni.crea_tabella()
        Dim objmanagertabellaporto As New manager_tabella_porto(stringa_di_connesione)
        objmanagertabellaporto.crea_tabella()
        Dim objmanagertabellariepiloghivadocumenti As New manager_tabella_riepilogo_iva_documenti(stringa_di_connesione)
        objmanagertabellariepiloghivadocumenti.crea_tabella()
        Dim objmanagertabellariepilogoscadenzepagamentodocumenti As New manager_tabella_riepilogo_scadenza_pagamento_documenti(stringa_di_connesione)
        objmanagertabellariepilogoscadenzepagamentodocumenti.crea_tabella()
        Dim objmanagertabellarighedocumenti As New manager_tabella_righe_documenti(stringa_di_connesione)
        objmanagertabellarighedocumenti.crea_tabella()
        Dim objmanagertabellasottocategoria As New manager_tabella_sottocategoria(stringa_di_connesione)
        objmanagertabellasottocategoria.crea_tabella()
        Dim objmanagertabellatestatadocumenti As New manager_tabella_testata_documenti(stringa_di_connesione)
        objmanagertabellatestatadocumenti.crea_tabella()
        Dim objmanagertabellatipodocumenti As New manager_tabella_tipo_documenti(stringa_di_connesione)
        objmanagertabellatipodocumenti.crea_tabella()
        Dim objmanagertabellatipipagamneti As New manager_tabella_tipi_pagamenti(stringa_di_connesione)
        objmanagertabellatipipagamneti.crea_tabella()
        Dim objmanagertabellatipoindirizzi As New manager_tabella_tipo_indirizzo(stringa_di_connesione)
        objmanagertabellatipoindirizzi.crea_tabella()
        Dim objmanagertabellatrasporti As New manager_tabella_trasporti(stringa_di_connesione)
        objmanagertabellatrasporti.crea_tabella()
        Dim objmanagertabellaunitamisura As New manager_tabella_unita_misura(stringa_di_connesione)
        objmanagertabellaunitamisura.crea_tabella()
    End Sub
    ''' <summary>
    ''' Only calls configura_tabella on a new tipo_documenti manager; it creates no tables, and it
    ''' is independent of crea_tabelle in this class.
    ''' </summary>
    Public Sub configura_tabelle()
        Dim objmanagertabellatipodocumenti As New manager_tabella_tipo_documenti(stringa_di_connesione)
        objmanagertabellatipodocumenti.configura_tabella()
    End Sub
End Class
