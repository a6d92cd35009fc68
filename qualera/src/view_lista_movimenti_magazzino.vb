' Declares the designer-side half of a Windows Forms form, holding fields shared with its other
' partial half.
Imports ixtelio
Imports Ionic.Zip
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim decimaliusati As Integer
    Dim decimaliqta As Integer
    Dim iazz As tabella_azienda


    Public Property disabilita_data_avvio As Boolean
    ''' <summary>
    ''' WithEvents lets methods bind to this print document's events through Handles clauses.
    ''' </summary>
    Friend WithEvents oDoc As System.Drawing.Printing.PrintDocument
    Dim totpagine As Integer
    Dim dsstampaft As DataTable


End Class
