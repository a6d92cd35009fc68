''' <summary>
''' Holds one tracciabilita_frantoio row. fkidmag and annomag together identify a magazzino
''' movement, stringarif is the reference that groups rows for one sale, and fkrecmag and
''' fkrecmagdest are recipienti ids. inserimento_record writes each property to the same-named
''' column, and elimina_record reads fkidmag and annomag to clear movement flags.
''' </summary>
Public Class tabella_tracciabilita_frantoio

    Private pfkidmag As Integer
    Private pannomag As Integer
    Private pstringarif As String
    Private pfkrecmag As Integer
    Private pfkrecmagdest As Integer

    Public Property fkrecmagdest As Integer
        Get
            Return Me.pfkrecmagdest
        End Get
        Set(value As Integer)
            Me.pfkrecmagdest = value
        End Set
    End Property

    Public Property fkrecmag As Integer
        Get
            Return Me.pfkrecmag
        End Get
        Set(value As Integer)
            Me.pfkrecmag = value
        End Set
    End Property

    Public Property stringarif As String
        Get
            Return Me.pstringarif
        End Get
        Set(value As String)
            Me.pstringarif = value
        End Set
    End Property

    Public Property annomag As Integer
        Get
            Return Me.pannomag
        End Get
        Set(value As Integer)
            Me.pannomag = value
        End Set
    End Property

    Public Property fkidmag As Integer
        Get
            Return Me.pfkidmag
        End Get
        Set(value As Integer)
            Me.pfkidmag = value
        End Set
    End Property

End Class
