' Declares the controls and working state of a Windows Forms window that lists documents, meant to
' be built by the designer's InitializeComponent. The grid columns carry document-level fields
' such as date, number, total and year, plus line-level fields such as code, barcode, lot,
' packaging, quantities, prices and VAT. Next to the controls it keeps a search-criteria object, a
' list of headers to print and six Double accumulators that start at zero. The constructor only
' calls InitializeComponent, and the WithEvents fields stay Nothing until that call has assigned
' them.
Imports ixtelio
Imports Ionic.Zip
Imports iTextSharp.text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class view_lista_documenti
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' As WithEvents fields, any method with a Handles clause on these menu items is attached when
    ''' InitializeComponent assigns the item, and detached if the field is later set to another
    ''' instance or to Nothing.
    ''' </summary>
    Friend WithEvents ComeCopiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnnoDiEsercizioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndiciToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents XmlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The grid columns are plain fields, so code can reach a cell through its column object, for
    ''' example row.Cells(id.Index), without relying on a name string that could drift from the
    ''' designer's.
    ''' </summary>
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This checkbox column stores a Boolean-like value per row, and an edit in it stays
    ''' uncommitted until the cell leaves edit mode or CommitEdit is called, so reading it inside a
    ''' click event can return the old state.
    ''' </summary>
    Friend WithEvents sel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents tipodoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lettera As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents denominazione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totdocumento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dovuto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents anno As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The checkbox columns pag, ev, statpo, blmag, nota, contcolli and Cfz all behave like sel:
    ''' unchecked cells can hold Nothing or DBNull instead of False when the row comes from data
    ''' binding.
    ''' </summary>
    Friend WithEvents pag As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ev As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents fkanag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents utile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents utlperc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents statftsdi As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents targa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents posizione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents statpo As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents impst As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents blmag As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents stato As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkagente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nomefe As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A DataGridViewLinkColumn shows its value as a hyperlink, and clicks on the link text raise
    ''' CellContentClick, not CellClick alone, so handlers that act on it must check e.ColumnIndex
    ''' against this column.
    ''' </summary>
    Friend WithEvents stampa As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents VisualizzaFileAllegatoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents idrigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents barcode As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Column3 and Column2 keep the designer's default names, so the header text set in
    ''' InitializeComponent is the only label a user sees for them.
    ''' </summary>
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
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fktestataddt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rigoddt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents annoddt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ltrec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents giacenzatemp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkped As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ped As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cfz As System.Windows.Forms.DataGridViewCheckBoxColumn

    ''' <summary>
    ''' Created by a field initializer, so it exists before InitializeComponent runs and is never
    ''' Nothing while the form is alive, though its properties start at the defaults of
    ''' tabella_testata_documenti.
    ''' </summary>
    Dim infcerca As New tabella_testata_documenti
    ''' <summary>
    ''' Starts empty, and since the same instance lives as long as the form, anything added to it
    ''' stays until it is cleared or replaced.
    ''' </summary>
    Dim lststampa As New List(Of tabella_testata_documenti)

    ''' <summary>
    ''' These six totals are instance fields that keep their value between calls, so any code that
    ''' sums rows into them has to set them back to 0 before summing again, or a second load would
    ''' double the figures, for example 100 plus 100 giving 200.
    ''' </summary>
    Dim tot As Double = 0
    Dim totutile As Double = 0
    Dim totacq As Double = 0
    Dim totven As Double = 0
    Dim utilecedi As Double = 0
    Dim totiv As Double = 0

    ''' <summary>
    ''' Field initializers run before this body, so infcerca, lststampa and the zeroed totals are
    ''' ready when InitializeComponent builds the controls and wires their events.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
