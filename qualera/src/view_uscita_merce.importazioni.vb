Imports System
Imports ixtelio
Imports Newtonsoft.Json
Partial Public Class view_uscita_merce
    Inherits System.Windows.Forms.Form

End Class
