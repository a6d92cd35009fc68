' Handles a goods-outbound form: starting a new record, keyboard movement between fields, field
' highlighting and checks before saving. The new-record button clears the form, asks for counter
' suggestions and loads defaults from the nomenclature record linked to the shared info_magazzino
' object. It also writes that record's document type back into info_magazzino. Field handlers
' colour the focused box, move focus on Enter in a fixed order, and open lookups on F1. The save
' button checks the two dates and only then calls salva.
Imports ixtelio

Partial Public Class view_uscita_merce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The year counter is suggested before the nomenclature lookup, while the general and
    ''' document-number counters are suggested after it.
    ''' </summary>
    Private Sub btnnuovo_Click(sender As System.Object, e As System.EventArgs) Handles btnnuovo.Click

        azzera_campi()
        azzera_variabili()
        suggerisci_contatore_anno()
        txtnum.Text = ""
        nuovo = True

        txtarticolo.Text = ""
        ' Assigning the integer 0 stores the text "0" by implicit conversion, so the article id
        ' box is never left empty after a reset.
        txtidart.Text = 0
        ' The date is turned into text in the current culture's format. The F2 stock query and
        ' btnsalva both join this text with txtora, so it must stay readable by IsDate.
        txtdtopz.Text = Date.Today
        ' Only id_nomeclatore is set before the lookup; dettagli_record returns the full record or
        ' Nothing, and the IsNothing check below covers Nothing.
        Dim ric_mag As New tabella_nomeclatore_magazzino
        ric_mag.id_nomeclatore = info_magazzino.fk_nomeclatore
        Dim man_nc As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
        ric_mag = man_nc.dettagli_record(ric_mag)
        man_nc = Nothing
        If Not IsNothing(ric_mag) Then
            ' Article details load only for a positive destination id. For zero or a negative id,
            ' the article fields stay as cleared above.
            If ric_mag.fk_articolo_destinazione > 0 Then
                dettaglio_articolo(ric_mag.fk_articolo_destinazione)
            End If
            txtnote.Text = ric_mag.annotazioni
            ' This changes shared state: later code that reads info_magazzino.fk_tipodocumento
            ' sees the nomenclature's document type, not the previous one.
            info_magazzino.fk_tipodocumento = ric_mag.fktipodoc
            txttipodoc.Text = ric_mag.descrizionetipodocumento
            ric_mag = Nothing
        End If

        ' These two suggestions run after fk_tipodocumento has been updated from the nomenclature
        ' record. If no record was found, the earlier value is still in place.
        suggerisci_contatore_generale()
        suggerisci_contatore_numero_documento()

        ' The detail grid is emptied last, so the new record starts with no lines.
        dtgrid.Rows.Clear()

    End Sub

    ''' <summary>
    ''' Unlocks the year-counter box for manual editing; nothing in this class sets it back to
    ''' read-only.
    ''' </summary>
    Private Sub AbilitaPerModificaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AbilitaPerModificaToolStripMenuItem.Click
        txtnmanno.ReadOnly = False
    End Sub

    ''' <summary>
    ''' Unlocks the document number box; as with the year counter, it stays editable once unlocked.
    ''' </summary>
    Private Sub AbilitaPerModificaToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles AbilitaPerModificaToolStripMenuItem1.Click
        txtnum.ReadOnly = False
    End Sub

#Region "campi information"


#Region "sezzione documento"

    ''' <summary>
    ''' Every field in these regions turns Bisque on focus. On leaving, most go back to WhiteSmoke,
    ''' but txtora, txtndoc and txtqta go back to White.
    ''' </summary>
    Private Sub txtnmanno_GotFocus(sender As Object, e As System.EventArgs) Handles txtnmanno.GotFocus
        txtnmanno.BackColor = System.Drawing.Color.Bisque
    End Sub

    ''' <summary>
    ''' The Enter chains are txtnmanno to txtnum to txtdtopz, txtora to cmbmagazzino to
    ''' txtrecscarico to txtdtdoc, and txtndoc to txtsoggetto to txttipodoc.
    ''' </summary>
    Private Sub txtnmanno_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtnmanno.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtnum.Focus()
        End If
    End Sub

    Private Sub txtnmanno_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtnmanno.KeyPress
    End Sub

    Private Sub txtnmanno_LostFocus(sender As Object, e As System.EventArgs) Handles txtnmanno.LostFocus
        txtnmanno.BackColor = System.Drawing.Color.WhiteSmoke
    End Sub


    Private Sub txtnum_GotFocus(sender As Object, e As System.EventArgs) Handles txtnum.GotFocus
        txtnum.BackColor = System.Drawing.Color.Bisque
    End Sub

    Private Sub txtnum_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtnum.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtdtopz.Focus()
        End If
    End Sub

    Private Sub txtnum_LostFocus(sender As Object, e As System.EventArgs) Handles txtnum.LostFocus
        txtnum.BackColor = System.Drawing.Color.WhiteSmoke
    End Sub

    ''' <summary>
    ''' The whole time text is selected on entry, so typing replaces the old time instead of adding
    ''' to it.
    ''' </summary>
    Private Sub txtora_GotFocus(sender As Object, e As System.EventArgs) Handles txtora.GotFocus
        txtora.SelectionStart = 0
        txtora.SelectionLength = txtora.TextLength
        txtora.BackColor = System.Drawing.Color.Bisque
    End Sub

    Private Sub txtora_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtora.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbmagazzino.Focus()
        End If
    End Sub

    Private Sub txtora_LostFocus(sender As Object, e As System.EventArgs) Handles txtora.LostFocus
        txtora.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub cmbmagazzino_GotFocus(sender As Object, e As System.EventArgs) Handles cmbmagazzino.GotFocus
        cmbmagazzino.BackColor = System.Drawing.Color.Bisque
    End Sub

    ''' <summary>
    ''' F1 reloads the warehouse list; Enter moves on to the container field.
    ''' </summary>
    Private Sub cmbmagazzino_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbmagazzino.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtrecscarico.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            carica_magazzini()
        End If
    End Sub

    Private Sub cmbmagazzino_LostFocus(sender As Object, e As System.EventArgs) Handles cmbmagazzino.LostFocus
        cmbmagazzino.BackColor = System.Drawing.Color.WhiteSmoke
    End Sub

    Private Sub txtrecscarico_GotFocus(sender As Object, e As System.EventArgs) Handles txtrecscarico.GotFocus
        txtrecscarico.BackColor = System.Drawing.Color.Bisque
    End Sub

    Private Sub txtrecscarico_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtrecscarico.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtdtdoc.Focus()
        End If
        ' F1 opens the container lookup only while its search button is enabled, so the lookup
        ' follows that button's state. Enter is not gated.
        If btncercarecscar.Enabled = True Then
            If e.KeyCode = Keys.F1 Then
                carica_recipienti()
            End If
        End If

    End Sub

    Private Sub txtrecscarico_LostFocus(sender As Object, e As System.EventArgs) Handles txtrecscarico.LostFocus
        txtrecscarico.BackColor = System.Drawing.Color.WhiteSmoke
    End Sub

    Private Sub txtndoc_GotFocus(sender As Object, e As System.EventArgs) Handles txtndoc.GotFocus
        txtndoc.BackColor = System.Drawing.Color.Bisque
    End Sub

    Private Sub txtndoc_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtndoc.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtsoggetto.Focus()
        End If
    End Sub

    Private Sub txtndoc_LostFocus(sender As Object, e As System.EventArgs) Handles txtndoc.LostFocus
        txtndoc.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub txtsoggetto_GotFocus(sender As Object, e As System.EventArgs) Handles txtsoggetto.GotFocus
        txtsoggetto.BackColor = System.Drawing.Color.Bisque
    End Sub


    Private Sub txtsoggetto_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtsoggetto.KeyDown
        If e.KeyCode = Keys.Enter Then
            txttipodoc.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            carica_anagrafica()
        End If
    End Sub

    Private Sub txtsoggetto_LostFocus(sender As Object, e As System.EventArgs) Handles txtsoggetto.LostFocus
        txtsoggetto.BackColor = System.Drawing.Color.WhiteSmoke
    End Sub

