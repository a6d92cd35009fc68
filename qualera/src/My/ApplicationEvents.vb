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
            If Type.GetType("Mono.Runtime") IsNot Nothing Then AddHandler System.Windows.Forms.Application.Idle, AddressOf chiudi_dopo_ultima_finestra
            If Type.GetType("Mono.Runtime") IsNot Nothing Then AddHandler System.Windows.Forms.Application.Idle, AddressOf dialogo_chiuso_da_se
            If Type.GetType("Mono.Runtime") IsNot Nothing Then AddHandler System.Windows.Forms.Application.Idle, AddressOf aggancia_griglie
            If Type.GetType("Mono.Runtime") IsNot Nothing Then AddHandler System.Windows.Forms.Application.Idle, AddressOf caselle_delle_finestre
        End Sub

        ''' <summary>
        ''' Many windows leave by disposing themselves and then showing the next one (start screen >
        ''' Aziende, Log file; menu > File > Home). Mono's application context ends the program the moment
        ''' its main form is disposed while no other form is open yet, and keeps the disposed form as main
        ''' form, whose handle Mono's drop-down menus then ask for (ObjectDisposedException). On .NET the
        ''' context moves to the first open form, at that moment the disposing form itself, and goes on. So,
        ''' under Mono, the context holds no main form once the first one is up, and the program ends, as
        ''' ShutdownMode AfterAllFormsClose says, when no form is open as it goes idle.
        ''' </summary>
        Private Sub chiudi_dopo_ultima_finestra(sender As Object, e As EventArgs)
            If ApplicationContext.MainForm IsNot Nothing Then ApplicationContext.MainForm = Nothing
            If OpenForms.Count = 0 Then ApplicationContext.ExitThread()
        End Sub

        ''' <summary>
        ''' Some dialogs dispose themselves and then, before their handler returns, build and show the
        ''' next window (the milling-line list's Avvia opens the milling with ShowDialog). Mono ends a modal
        ''' loop by a quit message, which the disposal posts at once: the next window's own modal loop took
        ''' it and closed at once, and the list's loop ran on with no window. Mono also keeps the disposed
        ''' dialog as main form of its context, whose handle every ContextMenuStrip built meanwhile asks for
        ''' (ObjectDisposedException, which Mono answers by closing every window, the main menu too). On .NET
        ''' the dialog's loop ends once its handler has returned. So, under Mono, the context of a modal
        ''' dialog posts no quit when the dialog's window goes; a disposed dialog leaves its context, and
        ''' once its own loop runs again it is put back with the quit, and the loop ends as after a plain Esc.
        ''' </summary>
        Private dialoghi_seguiti As New HashSet(Of Form)
        Private dialoghi_chiusi As New Dictionary(Of ApplicationContext, Form)

        Private Sub dialogo_chiuso_da_se(sender As Object, e As EventArgs)
            Const interni = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static
            dialoghi_seguiti.RemoveWhere(Function(f) f.IsDisposed)
            For Each dialogo In OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso dialoghi_seguiti.Add(f)).ToList()
                Dim contesto = CType(GetType(Form).GetField("context", interni).GetValue(dialogo), ApplicationContext)
                If contesto Is Nothing OrElse contesto.MainForm IsNot dialogo Then Continue For
                ' Set to Nothing, the context lets go of the window's end (where it would post the quit); its field keeps the dialog.
                contesto.MainForm = Nothing
                GetType(ApplicationContext).GetField("main_form", interni).SetValue(contesto, dialogo)
                AddHandler dialogo.Disposed, Sub() If contesto.MainForm Is dialogo Then dialoghi_chiusi(contesto) = dialogo : contesto.MainForm = Nothing
            Next
            Dim filo = GetType(System.Windows.Forms.Application).GetNestedType("MWFThread", interni).GetProperty("Current", interni).GetValue(Nothing)
            Dim corrente = CType(filo.GetType().GetProperty("Context", interni).GetValue(filo), ApplicationContext)
            If corrente Is Nothing OrElse Not dialoghi_chiusi.ContainsKey(corrente) Then Exit Sub
            ' With no main form the quit goes to Mono's own window (the dialog's is gone); the loop's end wants the dialog.
            corrente.ExitThread()
            corrente.MainForm = dialoghi_chiusi(corrente)
            dialoghi_chiusi.Remove(corrente)
        End Sub

        ''' <summary>
        ''' Three grid behaviours of Mono that the forms rely on, mended once for every grid of every
        ''' open form, when it is first seen: Mono gives each new row's link cell no column text
        ''' (UseColumnTextForLinkValue is not copied from the column), so "Avvia" and the like are
        ''' neither drawn nor clickable; and Validate does nothing, so a ticked checkbox cell stays
        ''' an uncommitted edit while the code reads its Value (Mono raises no
        ''' CurrentCellDirtyStateChanged either). The tick is committed as soon as it is made, before
        ''' the form's own CellContentClick handlers run, since several of them read it there. And Mono's
        ''' grid handles a key even when a KeyDown handler has marked it handled: a list that closes on
        ''' Enter and marks it handled moved to the next row all the same, and its caller read that row. A
        ''' last KeyDown handler leaves the grid no key to handle then, as .NET does.
        ''' </summary>
        Private griglie_agganciate As New HashSet(Of DataGridView)

        Private Sub aggancia_griglie(sender As Object, e As EventArgs)
            For Each griglia In OpenForms.Cast(Of Form)().SelectMany(Function(f) controlli_di(f)).OfType(Of DataGridView)().Where(Function(g) Not griglie_agganciate.Contains(g)).ToList()
                griglie_agganciate.Add(griglia)
                AddHandler griglia.Disposed, Sub() griglie_agganciate.Remove(griglia)
                AddHandler griglia.RowsAdded, AddressOf testo_link_di_colonna
                AddHandler griglia.KeyDown, AddressOf tasto_gestito
                testo_link_di_colonna(griglia, New DataGridViewRowsAddedEventArgs(0, griglia.RowCount))
                ' Mono toggles the box just before the CellContentClick handlers: this one goes first.
                Dim eventi As System.ComponentModel.EventHandlerList = GetType(System.ComponentModel.Component).GetProperty("Events", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(griglia)
                Dim chiave = GetType(DataGridView).GetField("CellContentClickEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
                eventi(chiave) = [Delegate].Combine(New DataGridViewCellEventHandler(AddressOf conferma_spunta), eventi(chiave))
            Next
        End Sub

        Private Iterator Function controlli_di(contenitore As Control) As IEnumerable(Of Control)
            For Each controllo As Control In contenitore.Controls
                Yield controllo
                For Each figlio In controlli_di(controllo)
                    Yield figlio
                Next
            Next
        End Function

        Private Sub testo_link_di_colonna(sender As Object, e As DataGridViewRowsAddedEventArgs)
            Dim griglia = DirectCast(sender, DataGridView)
            For Each colonna In griglia.Columns.OfType(Of DataGridViewLinkColumn)().Where(Function(c) c.UseColumnTextForLinkValue)
                ' As on .NET the row for new entries shows no text; the row before the added ones is taken
                ' too, as it may be the former new-entry row that the user has just filled.
                For riga = Math.Max(e.RowIndex - 1, 0) To e.RowIndex + e.RowCount - 1
                    If riga <> griglia.NewRowIndex Then DirectCast(griglia(colonna.Index, riga), DataGridViewLinkCell).UseColumnTextForLinkValue = True
                Next
            Next
        End Sub

        Private Sub tasto_gestito(sender As Object, e As KeyEventArgs)
            If e.Handled Then GetType(KeyEventArgs).GetField("key_data", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(e, Keys.None)
        End Sub

        Private Sub conferma_spunta(sender As Object, e As DataGridViewCellEventArgs)
            Dim griglia = DirectCast(sender, DataGridView)
            If TypeOf griglia.CurrentCell Is DataGridViewCheckBoxCell AndAlso griglia.IsCurrentCellInEditMode Then griglia.CommitEdit(DataGridViewDataErrorContexts.Commit)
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
                For Each c In controlli_di(f)
                    If TypeOf c Is TextBox AndAlso c.ContextMenuStrip IsNot Nothing Then c.ContextMenu = Nothing
                    If TypeOf c Is MaskedTextBox Then AddHandler c.MouseDown, AddressOf fuoco_al_clic
                Next
                finestre_sistemate.Add(f)
            Next
            finestre_sistemate.RemoveAll(Function(f) f.IsDisposed)
        End Sub

        Private finestre_sistemate As New List(Of Form)

        Private Sub fuoco_al_clic(sender As Object, e As MouseEventArgs)
            If Not CType(sender, Control).Focused Then CType(sender, Control).Focus()
        End Sub
    End Class
End Namespace
