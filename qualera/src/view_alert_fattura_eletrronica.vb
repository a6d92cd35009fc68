''' <summary>
''' Dialog that shows and edits the electronic-invoice fields of one document header, keyed by the
''' id and year passed to the constructor. Load reads the header through the manager and fills the
''' controls. If that read returns Nothing or throws, both save buttons are disabled. btnagganag
''' saves only the file name, while Button1 writes all four displayed fields. Each handler builds
''' its own record and manager from the shared connection string.
''' </summary>
Public Class view_alert_fattura_eletrronica

    ''' <summary>
    ''' Header key, with anno. Both are set once in the constructor and read by every handler.
    ''' </summary>
    Dim idtst As Integer
    Dim anno As Integer

    Private Sub view_alert_fattura_eletrronica_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            Dim mytestatadoc As New ixtelio.tabella_testata_documenti
            Dim mgmtestatadoc As New ixtelio.manager_tabella_testata_documenti(stringa_di_connesione)

            ' Only the key is set. The record returned by dettagli_record replaces this one and
            ' supplies the shown values.
            mytestatadoc.id_testata = idtst
            mytestatadoc.anno = anno

            ' If no header matches idtst and anno, the controls keep their empty defaults. Nothing
            ' comes back only after a read error (the manager shows it): nothing may be saved then.
            mytestatadoc = mgmtestatadoc.dettagli_record(mytestatadoc)
            If Not IsNothing(mytestatadoc) Then

                txtnomefile.Text = mytestatadoc.nome_fattura_elettronica
                txtfirma.Text = mytestatadoc.stato_fattura_elettronica
                CheckBox1.Checked = mytestatadoc.inviata_sdi
                txtxmlfirmato.Text = mytestatadoc.id_nome_fattura_elettronica_sdi

            Else
                btnagganag.Enabled = False
                Button1.Enabled = False
            End If

            mytestatadoc = Nothing
            mgmtestatadoc = Nothing
        Catch ex As Exception
            ' An exception during loading also blocks both saves, so partially filled controls
            ' cannot be written back.
            btnagganag.Enabled = False
            Button1.Enabled = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
        End Try
    End Sub
    Public Sub New(ByVal id As Integer, ByVal an As Integer)

        ' The key is assigned before InitializeComponent, so it is already in place when Load
        ' later runs.
        idtst = id
        anno = an

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub btnagganag_Click(sender As Object, e As EventArgs) Handles btnagganag.Click

        Dim mytestatadoc As New ixtelio.tabella_testata_documenti
        Dim mgmtestatadoc As New ixtelio.manager_tabella_testata_documenti(stringa_di_connesione)

        mytestatadoc.id_testata = idtst
        mytestatadoc.anno = anno
        ' Only the key and file name are set, which makes this the narrower of the two saves.
        mytestatadoc.nome_fattura_elettronica = txtnomefile.Text

        ' A False result shows no message here.
        If mgmtestatadoc.aggiornamento_record_file_fattura_elettronica(mytestatadoc) = True Then

            MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.Information, "Aggiornameto")
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim mytestatadoc As New ixtelio.tabella_testata_documenti
        Dim mgmtestatadoc As New ixtelio.manager_tabella_testata_documenti(stringa_di_connesione)

        mytestatadoc.id_testata = idtst
        mytestatadoc.anno = anno
        ' All four controls are copied, so this save also stores a file-name edit even if
        ' btnagganag was never pressed.
        mytestatadoc.nome_fattura_elettronica = txtnomefile.Text
        mytestatadoc.stato_fattura_elettronica = txtfirma.Text
        mytestatadoc.inviata_sdi = CheckBox1.Checked
        mytestatadoc.id_nome_fattura_elettronica_sdi = txtxmlfirmato.Text

        If mgmtestatadoc.aggiornamento_record_stato_fattura_elettronica(mytestatadoc) = True Then

            MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.Information, "Aggiornameto")
        End If
    End Sub
End Class
