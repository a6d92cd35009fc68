''' <summary>
''' A text and value pair used as a ComboBox item: the combo shows the text (ToString) and the
''' caller reads the id back from SelectedItem.value.
''' </summary>
Public Class j(Of T0, T1)

    Public Property text As T0
    Public Property value As T1

    Public Sub New(ByVal text As T0, ByVal value As T1)
        Me.text = text
        Me.value = value
    End Sub

    Public Overrides Function ToString() As String
        If IsNothing(text) Then Return ""
        Return text.ToString
    End Function

End Class

''' <summary>
''' The same pair under the name some forms use.
''' </summary>
Public Class t(Of T0, T1)
    Inherits j(Of T0, T1)

    Public Sub New(ByVal text As T0, ByVal value As T1)
        MyBase.New(text, value)
    End Sub

End Class
