Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program reports errors with message boxes. Under Xvfb nobody would press OK, so a watch closes
''' every message box a test opens and keeps its text: a test that expects none asserts on Messaggi.
''' </summary>
Public Module Dialoghi

    Public ReadOnly Messaggi As New List(Of String)
    Private _guardia As Timer

    Public Sub Avvia()
        SyncLock Messaggi
            Messaggi.Clear()
            If _guardia Is Nothing Then _guardia = New Timer(AddressOf Controlla, Nothing, 500, 500)
        End SyncLock
    End Sub

    ' Message boxes seen at the previous look: a box is closed only once it has stayed open that long,
    ' so a test that answers a question itself (Yes/No) is not overtaken by the watch.
    Private _visti As New HashSet(Of Form)

    Private Sub Controlla(stato As Object)
        Try
            Dim aperti = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name.Contains("MessageBox")).ToList()
            For Each f In aperti.Where(Function(x) _visti.Contains(x))
                SyncLock Messaggi
                    Messaggi.Add(TestoDi(f))
                End SyncLock
                f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
            Next
            _visti = New HashSet(Of Form)(aperti.Where(Function(x) Not _visti.Contains(x)))
        Catch
        End Try
    End Sub

    ''' <summary>Title and text of Mono's message box form (the text is a private field of it).</summary>
    Private Function TestoDi(f As Form) As String
        Dim testi As New List(Of String)
        For Each campo In f.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If campo.FieldType Is GetType(String) AndAlso TryCast(campo.GetValue(f), String) <> "" Then testi.Add(CStr(campo.GetValue(f)))
        Next
        Return f.Text & ": " & String.Join(" ", testi)
    End Function

End Module
