''' <summary>
''' Dialog form that mirrors a set of Boolean settings from mdlvariabilidiconfigurazione as ticks in
''' CheckedListBox1. Each setting maps to one fixed item index, from 0 through 28, so the order of
''' the items in the list must match the order used in the Load handler. The form does not keep its
''' own copy of the values; it reads the shared module each time it loads.
''' </summary>
Public Class viewnascondicolonnedocumento
    ''' <summary>
    ''' Runs however the window is closed, including the title-bar close button. The caller
    ''' therefore always reads DialogResult as OK once the form has closed. Code that opens this
    ''' with ShowDialog cannot tell a confirmed close from a cancelled one by the result alone.
    ''' </summary>
    Private Sub viewnascondicolonnedocumento_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    ''' <summary>
    ''' Copies each flag into the checked state of one list item, in a fixed order. The list must
    ''' already hold at least 29 items by the time Load fires. If it holds fewer, SetItemChecked
    ''' throws ArgumentOutOfRangeException at the first missing index and leaves the later items
    ''' untouched. Reopening the form re-reads the module, so the ticks always reflect the current
    ''' values.
    ''' </summary>
    Private Sub viewnascondicolonnedocumento_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Each If/Else pair has the same effect as passing the flag straight to SetItemChecked. A
        ' True flag ticks the item and a False flag clears it, so a tick left from an earlier
        ' state is always overwritten. Index 0 is the first row of the list.
        If (mdlvariabilidiconfigurazione.NascColBarcodeDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(0, True)
        Else
            Me.CheckedListBox1.SetItemChecked(0, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColLottoDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(1, True)
        Else
            Me.CheckedListBox1.SetItemChecked(1, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColImballoDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(2, True)
        Else
            Me.CheckedListBox1.SetItemChecked(2, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColTipopedDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(3, True)
        Else
            Me.CheckedListBox1.SetItemChecked(3, False)
        End If
        ' The mapping keeps going up by one per flag. NascColRecDoc is the fifth flag, so it lands
        ' at index 4, the fifth row. Inserting a new item in the middle of the list would shift
        ' every later row against these fixed indices.
        If (mdlvariabilidiconfigurazione.NascColRecDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(4, True)
        Else
            Me.CheckedListBox1.SetItemChecked(4, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColAnnataDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(5, True)
        Else
            Me.CheckedListBox1.SetItemChecked(5, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColUmdoc = True) Then
            Me.CheckedListBox1.SetItemChecked(6, True)
        Else
            Me.CheckedListBox1.SetItemChecked(6, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColColoreTagliaDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(7, True)
        Else
            Me.CheckedListBox1.SetItemChecked(7, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColColliDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(8, True)
        Else
            Me.CheckedListBox1.SetItemChecked(8, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColQtaLordaDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(9, True)
        Else
            Me.CheckedListBox1.SetItemChecked(9, False)
        End If
        ' NascColprezzonettoDoc goes to index 10, which is the eleventh row. The flags are checked
        ' in the same order as the rows, so a flag and its row can be matched by counting down
        ' from the top.
        If (mdlvariabilidiconfigurazione.NascColprezzonettoDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(10, True)
        Else
            Me.CheckedListBox1.SetItemChecked(10, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColprezzoIvatoDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(11, True)
        Else
            Me.CheckedListBox1.SetItemChecked(11, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColTipoOffertaDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(12, True)
        Else
            Me.CheckedListBox1.SetItemChecked(12, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColPrezzoAcquistoDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(13, True)
        Else
            Me.CheckedListBox1.SetItemChecked(13, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColPrezzoOrdineDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(14, True)
        Else
            Me.CheckedListBox1.SetItemChecked(14, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColDifferenzaDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(15, True)
        Else
            Me.CheckedListBox1.SetItemChecked(15, False)
        End If
        ' Index 16 holds NascColUtileeuroDoc and index 17 holds NascColUtilepercDoc. These are two
        ' separate settings with separate rows, and each is ticked or cleared on its own.
        If (mdlvariabilidiconfigurazione.NascColUtileeuroDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(16, True)
        Else
            Me.CheckedListBox1.SetItemChecked(16, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColUtilepercDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(17, True)
        Else
            Me.CheckedListBox1.SetItemChecked(17, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColTotalenettoDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(18, True)
        Else
            Me.CheckedListBox1.SetItemChecked(18, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColTotaleivatoDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(19, True)
        Else
            Me.CheckedListBox1.SetItemChecked(19, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColImpostaDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(20, True)
        Else
            Me.CheckedListBox1.SetItemChecked(20, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColTotalenettoAcqDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(21, True)
        Else
            Me.CheckedListBox1.SetItemChecked(21, False)
        End If
        ' NascColContColliDoc maps to index 22. It is not the same setting as NascColColliDoc,
        ' which uses index 8, so each of the two has its own row.
        If (mdlvariabilidiconfigurazione.NascColContColliDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(22, True)
        Else
            Me.CheckedListBox1.SetItemChecked(22, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColPosizioneDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(23, True)
        Else
            Me.CheckedListBox1.SetItemChecked(23, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColTargaDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(24, True)
        Else
            Me.CheckedListBox1.SetItemChecked(24, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColMagazzinoDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(25, True)
        Else
            Me.CheckedListBox1.SetItemChecked(25, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColSpeseaccessorieDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(26, True)
        Else
            Me.CheckedListBox1.SetItemChecked(26, False)
        End If
        If (mdlvariabilidiconfigurazione.NascColRitenutaDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(27, True)
        Else
            Me.CheckedListBox1.SetItemChecked(27, False)
        End If
        ' NascColImmagineDoc uses index 28, the highest index set here. That makes 29 as the
        ' smallest number of items the list can hold without the Load handler throwing.
        If (mdlvariabilidiconfigurazione.NascColImmagineDoc = True) Then
            Me.CheckedListBox1.SetItemChecked(28, True)
        Else
            Me.CheckedListBox1.SetItemChecked(28, False)
        End If


    End Sub

    Private Sub CheckedListBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged

    End Sub
End Class
