' Returns an empty present-weather string in automatic mode, otherwise the fixed text "MOD RA ".
Option Compare Text
Option Explicit On
Public Class clsPresentWeather
	Public Function GetResult(ByVal Auto As Boolean) As String
		If Auto Then
			Return ""
		Else
			Return "MOD RA "
		End If
	End Function
End Class
