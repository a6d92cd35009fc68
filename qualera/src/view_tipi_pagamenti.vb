' Edits one payment type record: a description, six day values, six installment values and a
' required payment mode in ComboBox1. One record object, info, is shared by the New, Save, Delete
' and Search buttons, and they read and replace it. The nuovo flag decides whether Save inserts or
' updates that record. Search opens a list dialog, rereads the chosen row by id through the
' manager and copies it into the text boxes. Save copies the boxes back and turns any non-numeric
' entry into 0.
Imports ixtelio
Public Class view_tipi_pagamenti

    ''' <summary>
    ''' Save inserts while this is True and updates once it is False. A successful insert or update,
    ''' or a loaded record, clears it; New and a successful delete set it back to True.
    ''' </summary>
    Dim nuovo As Boolean = True

    ''' <summary>
    ''' Record being edited. Its id_pagamento stays 0 until Save gives a new record an id or Search
    ''' loads one.
    ''' </summary>
    Dim info As New tabella_tipi_pagamenti
    ''' <summary>
    ''' Built once per form with the global connection string and reused for every insert, update,
    ''' delete and read.
    ''' </summary>
    Dim mng As New manager_tabella_tipi_pagamenti(stringa_di_connesione)

    ''' <summary>
    ''' Clears only the controls; info keeps its values until azzera_variabile also runs, which is
    ''' why New and Delete call both.
    ''' </summary>
    Private Sub azzera_campi()

        txtdenominazione.Text = ""
        txtg1.Text = ""
        txtg2.Text = ""
        txtg3.Text = ""
        txtg4.Text = ""
        txtg5.Text = ""
        txtg6.Text = ""
        txtr1.Text = ""
        txtr2.Text = ""
        txtr3.Text = ""
        txtr4.Text = ""
        txtr5.Text = ""
        txtr6.Text = ""
        ComboBox1.Text = ""

    End Sub

    ''' <summary>
    ''' Resets info to an unsaved record; with id_pagamento at 0, Delete does nothing until a record
    ''' is saved or loaded again.
    ''' </summary>
    Private Sub azzera_variabile()

        info.id_pagamento = 0
        info.descrizione_pagamento = ""
        info.giorni1 = 0
        info.giorni2 = 0
        info.giorni3 = 0
        info.giorni4 = 0
        info.giorni5 = 0
        info.giorni6 = 0
        info.rata1 = 0
        info.rata2 = 0
        info.rata3 = 0
        info.rata4 = 0
        info.rata5 = 0
        info.rata6 = 0
        info.descrizione_pagamento_fe = ""

    End Sub

    ''' <summary>
    ''' Whatever way the form is closed, the caller's ShowDialog sees OK.
    ''' </summary>
    Private Sub view_pagamentivb_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btnnuovo_Click(sender As System.Object, e As System.EventArgs) Handles btnnuovo.Click

        azzera_campi()
        azzera_variabile()
        nuovo = True

    End Sub

    Private Sub btnsalva_Click(sender As System.Object, e As System.EventArgs) Handles btnsalva.Click

        ' The payment mode is the only required field; an empty description and empty day or
        ' installment boxes are accepted.
        If ComboBox1.Text = "" Then

            MsgBox("Campo modalità pagamento obbligatoria", MsgBoxStyle.Exclamation, "Messaggio")
            Exit Sub

        End If

        ' A new record takes its id from contatore_record just before the insert; if the insert
        ' fails, nuovo stays True and the next Save asks for an id again.
        If nuovo Then
            info.id_pagamento = mng.contatore_record
        End If

        info.descrizione_pagamento = txtdenominazione.Text

        ' Each box is converted only if IsNumeric accepts it, otherwise it is stored as 0: "30"
        ' gives 30 days, while "" or "30gg" gives 0.
        If IsNumeric(txtg1.Text) Then
            info.giorni1 = txtg1.Text
        Else
            info.giorni1 = 0
        End If

        If IsNumeric(txtg2.Text) Then
            info.giorni2 = txtg2.Text
        Else
            info.giorni2 = 0
        End If

        If IsNumeric(txtg3.Text) Then
            info.giorni3 = txtg3.Text
        Else
            info.giorni3 = 0
        End If

        If IsNumeric(txtg4.Text) Then
            info.giorni4 = txtg4.Text
        Else
            info.giorni4 = 0
        End If

        If IsNumeric(txtg5.Text) Then
            info.giorni5 = txtg5.Text
        Else
            info.giorni5 = 0
        End If

        If IsNumeric(txtg6.Text) Then
            info.giorni6 = txtg6.Text
        Else
            info.giorni6 = 0
        End If

        If IsNumeric(txtr1.Text) Then
            info.rata1 = txtr1.Text
        Else
            info.rata1 = 0
        End If

        If IsNumeric(txtr2.Text) Then
            info.rata2 = txtr2.Text
        Else
            info.rata2 = 0
        End If

        If IsNumeric(txtr3.Text) Then
            info.rata3 = txtr3.Text
        Else
            info.rata3 = 0
        End If

        If IsNumeric(txtr4.Text) Then
            info.rata4 = txtr4.Text
        Else
            info.rata4 = 0
        End If

        If IsNumeric(txtr5.Text) Then
            info.rata5 = txtr5.Text
        Else
            info.rata5 = 0
        End If

        If IsNumeric(txtr6.Text) Then
            info.rata6 = txtr6.Text
        Else
            info.rata6 = 0
        End If

        info.descrizione_pagamento_fe = ComboBox1.Text

        ' After a successful insert, pressing Save again updates the same id instead of adding a
        ' second record; after a failed call the flag is left as it was.
        If nuovo Then

            If mng.inserimento_record(info) Then
                nuovo = False
            End If

        Else

            If mng.aggiornamento_record(info) Then
                nuovo = False
            End If

        End If

    End Sub

    Private Sub btnelimina_Click(sender As System.Object, e As System.EventArgs) Handles btnelimina.Click

        ' Only a record with an id, one saved or loaded in this form, can be deleted, and the form
        ' is cleared only when the manager reports success.
        If info.id_pagamento > 0 Then

            If mng.elimina_record(info) Then
                azzera_campi()
                azzera_variabile()
                nuovo = True
            End If

        End If

    End Sub

    Private Sub btncerca_Click(sender As System.Object, e As System.EventArgs) Handles btncerca.Click

        ' Any exception while showing the list or reading the record is caught here and ends the
        ' handler without a message.
        Try

            Using fvr As New view_lista_tipi_pagamenti
            If fvr.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim cercato As New tabella_tipi_pagamenti
                ' The id comes from the first column of the grid row holding the current cell, and
                ' only that id is passed to dettagli_record.
                cercato.id_pagamento = fvr.dtgrid.Item(0, fvr.dtgrid.CurrentCell.RowIndex).Value

                cercato = mng.dettagli_record(cercato)

                ' A record not found or not read (the manager shows the error) leaves the form as it was.
                If cercato Is Nothing Then Exit Sub

                info = cercato

                ' Set once the record is loaded, so the next save updates it instead of inserting it.
                nuovo = False

                txtdenominazione.Text = info.descrizione_pagamento

                txtg1.Text = info.giorni1
                txtg2.Text = info.giorni2
                txtg3.Text = info.giorni3
                txtg4.Text = info.giorni4
                txtg5.Text = info.giorni5
                txtg6.Text = info.giorni6

                txtr1.Text = info.rata1
                txtr2.Text = info.rata2
                txtr3.Text = info.rata3
                txtr4.Text = info.rata4
                txtr5.Text = info.rata5
                txtr6.Text = info.rata6

                ComboBox1.Text = info.descrizione_pagamento_fe

            End If

            fvr.Close()
            End Using

        Catch ex As Exception

        End Try

    End Sub

    Private Sub view_tipi_pagamenti_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Applies the font size from the dimensione_font setting to the whole form, converted to
        ' Single for the Font constructor.
        Me.Font = New Font(Me.Font.FontFamily, CSng((My.Settings.dimensione_font)))
    End Sub

    Private Sub txtr1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtr1.KeyPress

        ' A typed period becomes a comma before it reaches the box, so installment values use a
        ' comma as decimal mark; txtr2 to txtr6 repeat this.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

    End Sub

    Private Sub txtr1_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtr1.TextChanged

    End Sub

    Private Sub txtr2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtr2.KeyPress

        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

    End Sub

    Private Sub txtr2_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtr2.TextChanged

    End Sub

    Private Sub txtr3_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtr3.KeyPress

        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

    End Sub

    Private Sub txtr3_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtr3.TextChanged

    End Sub

    Private Sub txtr4_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtr4.KeyPress

        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

    End Sub

    Private Sub txtr4_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtr4.TextChanged

    End Sub

    Private Sub txtr5_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtr5.KeyPress

        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

    End Sub

    Private Sub txtr5_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtr5.TextChanged

    End Sub

    Private Sub txtr6_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtr6.KeyPress

        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

    End Sub

    Private Sub txtr6_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtr6.TextChanged

    End Sub

End Class
