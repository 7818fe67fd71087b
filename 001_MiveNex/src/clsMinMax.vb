' Holds one station's day, hour, temperature, humidity and wind extremes as strings, and turns
' them into a bulletin text. Generate_MinMax first builds a space-separated string of groups, with
' each private helper formatting one field. It then wraps that string in a ZCZC/NNNN envelope. The
' station code in the header comes from the registry, not from the StationCode or ServerICAOCode
' properties. The correction suffix and stWmocode come from shared program state. Every helper
' returns a slash-filled placeholder group when its field is empty or cannot be converted, so only
' the day and hour must be numeric.
Option Compare Text
Option Explicit On


Public Class clsMinMax
	Dim m_StationCode As String
	Public Property StationCode() As String
		Get
			Return m_StationCode
		End Get
		Set(ByVal value As String)
			m_StationCode = value
		End Set
	End Property

	Dim m_ServerICAOCode As String
	Public Property ServerICAOCode() As String
		Get
			Return m_ServerICAOCode
		End Get
		Set(ByVal value As String)
			m_ServerICAOCode = value
		End Set
	End Property

	Dim m_DAY As String
	Public Property DAY() As String
		Get
			Return m_DAY
		End Get
		Set(ByVal value As String)
			m_DAY = value
		End Set
	End Property
	Dim m_Hour As String
	Public Property Hour() As String
		Get
			Return m_Hour
		End Get
		Set(ByVal value As String)
			m_Hour = value
		End Set
	End Property
	Dim m_HumidityMax24 As String
	Public Property HumidityMax24() As String
		Get
			Return m_HumidityMax24
		End Get
		Set(ByVal value As String)
			m_HumidityMax24 = value
		End Set
	End Property
	Dim m_HumidityMin24 As String
	Public Property HumidityMin24() As String
		Get
			Return m_HumidityMin24
		End Get
		Set(ByVal value As String)
			m_HumidityMin24 = value
		End Set
	End Property
	Dim m_TempMin12 As String
	Public Property TempMin12() As String
		Get
			Return m_TempMin12
		End Get
		Set(ByVal value As String)
			m_TempMin12 = value
		End Set
	End Property
	Dim m_TempMax12 As String
	Public Property TempMax12() As String
		Get
			Return m_TempMax12
		End Get
		Set(ByVal value As String)
			m_TempMax12 = value
		End Set
	End Property
	Dim m_maxWS24 As String
	Public Property maxws24() As String
		Get
			Return m_maxWS24
		End Get
		Set(ByVal value As String)
			m_maxWS24 = value
		End Set
	End Property
	Dim m_maxWD24 As String
	Public Property maxwd24() As String
		Get
			Return m_maxWD24
		End Get
		Set(ByVal value As String)
			m_maxWD24 = value
		End Set
	End Property


	Public Function Generate_MinMax() As String
		' CInt has no Try around it here, so an empty or non-numeric hour throws to the caller. An
		' hour outside 0 to 23 falls through to the "ER??" result.
		Dim h As Integer = CInt(m_Hour)
		If h = 11 Or h = 12 Or h = 13 Or h = 14 Or h = 15 Or h = 16 Or h = 17 Or h = 18 Or h = 19 Or h = 20 Or h = 21 Or h = 22 Or h = 23 Then
			' The group string is assigned to the function's result first, because the next line
			' reads it back and wraps it with the header and trailer.
			Generate_MinMax = TMx12() & " " & TMn12()
			' The timestamp is day, hour and "00" minutes, each padded to two digits: day "5" and
			' hour "14" give "051400". A correction suffix is added only while the form's chkCOR
			' box is checked.
			Generate_MinMax = "ZCZC" & vbCrLf & "MMIR43 " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(CInt(m_DAY), "00") & Format(CInt(m_Hour), "00") & "00" & IIf(frmMinmaxptr.chkCOR.Checked, Choose(frmMinmaxptr.comboCOR.SelectedIndex, " CCA", " CCB", " CCC"), "") & vbCrLf & stWmocode & " " & Generate_MinMax & "=" & vbCrLf & "NNNN"
		ElseIf h = 0 Or h = 1 Or h = 2 Or h = 3 Or h = 4 Or h = 5 Or h = 6 Or h = 7 Or h = 8 Or h = 9 Or h = 10 Then
			' Hours 0 to 10 add the humidity and wind groups after the temperatures. The direction
			' and speed helpers are joined with no space, so direction 270 and speed 12 give
			' "52712".
			Generate_MinMax = TMx12() & " " & TMn12() & " " & HumMax24() & " " & HumMin24() & " " & Max_WD24() & Max_WS24()
			Generate_MinMax = "ZCZC" & vbCrLf & "MMIR43 " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode") & " " & Format(CInt(m_DAY), "00") & Format(CInt(m_Hour), "00") & "00" & IIf(frmMinmaxptr.chkCOR.Checked, Choose(frmMinmaxptr.comboCOR.SelectedIndex, " CCA", " CCB", " CCC"), "") & vbCrLf & stWmocode & " " & Generate_MinMax & "=" & vbCrLf & "NNNN"
		Else
			Return "ER??"
		End If
	End Function
	Private Function HumMax24() As String
		Try
			If m_HumidityMax24 = "" Then
				Return "3////"

			Else
				' The value is padded to three digits after the "30" prefix, so 85 becomes
				' "30085".
				Return "30" + Format(CInt(m_HumidityMax24), "000")
			End If
		Catch ex As Exception
			Return "3////"
		End Try
	End Function
	Private Function HumMin24() As String
		Try
			If m_HumidityMin24 = "" Then
				Return "4////"
			Else
				Return "40" + Format(CInt(m_HumidityMin24), "000")
			End If
		Catch ex As Exception
			Return "4////"
		End Try
	End Function
	Private Function TMn12() As String
		Dim TEMP As String
		TEMP = ""
		Try
			If m_TempMin12 = "" Then
				Return "2////"
			ElseIf CDbl(m_TempMin12) >= 0 Then
				' Multiplying the string by 10 converts it to a number, which gives tenths of a
				' degree: "12.5" becomes "20125".
				Return "20" + Format(CInt(m_TempMin12 * 10), "000")
			Else
				' The second digit 1 marks a negative value, and the absolute tenths follow it:
				' "-3.4" becomes "21034".
				Return "21" + Format(Math.Abs(CInt(m_TempMin12 * 10)), "000")
			End If


		Catch ex As Exception
			Return "2////"
		End Try
	End Function
	Private Function TMx12() As String
		Dim TEMP As String
		TEMP = ""
		Try
			If m_TempMax12 = "" Then
				Return "1////"
			ElseIf CDbl(m_TempMax12) >= 0 Then
				Return "10" + Format(CInt(m_TempMax12 * 10), "000")
			Else
				' Maximum temperature uses the same sign scheme with the "1" group prefix: "-0.6"
				' becomes "11006".
				Return "11" + Format(Math.Abs(CInt(m_TempMax12 * 10)), "000")
			End If

		Catch ex As Exception
			Return "1////"
		End Try
	End Function
	Private Function Max_WS24() As String
		Try
			If m_maxWS24 = "" Then
				Return "//"
			Else
				' The speed is padded to two digits with no group prefix, because Generate_MinMax
				' appends it straight after the direction group.
				Return Format(CInt(m_maxWS24), "00")
			End If
		Catch ex As Exception
			Return "//"
		End Try
	End Function
	Private Function Max_WD24() As String
		Try
			If m_maxWD24 = "" Then
				Return "5//"
			Else
				Dim Temp As Integer
				' Val reads only the leading numeric part of the text, so trailing characters are
				' ignored rather than raising an error.
				Temp = Val((m_maxWD24))
				' The direction is reduced to tens of degrees through MyMath.round, so 270 gives
				' "527".
				Return "5" + Format(CInt((MyMath.round((Temp / 10), 0, CType(2, MidpointRounding)))), "00")
			End If
		Catch ex As Exception
			Return "5//"
		End Try
	End Function
End Class
