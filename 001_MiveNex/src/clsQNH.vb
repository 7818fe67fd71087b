' Holds a single QNH value as a Single, which is zero until it is set.
Option Compare Text
Option Explicit On
Public Class clsQNH
	Dim m_QNH As Single
	Public Property QNH() As Single
		Get
			Return m_QNH
		End Get
		Set(ByVal value As Single)
			m_QNH = value
		End Set
	End Property

End Class
