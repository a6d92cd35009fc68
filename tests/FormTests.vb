Imports System.Reflection

''' <summary>Every form of the program builds its controls, with the images and icons its designer loads.</summary>
Public Class FormTests

    <Fact>
    Public Sub Ogni_form_si_costruisce_con_le_sue_risorse()
        Dim falliti As New List(Of String)
        ' Only concrete Form types with a public parameterless constructor qualify, as
        ' CreateInstance passes no arguments.
        Dim forms = GetType(qualera.view_avvio).Assembly.GetTypes().
            Where(Function(t) GetType(Form).IsAssignableFrom(t) AndAlso Not t.IsAbstract AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing)
        For Each t In forms
            Try
                ' Constructing runs the designer code that loads resources; a constructor failure
                ' arrives wrapped in TargetInvocationException.
                Using f = CType(Activator.CreateInstance(t), Form)
                End Using
            Catch ex As TargetInvocationException
                falliti.Add(t.Name & ": " & ex.InnerException.ToString())
            End Try
        Next
        ' The lower bound keeps a filter that finds few forms from passing.
        Assert.True(forms.Count() > 150)
        Assert.True(falliti.Count = 0, String.Join(vbLf, falliti))
    End Sub

End Class
