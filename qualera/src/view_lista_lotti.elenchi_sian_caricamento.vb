' Fills the form's three lookup combo boxes and sets the form up when it opens and closes. Each
' combo is filled from records returned by a manager built on the shared connection string. Each
' record becomes an anonymous item with a description and a value holding its id. On load the form
' applies the stored font size and restores the three search-mode radio buttons. It then fills the
' combos and the register, and takes the quantity decimals from company record 1. On close the
' radio states are written back to settings.
Imports ixtelio
Partial Public Class view_lista_lotti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A null list leaves the combo empty without error, and any exception clears whatever was
    ''' already added, so the blank entry is lost too.
    ''' </summary>
    Private Sub carica_categorie_sian()
        Try
            cmbcatsian.Items.Clear()
            Dim manager As New manager_tabella_categoria_sian(stringa_di_connesione)
            Dim lista As New List(Of tabella_categorie_sian)
            lista = manager.elenco_record()
            If Not IsNothing(lista) Then
                cmbcatsian.DisplayMember = "descrizione_categoria"
                ' The blank first entry carries value 0, so the list offers a choice with no
                ' category. Real ids follow it from index 1.
                cmbcatsian.Items.Add(New With {.descrizione_categoria = "", .value = 0}) 'sentinella
                For i = 0 To lista.Count - 1
                    ' DisplayMember names the anonymous property that is shown; the record id
                    ' rides along in value.
                    cmbcatsian.Items.Add(New With {.descrizione_categoria = lista(i).descrizione_categoria, .value = lista(i).id_categoria})
                Next
            Else
            End If
        Catch ex As Exception
            cmbcatsian.Items.Clear()
        End Try
    End Sub
    Private Sub carica_origine_sian()
        Try
            cmborsian.Items.Clear()
            Dim manager As New manager_tabella_origine_sian(stringa_di_connesione)
            Dim lista As New List(Of tabella_origine_sian)
            lista = manager.elenco_record()
            If Not IsNothing(lista) Then
                cmborsian.DisplayMember = "descrizione_origine"
                cmborsian.Items.Add(New With {.descrizione_origine = "", .value = 0}) 'sentinella
                For i = 0 To lista.Count - 1
                    cmborsian.Items.Add(New With {.descrizione_origine = lista(i).descrizione_origine, .value = lista(i).id_origine})
                Next
            Else
            End If
        Catch ex As Exception
            cmborsian.Items.Clear()
        End Try
    End Sub
    Private Sub carica_cultivar()
        Try
            cmbcultivar.Items.Clear()
            Dim manager As New manager_tabella_cultivar(stringa_di_connesione)
            Dim lista As New List(Of tabella_cultivar)
            lista = manager.elenco_record()
            If Not IsNothing(lista) Then
                cmbcultivar.DisplayMember = "descrizione_cultivar"
                cmbcultivar.Items.Add(New With {.descrizione_cultivar = "", .value = 0}) 'sentinella

                For i = 0 To lista.Count - 1
                    cmbcultivar.Items.Add(New With {.descrizione_cultivar = lista(i).descrizione_cultivar, .value = lista(i).id_cultivar})
                Next
            Else
            End If
        Catch ex As Exception
            cmbcultivar.Items.Clear()
        End Try
    End Sub

    Private Sub view_lista_lotti_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        My.Settings.voci_lotti_iniziano = rbinizia.Checked
        My.Settings.voci_lotti_contengono = rbcontengono.Checked
        My.Settings.voci_lotti_finiscono = rbfiniscono.Checked
        ' Save persists the three choices, and Load reads them back on the next opening.
        My.Settings.Save()
        My.Settings.Reload()
    End Sub

    Private Sub view_lista_lotti_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Dispose()
    End Sub

    Private Sub view_lista_lotti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)

        rbinizia.Checked = My.Settings.voci_lotti_iniziano
        rbcontengono.Checked = My.Settings.voci_lotti_contengono
        rbfiniscono.Checked = My.Settings.voci_lotti_finiscono

        ' Assigning a Date to Text relies on implicit conversion, so the shown format follows the
        ' current culture.
        txtdtop.Text = Date.Today

        carica_categorie_sian()
        carica_origine_sian()
        carica_cultivar()
        carica_registro()

        Dim tblaz As New tabella_azienda
        tblaz.id_azienda = 1
        Dim manaz As New manager_tabella_azienda(stringa_di_connesione)
        tblaz = manaz.dettagli_record(tblaz)
        ' Column 8 is picked by index, so reordering the grid columns changes which one gets this
        ' format. For example, three decimals give "N3", and 1234.5 displays as 1,234.500 in an
        ' English culture.
        dtgrid.Columns(8).DefaultCellStyle.Format = "N" & tblaz.decimali_qta
        decusati = tblaz.decimali_qta

        txtcerca.Focus()
        ' Lots load straight away only when caricadabarcode is set.
        If caricadabarcode Then carica_lotti_1()

    End Sub

End Class
