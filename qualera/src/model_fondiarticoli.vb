''' <summary>
''' Holds one record as plain read/write properties, each backed by a private field and returned
''' unchanged with no validation. The three integer keys and both Double amounts default to 0, and
''' the strings to Nothing.
''' </summary>
Public Class model_fondiarticoli
	Private pid As Integer
	Private pfkfondo As Integer
	Private pdsfondo As String
	Private pdssog As String
	Private pfkart As Integer
	Private pdsart As String
	Private pplafon As Double
	Private pplafonscarico As Double
	''' <summary>
	''' plafon_scarico and plafon are separate fields, and nothing here compares them or keeps one
	''' within the other.
	''' </summary>
	Public Property plafon_scarico() As Double
		Get
			Return pplafonscarico
		End Get
		Set(ByVal value As Double)
			pplafonscarico = value
		End Set
	End Property
	Public Property soggetto() As String
		Get
			Return pdssog
		End Get
		Set(ByVal value As String)
			pdssog = value
		End Set
	End Property
	Public Property descrizionefondosoggetto() As String
		Get
			Return pdsfondo
		End Get
		Set(ByVal value As String)
			pdsfondo = value
		End Set
	End Property
	Public Property fkfondosoggetto() As Integer
		Get
			Return pfkfondo
		End Get
		Set(ByVal value As Integer)
			pfkfondo = value
		End Set
	End Property
	Public Property plafon() As Double
		Get
			Return pplafon
		End Get
		Set(ByVal value As Double)
			pplafon = value
		End Set
	End Property
	Public Property descrizionearticolo() As String
		Get
			Return pdsart
		End Get
		Set(ByVal value As String)
			pdsart = value
		End Set
	End Property
	Public Property fkarticolo() As Integer
		Get
			Return pfkart
		End Get
		Set(ByVal value As Integer)
			pfkart = value
		End Set
	End Property
	
	''' <summary>
	''' id stays 0 until assigned, so a 0 can't be told apart from an unset value.
	''' </summary>
	Public Property id() As Integer
		Get
			Return pid
		End Get
		Set(ByVal value As Integer)
			pid = value
		End Set
	End Property
End Class
