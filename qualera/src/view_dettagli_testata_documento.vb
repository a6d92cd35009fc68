' Declares the members of a designer-generated Windows Forms form: three menu items, a set of grid
' columns, and form-level state. The state is record objects of several table types, each paired
' with a manager object, plus a list and several Boolean flags. The controls are declared
' WithEvents, so methods of this class can handle their events through Handles clauses. Every
' field starts as Nothing or False until some code assigns it.
Imports ixtelio
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The menu items are WithEvents, so renaming one breaks any Handles clause that refers to it
    ''' at compile time rather than at run time.
    ''' </summary>
    Friend WithEvents nasccodice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlsnascum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tlsnasccolli As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The column fields are Friend, so any code in the same assembly can reach them, for example
    ''' to change a column's visibility or width; the designer keeps them in step with the grid it
    ''' builds.
    ''' </summary>
    Friend WithEvents idrigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents barcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fklotto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dsimballo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkimballo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents imballo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkimb As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents um As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkregistro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents annt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colli1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totcolli As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents peso_lrd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents psnt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents prezzoivato As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents importo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkiva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descrizione_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents imposta As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' nota, contcolli and confz are check-box columns, while all the other columns here are
    ''' text-box columns, so code that reads or writes their cells must not treat those values as
    ''' text.
    ''' </summary>
    Friend WithEvents nota As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents sian As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fknom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents contcolli As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents pzacq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pzord As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents utl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents utilpercrg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ntrg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents importoAcq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents psntca As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pslrdcas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents poszn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents targa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fktestataddt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rigoddt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents annoddt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ltrec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents giacenzatemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkped As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipoped As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colore As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents taglia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents confz As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents fksottoimballo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lottorec As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Dim at class level makes these fields Private. Each record field is paired with a manager
    ''' field: info_testata with mng, info_tipodoc with mng_tipodoc, and infazz with mngazz. All of
    ''' them are Nothing until assigned, so reading a member of one before that raises a
    ''' NullReferenceException.
    ''' </summary>
    Dim info_testata As tabella_testata_documenti
    Dim mng As manager_tabella_testata_documenti
    Dim mng_righe As manager_tabella_righe_documenti
    Dim info_tipodoc As tabella_tipo_documenti
    Dim mng_tipodoc As manager_tabella_tipo_documenti
    Dim infazz As tabella_azienda
    Dim mngazz As manager_tabella_azienda
    ''' <summary>
    ''' The list is only declared, so it stays Nothing until it is created with New; calling Add
    ''' before then fails.
    ''' </summary>
    Dim stampa_articoli_mancanti As List(Of tabella_articoli_mancanti)

    ''' <summary>
    ''' Private flag; like every Boolean field here it is False when the form instance is created.
    ''' </summary>
    Dim nuovo1 As Boolean
    ''' <summary>
    ''' These two flags are Public, so code outside the class can set them; both default to False.
    ''' </summary>
    Public attiva_controllo_plafon As Boolean
    Public NUOVO_DOCUMENTO As Boolean

    ''' <summary>
    ''' anomalie starts False and infop starts Nothing, so code that uses infop must check for
    ''' Nothing or assign it first.
    ''' </summary>
    Dim anomalie As Boolean
    Dim infop As tabella_testata_opportunita

End Class
