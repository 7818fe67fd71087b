''' <summary>
''' Builds a SYNOP-style coded observation report as a series of short digit groups, one nested
''' class per group, each turning raw inputs into fixed-width codes and printing them. A caller
''' fills a group through its AutoFill method. AutoFill strips slashes, leaves any omitted element
''' unchanged and converts the input into the code that is stored as text in the element's Value.
''' The group's ToString then joins its fixed Prefix with the ToString of each element property, and
''' each element prints exactly Length characters: zero-padded digits, or slashes when empty. Nddff
''' and 00fff are coupled, because a wind speed of 99 or more sets ff and fff together, and each
''' group reaches the other through a TypeDescriptor association to a cSYNOP_IR object, which must
''' exist before such a speed is filled. Some elements also offer ToOriginalValue, which turns a
''' stored code back into the lower bound of its band.
''' </summary>
Public Interface ISYNOP_IR
    ''' <summary>
    ''' Each report kind carries an explicit number. Report is read-only, so the implementing type
    ''' fixes the kind and a caller cannot switch an object from one kind to another.
    ''' </summary>
    Enum Reports
        SYNOP = 12
        SHIP = 13
        SYNOP_MOBIL = 14
    End Enum
    ''' <summary>
    ''' Each member's number equals the digits in its name, so CInt(Times._15) gives 15. An integer
    ''' outside this list still casts to Times without error but matches no named member. The
    ''' leading underscore is there because a member name cannot start with a digit.
    ''' </summary>
    Enum Times
        _00 = 0
        _03 = 3
        _06 = 6
        _09 = 9
        _12 = 12
        _15 = 15
        _18 = 18
        _21 = 21
    End Enum
    Enum ObservationTypes
        Human = 0
        Automatic = 1
        Both = 2
    End Enum

    ReadOnly Property Report() As Reports
    ''' <summary>
    ''' Day, Time and StationCode are plain header values. No group class in this interface reads
    ''' them, so they never appear in any group text built by these classes.
    ''' </summary>
    Property Day() As Integer
    ''' <summary>
    ''' Typed as the Times enum rather than a plain integer, so it normally holds one of the eight
    ''' listed values, from _00 to _21 in steps of 3.
    ''' </summary>
    Property Time() As Times
    Property StationCode() As String

    'Section 1
    Property _iRixhVV() As cSECTION1.ciRixhVV
    ''' <summary>
    ''' Nddff and 00fff share the wind speed. Each group's AutoFill writes into the other through
    ''' the associated cSYNOP_IR object, so these two properties must return the same instances that
    ''' the association reaches. Otherwise the cross-group write lands in objects that are never
    ''' printed.
    ''' </summary>
    Property _Nddff() As cSECTION1.cNddff
    Property _00fff() As cSECTION1.c00fff
    Property _1snTTT() As cSECTION1.c1snTTT
    Property _2snTdTdTd() As cSECTION1.c2snTdTdTd
    ''' <summary>
    ''' The 3P0P0P0P0 and 4PPPP groups use the same encoding. The same input filled into both prints
    ''' the same four digits after different prefixes, 3 and 4.
    ''' </summary>
    Property _3P0P0P0P0() As cSECTION1.c3P0P0P0P0
    Property _4PPPP() As cSECTION1.c4PPPP
    Property _5appp() As cSECTION1.c5appp
    Property _6RRRtR() As cSECTION1.c6RRRtR
    ''' <summary>
    ''' Both present-weather groups print with the leading digit 7, so their text alone does not
    ''' show which one was filled. They are separate objects, and each is filled and printed on its
    ''' own.
    ''' </summary>
    Property _7wwW1W2() As cSECTION1.c7wwW1W2
    Property _7wawaWa1Wa2() As cSECTION1.c7wawaWa1Wa2
    Property _8NhCLCMCH() As cSECTION1.c8NhCLCMCH
    Property _9GGgg() As cSECTION1.c9GGgg

    'Section 3
    ReadOnly Property _333() As cSECTION3.c333
    Property _1snTxTxTx() As cSECTION3.c1snTxTxTx
    Property _2snTnTnTn() As cSECTION3.c2snTnTnTn
    Property _3ESnTgTg() As cSECTION3.c3ESnTgTg
    ''' <summary>
    ''' 4E_prime_sss and 4a3hhh both start with the digit 4. Like the two 7 groups, they are told
    ''' apart only by which property a caller prints.
    ''' </summary>
    Property _4E_prime_sss() As cSECTION3.c4E_prime_sss
    Property _4a3hhh() As cSECTION3.c4a3hhh
    Property _5EEEiE() As cSECTION3.c5EEEiE
    Property _55SSS() As cSECTION3.c55SSS
    ''' <summary>
    ''' This group has an empty Prefix, so its first printed digit comes from the J5 element, which
    ''' starts as 2.
    ''' </summary>
    Property _J5F24F24F24F24() As cSECTION3.cJ5F24F24F24F24
    Property _7R24R24R24R24() As cSECTION3.c7R24R24R24R24
    ''' <summary>
    ''' Four properties of the same group type give four separate cloud-layer groups. Each one is
    ''' filled and printed on its own.
    ''' </summary>
    Property _8NsChshs_1() As cSECTION3.c8NsChshs
    Property _8NsChshs_2() As cSECTION3.c8NsChshs
    Property _8NsChshs_3() As cSECTION3.c8NsChshs
    Property _8NsChshs_4() As cSECTION3.c8NsChshs
    Property _9snTwTwTw() As cSECTION3.c9snTwTwTw

    ''' <summary>
    ''' Unlike the group properties above, these hold plain numbers, with no code conversion,
    ''' padding or width limit applied.
    ''' </summary>
    Property ObservationType() As ObservationTypes
    Property StationHeight() As Single
    Property WindSpeed() As Integer
    Property WindDirection() As Integer
    Property AirTemperature() As Single
    Property AirPressure() As Single
    Property TotalRadiation() As Integer
    Property Precipitation_6() As Single
    Property Precipitation_24() As Single
    Property SurfaceTemperature() As Single
    Property DewPoint() As Single
    Property WetTemperature() As Single
    Property QFF() As Single
    Property Evaporation() As Single
    Property RelativeHumidity() As Single
    Property MinTemperature() As Single
    Property MaxTemperature() As Single
    Property AirPressure_1h() As Single
    Property AirPressure_2h() As Single
    Property AirPressure_3h() As Single

    ''' <summary>
    ''' Holds one nested class per Section 1 group. Every group class has the same shape: Caption
    ''' and Prefix fields, one auto-property per element created with New, a reflective ToString,
    ''' and an AutoFill that takes string inputs and stores encoded codes.
    ''' </summary>
    Class cSECTION1

        ''' <summary>
        ''' Encodes four elements. iR and ix are stored as passed, h turns a height into a class
        ''' number from 0 to 9 through a table, and VV turns a visibility into a two-digit code
        ''' through three bands. The h and VV elements can also map their codes back to numbers.
        ''' </summary>
        Class ciRixhVV
            ''' <summary>
            ''' Caption is a label only. No method in these classes reads Caption, so changing it
            ''' does not alter the group text.
            ''' </summary>
            Public ReadOnly Caption As String = "i[R]i[x]hVV"
            ''' <summary>
            ''' The Prefix is empty because this group has no fixed leading digit. All five
            ''' characters come from its elements.
            ''' </summary>
            Public ReadOnly Prefix As String = ""

            ''' <summary>
            ''' Each element is an auto-property initialised with New, so every group instance owns
            ''' its own element objects. ToString calls ToString on each property value, so none of
            ''' these properties may be set to Nothing.
            ''' </summary>
            Public Property _iR As New ciR
            Public Property _ix As New cix
            Public Property _h As New ch
            Public Property _VV As New cVV

            ''' <summary>
            ''' Every element ToString returns exactly Length characters, so the group width is
            ''' fixed. Here it is 0 for the Prefix plus 1, 1, 1 and 2, which makes five characters.
            ''' </summary>
            Overrides Function ToString() As String
                ' The group text is the Prefix followed by the ToString of every public property,
                ' in the order TypeDescriptor returns them. Caption and Prefix are fields, so they
                ' never appear in the output. Keep the element properties declared in group order.
                ' Add no other public property here, because it would be appended to the group
                ' text.
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            ''' <summary>
            ''' Arguments can be passed by name to fill only part of the group. For example,
            ''' AutoFill(_VV:="12000") changes VV alone and keeps iR, ix and h as they were.
            ''' </summary>
            Public Function AutoFill(Optional _iR As String = "", Optional _ix As String = "", Optional _h As String = "", Optional _VV As String = "") As Boolean
                ' All slashes are stripped first, so "/" or "///" counts the same as an omitted
                ' argument. An omitted element keeps its previous value, which lets repeated calls
                ' fill a group bit by bit.
                _iR = _iR.Replace("/", "") : _ix = _ix.Replace("/", "") : _h = _h.Replace("/", "") : _VV = _VV.Replace("/", "")

                ' iR and ix are stored exactly as passed, with no range check. ToString later
                ' prints only the first digit of their absolute value, so "12" would print as "1".
                If _iR <> "" Then Me._iR.Value = _iR
                If _ix <> "" Then Me._ix.Value = _ix
                If _h <> "" Then
                    ' Inputs below 10 are taken as a code that is already encoded and are stored
                    ' as they are. Larger inputs are heights that go through the class table.
                    If Val(_h) < 10 Then
                        ' Val returns a Double, which is stored as its text, so "3" stays "3".
                        ' This branch also takes any input below 10, including a negative one.
                        Me._h.Value = Val(_h)
                    Else
                        ' The array index is the stored code and the entry is the lower bound of
                        ' that class. ch.ToOriginalValue repeats the same ten numbers, so the two
                        ' tables must be changed together.
                        Dim H() As Integer = {0, 50, 100, 200, 300, 600, 1000, 1500, 2000, 2500}
                        ' This takes the last class whose lower bound is strictly below the
                        ' height. For example, 250 gives 3 and 3000 gives 9. A height exactly on a
                        ' bound falls into the class below, so 100 gives 1, not 2.
                        Me._h.Value = Array.FindLastIndex(H, Function(a) Val(_h) > a)
                    End If
                End If
                If _VV <> "" Then
                    ' Assigning Val's Double to an Integer rounds any fraction, with halves going
                    ' to even, before the bands are tested. For example, 99.5 becomes 100 and so
                    ' gives code 1, not 0.
                    Dim iVV As Integer = Val(_VV)
                    ' Negative visibilities match no Case, so VV keeps whatever value it had
                    ' before.
                    Select Case iVV
                        Case 0 To 5999
                            ' Values up to 5999 use steps of 100, capped at 50. For example, 2500
                            ' gives 25, and everything from 5000 to 5999 gives 50.
                            Me._VV.Value = Math.Min(50, iVV \ 100)
                        Case 6000 To 34999
                            ' This band uses steps of 1000 starting from 50, capped at 80. For
                            ' example, 12000 gives 62 and 34999 gives 80.
                            Me._VV.Value = Math.Min(80, 50 + iVV \ 1000)
                        Case Is >= 35000
                            ' This band uses steps of 5000 starting from 74, capped at 89. For
                            ' example, 35000 gives 81, 40000 gives 82 and 70000 gives 88.
                            Me._VV.Value = Math.Min(89, 74 + iVV \ 5000)
                    End Select
                End If
                ' Every AutoFill returns True on all paths, so the result cannot be used to detect
                ' input that was rejected or ignored.
                Return True
            End Function

            ''' <summary>
            ''' Every element class has the same shape: a Caption label, a fixed Length, and a Value
            ''' kept as text. Keeping Value as text lets an empty string mark a missing element,
            ''' which ToString prints as slashes.
            ''' </summary>
            Class ciR
                Public ReadOnly Caption As String = "i[R]"
                ''' <summary>
                ''' Length sets both how many slashes print for a missing value and the width that a
                ''' present value is padded to with zeros or cut down to.
                ''' </summary>
                Public ReadOnly Length As Integer = 1
                ''' <summary>
                ''' Value is public and can be written directly, bypassing AutoFill. ToString reads
                ''' it through Val, so text that does not start with a number prints as zeros.
                ''' </summary>
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    ' An empty or all-slash Value prints as Length slashes, the missing-data
                    ' marker. Any other Value prints as its absolute value, zero-padded to Length
                    ' and then cut to the first Length characters. For example, "7" prints as "7"
                    ' here, and with Length 3 "-12" prints as "012". The sign is dropped because a
                    ' separate sign element carries it.
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            Class cix
                Public ReadOnly Caption As String = "i[x]"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    ' With Length 1, a stored 12 formats as "12" and is then cut to its first
                    ' character, so it prints "1". A fraction is rounded by the "0" format before
                    ' the cut.
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            ''' <summary>
            ''' Holds the height class code that AutoFill derives, normally a single digit from 0 to
            ''' 9.
            ''' </summary>
            Class ch
                Public ReadOnly Caption As String = "h"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function

                ''' <summary>
                ''' Val(Me.Value) is used as an index into the same table as AutoFill, so Value must
                ''' be a code from 0 to 9 for the lookup to succeed. The Integer it picks is
                ''' returned as text.
                ''' </summary>
                Public Function ToOriginalValue() As String
                    ' This reverses the AutoFill table by returning the lower bound of the class.
                    ' For example, code 3 gives 200. The result is always a bound, never the
                    ' height that was first passed in.
                    If Me.Value.Replace("/", "") = "" Then Return "" Else Return {0, 50, 100, 200, 300, 600, 1000, 1500, 2000, 2500}(Val(Me.Value))
                End Function
            End Class
            ''' <summary>
            ''' Holds the two-digit visibility code from AutoFill. ToOriginalValue applies the
            ''' inverse formula of whichever band the code falls in.
            ''' </summary>
            Class cVV
                Public ReadOnly Caption As String = "VV"
                Public ReadOnly Length As Integer = 2
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function

                ''' <summary>
                ''' Each band inverts the matching AutoFill formula and returns the band's lower
                ''' bound. For example, 56, which an input of 6000 produces, gives 6000 back, and 81
                ''' gives 35000. Any code above 80 uses the third formula, so 90 gives 80000.
                ''' </summary>
                Public Function ToOriginalValue() As String
                    If Me.Value.Replace("/", "") = "" Then Return ""
                    ' The empty case has already returned, so Value here holds text that is read
                    ' through Val. Text that does not start with a number counts as code 0 and
                    ' gives 0.
                    Dim _VV As Integer = Val(Me.Value)
                    ' Up to code 50 the step is 100, so 25 gives 2500. The remainder lost in
                    ' AutoFill is not restored, so 2550 comes back as 2500.
                    If _VV <= 50 Then Return _VV * 100
                    ' Codes 51 to 80 use steps of 1000 above 50. For example, 62 gives 12000.
                    If _VV <= 80 Then Return (_VV - 50) * 1000
                    ' Codes above 80 use steps of 5000 above 74. For example, 82 gives 40000.
                    Return (_VV - 74) * 5000
                End Function
            End Class
        End Class
        ''' <summary>
        ''' Encodes N, dd as a direction in tens, and ff as a speed, with no fixed prefix. A speed
        ''' too large for the two ff digits is marked with 99 in ff, and the real speed is moved
        ''' into the 00fff group of the associated report.
        ''' </summary>
        Class cNddff
            Public ReadOnly Caption As String = "Nddff"
            ''' <summary>
            ''' The Prefix is empty because this group has no fixed leading digit. All five
            ''' characters come from its elements.
            ''' </summary>
            Public ReadOnly Prefix As String = ""
            Public Property _N As New cN
            Public Property _dd As New cdd
            Public Property _ff As New cff

            ''' <summary>
            ''' The Prefix is empty and the elements are 1, 2 and 2 characters wide, so the text is
            ''' always five characters. For example, with no N, dd 25 and ff "5", it prints "/2505".
            ''' </summary>
            Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            ''' <summary>
            ''' Named arguments allow a partial fill. For example, AutoFill(_ff:="12") sets only ff
            ''' and leaves N and dd untouched.
            ''' </summary>
            Public Function AutoFill(Optional _N As String = "", Optional _dd As String = "", Optional _ff As String = "") As Boolean
                _N = _N.Replace("/", "") : _dd = _dd.Replace("/", "") : _ff = _ff.Replace("/", "")
                ' N is stored as passed, and only its first digit prints.
                If _N <> "" Then Me._N.Value = _N
                If _dd <> "" Then
                    ' The Integer assignment rounds the direction to a whole number, with halves
                    ' to even, before it is divided by 10. Because "/" is floating-point division
                    ' in Visual Basic, 245 reaches the rounding call as 24.5.
                    Dim idd As Integer = Val(_dd)
                    ' Direction is kept in tens of degrees, and AwayFromZero is passed for halves.
                    ' For example, 245 is meant to become 25 and 360 to become 36.
                    Me._dd.Value = MyMath.round(idd / 10, 0, MidpointRounding.AwayFromZero)
                End If
                If _ff <> "" Then
                    Dim iff As Integer = Val(_ff)
                    ' The string is compared with 99 as a number. Speeds below 99 go into ff
                    ' unchanged. Anything from 99 up sets ff to "99" and moves the real speed into
                    ' fff. For example, 120 gives ff "99" and fff "120".
                    If _ff < 99 Then
                        ' ff keeps the input text exactly, so "7" is stored as "7" and prints as
                        ' "07".
                        Me._ff.Value = _ff
                    Else
                        Me._ff.Value = "99"
                        ' The speed above the Nddff limit goes into the 00fff group of the owning
                        ' report, which is found through TypeDescriptor.GetAssociation. An
                        ' association from this cNddff to a cSYNOP_IR must be registered before
                        ' AutoFill is called with such a speed. Without one, the CType gives
                        ' Nothing and the With block throws a NullReferenceException.
                        With CType(ComponentModel.TypeDescriptor.GetAssociation(GetType(cSYNOP_IR), Me), cSYNOP_IR)
                            ' fff receives the original text, not a rounded number. A speed above
                            ' 999 prints only its first three digits, so "1234" prints as "123".
                            ._00fff._fff.Value = _ff
                        End With
                    End If
                End If
                Return True
            End Function

            Public Class cN
                Public ReadOnly Caption As String = "N"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            ''' <summary>
            ''' Holds the direction in tens of degrees. For example, 36 prints "36" and 5 prints
            ''' "05".
            ''' </summary>
            Public Class cdd
                Public ReadOnly Caption As String = "dd"
                Public ReadOnly Length As Integer = 2
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            ''' <summary>
            ''' Holds a speed below 99 as passed, or the marker "99" when the speed has been moved
            ''' to 00fff.
            ''' </summary>
            Public Class cff
                Public ReadOnly Caption As String = "ff"
                Public ReadOnly Length As Integer = 2
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
        ''' <summary>
        ''' Carries a wind speed of 100 or more after the fixed digits "00". It is filled either
        ''' from Nddff.AutoFill or through its own AutoFill, which in turn sets ff in Nddff to 99.
        ''' </summary>
        Class c00fff
            Public ReadOnly Caption As String = "00fff"
            ''' <summary>
            ''' The two-character prefix plus the three-digit fff make five characters. For example,
            ''' a speed of 120 prints "00120".
            ''' </summary>
            Public ReadOnly Prefix As String = "00"
            ''' <summary>
            ''' The nested type is written out in full, with its containing class, on purpose. The
            ''' group text is built from this property's ToString.
            ''' </summary>
            Public Property _fff As New c00fff.cfff

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            ''' <summary>
            ''' This method never overwrites an ff that already holds a nonzero speed. If Nddff has
            ''' been filled with ff "12", AutoFill("150") here changes neither group.
            ''' </summary>
            Public Function AutoFill(Optional _fff As String = "") As Boolean
                _fff = _fff.Replace("/", "")
                If _fff <> "" Then
                    ' The Integer assignment rounds fractions, so "99.6" becomes 100 and passes
                    ' the test below.
                    Dim ifff As Integer = Val(_fff)
                    With CType(ComponentModel.TypeDescriptor.GetAssociation(GetType(cSYNOP_IR), Me), cSYNOP_IR)
                        ' fff is written only for speeds of 100 or more, and only while ff reads
                        ' as 0. Val of an empty ff is also 0. When that holds, ff becomes "99".
                        ' Otherwise this call leaves both elements untouched. If Nddff.AutoFill
                        ' already moved a large speed here, ff is "99" by then, so this call does
                        ' not overwrite it.
                        If ifff >= 100 AndAlso Val(._Nddff._ff.Value) = 0 Then
                            ._Nddff._ff.Value = "99"
                            ' fff stores the Integer as text, so 150 becomes "150".
                            Me._fff.Value = ifff
                        End If
                    End With
                End If
                Return True
            End Function

            ''' <summary>
            ''' Holds the full speed as text, and three digits print, zero-padded. For example, 105
            ''' prints "105" and 1050 also prints "105".
            ''' </summary>
            Public Class cfff
                Public ReadOnly Caption As String = "fff"
                Public ReadOnly Length As Integer = 3
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
        ''' <summary>
        ''' Encodes a signed value as a sign digit followed by three digits in tenths, after the
        ''' prefix 1. The sign must live in sn because every element prints only absolute values.
        ''' </summary>
        Class c1snTTT
            Public ReadOnly Caption As String = "1s[n]TTT"
            Public ReadOnly Prefix As String = "1"
            Public Property _sn As New csn
            Public Property _TTT As New cTTT

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            ''' <summary>
            ''' sn is set only together with TTT. A call that passes only _sn changes nothing,
            ''' because both branches are inside the TTT test.
            ''' </summary>
            Public Function AutoFill(Optional _sn As String = "", Optional _TTT As String = "") As Boolean
                _sn = _sn.Replace("/", "") : _TTT = _TTT.Replace("/", "")
                If _TTT <> "" Then
                    ' Val reads the leading number of the text, so "-3.46C" is taken as -3.46 and
                    ' "abc" as 0.
                    Dim TTT As Single = Val(_TTT)
                    ' When no sign is passed in, it is taken from the value: "1" below zero and
                    ' "0" otherwise. An explicit sign is used even when it disagrees with the
                    ' value.
                    If _sn = "" Then
                        ' The sign test uses the value before rounding. For example, -0.04 gives
                        ' sn "1" even though TTT rounds to 0, so the group prints "11000".
                        If TTT < 0 Then
                            Me._sn.Value = "1"
                        Else
                            Me._sn.Value = "0"
                        End If
                    Else
                        Me._sn.Value = _sn
                    End If
                    ' The value is kept in tenths without its sign, and CInt rounds halves to
                    ' even. For example, -3.46 gives sn "1" and TTT 35, which makes the group
                    ' "11035".
                    Me._TTT.Value = Math.Abs(CInt(TTT * 10))
                End If
                Return True
            End Function

            ''' <summary>
            ''' Holds "0" or "1" from AutoFill, or any sign text a caller passes. Only the first
            ''' digit of its absolute value prints.
            ''' </summary>
            Public Class csn
                Public ReadOnly Caption As String = "s[n]"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            ''' <summary>
            ''' Holds the value in tenths. A value of 100 or more needs four digits of tenths, but
            ''' only the first three print, so 123.4, stored as 1234, prints "123".
            ''' </summary>
            Public Class cTTT
                Public ReadOnly Caption As String = "TTT"
                Public ReadOnly Length As Integer = 3
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
        ''' <summary>
        ''' Uses the same sign and tenths rules as 1snTTT, after the prefix 2. The sign again comes
        ''' from the unrounded value unless _sn is passed.
        ''' </summary>
        Class c2snTdTdTd
            Public ReadOnly Caption As String = "2s[n]T[d]T[d]T[d]"
            Public ReadOnly Prefix As String = "2"
            Public Property _sn As New csn
            Public Property _TdTdTd As New cTdTdTd

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            Public Function AutoFill(Optional _sn As String = "", Optional _TdTdTd As String = "") As Boolean
                _sn = _sn.Replace("/", "") : _TdTdTd = _TdTdTd.Replace("/", "")
                If _TdTdTd <> "" Then
                    Dim TdTdTd As Single = Val(_TdTdTd)
                    ' An explicit _sn wins even when it disagrees with the value. For example, _sn
                    ' "0" with -5 stores 50 and prints "20050".
                    If _sn = "" Then
                        If TdTdTd < 0 Then
                            Me._sn.Value = "1"
                        Else
                            Me._sn.Value = "0"
                        End If
                    Else
                        Me._sn.Value = _sn
                    End If
                    ' CInt rounds halves to even. For example, 12.25 becomes 122.5 and then 122,
                    ' so the group prints "20122".
                    Me._TdTdTd.Value = Math.Abs(CInt(TdTdTd * 10))
                End If
                Return True
            End Function

            ''' <summary>
            ''' Holds the sign text. Only the first digit of its absolute value prints, so a longer
            ''' text is cut to one character.
            ''' </summary>
            Public Class csn
                Public ReadOnly Caption As String = "s[n]"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            Public Class cTdTdTd
                Public ReadOnly Caption As String = "T[d]T[d]T[d]"
                Public ReadOnly Length As Integer = 3
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
        ''' <summary>
        ''' Encodes a value as four digits in tenths after the prefix 3, dropping the thousands. It
        ''' has a single element, so only one AutoFill argument exists.
        ''' </summary>
        Class c3P0P0P0P0
            Public ReadOnly Caption As String = "3P[0]P[0]P[0]P[0]"
            Public ReadOnly Prefix As String = "3"
            Public Property _P0P0P0P0 As New cP0P0P0P0

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            Public Function AutoFill(Optional _P0P0P0P0 As String = "") As Boolean
                _P0P0P0P0 = _P0P0P0P0.Replace("/", "")
                If _P0P0P0P0 <> "" Then
                    ' Mod 1000 drops the thousands, and the tenths are kept as a fourth digit. For
                    ' example, 1013.2 gives 132, printed "0132", and 987.6 gives 9876.
                    Dim P0P0P0P0 As Single = Val(_P0P0P0P0) Mod 1000
                    ' CInt rounds halves to even. A value of exactly 1000 gives 0 after Mod and
                    ' prints as "30000".
                    Me._P0P0P0P0.Value = CInt(P0P0P0P0 * 10)
                End If
                Return True
            End Function

            Public Class cP0P0P0P0
                Public ReadOnly Caption As String = "P[0]P[0]P[0]P[0]"
                Public ReadOnly Length As Integer = 4
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
        ''' <summary>
        ''' Uses the same Mod 1000 and tenths encoding as 3P0P0P0P0, but with the prefix 4.
        ''' </summary>
        Class c4PPPP
            Public ReadOnly Caption As String = "4PPPP"
            Public ReadOnly Prefix As String = "4"
            Public Property _PPPP As New cPPPP

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            Public Function AutoFill(Optional _PPPP As String = "") As Boolean
                _PPPP = _PPPP.Replace("/", "")
                If _PPPP <> "" Then
                    ' This uses the same encoding as P0P0P0P0. For example, 1008.4 gives 84,
                    ' printed "0084".
                    Dim PPPP As Single = (Val(_PPPP) Mod 1000)
                    ' For example, 999.9 gives 9999 and prints "49999". Dropping the thousands
                    ' means 1999.9 prints the same.
                    Me._PPPP.Value = CInt(PPPP * 10)
                End If
                Return True
            End Function

            Public Class cPPPP
                Public ReadOnly Caption As String = "PPPP"
                Public ReadOnly Length As Integer = 4
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
        ''' <summary>
        ''' Stores the digit a as passed and a change ppp in tenths, after the prefix 5.
        ''' </summary>
        Class c5appp
            Public ReadOnly Caption As String = "5appp"
            Public ReadOnly Prefix As String = "5"
            Public Property _a As New ca
            Public Property _ppp As New cppp

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            Public Function AutoFill(Optional _a As String = "", Optional _ppp As String = "") As Boolean
                _a = _a.Replace("/", "") : _ppp = _ppp.Replace("/", "")
                ' a is not derived from the sign of ppp. The caller supplies both, and a negative
                ' ppp alone prints the same digits as a positive one.
                If _a <> "" Then Me._a.Value = _a
                If _ppp <> "" Then
                    Dim ppp As Single = Val(_ppp)
                    ' The change is kept in tenths. For example, 1.4 gives 14, printed "014". A
                    ' negative change keeps its minus sign in Value, but ToString prints the
                    ' absolute value.
                    Me._ppp.Value = CInt(ppp * 10)
                End If
                Return True
            End Function

            Public Class ca
                Public ReadOnly Caption As String = "a"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            Public Class cppp
                Public ReadOnly Caption As String = "ppp"
                Public ReadOnly Length As Integer = 3
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
        ''' <summary>
        ''' Encodes RRR into a three-digit code, with special codes for small amounts, and tR into a
        ''' one-digit code, after the prefix 6.
        ''' </summary>
        Class c6RRRtR
            Public ReadOnly Caption As String = "6RRRt[R]"
            Public ReadOnly Prefix As String = "6"
            Public Property _RRR As New cRRR
            Public Property _tR As New ctR

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            Public Function AutoFill(Optional _RRR As String = "", Optional _tR As String = "") As Boolean
                _RRR = _RRR.Replace("/", "") : _tR = _tR.Replace("/", "")

                If _RRR <> "" Then
                    ' "TR", in any letter case, takes the same code as amounts below 0.1.
                    If _RRR.ToUpper = "TR" Then
                        Me._RRR.Value = 990
                    Else
                        ' Val reads the leading number of the text, so any text other than "TR"
                        ' that does not start with a number is taken as 0 and coded as 0.
                        Dim RRR As Single = Val(_RRR)
                        ' Select Case tests the Cases in order. 0 must come before "< 0.1", or a
                        ' dry reading would be coded as 990.
                        Select Case RRR
                            ' Only an exact zero reaches this Case. A value such as 0.01 falls
                            ' through to the next Case.
                            Case 0
                                Me._RRR.Value = 0
                            ' Every value below 0.1 lands here, including negatives, and gives
                            ' 990.
                            Case Is < 0.1
                                Me._RRR.Value = 990
                            Case Is < 1
                                ' Tenths below 1 are coded from 990 upward. For example, 0.4 gives
                                ' 994.
                                Me._RRR.Value = If(CInt(RRR * 10) >= 10, 1, 990 + CInt(RRR * 10))
                            Case Else
                                ' From 1 upward the amount is rounded to a whole number with
                                ' halves going up. For example, 2.5 gives 3 and 2.4 gives 2.
                                If Math.Abs(RRR - Math.Floor(RRR)) >= 0.5 Then
                                    ' Ceiling and Floor return a Double that is stored as text,
                                    ' such as "3".
                                    Me._RRR.Value = Math.Ceiling(RRR)
                                Else
                                    Me._RRR.Value = Math.Floor(RRR)
                                End If
                        End Select
                    End If
                End If
                ' tR is handled after RRR so that the check below sees any RRR value set in this
                ' same call.
                If _tR <> "" Then
                    Dim tR As Integer = Val(_tR)
                    ' This is a plain string comparison, so tR is forced to 4 only when Value
                    ' holds exactly the text "-99999", whatever tR was passed.
                    If Me._RRR.Value = "-99999" Then
                        Me._tR.Value = 4
                    ElseIf tR > 4 Then
                        ' Larger inputs are divided into steps of 6 and clamped to the range 1 to
                        ' 4. For example, 5 gives 1, 12 gives 2, 24 gives 4, and 30 also gives 4.
                        Me._tR.Value = Math.Min(4, Math.Max(1, tR \ 6))
                    Else
                        ' A tR of 4 or less is taken as a code that is already encoded.
                        Me._tR.Value = tR
                    End If
                End If
                Return True
            End Function

            ''' <summary>
            ''' Stores 0, a whole amount, 990 for TR and amounts below 0.1, or 991 to 999 for tenths
            ''' below 1. An amount of 1000 or more prints only its first three digits.
            ''' </summary>
            Public Class cRRR
                Public ReadOnly Caption As String = "RRR"
                Public ReadOnly Length As Integer = 3
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function

                Public Function ToOriginalValue() As String
                    If Me.Value.Replace("/", "") = "" Then Return ""
                    Dim iRRR As Integer = Val(Me.Value)
                    ' Codes from 990 up are tenths below 1. For example, 994 gives 0.4 and 990
                    ' gives 0. Any other code is returned as stored.
                    If iRRR >= 990 Then Return (iRRR - 990) / 10
                    ' Codes below 990 come back exactly as stored, so "0" gives "0" and "12" gives
                    ' "12".
                    Return Me.Value
                End Function
            End Class
            ''' <summary>
            ''' Holds the tR code. AutoFill keeps inputs up to 4 as passed and maps larger inputs
            ''' into the range 1 to 4.
            ''' </summary>
            Public Class ctR
                Public ReadOnly Caption As String = "t[R]"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
        ''' <summary>
        ''' Stores ww, W1 and W2 exactly as passed, after the prefix 7. The only processing is the
        ''' slash stripping and the rule that keeps omitted elements.
        ''' </summary>
        Class c7wwW1W2
            Public ReadOnly Caption As String = "7wwW1W2"
            Public ReadOnly Prefix As String = "7"
            Public Property _ww As New cww
            Public Property _W1 As New cW1
            Public Property _W2 As New cW2

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            Public Function AutoFill(Optional _ww As String = "", Optional _W1 As String = "", Optional _W2 As String = "") As Boolean
                _ww = _ww.Replace("/", "") : _W1 = _W1.Replace("/", "") : _W2 = _W2.Replace("/", "")

                ' ww is two digits wide, so "5" prints "05" and "123" prints "12".
                If _ww <> "" Then Me._ww.Value = _ww
                If _W1 <> "" Then Me._W1.Value = _W1
                If _W2 <> "" Then Me._W2.Value = _W2
                Return True
            End Function

            Public Class cww
                Public ReadOnly Caption As String = "ww"
                Public ReadOnly Length As Integer = 2
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            Public Class cW1
                Public ReadOnly Caption As String = "W[1]"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            Public Class cW2
                Public ReadOnly Caption As String = "W[2]"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
        ''' <summary>
        ''' Has the same layout and AutoFill rules as 7wwW1W2, with its own element classes and the
        ''' same prefix 7.
        ''' </summary>
        Class c7wawaWa1Wa2
            Public ReadOnly Caption As String = "7w[a]w[a]W[a1]W[a2]"
            Public ReadOnly Prefix As String = "7"
            Public Property _wawa As New cwawa
            Public Property _Wa1 As New cWa1
            Public Property _Wa2 As New cWa2

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            Public Function AutoFill(Optional _wawa As String = "", Optional _Wa1 As String = "", Optional _Wa2 As String = "") As Boolean
                _wawa = _wawa.Replace("/", "") : _Wa1 = _Wa1.Replace("/", "") : _Wa2 = _Wa2.Replace("/", "")
                ' Each value is stored as passed, and the element widths of 2, 1 and 1 decide how
                ' much of it prints.
                If _wawa <> "" Then Me._wawa.Value = _wawa
                If _Wa1 <> "" Then Me._Wa1.Value = _Wa1
                If _Wa2 <> "" Then Me._Wa2.Value = _Wa2
                Return True
            End Function

            Public Class cwawa
                Public ReadOnly Caption As String = "w[a]w[a]"
                Public ReadOnly Length As Integer = 2
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            Public Class cWa1
                Public ReadOnly Caption As String = "W[a1]"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            Public Class cWa2
                Public ReadOnly Caption As String = "W[a2]"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
        ''' <summary>
        ''' Stores four one-digit elements exactly as passed, after the prefix 8.
        ''' </summary>
        Class c8NhCLCMCH
            Public ReadOnly Caption As String = "8N[h]C[L]C[M]C[H]"
            Public ReadOnly Prefix As String = "8"
            Public Property _Nh As New cNh
            Public Property _CL As New cCL
            Public Property _CM As New cCM
            Public Property _CH As New cCH

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            Public Function AutoFill(Optional _Nh As String = "", Optional _CL As String = "", Optional _CM As String = "", Optional _CH As String = "") As Boolean
                _Nh = _Nh.Replace("/", "") : _CL = _CL.Replace("/", "") : _CM = _CM.Replace("/", "") : _CH = _CH.Replace("/", "")
                ' Any value wider than one digit prints only its first digit, so "10" in Nh would
                ' print "1".
                If _Nh <> "" Then Me._Nh.Value = _Nh
                If _CL <> "" Then Me._CL.Value = _CL
                If _CM <> "" Then Me._CM.Value = _CM
                If _CH <> "" Then Me._CH.Value = _CH
                Return True
            End Function

            Public Class cNh
                Public ReadOnly Caption As String = "N[h]"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            Public Class cCL
                Public ReadOnly Caption As String = "C[L]"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            Public Class cCM
                Public ReadOnly Caption As String = "C[M]"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            Public Class cCH
                Public ReadOnly Caption As String = "C[H]"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
        ''' <summary>
        ''' Stores two two-digit elements as passed, after the prefix 9. For example, GG "6" and gg
        ''' "30" print "90630".
        ''' </summary>
        Class c9GGgg
            Public ReadOnly Caption As String = "9GGgg"
            Public ReadOnly Prefix As String = "9"
            Public Property _GG_U As New cGG_U
            Public Property _gg_L As New cgg_L

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            Public Function AutoFill(Optional _GG_U As String = "", Optional _gg_L As String = "") As Boolean
                _GG_U = _GG_U.Replace("/", "") : _gg_L = _gg_L.Replace("/", "")
                If _GG_U <> "" Then Me._GG_U.Value = _GG_U
                If _gg_L <> "" Then Me._gg_L.Value = _gg_L
                Return True
            End Function

            Public Class cGG_U
                Public ReadOnly Caption As String = "GG"
                Public ReadOnly Length As Integer = 2
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            Public Class cgg_L
                Public ReadOnly Caption As String = "gg"
                Public ReadOnly Length As Integer = 2
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
    End Class

    ''' <summary>
    ''' Holds the Section 3 groups. They follow the Section 1 pattern, except c333, which has no
    ''' elements and no AutoFill.
    ''' </summary>
    Class cSECTION3
        Class c333
            Public ReadOnly Caption As String = "333"
            Public ReadOnly Prefix As String = "333"

            ''' <summary>
            ''' Because this ToString returns a literal, neither Caption nor Prefix affects the
            ''' printed text.
            ''' </summary>
            Public Overrides Function ToString() As String
                ' This is a fixed marker with no elements. It always prints "333" whatever the
                ' report holds.
                Return "333"
            End Function
        End Class
        ''' <summary>
        ''' Uses the same sign and tenths rules as 1snTTT, after the prefix 1, for the value in
        ''' Section 3.
        ''' </summary>
        Class c1snTxTxTx
            Public ReadOnly Caption As String = "1s[n]T[x]T[x]T[x]"
            Public ReadOnly Prefix As String = "1"
            Public Property _sn As New csn
            Public Property _TxTxTx As New cTxTxTx

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            Public Function AutoFill(Optional _sn As String = "", Optional _TxTxTx As String = "") As Boolean
                _sn = _sn.Replace("/", "") : _TxTxTx = _TxTxTx.Replace("/", "")
                If _TxTxTx <> "" Then
                    Dim TxTxTx As Single = Val(_TxTxTx)
                    If _sn = "" Then
                        If TxTxTx < 0 Then
                            Me._sn.Value = "1"
                        Else
                            Me._sn.Value = "0"
                        End If
                    Else
                        Me._sn.Value = _sn
                    End If
                    ' For example, 31.5 gives 315, and with sn "0" the group prints "10315".
                    Me._TxTxTx.Value = Math.Abs(CInt(TxTxTx * 10))
                End If
                Return True
            End Function

            Public Class csn
                Public ReadOnly Caption As String = "s[n]"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            Public Class cTxTxTx
                Public ReadOnly Caption As String = "T[x]T[x]T[x]"
                Public ReadOnly Length As Integer = 3
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
        ''' <summary>
        ''' Uses the same sign and tenths rules as 1snTTT, after the prefix 2.
        ''' </summary>
        Class c2snTnTnTn
            Public ReadOnly Caption As String = "2s[n]T[n]T[n]T[n]"
            Public ReadOnly Prefix As String = "2"
            Public Property _sn As New csn
            Public Property _TnTnTn As New cTnTnTn

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            Public Function AutoFill(Optional _sn As String = "", Optional _TnTnTn As String = "") As Boolean
                _sn = _sn.Replace("/", "") : _TnTnTn = _TnTnTn.Replace("/", "")
                If _TnTnTn <> "" Then
                    Dim TnTnTx As Single = Val(_TnTnTn)
                    If _sn = "" Then
                        If TnTnTx < 0 Then
                            Me._sn.Value = "1"
                        Else
                            Me._sn.Value = "0"
                        End If
                    Else
                        Me._sn.Value = _sn
                    End If
                    ' For example, -12.5 gives CInt(-125), which is -125. The absolute value 125
                    ' is stored and sn is "1", so the group prints "21125".
                    Me._TnTnTn.Value = Math.Abs(CInt(TnTnTx * 10))
                End If
                Return True
            End Function

            Public Class csn
                Public ReadOnly Caption As String = "s[n]"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            Public Class cTnTnTn
                Public ReadOnly Caption As String = "T[n]T[n]T[n]"
                Public ReadOnly Length As Integer = 3
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
        ''' <summary>
        ''' Encodes E, a sign Sn and a whole number TgTg, after the prefix 3. Unlike the tenths
        ''' groups, TgTg is rounded to whole units, with different rounding rules for zero-or-above
        ''' and negative inputs.
        ''' </summary>
        Class c3ESnTgTg
            Public ReadOnly Caption As String = "3ES[n]T[g]T[g]"
            Public ReadOnly Prefix As String = "3"
            Public Property _E As New cE
            Public Property _Sn As New cSn
            Public Property _TgTg As New cTgTg

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            Public Function AutoFill(Optional _E As String = "", Optional _Sn As String = "", Optional _TgTg As String = "") As Boolean
                _E = _E.Replace("/", "") : _Sn = _Sn.Replace("/", "") : _TgTg = _TgTg.Replace("/", "")
                ' E is stored as passed and only its first digit prints.
                If _E <> "" Then Me._E.Value = _E
                If _TgTg <> "" Then
                    Dim iTgTg As Integer
                    ' _TgTg is a string that is compared with 0 as a number. A value of zero or
                    ' above is rounded with halves away from zero, so 2.5 gives 3.
                    If _TgTg >= 0 Then
                        ' Math.Round returns a whole Double, which the Integer assignment stores
                        ' unchanged.
                        iTgTg = Math.Round(Val(_TgTg), MidpointRounding.AwayFromZero)
                    Else
                        ' For negatives, a fraction of 0.5 or more rounds up toward zero and a
                        ' smaller fraction rounds down. For example, -2.3 gives -2, -2.5 gives -2,
                        ' and -2.7 gives -3.
                        If Math.Abs(_TgTg - Math.Floor(Val(_TgTg))) >= 0.5 Then iTgTg = Math.Ceiling(Val(_TgTg)) Else iTgTg = Math.Floor(Val(_TgTg))
                    End If
                    ' With no explicit Sn, the sign comes from the rounded value. Only a value
                    ' that rounds to zero looks back at the raw input.
                    If _Sn = "" Then
                        If iTgTg = 0 Then
                            ' A small negative value such as -0.3 rounds to 0. The sign is then
                            ' taken from the raw input, so the group still shows a minus zero.
                            If _TgTg >= 0 Then Me._Sn.Value = "0" Else Me._Sn.Value = "1"
                        ElseIf iTgTg < 0 Then
                            Me._Sn.Value = "1"
                        Else
                            Me._Sn.Value = "0"
                        End If
                    Else
                        ' An explicit Sn overrides the sign worked out from the value.
                        Me._Sn.Value = _Sn
                    End If
                    ' For example, -12.6 gives iTgTg -13, so Sn is "1" and TgTg is 13. With E "4",
                    ' the group prints "34113". A value of 100 or more prints only its first two
                    ' digits.
                    Me._TgTg.Value = Math.Abs(iTgTg)
                End If
                Return True
            End Function

            Public Class cE
                Public ReadOnly Caption As String = "E"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            Public Class cSn
                Public ReadOnly Caption As String = "S[n]"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            Public Class cTgTg
                Public ReadOnly Caption As String = "T[g]T[g]"
                Public ReadOnly Length As Integer = 2
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
        ''' <summary>
        ''' Stores E_prime and sss exactly as passed, after the prefix 4. sss has no conversion, so
        ''' "5" prints "005".
        ''' </summary>
        Class c4E_prime_sss
            Public ReadOnly Caption As String = "4E´sss"
            Public ReadOnly Prefix As String = "4"
            Public Property _E_prime As New cE_prime
            Public Property _sss As New csss

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            Public Function AutoFill(Optional _E_prime As String = "", Optional _sss As String = "") As Boolean
                _E_prime = _E_prime.Replace("/", "") : _sss = _sss.Replace("/", "")
                If _E_prime <> "" Then Me._E_prime.Value = _E_prime
                If _sss <> "" Then Me._sss.Value = _sss
                Return True
            End Function

            Public Class cE_prime
                Public ReadOnly Caption As String = "E´"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            Public Class csss
                Public ReadOnly Caption As String = "sss"
                Public ReadOnly Length As Integer = 3
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
        ''' <summary>
        ''' a3 starts as 8 and hhh is stored as passed, after the prefix 4. For example, "1500" in
        ''' hhh prints "150" because only three digits fit.
        ''' </summary>
        Class c4a3hhh
            Public ReadOnly Caption As String = "4a[3]hhh"
            Public ReadOnly Prefix As String = "4"
            Public Property _a3 As New ca3
            Public Property _hhh As New chhh

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            Public Function AutoFill(Optional _a3 As String = "", Optional _hhh As String = "") As Boolean
                _a3 = _a3.Replace("/", "") : _hhh = _hhh.Replace("/", "")
                If _a3 <> "" Then Me._a3.Value = _a3
                If _hhh <> "" Then Me._hhh.Value = _hhh
                Return True
            End Function

            Public Class ca3
                Public ReadOnly Caption As String = "a[3]"
                Public ReadOnly Length As Integer = 1
                ''' <summary>
                ''' a3 starts as "8" rather than empty, so this element never prints as "/" unless
                ''' it is explicitly cleared.
                ''' </summary>
                Public Value As String = "8"

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            Public Class chhh
                Public ReadOnly Caption As String = "hhh"
                Public ReadOnly Length As Integer = 3
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
        ''' <summary>
        ''' Encodes EEE in tenths and stores iE as passed, after the prefix 5.
        ''' </summary>
        Class c5EEEiE
            Public ReadOnly Caption As String = "5EEEi[E]"
            Public ReadOnly Prefix As String = "5"
            Public Property _EEE As New cEEE
            Public Property _iE As New ciE

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            Public Function AutoFill(Optional _EEE As String = "", Optional _iE As String = "") As Boolean
                _EEE = _EEE.Replace("/", "") : _iE = _iE.Replace("/", "")
                ' _EEE is multiplied directly as text, so it must be numeric text at this point.
                ' CInt rounds halves to even, and a negative result keeps its sign in Value but
                ' prints without it.
                If _EEE <> "" Then
                    Dim EEE As Single = Val(_EEE)
                    ' The string is multiplied as a number, so the value is kept in tenths. For
                    ' example, 2.3 gives 23, printed "023".
                    Me._EEE.Value = CInt(_EEE * 10)
                End If
                If _iE <> "" Then Me._iE.Value = _iE
                Return True
            End Function

            Public Class cEEE
                Public ReadOnly Caption As String = "EEE"
                Public ReadOnly Length As Integer = 3
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            Public Class ciE
                Public ReadOnly Caption As String = "i[E]"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
        ''' <summary>
        ''' Encodes SSS in tenths after the two-digit prefix 55, which together with three digits
        ''' makes five characters.
        ''' </summary>
        Class c55SSS
            Public ReadOnly Caption As String = "55SSS"
            Public ReadOnly Prefix As String = "55"
            Public Property _SSS As New cSSS

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            Public Function AutoFill(Optional _SSS As String = "") As Boolean
                _SSS = _SSS.Replace("/", "")
                If _SSS <> "" Then
                    Dim SSS As Single = Val(_SSS)
                    ' Tenths without a sign, so 7.4 gives 74 and the group "55074".
                    Me._SSS.Value = Math.Abs(CInt(SSS * 10))
                End If
                Return True
            End Function

            Public Class cSSS
                Public ReadOnly Caption As String = "SSS"
                Public ReadOnly Length As Integer = 3
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
        ''' <summary>
        ''' Has no fixed prefix. The one-digit J5, which defaults to 2, leads the group, and F24
        ''' fills the other four digits.
        ''' </summary>
        Class cJ5F24F24F24F24
            Public ReadOnly Caption As String = "J[5]F[24]F[24]F[24]F[24]"
            Public ReadOnly Prefix As String = ""
            Public Property _J5 As New cJ5
            Public Property _F24F24F24F24 As New cF24F24F24F24

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            ''' <summary>
            ''' J5 defaults to "2", so it is still filled when the caller passes only the amount.
            ''' Passing "/" clears that default and leaves the existing value in place.
            ''' </summary>
            Public Function AutoFill(Optional _J5 As String = "2", Optional _F24F24F24F24 As String = "") As Boolean
                _J5 = _J5.Replace("/", "") : _F24F24F24F24 = _F24F24F24F24.Replace("/", "")
                If _J5 <> "" Then Me._J5.Value = _J5
                ' The value is rounded to a whole number to fill the four digits. For example,
                ' 1234.6 is meant to become 1235.
                If _F24F24F24F24 <> "" Then Me._F24F24F24F24.Value = MyMath.round(Val(_F24F24F24F24), 0, MidpointRounding.AwayFromZero)
                Return True
            End Function

            ''' <summary>
            ''' Holds the leading digit of the group. Only its first digit prints, so a J5 of "12"
            ''' would print "1".
            ''' </summary>
            Public Class cJ5
                Public ReadOnly Caption As String = "J[5]"
                Public ReadOnly Length As Integer = 1
                ''' <summary>
                ''' This group has an empty Prefix, so this element supplies its leading digit. The
                ''' default keeps that digit present when AutoFill is never called.
                ''' </summary>
                Public Value As String = "2"

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            ''' <summary>
            ''' A value with five or more digits prints only its first four, so 12345 prints "1234".
            ''' </summary>
            Public Class cF24F24F24F24
                Public ReadOnly Caption As String = "F[24]F[24]F[24]F[24]"
                Public ReadOnly Length As Integer = 4
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length).Substring(0, Length)
                End Function
            End Class
        End Class
        ''' <summary>
        ''' Encodes R24 in tenths after the prefix 7, with "TR" as a special code.
        ''' </summary>
        Class c7R24R24R24R24
            Public ReadOnly Caption As String = "7R[24]R[24]R[24]R[24]"
            Public ReadOnly Prefix As String = "7"
            Public Property _R24R24R24R24 As New cR24R24R24R24

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            Public Function AutoFill(Optional _R24R24R24R24 As String = "") As Boolean
                _R24R24R24R24 = _R24R24R24R24.Replace("/", "")
                If _R24R24R24R24 <> "" Then
                    ' "TR", in any letter case, gives 9999. Other values are kept in tenths. For
                    ' example, 12.3 gives 123, printed "0123".
                    If _R24R24R24R24.ToUpper = "TR" Then
                        Me._R24R24R24R24.Value = 9999
                    Else
                        Dim R24R24R24R24 As Single = Val(_R24R24R24R24)
                        ' CInt rounds halves to even. For example, 1000 gives 10000, which prints
                        ' only as "1000" because four digits fit.
                        Me._R24R24R24R24.Value = CInt(R24R24R24R24 * 10)
                    End If
                End If
                Return True
            End Function

            Public Class cR24R24R24R24
                Public ReadOnly Caption As String = "R[24]R[24]R[24]R[24]"
                Public ReadOnly Length As Integer = 4
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
        ''' <summary>
        ''' Stores Ns and C as passed and encodes the height hshs through three bands, after the
        ''' prefix 8. Each of the four cloud-layer properties holds its own instance of this class.
        ''' </summary>
        Class c8NsChshs
            Public ReadOnly Caption As String = "8N[s]Ch[s]h[s]"
            Public ReadOnly Prefix As String = "8"
            Public Property _Ns As New cNs
            Public Property _C As New cC
            Public Property _hshs As New chshs

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            Public Function AutoFill(Optional _Ns As String = "", Optional _C As String = "", Optional _hshs As String = "") As Boolean
                _Ns = _Ns.Replace("/", "") : _C = _C.Replace("/", "") : _hshs = _hshs.Replace("/", "")
                If _Ns <> "" Then Me._Ns.Value = _Ns
                If _C <> "" Then Me._C.Value = _C
                If _hshs <> "" Then
                    ' The Integer assignment rounds any fraction first, with halves to even, just
                    ' as it does for VV.
                    Dim ihshs As Integer = Val(_hshs)
                    Select Case ihshs
                        ' This follows the same three-band scheme as VV, with steps of 30, 300 and
                        ' 1500. Up to 1799 the code is the value \ 30, capped at 50. For example,
                        ' 900 gives 30, and 1500 to 1799 gives 50. Negative inputs match no Case
                        ' and leave hshs unchanged.
                        Case 0 To 1799
                            Me._hshs.Value = Math.Min(50, ihshs \ 30)
                        Case 1800 To 10499
                            ' For example, 3000 gives 60, and 10499 is capped to 80.
                            Me._hshs.Value = Math.Min(80, 50 + ihshs \ 300)
                        Case Is >= 10500
                            ' For example, 10500 gives 81 and 12000 gives 82. The result is capped
                            ' at 89.
                            Me._hshs.Value = Math.Min(89, 74 + ihshs \ 1500)
                    End Select
                End If
                Return True
            End Function

            Public Class cNs
                Public ReadOnly Caption As String = "N[s]"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            Public Class cC
                Public ReadOnly Caption As String = "C"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            ''' <summary>
            ''' Holds the two-digit height code from AutoFill. ToOriginalValue maps it back to the
            ''' lower bound of its band.
            ''' </summary>
            Public Class chshs
                Public ReadOnly Caption As String = "h[s]h[s]"
                Public ReadOnly Length As Integer = 2
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function

                ''' <summary>
                ''' AutoFill only produces codes from 0 to 89, so the case for 95 and the empty
                ''' result for codes from 90 up apply only to values written directly into Value.
                ''' For example, 60 gives (60 - 50) * 300 = 3000, and 82 gives (82 - 74) * 1500 =
                ''' 12000.
                ''' </summary>
                Public Function ToOriginalValue() As String
                    If Me.Value.Replace("/", "") = "" Then Return ""
                    Dim csh_ As Integer = Val(Me.Value)
                    ' Code 95 is handled apart from the bands and gives 600. Codes 90 to 94 and 96
                    ' upward give an empty string.
                    If csh_ = 95 Then
                        Return 600
                    ElseIf csh_ <= 50 Then
                        ' Code 30 gives 900. Like the VV inverse, this returns the lower bound of
                        ' the band.
                        Return csh_ * 30
                    ElseIf csh_ <= 80 Then
                        Return (csh_ - 50) * 300
                    ElseIf csh_ <= 89 Then
                        Return (csh_ - 74) * 1500
                    Else
                        Return ""
                    End If
                End Function

            End Class
        End Class
        ''' <summary>
        ''' Uses the same sign and tenths rules as 1snTTT, after the prefix 9.
        ''' </summary>
        Class c9snTwTwTw
            Public ReadOnly Caption As String = "9s[n]T[w]T[w]T[w]"
            Public ReadOnly Prefix As String = "9"
            Public Property _sn As New csn
            Public Property _TwTwTw As New cTwTwTw

            Public Overrides Function ToString() As String
                Return Prefix & String.Join("", (From a As ComponentModel.PropertyDescriptor In ComponentModel.TypeDescriptor.GetProperties(Me) Select s = a.GetValue(Me).ToString).ToArray())
            End Function

            Public Function AutoFill(Optional _sn As String = "", Optional _TwTwTw As String = "") As Boolean
                _sn = _sn.Replace("/", "") : _TwTwTw = _TwTwTw.Replace("/", "")
                If _TwTwTw <> "" Then
                    Dim TwTwTw As Single = Val(_TwTwTw)
                    If _sn = "" Then
                        If TwTwTw < 0 Then
                            Me._sn.Value = "1"
                        Else
                            Me._sn.Value = "0"
                        End If
                    Else
                        Me._sn.Value = _sn
                    End If
                    ' For example, 18.7 gives 187, and with sn "0" the group prints "90187". A
                    ' value below zero sets sn "1" and keeps TwTwTw unsigned.
                    Me._TwTwTw.Value = Math.Abs(CInt(TwTwTw * 10))
                End If
                Return True
            End Function

            Public Class csn
                Public ReadOnly Caption As String = "s[n]"
                Public ReadOnly Length As Integer = 1
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
            Public Class cTwTwTw
                Public ReadOnly Caption As String = "T[w]T[w]T[w]"
                Public ReadOnly Length As Integer = 3
                Public Value As String = ""

                Public Overrides Function ToString() As String
                    If Value.Replace("/", "") = "" Then Return String.Join("", Enumerable.Repeat("/", Length).ToArray()) Else Return Format(Math.Abs(Val(Value)), String.Join("", Enumerable.Repeat("0", Length).ToArray())).Substring(0, Length)
                End Function
            End Class
        End Class
    End Class
End Interface
