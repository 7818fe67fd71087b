' Builds the text of a MET REPORT or SPECIAL from observation values that callers load into the
' public lists and properties, and returns it from GenLocalRoutine. GenLocalRoutine calls one
' GetResult function per section in a fixed order and joins their outputs, relying on most
' sections ending in a space. An empty prevailing visibility or wind switches that section to
' per-runway output from the runway lists. Building output also changes shared state:
' CloudGetResult sorts and merges Clouds, and SurfaceWindGetResult writes rounded directions back.
' Option Compare Text makes every string comparison in this file ignore case, so "cb", "kt" or
' "vrb" also match.
Option Compare Text

Public Class clsLocalRoutine

#Region "Local Routine"
    ''' <summary>
    ''' Runway-keyed lists are printed in list order. A "RWY" header is written each time the BandNo
    ''' plus ParallelID pair changes, so entries for one runway must sit next to each other or the
    ''' header repeats.
    ''' </summary>
    Public SupplementaryInfo As New List(Of clsSupplementaryInfo)
    Public RVR As New List(Of clsRVR)
    Public Visibility_Runway As New List(Of clsVisibility)
    Public Wind_Runway As New List(Of clsSurfaceWind)
    ''' <summary>
    ''' TEMP, DEWP and QNH are single objects created along with this one, so their GetResult
    ''' functions can read them without a prior setup step.
    ''' </summary>
    Public TEMP As New clsAirTemperature
    Public DEWP As New clsDewpoint
    Public QNH As New clsQNH
    Public QFE As New List(Of clsQFE)
    Public Clouds As New List(Of clsCloud)
#End Region

#Region "function"
    ''' <summary>
    ''' True when visibility is at least 9999, no layer lies below 1500, no layer is CB and present
    ''' weather is empty. An empty or non-numeric height reads as 0 and counts as below 1500. An
    ''' empty Clouds list passes both cloud tests, so visibility "10000" with no weather gives
    ''' CAVOK.
    ''' </summary>
    Public Function Is_CAVOK() As Boolean
        Dim found_below_1500M As Boolean = False
        Dim Found_CB As Boolean = False
        For Each Str As clsCloud In Clouds
            found_below_1500M = found_below_1500M Or Val(Str.CloudHeight) < 1500
            Found_CB = Found_CB Or Str.CloudType = "CB"
        Next
        ' m_PresentWeatherString starts as Nothing, which compares equal to "" here, so unset
        ' weather does not block CAVOK. An empty m_Visibility reads as 0 and does block it.
        If Val(m_Visibility) >= 9999 And Not found_below_1500M And Not Found_CB And m_PresentWeatherString = "" Then Return True Else Return False
    End Function
    ''' <summary>
    ''' NSC needs visibility below 9999, at least one layer with a positive height, and no layer
    ''' below 1500 or of type CB. A CAVOK case returns False first. Example: visibility "5000" with
    ''' one SC layer at 2000 gives True.
    ''' </summary>
    Public Function Is_NSC() As Boolean
        Dim found_below_1500M As Boolean = False
        Dim Found_CB As Boolean = False
        Dim Layer_Counter As Byte
        If Is_CAVOK() Then Return False
        For Each Str As clsCloud In Clouds
            found_below_1500M = found_below_1500M Or Val(Str.CloudHeight) < 1500
            Found_CB = Found_CB Or Str.CloudType = "CB"
            ' Entries whose height reads as 0 are not counted as layers, though they still count
            ' as below 1500 above.
            If Val(Str.CloudHeight) > 0 Then Layer_Counter += 1
        Next
        If Val(m_Visibility) < 9999 And Not (found_below_1500M Or Found_CB) And Layer_Counter > 0 Then Return True Else Return False
    End Function
    ''' <summary>
    ''' SKC is the fallback when visibility is below 9999 and no layer has a positive height. It is
    ''' tried only after CAVOK and NSC fail, so at most one of the three tests is ever True.
    ''' Example: visibility "3000" with an empty Clouds list gives SKC.
    ''' </summary>
    Public Function Is_SKC() As Boolean
        If Is_CAVOK() Or Is_NSC() Then Return False
        Dim Layer_Counter As Byte = 0
        For Each Str As clsCloud In Clouds
            If Val(Str.CloudHeight) > 0 Then Layer_Counter += 1
        Next
        If Val(m_Visibility) < 9999 And Layer_Counter = 0 Then Return True Else Return False
    End Function
#End Region

    ''' <summary>
    ''' Selects the opening words of the report: METAR gives "MET REPORT" and the other value gives
    ''' "SPECIAL".
    ''' </summary>
    Public Enum REP_TYPE As Integer
        METAR = 0
        SEPECI = 1
    End Enum

    Private m_Report_Type As REP_TYPE
    Private m_ICAO_Location As String = ""
    Private m_Obs_Time As String = ""
    Private m_Obs_Day As String = ""
    ''' <summary>
    ''' An empty value switches VisibilityGetResult to the per-runway list, while the cloud tests
    ''' still read it as 0.
    ''' </summary>
    Private m_Visibility As String = ""
    ''' <summary>
    ''' A value above 0 is printed as one aerodrome QFE. A value of 0 or less switches to the
    ''' per-runway QFE list.
    ''' </summary>
    Private m_QFE As Single
    ''' <summary>
    ''' An empty wind speed switches SurfaceWindGetResult to the per-runway wind list.
    ''' </summary>
    Private m_Wind_Speed As String = ""
    ''' <summary>
    ''' Direction fields hold either a number, which output rounds and overwrites, or "VRB".
    ''' </summary>
    Private m_Wind_Direction As String = ""
    Private m_Wind_Max_Speed As String = ""
    Private m_Wind_Max_Direction As String = ""
    Private m_Wind_Min_Speed As String = ""
    Private m_Wind_Min_Direction As String = ""
    Private m_Wind_VRB As Boolean
    ''' <summary>
    ''' Only "MPS" and "KT" change speed handling. Any other unit prints the speeds as stored, with
    ''' a KT suffix.
    ''' </summary>
    Private m_WindSpeedUnit As String = ""
    ''' <summary>
    ''' When set, the report gets "AUTO" and CloudGetResult returns an empty cloud section.
    ''' </summary>
    Private m_Auto As Boolean
    Private m_PresentWeatherString As String
    Private m_RecentWeatherString As String

    ''' <summary>
    ''' Assembles header, location, day and time with "Z", optional AUTO and wind. Next comes either
    ''' CAVOK or visibility, RVR, present weather and clouds. Temperature, dew point, QNH, QFE,
    ''' supplementary information and recent weather follow, in that order.
    ''' </summary>
    Public Function GenLocalRoutine() As String
        Dim Str As String = IIf(m_Report_Type = REP_TYPE.METAR, "MET REPORT ", "SPECIAL ")
        Str = Str & m_ICAO_Location & " "
        Str = Str & m_Obs_Day & m_Obs_Time & "Z "
        Str += IIf(m_Auto = True, "AUTO ", "")
        Str = Str & SurfaceWindGetResult()
        ' All three strings are built before the CAVOK test, even when CAVOK then discards them.
        ' Because CloudGetResult runs here, the CAVOK, NSC and SKC tests below read the Clouds
        ' list after it has been sorted and merged.
        Dim Visibility As String = VisibilityGetResult()
        Dim RVR As String = RVRGetResult()
        ' Inside this method the names Clouds, RVR and Visibility mean these local strings, not
        ' the list fields or property. The Is_ functions called below still read the Clouds list.
        Dim Clouds As String = CloudGetResult()
        If Is_CAVOK() Then
            Str = Str & "CAVOK "
        Else
            Str = Str & Visibility
            Str = Str & RVR
            ' Present and recent weather are appended verbatim, so callers must include their own
            ' trailing space.
            Str = Str & PresentWeatherString
            ' NSC or SKC replaces the cloud groups. The jump to label 2 skips the Clouds string
            ' and resumes at the temperature group.
            If Is_NSC() Then Str = Str & "NSC " : GoTo 2
            If Is_SKC() Then Str = Str & "SKC " : GoTo 2
            Str = Str & Clouds
        End If
2:      Str = Str & TEMPGetResult()
        Str = Str & DEWPGetResult()
        Str = Str & QNHGetResult()
        Str = Str & QFEGetResult()
        Str = Str & SupplementaryInfoGetResult()
        ' RecentWeatherString may still be Nothing; & concatenation treats it as empty.
        Str = Str & RecentWeatherString
        Return Str
    End Function

    ''' <summary>
    ''' Returns an empty string for AUTO reports or an empty list; otherwise "CLD " followed by
    ''' groups that each end in "M ". Vertical-visibility entries print as OBSC VER VIS, and CB and
    ''' TCU layers always print. Other layers follow a first/second/third rule: the first always
    ''' prints, a second only with an amount above 2, and a third only above 4 and only after a
    ''' second.
    ''' </summary>
    Public Function CloudGetResult() As String
        Dim Str As String
        Dim Section As String
        ' The three layer flags last for the whole call and are not reset at a new runway header,
        ' so the first/second/third rule runs across the entire list.
        Dim Amount_First_Layer, Amount_Second_Layer, Amount_Third_Layer, CB_Found As Boolean
        Dim P As clsCloud
        If m_Auto Or Clouds.Count = 0 Then Return "" 'No cloud to report or Auto
        ' Sorting and merging happen only when the first entry's amount reads above 0. A first
        ' amount of "TR" or empty reads as 0, and the list is then used in its given order. Both
        ' steps change the shared Clouds list itself.
        If Val(Clouds.Item(0).CloudAmount) > 0 Then
            CloudSort(Clouds) : CloudLayerMerge(Clouds)
        End If
        ' A BandNo on the first entry selects the runway layout for the whole list. The Else
        ' branch runs the same loop without runway headers.
        If Clouds.Item(0).BandNo <> "" Then
            Section = ""
            Str = "CLD "
            For Each P In Clouds
                If P.BandNo & P.ParallelID <> Section Then
                    Str = Str & "RWY " & P.BandNo & P.ParallelID & " "
                    Section = P.BandNo & P.ParallelID
                End If
                If P.VerticalVisibility <> "" Then
                    Str = Str & "OBSC VER VIS " & P.VerticalVisibility & "M "
                ElseIf P.CloudType = "CB" Or P.CloudType = "TCU" Then
                    Str = Str & CloudAmt2Abrv(P.CloudAmount) & " " & P.CloudType & " " & P.CloudHeight & "M "
                Else
                    ' Worked example after sorting: SC amount 2 at 300, ST amount 2 at 600 and AC
                    ' amount 5 at 900. This prints "FEW SC 300M", skips ST because 2 is not above
                    ' 2, and prints "BKN AC 900M" as the second layer.
                    If Amount_First_Layer = False Then
                        Str = Str & CloudAmt2Abrv(P.CloudAmount) & " " & P.CloudType & " " & P.CloudHeight & "M " : Amount_First_Layer = True
                    ElseIf P.CloudAmount <> "TR" AndAlso Val(P.CloudAmount) > 2 And Amount_Second_Layer = False And Amount_First_Layer = True Then
                        Str = Str & CloudAmt2Abrv(P.CloudAmount) & " " & P.CloudType & " " & P.CloudHeight & "M " : Amount_Second_Layer = True
                    ElseIf P.CloudAmount <> "TR" AndAlso Val(P.CloudAmount) > 4 And Amount_Third_Layer = False And Amount_Second_Layer = True Then
                        Str = Str & CloudAmt2Abrv(P.CloudAmount) & " " & P.CloudType & " " & P.CloudHeight & "M " : Amount_Third_Layer = True
                    End If
                End If
            Next
        Else
            ' Same selection as the runway layout, without RWY headers.
            Str = "CLD "
            For Each P In Clouds
                If P.VerticalVisibility <> "" Then
                    Str = Str & "OBSC VER VIS " & P.VerticalVisibility & "M "

                ElseIf P.CloudType = "CB" Or P.CloudType = "TCU" Then
                    Str = Str & CloudAmt2Abrv(P.CloudAmount) & " " & P.CloudType & " " & P.CloudHeight & "M "
                Else
                    If Amount_First_Layer = False Then
                        Str = Str & CloudAmt2Abrv(P.CloudAmount) & " " & P.CloudType & " " & P.CloudHeight & "M " : Amount_First_Layer = True
                    ElseIf P.CloudAmount <> "TR" AndAlso Val(P.CloudAmount) > 2 And Amount_Second_Layer = False And Amount_First_Layer = True Then
                        Str = Str & CloudAmt2Abrv(P.CloudAmount) & " " & P.CloudType & " " & P.CloudHeight & "M " : Amount_Second_Layer = True
                    ElseIf P.CloudAmount <> "TR" AndAlso Val(P.CloudAmount) > 4 And Amount_Third_Layer = False And Amount_Second_Layer = True Then
                        Str = Str & CloudAmt2Abrv(P.CloudAmount) & " " & P.CloudType & " " & P.CloudHeight & "M " : Amount_Third_Layer = True
                    End If
                End If
            Next
        End If
        Return Str
    End Function
    ''' <summary>
    ''' Maps an okta count to an abbreviation: TR, 1 and 2 give FEW; 3 and 4 give SCT; 5 to 7 give
    ''' BKN; 8 gives OVC. Any other value, including 0, empty text or a merged sum above 8, gives
    ''' "???". The 5 in the OVC test is already caught by the BKN test.
    ''' </summary>
    Public Function CloudAmt2Abrv(ByVal amount As String) As String
        Dim temp As Boolean
        temp = amount.ToUpper = "TR" Or Val(amount) = 1 Or Val(amount) = 2
        If temp Then Return "FEW"
        temp = Val(amount) = 3 Or Val(amount) = 4
        If temp Then Return "SCT"
        temp = Val(amount) = 5 Or Val(amount) = 6 Or Val(amount) = 7
        If temp Then Return "BKN"
        temp = Val(amount) = 5 Or Val(amount) = 8
        If temp Then Return "OVC"
        Return "???"
    End Function
    ''' <summary>
    ''' Bubble sort by numeric height, lowest first, done in place. Equal heights end up adjacent,
    ''' which CloudLayerMerge needs, and because only strictly greater heights swap, equal layers
    ''' keep their order. Lists of zero or one item skip both loops.
    ''' </summary>
    Public Sub CloudSort(ByRef C As List(Of clsCloud))
        Dim temp As clsCloud
        For s As Integer = 0 To C.Count - 2
            For t As Integer = 0 To C.Count - 2 - s
                If Val(C.Item(t).CloudHeight) > Val(C.Item(t + 1).CloudHeight) Then
                    temp = C.Item(t + 1)
                    C.Item(t + 1) = C.Item(t)
                    C.Item(t) = temp
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Folds neighbouring entries with the same numeric height into the lower-index one, so it
    ''' expects a sorted list. Amounts are added with "TR" counted as 0. The type becomes CB if
    ''' either entry is CB, else TCU if either is TCU, else the kept entry's type. Example: three
    ''' layers at 600 with amounts 1, 2 and 3 merge from the back into one layer with amount 6.
    ''' </summary>
    Public Sub CloudLayerMerge(ByRef C As List(Of clsCloud))
        Try
            ' Walking from the end means RemoveAt(D + 1) only shifts entries already visited. A
            ' merged entry can then merge again with the one before it.
            For D As Integer = C.Count - 2 To 0 Step -1
                If Val(C.Item(D).CloudHeight) = Val(C.Item(D + 1).CloudHeight) Then
                    C.Item(D).CloudAmount = IIf(C.Item(D).CloudAmount = "TR", 0, Val(C.Item(D).CloudAmount)) + IIf(C.Item(D + 1).CloudAmount = "TR", 0, Val(C.Item(D + 1).CloudAmount))
                    If C.Item(D).CloudType = "CB" Or C.Item(D + 1).CloudType = "CB" Then
                        C.Item(D).CloudType = "CB"
                    ElseIf C.Item(D).CloudType = "TCU" Or C.Item(D + 1).CloudType = "TCU" Then
                        C.Item(D).CloudType = "TCU"
                    End If
                    C.RemoveAt(D + 1)
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub

    Public Function QNHGetResult() As String
        ' The "000#" format pads to at least four digits, so 998 prints as "0998". The group ends
        ' with two spaces.
        Return "QNH " & QNH.QNH.ToString("000#") & "HPA  "
    End Function
    ''' <summary>
    ''' A positive QFEValue prints a single group, for example 1005.4 as "QFE 1005HPA  ". Otherwise
    ''' each runway entry adds a header on a runway change, and a value only when it has a
    ''' SectionID. With no positive value and an empty list, the result is just "QFE ".
    ''' </summary>
    Public Function QFEGetResult() As String
        Dim Str As String = ""
        Dim Sec As String = ""
        If m_QFE > 0 Then
            Str = "QFE " & m_QFE.ToString("000#") & "HPA  "
        Else
            Str = "QFE "
            For Each Q As clsQFE In QFE
                If Q.BandNo & Q.ParallelID <> Sec Then
                    Str = Str & "RWY " & Q.BandNo & Q.ParallelID & " "
                    Sec = Q.BandNo & Q.ParallelID
                End If
                If Q.SectionID <> "" Then
                    Str = Str & Q.SectionID & " " & Q.RwyQFE.ToString("000#") & "HPA "
                End If
            Next

        End If

        Return Str

    End Function
    Public Function DEWPGetResult() As String
        ' Negative dew points get an MS prefix and their absolute value, padded to two digits: -3
        ' prints as "DPMS03 " and 12 as "DP12 ".
        Return "DP" & IIf(DEWP.Dewpoint < 0, "MS", "") & Math.Abs(DEWP.Dewpoint).ToString("0#") & " "
    End Function
    Public Function TEMPGetResult() As String
        ' Same format as the dew point: -3 gives "TMS03 " and 7 gives "T07 ".
        Return "T" & IIf(TEMP.AirTemperature < 0, "MS", "") & Math.Abs(TEMP.AirTemperature).ToString("0#") & " "
    End Function

    ''' <summary>
    ''' Wind-shear entries (WindSheer "Yes") print as WS with an optional runway, an optional
    ''' location (a "-" location is left out), the height in metres and an optional wind part, e.g.
    ''' "WS RWY 12 200M-WIND: 240/15MPS ". Other entries print only when Phenomena is set, with
    ''' optional runway and location. For those, only an empty location is left out, and the group
    ''' ends with two spaces.
    ''' </summary>
    Public Function SupplementaryInfoGetResult() As String
        Dim Str As String = ""
        For Each S As clsSupplementaryInfo In SupplementaryInfo
            If S.WindSheer = "Yes" Then
                Str += "WS " & IIf(S.BandNo <> "", "RWY " & S.BandNo & " ", "") & IIf(S.Phenomena_Location <> "-", S.Phenomena_Location & " ", "") & S.Phenomena_Height & "M" & IIf(S.WindSpeed <> "", "-WIND: " & S.WindDirection & "/" & S.WindSpeed & "MPS", "") & " "
            Else
                If S.Phenomena <> "" Then Str = Str + IIf(S.BandNo <> "", "RWY " & S.BandNo & " ", "") & S.Phenomena & " " & IIf(S.Phenomena_Location <> "", S.Phenomena_Location & " ", "") + " "
            End If
        Next
        Return Str
    End Function

    ''' <summary>
    ''' An empty RVR list gives an empty string, so the RVR group disappears. Each entry adds an
    ''' optional section and then its average value, as "600M ". When Abv_Blw is set, it prints that
    ''' qualifier with the reference value instead.
    ''' </summary>
    Public Function RVRGetResult() As String
        Dim Str As String = ""
        Dim Sec As String = ""

        If RVR.Count > 0 Then

            Str = "RVR "

            For Each RVR_Runway As clsRVR In RVR
                If RVR_Runway.BandNo & RVR_Runway.ParallelID <> Sec Then
                    Str = Str & "RWY " & RVR_Runway.BandNo & RVR_Runway.ParallelID & " "
                    Sec = RVR_Runway.BandNo & RVR_Runway.ParallelID
                End If
                If RVR_Runway.SectionID <> "" Then
                    Str = Str & RVR_Runway.SectionID & " "
                End If
                If RVR_Runway.Abv_Blw = "" Then
                    Str = Str & RVR_Runway.AverageView & "M "
                Else
                    Str = Str & RVR_Runway.Abv_Blw & " " & RVR_Runway.RefView & "M "
                End If
            Next
        Else
            Str = ""
        End If

        Return Str
    End Function
    ''' <summary>
    ''' A prevailing value is rounded by range: above 9000 gives "10KM", from 4900 whole kilometres,
    ''' above 800 the nearest 100 m and above 0 the nearest 50 m. Math.Round rounds halves to even,
    ''' so 6500 prints as "6KM", 7500 as "8KM" and 1250 as "1200M". A value reading as 0 or less
    ''' falls through and leaves just "VIS ".
    ''' </summary>
    Public Function VisibilityGetResult() As String
        Dim sec As String = ""
        Dim Str As String = "VIS "
        If m_Visibility.Length > 0 Then
            If Val(m_Visibility) > 9000 Then Str = Str & "10KM " : Return Str
            If Val(m_Visibility) >= 4900 Then Str = Str & Math.Round(Val(m_Visibility) / 1000, 0).ToString & "KM " : Return Str
            If Val(m_Visibility) > 800 Then Str = Str & (Math.Round(Val(m_Visibility) / 100, 0) * 100).ToString & "M " : Return Str
            If Val(m_Visibility) > 0 Then Str = Str & (Math.Round(Val(m_Visibility) / 50, 0) * 50).ToString & "M " : Return Str
        Else
            ' Per-runway values use the same steps, except that kilometres start above 5000. So
            ' 5000 prints as "5000M" here but as "5KM" in the prevailing branch. Entries reading 0
            ' or less add only their header and section.
            For Each Vis_Runway As clsVisibility In Visibility_Runway
                If Vis_Runway.BandNo & Vis_Runway.ParallelID <> sec Then
                    Str = Str & "RWY " & Vis_Runway.BandNo & Vis_Runway.ParallelID & " "
                    sec = Vis_Runway.BandNo & Vis_Runway.ParallelID
                End If
                If Vis_Runway.SectionID <> "" Then
                    Str = Str & Vis_Runway.SectionID & " "
                End If
                If Val(Vis_Runway.VisRwyPrevailingView) > 9000 Then Str = Str & "10KM " : Continue For
                If Val(Vis_Runway.VisRwyPrevailingView) > 5000 Then Str = Str & Math.Round(Val(Vis_Runway.VisRwyPrevailingView) / 1000, 0).ToString & "KM " : Continue For
                If Val(Vis_Runway.VisRwyPrevailingView) > 800 Then Str = Str & (Math.Round(Val(Vis_Runway.VisRwyPrevailingView) / 100, 0) * 100).ToString & "M " : Continue For
                If Val(Vis_Runway.VisRwyPrevailingView) > 0 Then Str = Str & (Math.Round(Val(Vis_Runway.VisRwyPrevailingView) / 50, 0) * 50).ToString & "M " : Continue For
            Next
        End If
        Return Str
    End Function
    ''' <summary>
    ''' Uses prevailing wind when Wind_Speed is set, otherwise one group per Wind_Runway entry.
    ''' Directions are rounded to the nearest 10 degrees, halves to even, and written back, so 245
    ''' becomes 240 and 255 becomes 260. Repeated calls leave them unchanged.
    ''' </summary>
    Public Function SurfaceWindGetResult() As String
        Dim Sec As String = ""
        Dim Str As String = "WIND "
        ' Speeds are copied to locals, so the unit conversion and ABV caps below change only the
        ' printed text, not the stored speeds.
        Dim Speed As String = m_Wind_Speed
        Dim Max_Speed As String = m_Wind_Max_Speed
        Dim Min_Speed As String = m_Wind_Min_Speed
        If m_Wind_Speed.Length > 0 Then 'Prevailing wind
            If IsNumeric(m_Wind_Direction) Then m_Wind_Direction = (Math.Round(Val(m_Wind_Direction) / 10, 0) * 10)
            If IsNumeric(m_Wind_Max_Direction) Then m_Wind_Max_Direction = (Math.Round(Val(m_Wind_Max_Direction) / 10, 0) * 10)
            If IsNumeric(m_Wind_Min_Direction) Then m_Wind_Min_Direction = (Math.Round(Val(m_Wind_Min_Direction) / 10, 0) * 10)

            If m_WindSpeedUnit = "MPS" Then
                If Val(Speed) > 49 Then
                    Speed = "ABV49"
                ElseIf Val(Speed) = 0 Then
                    Str = Str & "CALM " : Return Str
                End If
            ElseIf m_WindSpeedUnit = "KT" Then
                ' For KT the stored speeds are doubled for printing: a stored 7 prints as
                ' 14KT. Only MPS produces CALM, so a KT speed of 0 prints as 0KT.
                Speed = (2 * Val(m_Wind_Speed))
                If m_Wind_Max_Speed.Length > 0 Then Max_Speed = (2 * Val(m_Wind_Max_Speed))
                If m_Wind_Min_Speed.Length > 0 Then Min_Speed = (2 * Val(m_Wind_Min_Speed))
                ' The cap is tested after doubling, so a stored 50 prints as ABV99. The max and
                ' min speeds are doubled but never capped.
                If Val(Speed) > 99 Then Speed = "ABV99"
            End If

            'VRB
            If m_Wind_Direction = "VRB" Then
                ' Without a variation range the group is "VRB" joined to the speed, such as
                ' "VRB3MPS ". With a range it reads like "VRB BTN 120/ AND 180/3MPS".
                If m_Wind_Max_Direction.Length = 0 Then
                    Str = Str + "VRB" + IIf(m_WindSpeedUnit = "MPS", Speed & "MPS", Speed & "KT") & " "

                Else
                    Str = Str & "VRB BTN " & Val(m_Wind_Max_Direction).ToString("00#") & "/" + " " & "AND " & Val(m_Wind_Min_Direction).ToString("00#") & "/" & IIf(m_WindSpeedUnit = "MPS", Speed & "MPS ", Speed & "KT") & " "
                End If

            Else
                ' Runs after rounding, so a reported 4 degrees rounds to 0 and prints as "360".
                If m_Wind_Direction = "0" Then m_Wind_Direction = "360"
                ' A direction range takes priority over speed extremes; when both are set, MAX and
                ' MNM are not printed.
                If m_Wind_Max_Direction.Length > 0 And m_Wind_Min_Direction.Length > 0 Then
                    Str = Str & Val(m_Wind_Direction).ToString("00#") & "/" & IIf(m_WindSpeedUnit = "MPS", Speed & "MPS " & " ", Speed & "KT " & " ") & "VRB BTN " & Val(m_Wind_Max_Direction).ToString("00#") & "/" & " " & "AND " & Val(m_Wind_Min_Direction).ToString("00#") & "/"

                ElseIf m_Wind_Min_Speed.Length > 0 And m_Wind_Max_Speed.Length > 0 Then
                    ' Example in MPS: direction 240, speed 10, max 15 and min 5 print "240/10MPS
                    ' MAX15 MNM5 ".
                    Str = Str & Val(m_Wind_Direction).ToString("00#") & "/" & IIf(m_WindSpeedUnit = "MPS", Speed & "MPS " & " ", Speed & "KT " & " ") & "MAX" & Max_Speed & " MNM" & Min_Speed & " "
                Else
                    Str = Str & Val(m_Wind_Direction).ToString("00#") & "/" & IIf(m_WindSpeedUnit = "MPS", Speed & "MPS " & " ", Speed & "KT " & " ")

                End If

            End If

            'RWY
        Else
            ' Each runway entry follows the prevailing rules, and its rounded directions are
            ' written back into the list entry. CALM here ends only this entry, and the loop goes
            ' on to the next.
            For Each Wind As clsSurfaceWind In Wind_Runway
                If Wind.BandNo & Wind.ParallelID <> Sec Then
                    Str = Str & "RWY " & Wind.BandNo & Wind.ParallelID & " "
                    Sec = Wind.BandNo & Wind.ParallelID
                End If
                If Wind.SectionID <> "" Then
                    Str = Str & Wind.SectionID & " "
                End If
                If IsNumeric(Wind.Wind_Rwy_Direction) Then Wind.Wind_Rwy_Direction = (Math.Round(Val(Wind.Wind_Rwy_Direction) / 10, 0) * 10)
                If IsNumeric(Wind.Wind_Rwy_Max_Direction) Then Wind.Wind_Rwy_Max_Direction = (Math.Round(Val(Wind.Wind_Rwy_Max_Direction) / 10, 0) * 10)
                If IsNumeric(Wind.Wind_Rwy_Min_Direction) Then Wind.Wind_Rwy_Min_Direction = (Math.Round(Val(Wind.Wind_Rwy_Min_Direction) / 10, 0) * 10)
                Dim Rwy_Speed As String = Wind.Wind_Rwy_Speed
                Dim Rwy_Max_Speed As String = Wind.Wind_Rwy_Max_Speed
                Dim Rwy_Min_Speed As String = Wind.Wind_Rwy_Min_Speed
                If m_WindSpeedUnit = "MPS" Then
                    ' An MPS speed above 49 jumps to label 2, past the CALM test, straight to the
                    ' direction handling.
                    If Val(Rwy_Speed) > 49 Then Rwy_Speed = "ABV49" : GoTo 2
                    If Val(Rwy_Speed) = 0 Then Str = Str & "CALM " : Continue For
                ElseIf m_WindSpeedUnit = "KT" Then
                    Rwy_Speed = (2 * Val(Rwy_Speed))
                    If Rwy_Max_Speed.Length > 0 Then Rwy_Max_Speed = (2 * Val(Rwy_Max_Speed))
                    If Rwy_Min_Speed.Length > 0 Then Rwy_Min_Speed = (2 * Val(Rwy_Min_Speed))
                    If Val(Rwy_Speed) > 99 Then Rwy_Speed = "ABV99"
                End If

