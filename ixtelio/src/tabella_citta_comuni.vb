''' <summary>
''' Holds one citta_comuni row as six plain properties, with no checks on the values.
''' manager_tabella_citta_comuni fills these objects and reads them back. Three property names
''' differ from their column names: id_citta_comuni maps to id_citta_comune, codice_fisco to
''' CodFisco and codice_istat to istat.
''' </summary>
Public Class tabella_citta_comuni

    Private pid As Integer
    Private pcap As String
    Private pcitt As String
    Private pp As String
    Private pcodfisc As String
    Private pcodistat As String

    Public Property codice_istat() As String
        Get
            Return pcodistat
        End Get
        Set(ByVal value As String)
            pcodistat = value
        End Set
    End Property

    Public Property codice_fisco() As String
        Get
            Return pcodfisc
        End Get
        Set(ByVal value As String)
            pcodfisc = value
        End Set
    End Property

    Public Property citta() As String
        Get
            Return pcitt
        End Get
        Set(ByVal value As String)
            pcitt = value
        End Set
    End Property

    Public Property prov() As String
        Get
            Return pp
        End Get
        Set(ByVal value As String)
            pp = value
        End Set
    End Property

    Public Property cap() As String
        Get
            Return pcap
        End Get
        Set(ByVal value As String)
            pcap = value
        End Set
    End Property

    ''' <summary>
    ''' A new object starts with id 0, while -1 is the id that inserimento_record refuses to insert.
    ''' </summary>
    Public Property id_citta_comuni() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property


End Class
