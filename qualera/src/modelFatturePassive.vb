''' <summary>
''' Holds one record as plain read/write properties, each backed by a private field and with no
''' checks or conversion in the getters or setters. Values go in and come out unchanged, and no
''' property depends on another, so they can be set in any order. Unset strings and dal/al stay
''' Nothing, booleans False, anno 0.
''' </summary>
Public Class modelFatturePassive
	Private pid As String
	Private pidsdi As String
	Private pdtcre As Date
	Private pdate As Date
	Private pnm As String
	Private pdn As String
	Private pxmlname As String
	Private ppathxml As String
	Private pstato As String
	Private pcont As Boolean
	Private panno As Integer
	Private pnuove As Boolean
	''' <summary>
	''' dal and al are typed Object rather than Date, so they accept Nothing or a value of any type,
	''' and callers reading them must cast or test the value themselves.
	''' </summary>
	Private pdal As Object
	Private pal As Object
	Private pfiltro As String
	Public Property filtro() As String
		Get
			Return pfiltro
		End Get
		Set(ByVal value As String)
			pfiltro = value
		End Set
	End Property
	Public Property al() As Object
		Get
			Return pal
		End Get
		Set(ByVal value As Object)
			pal = value
		End Set
	End Property
	Public Property dal() As Object
		Get
			Return pdal
		End Get
		Set(ByVal value As Object)
			pdal = value
		End Set
	End Property
	
	''' <summary>
	''' visualizzate reads and writes the field pnuove, not a field of its own name, so a search for
	''' that field leads here.
	''' </summary>
	Public Property visualizzate() As Boolean
		Get
			Return pnuove
		End Get
		Set(ByVal value As Boolean)
			pnuove = value
		End Set
	End Property
	
	Public Property anno() As Integer
		Get
			Return panno
		End Get
		Set(ByVal value As Integer)
			panno = value
		End Set
	End Property
	
	Public Property contabilizza() As Boolean
		Get
			Return pcont
		End Get
		Set(ByVal value As Boolean)
			pcont = value
		End Set
	End Property
	Public Property stato() As String
		Get
			Return pstato
		End Get
		Set(ByVal value As String)
			pstato = value
		End Set
	End Property
	Public Property pathXml() As String
		Get
			Return ppathxml
		End Get
		Set(ByVal value As String)
			ppathxml = value
		End Set
	End Property
	Public Property xmlname() As String
		Get
			Return pxmlname
		End Get
		Set(ByVal value As String)
			pxmlname = value
		End Set
	End Property
	Public Property denominazione() As String
		Get
			Return pdn
		End Get
		Set(ByVal value As String)
			pdn = value
		End Set
	End Property
	Public Property numero() As String
		Get
			Return pnm
		End Get
		Set(ByVal value As String)
			pnm = value
		End Set
	End Property
	''' <summary>
	''' Date is a value type and can't be Nothing, so data and datacreazione hold Date's default
	''' value until assigned, unlike dal and al.
	''' </summary>
	Public Property data() As Date
		Get
			Return pdate
		End Get
		Set(ByVal value As Date)
			pdate = value
		End Set
	End Property
	Public Property datacreazione() As Date
		Get
			Return pdtcre
		End Get
		Set(ByVal value As Date)
			pdtcre = value
		End Set
	End Property
	Public Property idsdi() As String
		Get
			Return pidsdi
		End Get
		Set(ByVal value As String)
			pidsdi = value
		End Set
	End Property
	Public Property id() As String
		Get
			Return pid
		End Get
		Set(ByVal value As String)
			pid = value
		End Set
	End Property
	
End Class