2:              If Wind.Wind_Rwy_Direction = "0" Then Wind.Wind_Rwy_Direction = "360"
                ' "VRB" is not numeric, so the rounding steps above leave it untouched and it
                ' reaches this test as given.
                If Wind.Wind_Rwy_Direction = "VRB" Then
                    If Wind.Wind_Rwy_Max_Direction.Length = 0 Then
                        Str = Str + "VRB" + IIf(m_WindSpeedUnit = "MPS", Rwy_Speed & "MPS", Rwy_Speed & "KT") & " "
                    Else
                        Str = Str & "VRB BTN " & Val(Wind.Wind_Rwy_Max_Direction).ToString("00#") & "/" + " " & "AND " & Val(Wind.Wind_Rwy_Min_Direction).ToString("00#") & "/" & IIf(m_WindSpeedUnit = "MPS", Rwy_Speed & "MPS ", Rwy_Speed & "KT") & " "
                    End If

                Else
                    If Wind.Wind_Rwy_Max_Direction.Length > 0 And Wind.Wind_Rwy_Min_Direction.Length > 0 Then
                        Str = Str & Val(Wind.Wind_Rwy_Direction).ToString("00#") & "/" & IIf(m_WindSpeedUnit = "MPS", Rwy_Speed & "MPS " & " ", Rwy_Speed & "KT " & " ") & "VRB BTN " & Val(Wind.Wind_Rwy_Max_Direction).ToString("00#") & "/ AND " & Val(Wind.Wind_Rwy_Min_Direction).ToString("00#") & "/"
                    ElseIf Rwy_Min_Speed.Length > 0 And Rwy_Max_Speed.Length > 0 Then
                        Str = Str & Val(Wind.Wind_Rwy_Direction).ToString("00#") & "/" & IIf(m_WindSpeedUnit = "MPS", Rwy_Speed & "MPS " & " ", Rwy_Speed & "KT " & " ") & "MAX" & Rwy_Max_Speed & " MNM" & Rwy_Min_Speed & " "
                    Else
                        Str = Str & Val(Wind.Wind_Rwy_Direction).ToString("00#") & "/" & IIf(m_WindSpeedUnit = "MPS", Rwy_Speed & "MPS " & " ", Rwy_Speed & "KT " & " ")
                    End If

                End If

            Next
        End If
        Return Str
    End Function

