' Configures the row grid of this document detail form and totals its packages and weight. The
' column routine turns each boolean setting into a column's visibility and the check mark on a
' matching menu item. The totals routine walks the grid rows and writes two sums into text boxes.
' Both routines depend on fixed column positions in DataGridView1, so moving a column in the grid
' means changing the indexes here too. The closing handler cancels any close request it receives.
Partial Public Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

#Region "metodi"
    ''' <summary>
    ''' Applies the saved user choices to the grid. It must run after the grid's columns exist,
    ''' because each step indexes DataGridView1.Columns by position and would fail on a missing
    ''' index.
    ''' </summary>
    Private Sub carica_colonne_righe()

        ' Each setting stores "hidden". False shows the column and unchecks its menu item, and
        ' True hides the column and checks the item. In every pair below, a checked menu item
        ' means the column is hidden.
        If My.Settings.nsclntrg = False Then
            Me.DataGridView1.Columns(28).Visible = True
            NoteRigoToolStripMenuItem.Checked = False
        Else
            Me.DataGridView1.Columns(28).Visible = False
            NoteRigoToolStripMenuItem.Checked = True
        End If

        If My.Settings.ns_clltdoc = False Then
            Me.DataGridView1.Columns(3).Visible = True
            LottoToolStripMenuItem1.Checked = False
        Else
            Me.DataGridView1.Columns(3).Visible = False
            LottoToolStripMenuItem1.Checked = True
        End If

        ' Some settings also drive a toolbar control for the same field. Here btnrecipiente is
        ' shown and hidden together with column 7.
        If My.Settings.ns_clrecdoc = False Then
            Me.DataGridView1.Columns(7).Visible = True
            RecipienteToolStripMenuItem.Checked = False
            btnrecipiente.Visible = True
        Else
            Me.DataGridView1.Columns(7).Visible = False
            RecipienteToolStripMenuItem.Checked = True
            btnrecipiente.Visible = False
        End If

        If My.Settings.ns_cllrddoc = False Then
            Me.DataGridView1.Columns(17).Visible = True
            PesoLordoToolStripMenuItem.Checked = False

        Else
            Me.DataGridView1.Columns(17).Visible = False
            PesoLordoToolStripMenuItem.Checked = True
        End If

        If My.Settings.ns_clantdoc = False Then
            Me.DataGridView1.Columns(13).Visible = True
            AnnataToolStripMenuItem.Checked = False
            tlsannata.Visible = True

        Else
            Me.DataGridView1.Columns(13).Visible = False
            AnnataToolStripMenuItem.Checked = True
            tlsannata.Visible = False
        End If

        If My.Settings.ns_clcausdoc = False Then
            Me.DataGridView1.Columns(29).Visible = True
            CausaleToolStripMenuItem.Checked = False

        Else
            Me.DataGridView1.Columns(29).Visible = False
            CausaleToolStripMenuItem.Checked = True
        End If

        If My.Settings.ns_climbdoc = False Then
            Me.DataGridView1.Columns(5).Visible = True
            ImballoToolStripMenuItem1.Checked = False
            btnimb.Visible = True
        Else
            Me.DataGridView1.Columns(5).Visible = False
            ImballoToolStripMenuItem1.Checked = True
            btnimb.Visible = False
        End If

        ' One setting covers three columns at once (14, 15 and 48), plus the tlstipopedane toolbar
        ' item.
        If My.Settings.ns_clpedane = False Then
            Me.DataGridView1.Columns(14).Visible = True
            Me.DataGridView1.Columns(15).Visible = True
            Me.DataGridView1.Columns(48).Visible = True
            PedaneToolStripMenuItem.Checked = False
            tlstipopedane.Visible = True
        Else
            Me.DataGridView1.Columns(14).Visible = False
            Me.DataGridView1.Columns(15).Visible = False
            Me.DataGridView1.Columns(48).Visible = False
            PedaneToolStripMenuItem.Checked = True
            tlstipopedane.Visible = False
        End If


        If My.Settings.nscl_pza = False Then
            Me.DataGridView1.Columns(32).Visible = True
            PrezzoAcqToolStripMenuItem.Checked = False
        Else
            Me.DataGridView1.Columns(32).Visible = False
            PrezzoAcqToolStripMenuItem.Checked = True
        End If

        If My.Settings.nscl_pzord = False Then
            Me.DataGridView1.Columns(33).Visible = True
            PrezzoOrdToolStripMenuItem.Checked = False
        Else
            Me.DataGridView1.Columns(33).Visible = False
            PrezzoOrdToolStripMenuItem.Checked = True
        End If

        ' Hiding column 34 also hides Label51, Label52, txtutile and txtutileperc. The False
        ' branch does not touch those four controls, so showing the column again leaves them as
        ' they already are.
        If My.Settings.nscl_pzut = False Then
            Me.DataGridView1.Columns(34).Visible = True
            UtileToolStripMenuItem.Checked = False
        Else
            Me.DataGridView1.Columns(34).Visible = False
            UtileToolStripMenuItem.Checked = True
            Me.Label52.Visible = False
            Me.txtutileperc.Visible = False
            Me.Label51.Visible = False
            Me.txtutile.Visible = False


        End If

        If My.Settings.nscl_nt = False Then
            Me.DataGridView1.Columns(36).Visible = True
            NoteToolStripMenuItem.Checked = False
        Else
            Me.DataGridView1.Columns(36).Visible = False
            NoteToolStripMenuItem.Checked = True
        End If

        If My.Settings.nscl_colli = False Then
            Me.DataGridView1.Columns(31).Visible = True
            ConteggioPerColliToolStripMenuItem.Checked = False
        Else
            Me.DataGridView1.Columns(31).Visible = False
            ConteggioPerColliToolStripMenuItem.Checked = True
        End If

        If My.Settings.nscl_utperc = False Then
            Me.DataGridView1.Columns(35).Visible = True
            UtileToolStripMenuItem1.Checked = False
        Else
            Me.DataGridView1.Columns(35).Visible = False
            UtileToolStripMenuItem1.Checked = True
        End If

        If My.Settings.nsclposz = False Then
            Me.DataGridView1.Columns(40).Visible = True
            PosizioniToolStripMenuItem.Checked = False
        Else
            Me.DataGridView1.Columns(40).Visible = False
            PosizioniToolStripMenuItem.Checked = True
        End If
        ' The last three settings control columns 51, 10 and 16. Column 16 is the one
        ' totale_colli_peso sums, and hiding it does not stop it from being totalled.
        If My.Settings.nasccoddoc = False Then
            Me.DataGridView1.Columns(51).Visible = True
            nasccodice.Checked = False
        Else
            Me.DataGridView1.Columns(51).Visible = False
            nasccodice.Checked = True
        End If
        If My.Settings.nasccodumdoc = False Then
            Me.DataGridView1.Columns(10).Visible = True
            tlsnascum.Checked = False
        Else
            Me.DataGridView1.Columns(10).Visible = False
            tlsnascum.Checked = True
        End If
        If My.Settings.nasccodcollidoc = False Then
            Me.DataGridView1.Columns(16).Visible = True
            tlsnasccolli.Checked = False
        Else
            Me.DataGridView1.Columns(16).Visible = False
            tlsnasccolli.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Adds up column 16 into txtcolli and column 18 into txtpeso over every grid row. Both totals
    ''' start at zero, so an empty grid shows 0 in each box.
    ''' </summary>
    Private Sub totale_colli_peso()
        Dim colli As Double
        Dim peso As Double
        ' Validating first lets an edit still in progress in the active control be checked before
        ' the cells are read.
        Me.Validate()
        For i = 0 To Me.DataGridView1.RowCount - 1

            ' A cell whose value is not numeric, such as an empty cell or text, is skipped instead
            ' of raising an error. For values 3, empty and 2.5 in column 16, txtcolli gets 5.5.
            If IsNumeric(Me.DataGridView1.Item(16, i).Value) Then
                colli = colli + Me.DataGridView1.Item(16, i).Value
            End If
            If IsNumeric(Me.DataGridView1.Item(18, i).Value) Then
                peso = peso + Me.DataGridView1.Item(18, i).Value
            End If
        Next
        ' The Double totals become text by implicit conversion, which follows the current
        ' culture's number format, for example the decimal separator.
        Me.txtcolli.Text = colli
        Me.txtpeso.Text = peso
    End Sub
#End Region

    ''' <summary>
    ''' Setting e.Cancel to True aborts every close request this handler receives, so the form stays
    ''' open with its current state.
    ''' </summary>
    Private Sub view_dettagli_testata_documento_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        e.Cancel = True
    End Sub
End Class
