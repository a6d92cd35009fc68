' Builds an editable colour-by-size grid for one article when the form loads, and closes the
' dialog with OK when the button is clicked. The article's colour list becomes the rows and its
' size list becomes the columns.
Imports ixtelio


Public Class view_lista_varianti
    Private idarticolo As Integer
    ''' <summary>
    ''' The article id is stored before InitializeComponent so that it is already set when the Load
    ''' handler builds the grid.
    ''' </summary>
    Sub New(ByVal idart As Integer)
        idarticolo = idart
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
    End Sub

    Private Sub splitta_varianti()
        dtgri1.Columns.Clear()
        Dim articolo As New tabella_articoli
        Dim daoart As New manager_tabella_articoli(stringa_di_connesione)
        articolo.id_prodotto = idarticolo
        articolo = daoart.dettagli_record(articolo)
        daoart = Nothing
        If Not IsNothing(articolo) Then
            ' For example, colours "rosso@blu" and sizes "38,40,42" give two rows and three
            ' editable size columns after the read-only Colore column.
            Dim coloritotali() As String = Split(articolo.colore, "@")
            Dim scalarinitotali() As String = Split(articolo.scalarino, ",")
            Dim tipo As New DataGridViewTextBoxColumn
            tipo.HeaderText = "Colore"
            tipo.Name = "Colore"
            tipo.FillWeight = 40
            tipo.ReadOnly = True
            tipo.DefaultCellStyle.BackColor = Color.Beige
            dtgri1.Columns.Add(tipo)
            For c As Integer = 0 To scalarinitotali.Count - 1
                Dim scalarino As New DataGridViewTextBoxColumn
                scalarino.HeaderText = scalarinitotali(c)
                scalarino.Name = scalarinitotali(c)
                scalarino.FillWeight = 30
                dtgri1.Columns.Add(scalarino)
                scalarino = Nothing
            Next
            For f As Integer = 0 To coloritotali.Count - 1
                ' Passing a single value fills only the Colore cell of the new row.
                dtgri1.Rows.Add(coloritotali(f))
            Next
        End If
    End Sub

    Private Sub view_lista_varianti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        splitta_varianti()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Validate commits any pending cell edit before the caller receives OK.
        Me.Validate()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