#Region "Property"

    ''' <summary>
    ''' Appended verbatim at the very end of the report.
    ''' </summary>
    Public Property RecentWeatherString() As String
        Get
            Return m_RecentWeatherString
        End Get
        Set(ByVal Value As String)
            m_RecentWeatherString = Value
        End Set
    End Property
    ''' <summary>
    ''' Must be empty or Nothing for CAVOK; otherwise it is appended verbatim after RVR.
    ''' </summary>
    Public Property PresentWeatherString() As String
        Get
            Return m_PresentWeatherString
        End Get
        Set(ByVal Value As String)
            m_PresentWeatherString = Value
        End Set
    End Property
    Public Property ICAO_Location() As String
        Get
            Return m_ICAO_Location
        End Get
        Set(ByVal Value As String)
            m_ICAO_Location = Value
        End Set
    End Property
    Public Property Report_Type() As REP_TYPE
        Get
            Return m_Report_Type
        End Get
        Set(ByVal Value As REP_TYPE)
            m_Report_Type = Value
        End Set
    End Property
    ''' <summary>
    ''' Obs_Day and Obs_Time are joined with no separator before "Z", so day "15" and time "0930"
    ''' give "150930Z".
    ''' </summary>
    Public Property Obs_Time() As String
        Get
            Return m_Obs_Time
        End Get
        Set(ByVal Value As String)
            m_Obs_Time = Value
        End Set
    End Property
    Public Property Obs_Day() As String
        Get
            Return m_Obs_Day
        End Get
        Set(ByVal Value As String)
            m_Obs_Day = Value
        End Set
    End Property
    Public Property Auto() As Boolean
        Get
            Return m_Auto
        End Get
        Set(ByVal Value As Boolean)
            m_Auto = Value
        End Set
    End Property
    Public Property QFEValue() As Single
        Get
            Return m_QFE
        End Get
        Set(ByVal Value As Single)
            m_QFE = Value
        End Set
    End Property
    Public Property Visibility() As String
        Get
            Return m_Visibility
        End Get
        Set(ByVal Value As String)
            m_Visibility = Value
        End Set
    End Property

    Public Property Wind_Speed() As String
        Get
            Return m_Wind_Speed
        End Get
        Set(ByVal Value As String)
            m_Wind_Speed = Value
        End Set
    End Property
    Public Property Wind_Direction() As String
        Get
            Return m_Wind_Direction
        End Get
        Set(ByVal Value As String)
            m_Wind_Direction = Value
        End Set
    End Property
    Public Property Wind_Max_Speed() As String
        Get
            Return m_Wind_Max_Speed
        End Get
        Set(ByVal Value As String)
            m_Wind_Max_Speed = Value
        End Set
    End Property
    Public Property Wind_Max_Direction() As String
        Get
            Return m_Wind_Max_Direction
        End Get
        Set(ByVal Value As String)
            m_Wind_Max_Direction = Value
        End Set
    End Property
    Public Property Wind_Min_Speed() As String
        Get
            Return m_Wind_Min_Speed
        End Get
        Set(ByVal Value As String)
            m_Wind_Min_Speed = Value
        End Set
    End Property
    Public Property Wind_Min_Direction() As String
        Get
            Return m_Wind_Min_Direction
        End Get
        Set(ByVal Value As String)
            m_Wind_Min_Direction = Value
        End Set
    End Property
    Public Property Wind_VRB() As Boolean
        Get
            Return m_Wind_VRB
        End Get
        Set(ByVal Value As Boolean)
            m_Wind_VRB = Value
        End Set
    End Property
    Public Property WindSpeedUnit() As String
        Get
            Return m_WindSpeedUnit
        End Get
        Set(ByVal Value As String)
            m_WindSpeedUnit = Value
        End Set
    End Property

#End Region


End Class
