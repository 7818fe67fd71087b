' Maps the weather-phenomenon group of a METAR text to a numeric code, and handles two main-menu
' items that open other forms. GetPhenomenafromMetar takes the third line of a CRLF-separated text
' and trims it to a twelve-character window. It then runs that window through one If/ElseIf chain
' of substring tests, where the first match sets the code, and returns the code as a string. The
' two menu handlers share no state with it or with each other: one shows a new frmLocalRoutine
' modally and discards any error, the other shows frmCommunication without waiting.
Option Compare Text

Imports System.ServiceProcess
Imports ShamsiCalendar
Imports Chart
Imports System.Drawing.Drawing2D
Imports System.Environment
Imports Microsoft.VisualBasic.ApplicationServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Needs at least three CRLF-separated lines, or reading sResult(2) throws
    ''' IndexOutOfRangeException. Returns "" when no branch assigns a value; otherwise it returns
    ''' the digits of the code, for example "4" for a window containing FU.
    ''' </summary>
    Public Function GetPhenomenafromMetar(ByVal strMetar As String) As String

        Dim sResult() As String
        Dim result As String = ""
        ' Only the two-character CR+LF sequence splits, so text that uses bare LF stays one
        ' element and the index below fails.
        sResult = Split(strMetar, vbCrLf)
        strMetar = sResult(2)
        ' Mid is 1-based, so start 11 drops the first ten characters. A length past the end just
        ' returns the rest, and a line of ten or fewer characters yields "".
        strMetar = Mid(strMetar, 11, strMetar.Length)
        ' Every occurrence is removed, so the text after each one moves four places left before
        ' the window below is cut.
        strMetar = strMetar.Replace("AUTO", "")
        ' Keeps characters 20 to 31 of what remains, which are characters 30 to 41 of the original
        ' line when it has no AUTO (10 dropped + 20). A shorter line gives a shorter window or "".
        ' Codes outside this window are never tested.
        strMetar = Mid(strMetar, 20, 12)

        ' The first branch that matches sets the code and the chain stops, and each test looks for
        ' the text anywhere in the window. So a group that contains a code tested earlier gets
        ' that earlier value, unless that test leaves out the groups with a test of their own
        ' below ("TSRA" is not taken by "TS" or "RA"). Reordering branches changes the results.
        If strMetar.Contains("VCFG") Then

        ElseIf strMetar.Contains("FU") Then
            ' Reached only when VCFG is absent. The VCFG branch assigns nothing, so any window
            ' holding VCFG returns "" even if it also holds FU or other codes.
            result = 4

        ElseIf strMetar.Contains("HZ") Then
            result = 5

        ElseIf strMetar.Contains("BLDU") Then
            result = 6

        ElseIf strMetar.Contains("DRDU") Then
            result = 6

        ElseIf strMetar.Contains("DU") Then
            ' DU matches any group containing it, so VCBLDU is also taken here with 6 before its
            ' own test is reached.
            result = 6

        ElseIf strMetar.Contains("VCBLDU") Then
            result = 6

        ElseIf strMetar.Contains("VCBLSA") Then
            result = 7

        ElseIf strMetar.Contains("BLSA") Then
            result = 7

        ElseIf strMetar.Contains("SA") AndAlso Not strMetar.Contains("TSSA") Then
            ' TSSA is kept out here and, because the TS test also excludes it, it runs down to the
            ' TSSA branch for 98. DRSA contains SA, so it is taken here with 7.
            result = 7

        ElseIf strMetar.Contains("VCPO") Then
            result = 8

        ElseIf strMetar.Contains("DRSA") Then
            result = 7

        ElseIf strMetar.Contains("PO") Then
            result = 8

        ElseIf strMetar.Contains("VCSS") Then
            result = 9

        ElseIf strMetar.Contains("VCDS") Then
            result = 9

        ElseIf strMetar.Contains("BR") Then
            result = 10

        ElseIf strMetar.Contains("MIFG") Then
            result = 11

        ElseIf strMetar.Contains("MIFG") Then
            result = 12

        ElseIf strMetar.Contains("LT") Then
            result = 13

        ElseIf strMetar.Contains("VCRA") Then
            result = 14

        ElseIf strMetar.Contains("VCRA") Then
            result = 15

        ElseIf strMetar.Contains("VCRA") Then
            result = 16

        ElseIf strMetar.Contains("TS") AndAlso Not ContainsAnyCode(strMetar, "RETS", "TSRA", "TSGR", "TSSA", "TSSH") Then
            ' A bare TS gives 17. TSRA is excluded here and by the RA test, so it reaches the TSRA
            ' branch for 95, and +TSRA does the same because it contains TSRA.
            result = 17

        ElseIf strMetar.Contains("SQ") Then
            result = 18

        ElseIf strMetar.Contains("FC") Then
            result = 19

        ElseIf strMetar.Contains("REDZ") Then
            result = 20

        ElseIf strMetar.Contains("RERA") Then
            result = 21

        ElseIf strMetar.Contains("RESN") AndAlso Not strMetar.Contains("RESNRA") Then
            ' RESNRA is kept out so that the next branch can give it 23.
            result = 22
        ElseIf strMetar.Contains("RESNRA") Then
            result = 23

        ElseIf strMetar.Contains("RERA") Then
            result = 24

        ElseIf strMetar.Contains("RESHRA") Then
            result = 25

        ElseIf strMetar.Contains("RESHSN") Then
            result = 26


        ElseIf strMetar.Contains("REGR") Then
            result = 27

        ElseIf strMetar.Contains("REFG") Then
            result = 28

        ElseIf strMetar.Contains("RETS") Then

            ' RETS is tested before the RA and GR tests, so RARETS and GRRETS both stop here with
            ' 29.
            result = 29

        ElseIf strMetar.Contains("DS") AndAlso Not ContainsAnyCode(strMetar, "-DS", "+DS") Then
            ' Unsigned DS gives 30, -DS gives 31 and +DS gives 34. VCDS was already taken above
            ' with 9.
            result = 30

        ElseIf strMetar.Contains("-DS") Then
            result = 31

        ElseIf strMetar.Contains("DS") AndAlso Not strMetar.Contains("+DS") Then
            result = 32

        ElseIf strMetar.Contains("DS") AndAlso Not strMetar.Contains("+DS") Then
            result = 33

        ElseIf strMetar.Contains("+DS") Then
            result = 34

        ElseIf strMetar.Contains("+DS") Then
            result = 35


        ElseIf strMetar.Contains("DRSN") Then
            result = 36

        ElseIf strMetar.Contains("+DRSN") Then
            result = 37

        ElseIf strMetar.Contains("BLSN") Then
            result = 38

        ElseIf strMetar.Contains("+BLSN") Then
            result = 39


        ElseIf strMetar.Contains("BCFG") Then
            result = 40

        ElseIf strMetar.Contains("PRFG") Then
            result = 41

        ElseIf strMetar.Contains("-FG") Then
            result = 42

        ElseIf strMetar.Contains("-FG") Then
            result = 43

        ElseIf strMetar.Contains("FG") AndAlso Not ContainsAnyCode(strMetar, "+FG", "FZFG") Then
            ' Traced results: MIFG 11, BCFG 40, PRFG 41, -FG 42, plain FG 44, +FG 46, FZFG 48.
            result = 44

        ElseIf strMetar.Contains("FG") AndAlso Not ContainsAnyCode(strMetar, "+FG", "FZFG") Then
            result = 45

        ElseIf strMetar.Contains("+FG") Then
            result = 46

        ElseIf strMetar.Contains("+FG") Then
            result = 47

        ElseIf strMetar.Contains("FZFG") Then
            result = 48

        ElseIf strMetar.Contains("+FZFG") Then
            result = 49

        ElseIf strMetar.Contains("-DZ") Then
            result = 50

        ElseIf strMetar.Contains("-DZ") Then
            result = 51

        ElseIf strMetar.Contains("DZ") AndAlso Not ContainsAnyCode(strMetar, "+DZ", "FZDZ", "RADZ", "SNDZ") Then
            result = 52

        ElseIf strMetar.Contains("DZ") AndAlso Not ContainsAnyCode(strMetar, "+DZ", "FZDZ", "RADZ", "SNDZ") Then
            result = 53

        ElseIf strMetar.Contains("+DZ") Then
            result = 54

        ElseIf strMetar.Contains("+DZ") Then
            result = 55

        ElseIf strMetar.Contains("FZDZ") Then
            result = 56

        ElseIf strMetar.Contains("+FZDZ") Then
            result = 57

        ElseIf strMetar.Contains("RADZ") Then
            result = 58

        ElseIf strMetar.Contains("+RADZ") Then
            result = 59

        ElseIf strMetar.Contains("-RA") Then
            result = 60

        ElseIf strMetar.Contains("-RA") Then
            result = 61

        ElseIf strMetar.Contains("RA") AndAlso Not ContainsAnyCode(strMetar, "+RA", "FZRA", "SHRA", "SNRA", "TSRA") Then
            ' -RA is caught above with 60 and +RA below with 64. SHRA is excluded, so -SHRA
            ' reaches the -SHRA test for 80 and SHRA or +SHRA the SHRA test for 81.
            result = 62

        ElseIf strMetar.Contains("RA") AndAlso Not ContainsAnyCode(strMetar, "+RA", "FZRA", "SHRA", "SNRA", "TSRA") Then
            result = 63

        ElseIf strMetar.Contains("+RA") Then
            result = 64

        ElseIf strMetar.Contains("+RA") Then
            result = 65

        ElseIf strMetar.Contains("FZRA") Then
            result = 66

        ElseIf strMetar.Contains("+FZRA") Then
            result = 67

        ElseIf strMetar.Contains("SNDZ") Then
            result = 68

        ElseIf strMetar.Contains("+SNDZ") Then
            result = 69

        ElseIf strMetar.Contains("-SN") Then
            result = 70

        ElseIf strMetar.Contains("-SN") Then
            result = 71

        ElseIf strMetar.Contains("SN") AndAlso Not ContainsAnyCode(strMetar, "+SN", "SHSN", "SNRA", "SHRASN") Then
            ' BLSN already got 38 above and -SN got 70. +SN gives 74, while SNRA gets past the SN,
            ' RA and +SN tests to the SNRA branch for 69.
            result = 72

        ElseIf strMetar.Contains("SN") AndAlso Not ContainsAnyCode(strMetar, "+SN", "SHSN", "SNRA", "SHRASN") Then
            result = 73
        ElseIf strMetar.Contains("+SN") Then
            result = 74
        ElseIf strMetar.Contains("+SN") Then
            result = 75
        ElseIf strMetar.Contains("IC") Then
            result = 76

        ElseIf strMetar.Contains("SN") AndAlso Not ContainsAnyCode(strMetar, "+SN", "SHSN", "SNRA", "SHRASN") Then
            result = 77

        ElseIf strMetar.Contains("SN") AndAlso Not ContainsAnyCode(strMetar, "+SN", "SHSN", "SNRA", "SHRASN") Then
            result = 78

        ElseIf strMetar.Contains("PE") Then
            result = 79

        ElseIf strMetar.Contains("-SHRA") Then
            result = 80

        ElseIf strMetar.Contains("SHRA") Then
            result = 81

        ElseIf strMetar.Contains("+SHRA") Then
            result = 82

        ElseIf strMetar.Contains("+SHRASN") Then
            result = 83

        ElseIf strMetar.Contains("+SHRASN") Then
            result = 84

        ElseIf strMetar.Contains("-SHSN") Then
            result = 85

        ElseIf strMetar.Contains("+SHSN") Then
            result = 86

        ElseIf strMetar.Contains("GR") AndAlso Not ContainsAnyCode(strMetar, "+GR", "TSGR") Then
            ' GR without a sign or TS prefix gives 87 and +GR gives 88. TSGR skips both and
            ' reaches the TSGR branch for 96.
            result = 87

        ElseIf strMetar.Contains("+GR") Then
            result = 88

        ElseIf strMetar.Contains("GR") AndAlso Not ContainsAnyCode(strMetar, "+GR", "TSGR") Then
            result = 89

        ElseIf strMetar.Contains("+GR") Then
            result = 90

        ElseIf strMetar.Contains("RARETS") Then
            result = 91

        ElseIf strMetar.Contains("+RARETS") Then
            result = 92

        ElseIf strMetar.Contains("GRRETS") Then
            result = 93

        ElseIf strMetar.Contains("+GRRETS") Then
            result = 94

        ElseIf strMetar.Contains("TSRA") Then
            result = 95

        ElseIf strMetar.Contains("TSGR") Then
            result = 96

        ElseIf strMetar.Contains("+TSRA") Then
            result = 95

        ElseIf strMetar.Contains("TSGR") Then
            result = 96

        ElseIf strMetar.Contains("+TSRA") Then
            result = 97

        ElseIf strMetar.Contains("TSSA") Then
            result = 98

        ElseIf strMetar.Contains("TSGR") Then
            result = 99

        ElseIf strMetar.Contains("TSSH") Then
            result = 97

        ElseIf strMetar.Contains("TSSHRA") Then
            result = 97

        ElseIf strMetar.Contains("TSSHSN") Then
            result = 97

        ElseIf strMetar.Contains("SNRA") Then
            ' Plain SNRA lands here because the SN and RA tests exclude it and it lacks +SN.
            result = 69

        ElseIf strMetar.Contains("SHSN") Then
            result = 86

        ElseIf strMetar.Contains("FZDZ") Then
            result = 57

        ElseIf strMetar.Contains(" FZRA") Then
            result = 67

        ElseIf strMetar.Contains("VCFC") Then

        ElseIf strMetar.Contains("VCSH") Then
            result = 80

        ElseIf strMetar.Contains("VCTS") Then
            result = 17

        ElseIf strMetar.Contains("VCFG") Then
            result = 40

        ElseIf strMetar.Contains("VCBLSN") Then
            result = 38

        End If

        ' result is a String, so the integer assigned by the matching branch arrives as its
        ' decimal text.
        Return result

    End Function

    Private Sub mnuSubLocalRutine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubLocalRutine.Click
        Try
            ' A new instance is built on each click, so no field values carry over from an earlier
            ' opening.
            Dim frmL As New frmLocalRoutine
            ' ShowDialog blocks this handler until the form closes, and any exception from
            ' building or showing it is caught and dropped with no message.
            frmL.ShowDialog()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub mnuSubCommunication_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSubCommunication.Click
        ' Show returns at once, so the main form stays usable. Without a Try block, an exception
        ' here propagates out of the click handler.
        frmCommunication.Show()
    End Sub

End Class
