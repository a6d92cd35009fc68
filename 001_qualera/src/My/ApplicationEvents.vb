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
    End Class
End Namespace
