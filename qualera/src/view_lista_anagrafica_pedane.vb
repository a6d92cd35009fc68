''' <summary>
''' Shows and edits the pedane values of one anagrafica record, identified by the id passed to the
''' constructor. On load, the record is read through the table manager and its fields are displayed.
''' The total comes from totale_pedane for the year in My.Settings. The button re-reads the same
''' record, sets the two edited values and sends it back through aggiornamento_record.
''' </summary>
Public Class view_lista_anagrafica_pedane
    Private idanaga As Integer

    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        Try

            If IsNumeric(txtpdndate.Text) = False Then
                txtpdndate.Text = 0
            End If

            If IsNumeric(txtpdnrs.Text) = False Then
                txtpdnrs.Text = 0
            End If


            Dim tabella As New ixtelio.tabella_anagrafica
            tabella.id_anagrafica = idanaga
            Dim manager_t As New ixtelio.manager_tabella_anagrafica(stringa_di_connesione)
            ' Reloading the full record means the update writes back its stored values for every
            ' field except the two set here.
            tabella = manager_t.dettagli_record(tabella)


            If IsNothing(tabella) = False Then
                tabella.pedane_date = Convert.ToDouble(txtpdndate.Text)
                tabella.pedane_rese = Convert.ToDouble(txtpdnrs.Text)
            End If


            manager_t.aggiornamento_record(tabella)


            tabella = Nothing
            manager_t = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try
    End Sub

    Public Sub New(ByVal id As Integer)
        idanaga = id
        InitializeComponent()
    End Sub

    Private Sub view_lista_anagrafica_pedane_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try


            Dim record_anagrafica As New ixtelio.tabella_anagrafica
            record_anagrafica.id_anagrafica = Me.idanaga
            Dim manager_anagrafica As New ixtelio.manager_tabella_anagrafica(stringa_di_connesione)
            record_anagrafica = manager_anagrafica.dettagli_record(record_anagrafica)
            If IsNothing(record_anagrafica) = False Then
                Me.txtpdndate.Text = record_anagrafica.pedane_date
                Me.txtpdnrs.Text = record_anagrafica.pedane_rese
                Me.txtplafonpdn.Text = record_anagrafica.plafon_pedane
                Me.txttotalepdn.Text = manager_anagrafica.totale_pedane(record_anagrafica.id_anagrafica, My.Settings.anno_esercizio_incorso)
                ' Available equals the limit minus the total; for example a plafon of 100 and a
                ' total of 30 shows 70.
                Me.txtdispo.Text = record_anagrafica.plafon_pedane - Convert.ToDouble(Me.txttotalepdn.Text)
            End If
            record_anagrafica = Nothing
            manager_anagrafica = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try
    End Sub
End Class
