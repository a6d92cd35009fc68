''' <summary>
''' Article filter dialog: each link label opens a lookup form in double-click selection mode, and
''' on OK the chosen row's text fills a text box while its id is stored in a field of the shared
''' info object. Info is created on Load or lazily by any lookup, so a caller can preset it before
''' showing the dialog and read it after OK. The OK button only sets DialogResult, and closing the
''' form closes the connection held by mng.
''' </summary>
Public Class view_filtri_articoli

    ''' <summary>
    ''' Only used here to close its connection when the form closes.
    ''' </summary>
    Dim mng As New manager_bancadati
    Public info As model_articoli


    ''' <summary>
    ''' Both values come from the row of the lookup grid's current cell: column 1 gives the
    ''' description, column 0 the id converted with CInt. A non-numeric id or no current cell throws
    ''' and lands in the Catch.
    ''' </summary>
    Private Sub carica_registro()
        Dim frm As view_registro
        Try

            frm = New view_registro
            frm.attivadoppoclick = True
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then

                '-------carica descrizione registro
                txtregistro.Text = frm.dtgrid.Item(1, frm.dtgrid.CurrentCell.RowIndex).Value.ToString

                ' Recreated here because distruggi_oggetto_info may have cleared it after Load.
                If IsNothing(info) Then
                    info = New model_articoli
                End If
                '-------carica id registro
                info.fkregistro = CInt(frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value)
            End If
            ' Runs whether or not the user confirmed, but is skipped when an exception occurs.
            frm.Close()
            frm = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' Any failure disposes this filter form itself, so the caller cannot keep using it
            ' after the message.
            Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as carica_registro, filling fk_categoria_sian.
    ''' </summary>
    Private Sub carica_categorie()
        Dim frm As view_categorie
        Try

            'istanza view categorie sian
            frm = New view_categorie
            frm.attivadoppoclick = True
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                '-------carica descrizione categoria
                txtcategoria.Text = frm.dtgrid.Item(1, frm.dtgrid.CurrentCell.RowIndex).Value.ToString

                If IsNothing(info) Then
                    info = New model_articoli
                End If
                '-------carica id categoria
                info.fk_categoria_sian = CInt(frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value)
            End If
            frm.Close()
            frm = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, filling fk_origine_sian from column 0 of the origin lookup.
    ''' </summary>
    Private Sub carica_origine()
        Dim frm As view_origine
        Try

            frm = New view_origine
            frm.attivadoppoclick = True
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                '-------carica descrizione origine
                txtorigine.Text = frm.dtgrid.Item(1, frm.dtgrid.CurrentCell.RowIndex).Value.ToString

                If IsNothing(info) Then
                    info = New model_articoli
                End If
                '-------carica id origine
                info.fk_origine_sian = CInt(frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value)
            End If
            frm.Close()
            frm = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, but the selected id is stored in fk_cultivar.
    ''' </summary>
    Private Sub carica_tipologia()
        Dim frm As view_tipologia
        Try

            frm = New view_tipologia
            frm.attivadoppoclick = True
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                '-------carica descrizione tipologia
                txttipologia.Text = frm.dtgrid.Item(1, frm.dtgrid.CurrentCell.RowIndex).Value.ToString

                If IsNothing(info) Then
                    info = New model_articoli
                End If
                '-------carica id tipologia
                info.fk_cultivar = CInt(frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value)
            End If
            frm.Close()
            frm = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other lookups, the description is read from column 2; the id still comes from
    ''' column 0.
    ''' </summary>
    Private Sub carica_anagrafica()
        Dim frm As viewanagrafica
        Try

            frm = New viewanagrafica
            frm.attivadoppoclick = True
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                '--------carica ragione sociale del soggetto
                txtfornitore.Text = frm.dtgrid.Item(2, frm.dtgrid.CurrentCell.RowIndex).Value.ToString

                If IsNothing(info) Then
                    info = New model_articoli
                End If
                '--------carica idanagrafica
                info.fk_idanagrafica = CInt(frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value)
            End If
            frm.Close()
            frm = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' After this, the next Load or lookup starts from a new empty model, so all previously picked
    ''' filters are lost.
    ''' </summary>
    Public Sub distruggi_oggetto_info()

        If Not IsNothing(info) Then
            info = Nothing

        End If
    End Sub

    ''' <summary>
    ''' Ties the connection's lifetime to this form, whichever way it is closed.
    ''' </summary>
    Private Sub view_filtri_articoli_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        mng.chiudi_connessione()
    End Sub

    Private Sub lnkregistro_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkregistro.LinkClicked
        carica_registro()
    End Sub

    Private Sub lnkcategoria_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkcategoria.LinkClicked
        carica_categorie()
    End Sub

    Private Sub lnksoggetto_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnksoggetto.LinkClicked
        carica_anagrafica()
    End Sub

    ''' <summary>
    ''' Setting DialogResult on a modal form closes it and makes ShowDialog return OK, leaving info
    ''' readable by the caller.
    ''' </summary>
    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Keeps an info object the caller assigned before showing the dialog, and creates one only
    ''' when none was set.
    ''' </summary>
    Private Sub view_filtri_articoli_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If IsNothing(info) Then
            info = New model_articoli
        End If
    End Sub

    Private Sub lnkorigine_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkorigine.LinkClicked
        carica_origine()

    End Sub

    Private Sub lnktipologia_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnktipologia.LinkClicked
        carica_tipologia()
    End Sub
End Class
