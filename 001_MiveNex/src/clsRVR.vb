' Carries a band, parallel and section identifier plus an average view, an above/below marker and
' a reference view, all kept as plain strings. An instance is filled either through the
' six-argument constructor or through the parameterless constructor followed by the property
' setters. No member checks or converts its values.
Option Compare Text
Option Explicit On
Public Class clsRVR
	Dim m_BandNo As String
	Dim m_ParallelID As String
	Dim m_SectionID As String
	Dim m_AverageView As String
	Dim m_Abv_Blw As String
	Dim m_RefView As String

	''' <summary>
	''' Each argument is stored unchanged in the field of the same name, so the argument order must
	''' match the declaration order.
	''' </summary>
	Public Sub New(ByVal BandNo As String, ByVal ParallelID As String, ByVal SectionID As String, ByVal AverageView As String, ByVal Abv_Blw As String, ByVal RefView As String)
		m_BandNo = BandNo
		m_ParallelID = ParallelID
		m_SectionID = SectionID
		m_AverageView = AverageView
		m_Abv_Blw = Abv_Blw
		m_RefView = RefView
	End Sub
	''' <summary>
	''' Leaves all six fields as Nothing until the properties are set.
	''' </summary>
	Public Sub New()

	End Sub
	Public Property BandNo() As String
		Get
			Return m_BandNo
		End Get
		Set(ByVal value As String)
			m_BandNo = value
		End Set
	End Property
	Public Property ParallelID() As String
		Get
			Return m_ParallelID
		End Get
		Set(ByVal value As String)
			m_ParallelID = value
		End Set
	End Property
	Public Property SectionID() As String
		Get
			Return m_SectionID
		End Get
		Set(ByVal value As String)
			m_SectionID = value
		End Set
	End Property
	Public Property AverageView() As String
		Get
			Return m_AverageView
		End Get
		Set(ByVal value As String)
			m_AverageView = value
		End Set
	End Property
	Public Property Abv_Blw() As String
		Get
			Return m_Abv_Blw
		End Get
		Set(ByVal value As String)
			m_Abv_Blw = value
		End Set
	End Property
	Public Property RefView() As String
		Get
			Return m_RefView
		End Get
		Set(ByVal value As String)
			m_RefView = value
		End Set
	End Property
End Class