#End Region

#Region "sezione articolo"
    Private Sub txtarticolo_GotFocus(sender As Object, e As System.EventArgs) Handles txtarticolo.GotFocus
        txtarticolo.BackColor = System.Drawing.Color.Bisque
    End Sub

    ''' <summary>
    ''' F1 opens the article lookup only while btncercaart is enabled. F2 shows current stock, but
    ''' only when no container is filled in.
    ''' </summary>
    Private Sub txtarticolo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtarticolo.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtannata.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            If btncercaart.Enabled = True Then
                carica_articolo()
            End If
        End If
        If e.KeyCode = Keys.F2 Then
            If txtrecscarico.Text = "" Then
                Try
                    ' The stock query takes the operation date and time as one string, plus the
                    ' article, warehouse and vintage box texts and a False flag. Any exception,
                    ' such as a non-numeric id, is swallowed, and focus returns to the article box
                    ' either way.
                    Dim man As New manager_tabella_articoli(stringa_di_connesione)
                    MsgBox(man.dettagli_giacenza_al(txtdtopz.Text + " " + txtora.Text, txtidart.Text, txtidmag.Text, txtannata.Text, False).giacenza, MsgBoxStyle.Information, "DrateZo")
                    txtarticolo.Focus()
                Catch ex As Exception
                    txtarticolo.Focus()
                End Try
            End If
        End If
    End Sub

    Private Sub txtarticolo_LostFocus(sender As Object, e As System.EventArgs) Handles txtarticolo.LostFocus
        txtarticolo.BackColor = System.Drawing.Color.WhiteSmoke
    End Sub

    Private Sub txtannata_GotFocus(sender As Object, e As System.EventArgs) Handles txtannata.GotFocus
        txtannata.BackColor = System.Drawing.Color.Bisque

    End Sub

    ''' <summary>
    ''' Enter goes to the price box; F1 starts the vintage search.
    ''' </summary>
    Private Sub txtannata_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtannata.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtprezzo.Focus()
        End If
        If e.KeyCode = Keys.F1 Then cercaannata_sacricoF8()
    End Sub

    Private Sub txtannata_LostFocus(sender As Object, e As System.EventArgs) Handles txtannata.LostFocus
        txtannata.BackColor = System.Drawing.Color.WhiteSmoke
    End Sub

    Private Sub txtqta_GotFocus(sender As Object, e As System.EventArgs) Handles txtqta.GotFocus
        txtqta.BackColor = System.Drawing.Color.Bisque
    End Sub

    ''' <summary>
    ''' Enter moves on only when txtfondo is visible; otherwise focus stays on the quantity.
    ''' </summary>
    Private Sub txtqta_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtqta.KeyDown
        If e.KeyCode = Keys.Enter Then

            If txtfondo.Visible = True Then
                txtfondo.Focus()

            End If
        End If
    End Sub

    Private Sub txtqta_LostFocus(sender As Object, e As System.EventArgs) Handles txtqta.LostFocus
        txtqta.BackColor = System.Drawing.Color.White
    End Sub

#End Region

#End Region
    ''' <summary>
    ''' The date and time are checked together. For example, if txtora holds "25:00", the joined
    ''' string fails IsDate and the save stops. The document date is checked on its own, and both
    ''' failures show the same message.
    ''' </summary>
    Private Sub btnsalva_Click(sender As System.Object, e As System.EventArgs) Handles btnsalva.Click

        Dim data As String = txtdtopz.Text + " " + txtora.Text
        If IsDate(data) = False Then
            MsgBox("Specificare una data corretta", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        If IsDate(txtdtdoc.Text) = False Then
            MsgBox("Specificare una data corretta", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If

        salva()


    End Sub
End Class
