''' <summary>
''' Holds one record as plain read/write properties, each backed by a private field and passed
''' through unchanged with no validation. The two integer keys default to 0 until set, and the
''' strings default to Nothing.
''' </summary>
Public Class model_fondi_soggetti
	Private pid As Integer
	Private pfkanag As Integer
	Private pdnfd As String
	Private ppart As String
	Private pdssog As String
	Private pindirizzo As String
	''' <summary>
	''' Being a String, cap keeps exactly the text it is given, leading zeros included.
	''' </summary>
	Private pcap As String
	Private pcitta As String
	Private pprov As String
	Public Property provincia() As String
		Get
			Return pprov
		End Get
		Set(ByVal value As String)
			pprov = value
		End Set
	End Property
	Public Property citta() As String
		Get
			Return pcitta
		End Get
		Set(ByVal value As String)
			pcitta = value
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
	Public Property indirizzo() As String
		Get
			Return pindirizzo
		End Get
		Set(ByVal value As String)
			pindirizzo = value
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
	Public Property particella() As String
		Get
			Return ppart
		End Get
		Set(ByVal value As String)
			ppart = value
		End Set
	End Property
	Public Property descrizione_fondo() As String
		Get
			Return pdnfd
		End Get
		Set(ByVal value As String)
			pdnfd = value
		End Set
	End Property
	''' <summary>
	''' fkanagrafica stays 0 until assigned, and the class doesn't check that it refers to an
	''' existing row.
	''' </summary>
	Public Property fkanagrafica() As Integer
		Get
			Return pfkanag
		End Get
		Set(ByVal value As Integer)
			pfkanag = value
		End Set
	End Property
	''' <summary>
	''' id_terreno reads and writes the field pid, so the two names refer to the same value.
	''' </summary>
	Public Property id_terreno() As Integer
		Get
			Return pid
		End Get
		Set(ByVal value As Integer)
			pid = value
		End Set
	End Property
End Class
