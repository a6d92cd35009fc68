' Part of a form class that fills three lookup combo boxes from database managers, records the
' store it was opened for, and saves the grid layout when it closes. Each loader clears its combo,
' adds a blank entry with value 0, then adds one anonymous item per record whose value is the
' record id. Any exception leaves that combo empty. The constructor runs InitializeComponent
' before it touches controls, and closing writes column weights and a start value to user
' settings.
Imports ixtelio
Imports ionic.zip
Partial Public Class view_lista_recipienti
    Inherits System.Windows.Forms.Form

    Dim info As New tabella_recipienti
    Private Sub carica_categorie_sian()
        Try
            cmbcatsian.Items.Clear()
            ' The manager uses the shared connection string; if elenco_record returns Nothing, the
            ' combo stays empty, without even the blank entry.
            Dim armd As New manager_tabella_categoria_sian(stringa_di_connesione)
            Dim lstrec As New List(Of tabella_categorie_sian)
            lstrec = armd.elenco_record()
            If IsNothing(lstrec) = False Then
                cmbcatsian.DisplayMember = "descrizione_categoria"
                ' The blank item with value 0 allows no choice to be made, and DisplayMember
                ' matches the anonymous property name so the description is what appears.
                cmbcatsian.Items.Add(New With {.descrizione_categoria = "", .value = 0})
                For indice As Integer = 0 To lstrec.Count - 1 Step 1
                    cmbcatsian.Items.Add(New With {.descrizione_categoria = lstrec(indice).descrizione_categoria, .value = lstrec(indice).id_categoria})
                Next
            Else
            End If
        Catch ex As Exception
            ' Clearing here drops any items added before the failure, so the list is never left
            ' half filled.
            cmbcatsian.Items.Clear()
        End Try
    End Sub
    Private Sub carica_origine_sian()
        Try
            cmborsian.Items.Clear()
            Dim armd As New manager_tabella_origine_sian(stringa_di_connesione)
            Dim lstrec As New List(Of tabella_origine_sian)
            lstrec = armd.elenco_record()
            If IsNothing(lstrec) = False Then
                cmborsian.DisplayMember = "descrizione_origine"
                cmborsian.Items.Add(New With {.descrizione_origine = "", .value = 0})
                For indice As Integer = 0 To lstrec.Count - 1 Step 1
                    ' Same pattern as the category loader: the description is displayed and
                    ' id_origine is carried as the value.
                    cmborsian.Items.Add(New With {.descrizione_origine = lstrec(indice).descrizione_origine, .value = lstrec(indice).id_origine})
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
            Dim armd As New manager_tabella_cultivar(stringa_di_connesione)
            Dim lstrec As New List(Of tabella_cultivar)
            lstrec = armd.elenco_record()
            If IsNothing(lstrec) = False Then
                cmbcultivar.DisplayMember = "descrizione_cultivar"
                cmbcultivar.Items.Add(New With {.descrizione_cultivar = "", .value = 0})
                For indice As Integer = 0 To lstrec.Count - 1 Step 1
                    cmbcultivar.Items.Add(New With {.descrizione_cultivar = lstrec(indice).descrizione_cultivar, .value = lstrec(indice).id_cultivar})
                Next
            Else
            End If
        Catch ex As Exception
            cmbcultivar.Items.Clear()
        End Try
    End Sub

    Public Sub New(idmag As Integer, dnmag As String)
        InitializeComponent() ' Add any initialization after the InitializeComponent() call.
        idmagazzino = idmag
        TextBox1.Text = dnmag
    End Sub

    Private Sub view_lista_recipienti_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        With dtgrid
            ' The fill weights of grid columns 1 through 11 are converted to integers and stored
            ' one setting each; column 0 is not saved, and these indexes depend on the grid
            ' keeping this column order.
            My.Settings.clrec_rec = CInt(.Columns(1).FillWeight)
            My.Settings.clarticolo_rec = CInt(.Columns(2).FillWeight)
            My.Settings.cltipologia_rec = CInt(.Columns(3).FillWeight)
            My.Settings.clannata_rec = CInt(.Columns(4).FillWeight)
            My.Settings.clcapacita_rec = CInt(.Columns(5).FillWeight)
            My.Settings.cldisp_rec = CInt(.Columns(6).FillWeight)
            My.Settings.cluop_rec = CInt(.Columns(7).FillWeight)
            My.Settings.clgiac_rec = CInt(.Columns(8).FillWeight)
            My.Settings.clum_rec = CInt(.Columns(9).FillWeight)
            My.Settings.clerrore_rec = CInt(.Columns(10).FillWeight)
            My.Settings.clpos_rec = CInt(.Columns(11).FillWeight)
            ' Only numeric text is kept; anything else, including empty text, is stored as "0".
            If IsNumeric(TextBox2.Text) = True Then
                My.Settings.visualizza_movimenti_dal = TextBox2.Text
            Else
                My.Settings.visualizza_movimenti_dal = CStr(0)
            End If

        End With
        ' Save writes the changed settings to storage, and Reload then rereads the saved values
        ' into memory.
        My.Settings.Save()
        My.Settings.Reload()

    End Sub

#Region "Profilazione"
#End Region
    Dim info_articoli As New tabella_articoli
    Dim lststampa As New List(Of tabella_recipienti)
    Dim infmagacerca As New tabella_movimenti_magazzino

    Private Sub view_lista_recipienti_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub view_lista_recipienti_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the form.
            Me.Close()
        End If
    End Sub
End Class
