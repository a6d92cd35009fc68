' Stand-in for Microsoft.Reporting.WinForms (Microsoft Report Viewer, local mode), which is not
' served here: ReportParameter, ReportDataSource and their collection, with only the members the
' program calls. They keep the values the program computed for its reports.

Imports System.Collections.ObjectModel
Imports System.Collections.Specialized

Namespace Global.Microsoft.Reporting.WinForms

    ''' <summary>A named report parameter and its value(s).</summary>
    Public Class ReportParameter

        Public Property Name As String
        Public ReadOnly Property Values As New StringCollection
        Public Property Visible As Boolean = True

        Public Sub New(name As String, value As String)
            Me.Name = name
            Me.Values.Add(value)
        End Sub

        Public Sub New(name As String, value As String, visible As Boolean)
            Me.New(name, value)
            Me.Visible = visible
        End Sub

    End Class

    ''' <summary>A named table of data handed to the report.</summary>
    Public Class ReportDataSource

        Public Property Name As String
        Public Property Value As Object

        Public Sub New(name As String, dataSourceValue As DataTable)
            Me.Name = name
            Me.Value = dataSourceValue
        End Sub

    End Class

    Public NotInheritable Class ReportDataSourceCollection
        Inherits Collection(Of ReportDataSource)
    End Class

End Namespace
