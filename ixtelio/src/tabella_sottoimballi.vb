''' <summary>
''' Carries one sub-packaging row for manager_tabella_sottoimballi, with one property per column of
''' the sottoimballo table and no logic of its own.
''' </summary>
Public Class tabella_sottoimballi
    Private pid As Integer
    Property id_sottoimballo() As Integer
        Set(Value As Integer)
            pid = Value
        End Set
        Get
            Return pid
        End Get
    End Property

    Private pds As String
    Property descrizione_sotto_imballo() As String
        Set(Value As String)
            pds = Value
        End Set
        Get
            Return pds
        End Get
    End Property

    Private ppnt As Double
    ''' <summary>
    ''' peso_netto and peso_lordo map to the qtanetta_sottoim and qtalorda_sottoim columns.
    ''' </summary>
    Property peso_netto() As Double
        Set(Value As Double)
            ppnt = Value
        End Set
        Get
            Return ppnt
        End Get
    End Property

    Private pplrd As Double
    Property peso_lordo() As Double
        Set(Value As Double)
            pplrd = Value
        End Set
        Get
            Return pplrd
        End Get
    End Property

    ''' <summary>
    ''' Stored in the fk_idimballo column; elenco_record uses only this property to select rows.
    ''' </summary>
    Private fk_imb As Integer
    Property fk_imballo() As Integer
        Set(Value As Integer)
            fk_imb = Value
        End Set
        Get
            Return fk_imb
        End Get
    End Property
End Class
