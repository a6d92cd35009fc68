''' <summary>
''' Print preview window. Its callers add a docked ReportViewer to Controls, maximize it and show it
''' with ShowDialog, so the form itself holds nothing else.
''' </summary>
Public Class view_anteprima

End Class
