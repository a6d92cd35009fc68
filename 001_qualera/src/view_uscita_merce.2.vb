Imports System
Imports ixtelio
Imports Newtonsoft.Json
Partial Public Class view_uscita_merce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Auto-implemented Boolean property: it is False until a caller assigns it, so code reading it
    ''' must expect False whenever nothing has set it.
    ''' </summary>
    Public Property carico As Boolean
End Class
