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
