' Flips three Boolean user settings from toolbar items and rebuilds the row grid's columns through
' carica_colonne_righe after each change. It also defines a plain holder that pairs an article id
' with a price.
Imports ixtelio

Partial Public Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each toggle follows the same order: flip the setting, mirror it on the item's check mark,
    ''' Save so the choice outlives the session, Reload, then rebuild the columns so the grid shows
    ''' the new value at once. Without the final call, the change would only appear the next time
    ''' carica_colonne_righe runs.
    ''' </summary>
    Private Sub tlsnascum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsnascum.Click
        If My.Settings.nasccodumdoc = False Then
            My.Settings.nasccodumdoc = True
            tlsnascum.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        ElseIf My.Settings.nasccodumdoc = True Then
            My.Settings.nasccodumdoc = False
            tlsnascum.Checked = False
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        End If
    End Sub

    ''' <summary>
    ''' Same toggle sequence as tlsnascum_Click, applied to nasccoddoc and the nasccodice item.
    ''' </summary>
    Private Sub nasccodice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nasccodice.Click
        If My.Settings.nasccoddoc = False Then
            My.Settings.nasccoddoc = True
            nasccodice.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        ElseIf My.Settings.nasccoddoc = True Then
            My.Settings.nasccoddoc = False
            nasccodice.Checked = False
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        End If
    End Sub

    ''' <summary>
    ''' Same toggle sequence, applied to nasccodcollidoc and the tlsnasccolli item.
    ''' </summary>
    Private Sub tlsnasccolli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsnasccolli.Click
        If My.Settings.nasccodcollidoc = False Then
            My.Settings.nasccodcollidoc = True
            tlsnasccolli.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        ElseIf My.Settings.nasccodcollidoc = True Then
            My.Settings.nasccodcollidoc = False
            tlsnasccolli.Checked = False
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        End If
    End Sub

    Private Sub chkstampariferimenti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkstampariferimenti.CheckedChanged

    End Sub

    Private Sub cmbaliquotacassa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbaliquotacassa.SelectedIndexChanged

    End Sub
End Class

'classe utilizzata per raggruppare righe dlel ddt in base all'articolo
Public Class raggruppamento_ddt

    ''' <summary>
    ''' Backing fields for id_articolo and prezzo. Both start at zero until they are set.
    ''' </summary>
    Private pid As Integer
    Private ppz As Double

    Public Property prezzo As Double
        Get
            Return ppz
        End Get
        Set(ByVal value As Double)
            ppz = value
        End Set
    End Property

    Public Property id_articolo As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

End Class
