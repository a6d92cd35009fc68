' Edits one contact that belongs to the parent record whose id is passed to the constructor. Every
' button works on one shared tabella_contatti object, and the nuovo flag decides whether saving
' inserts or updates. Saving copies the controls into that object. New and delete clear both the
' controls and the object and return to insert mode. Search loads a chosen record from a list
' dialog and switches to update mode.
Imports ixtelio
Public Class view_dettagli_contatti

    Private Sub view_dettagli_contatti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only the size comes from the settings, so the form keeps its current font family.
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
    End Sub

    Private info_ind_agg As New ixtelio.tabella_contatti
    Private mng As New ixtelio.manager_tabella_contatti(stringa_di_connesione)
    ''' <summary>
    ''' Starts True, so the first save on a fresh form inserts a record.
    ''' </summary>
    Private nuovo As Boolean = True

    Public Sub New(ByVal id_anag As Integer)
        ' Field initializers run before this body, so the object already exists here.
        ' azzera_variabile never clears fk_anagrafica, so the parent link survives New and Delete.
        info_ind_agg.fk_anagrafica = id_anag
        InitializeComponent()
    End Sub

    Private Sub azzera_campi()
        Me.txtreferente.Text = ""
        Me.txttelefono.Text = ""
        Me.txtfax.Text = ""
        Me.txtcellulare.Text = ""
        Me.txtemail.Text = ""
        Me.txtannotazioni.Text = ""
        Me.chksel.Checked = False
    End Sub

    Private Sub azzera_variabile()
        ' Setting id_contatto to 0 is what the delete handler reads as "no saved record".
        With info_ind_agg
            .id_contatto = 0
            .telefono = ""
            .fax = ""
            .email = ""
            .cellulare = ""
            .referente = ""
            .annotazioni = ""
            .seleziona = False
        End With
    End Sub


    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        Call azzera_campi()
        Call azzera_variabile()
        nuovo = True
    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        With info_ind_agg
            If nuovo Then
                ' A new id is taken only when inserting, so an update keeps the id that is already
                ' loaded.
                .id_contatto = mng.contatore_record
            End If
            .telefono = txttelefono.Text
            .fax = txtfax.Text
            .email = txtemail.Text
            .cellulare = txtcellulare.Text
            .referente = txtreferente.Text
            .annotazioni = txtannotazioni.Text
            .seleziona = chksel.Checked
        End With
        ' After a successful insert, further saves update that same id. A failed insert leaves
        ' nuovo True, so the next try asks contatore_record for a fresh id.
        If nuovo Then
            If mng.inserimento_record(info_ind_agg) Then
                nuovo = False
            End If
        Else
            If mng.aggiornamento_record(info_ind_agg) Then
                nuovo = False
            End If
        End If
    End Sub

    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        ' Id 0 means nothing has been saved or loaded yet, so the manager is not called.
        If info_ind_agg.id_contatto > 0 Then
            If mng.elimina_record(info_ind_agg) Then
                Call azzera_campi()
                Call azzera_variabile()
                Me.nuovo = True
            End If
        End If
    End Sub

    Private Sub btncerca_Click(sender As Object, e As EventArgs) Handles btncerca.Click
        ' Every exception here, including one from the dialog, is discarded without any message.
        Try
            Using dialog_lista As New view_lista_contatti(info_ind_agg.fk_anagrafica)
            If dialog_lista.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Column 0 of the selected row in the list holds the contact id, and it is read
                ' before the list is closed. The record and the update mode are taken only once
                ' it is loaded; no row chosen (an empty list) leaves the form as it was.
                Dim l_info As New ixtelio.tabella_contatti
                l_info.id_contatto = dialog_lista.dtgrid.Item(0, dialog_lista.dtgrid.CurrentCell.RowIndex).Value
                l_info = mng.dettagli_record(l_info)
                Me.txtreferente.Text = l_info.referente
                Me.txttelefono.Text = l_info.telefono
                Me.txtfax.Text = l_info.fax
                Me.txtcellulare.Text = l_info.cellulare
                Me.txtemail.Text = l_info.email
                Me.txtannotazioni.Text = l_info.annotazioni
                Me.chksel.Checked = l_info.seleziona
                ' The whole object is replaced, so fk_anagrafica now comes from the value that
                ' dettagli_record returns.
                info_ind_agg = l_info
                nuovo = False
            End If
            dialog_lista.Close()
            End Using
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btninvioemail_Click(sender As Object, e As EventArgs) Handles btninvioemail.Click
        Try
            If Me.txtemail.Text <> "" Then
                ' This local mng hides the contacts manager field and lasts only for this call.
                Dim mng = New manager_tabella_email(stringa_di_connesione)
                mng.invio_tramite_outlooc(Me.txtemail.Text, "", "", "")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Messaggio")
        End Try
    End Sub
End Class
