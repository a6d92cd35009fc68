Namespace My
    ''' <summary>
    ''' Many of the program's lists and editors leave by disposing themselves (Esc, Esci, after a
    ''' save) while their caller waits on ShowDialog. Mono then leaves disabled the windows that the
    ''' dialog disabled. So, under Mono, the top-level forms enabled just before a dialog opened are
    ''' enabled again once it is gone, if they are still disabled; after a dialog that closed the
    ''' usual way this changes nothing.
    ''' </summary>
    Partial Friend Class MyApplication
        Private ultime_abilitate As New List(Of Form)
        Private sotto_dialogo As New Dictionary(Of Form, List(Of Form))

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            If Type.GetType("Mono.Runtime") IsNot Nothing Then AddHandler System.Windows.Forms.Application.Idle, AddressOf riabilita_dopo_dialogo
            If Type.GetType("Mono.Runtime") IsNot Nothing Then AddHandler System.Windows.Forms.Application.Idle, AddressOf caselle_delle_finestre
        End Sub

        Private Sub riabilita_dopo_dialogo(sender As Object, e As EventArgs)
            Dim aperte = OpenForms.Cast(Of Form)().ToList()
            For Each dialogo In sotto_dialogo.Keys.Where(Function(d) Not aperte.Contains(d)).ToList()
                For Each f In sotto_dialogo(dialogo).Where(Function(x) Not x.IsDisposed AndAlso Not x.Enabled)
                    f.Enabled = True
                Next
                sotto_dialogo.Remove(dialogo)
            Next
            For Each dialogo In aperte.Where(Function(f) f.Modal AndAlso Not sotto_dialogo.ContainsKey(f))
                sotto_dialogo(dialogo) = ultime_abilitate
            Next
            ultime_abilitate = aperte.Where(Function(f) f.TopLevel AndAlso f.Enabled).ToList()
        End Sub

        ''' <summary>
        ''' Two text boxes Mono handles otherwise than Windows, set right once on each newly opened form:
        ''' - Mono gives every TextBox its own Undo/Cut/Copy menu as ContextMenu, and a right click shows
        '''   that one before the ContextMenuStrip the form gave the box (the lot boxes' generate / assign /
        '''   search menus); such a box loses Mono's menu, as on Windows, where it shows only its strip.
        ''' - Mono's TextBox takes the focus itself when clicked, its MaskedTextBox does not: after a
        '''   dialog (a lookup) has closed, a click on a masked date box leaves the focus where it was and
        '''   the typing goes nowhere; a masked box takes the focus when clicked.
        ''' </summary>
        Private Sub caselle_delle_finestre(sender As Object, e As EventArgs)
            For Each f In OpenForms.Cast(Of Form)().Where(Function(x) Not finestre_sistemate.Contains(x)).ToList()
                sistema_caselle(f)
                finestre_sistemate.Add(f)
            Next
            finestre_sistemate.RemoveAll(Function(f) f.IsDisposed)
        End Sub

        Private finestre_sistemate As New List(Of Form)

        Private Sub sistema_caselle(c As Control)
            If TypeOf c Is TextBox AndAlso c.ContextMenuStrip IsNot Nothing Then c.ContextMenu = Nothing
            If TypeOf c Is MaskedTextBox Then AddHandler c.MouseDown, AddressOf fuoco_al_clic
            For Each figlio As Control In c.Controls
                sistema_caselle(figlio)
            Next
        End Sub

        Private Sub fuoco_al_clic(sender As Object, e As MouseEventArgs)
            If Not CType(sender, Control).Focused Then CType(sender, Control).Focus()
        End Sub
    End Class
End Namespace
