' Holds a band, parallel and section identifier together with a runway QFE value. The QFE is
' stored internally as text, converted with CStr on set and CSng on get.
Option Compare Text
Option Explicit On
Public Class clsQFE
	Dim m_BandNo As String
	Dim m_ParallelID As String
	Dim m_SectionID As String
	Dim m_RwyQFE As String
	Public Sub New(ByVal BandNo As String, ByVal ParallelID As String, ByVal SectionID As String, ByVal QFE As Single)
		m_BandNo = BandNo
		m_ParallelID = ParallelID
		m_SectionID = SectionID
		' Assigning the Single to the String field converts it implicitly, the same way the RwyQFE
		' setter does.
		m_RwyQFE = QFE
	End Sub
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
	Public Property RwyQFE() As Single
		Get
			Return CSng(m_RwyQFE)
		End Get
		Set(ByVal value As Single)
			m_RwyQFE = CStr(value)
		End Set
	End Property
End Class
