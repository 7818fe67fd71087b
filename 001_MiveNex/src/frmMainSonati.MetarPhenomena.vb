' Reads weather report text and returns a numeric phenomenon code as a string.
' GetPhenomenafromMetar cuts a fixed 12-character window out of the report's third line. It then
' tests that window against a long ordered chain of substring checks, and the first matching test
' decides the code. No state is shared with the rest of the form, but the caller must pass text
' whose third line follows the fixed column layout the slicing expects. Option Compare Text does
' not change the matching, because String.Contains and String.Replace compare ordinally and
' case-sensitively.
Option Compare Text
Imports System.Data.OleDb
Imports System.Math
Imports System.IO.File
Imports ShamsiCalendarLibrary
Imports System.ServiceProcess
Imports System.Data.SqlClient


Partial Public Class frmMainSonati
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the whole multi-line report text and returns the code as a String. Integer values are
    ''' converted implicitly, so 17 comes back as "17".
    ''' </summary>
    Public Function GetPhenomenafromMetar(ByVal strMetar As String) As String
        ' The result stays the empty string when no test matches, and also when the first VCFG
        ' branch is taken, since that branch assigns nothing.
        GetPhenomenafromMetar = ""
        Dim aryTemp() As String
        ' Lines are split on CR+LF only. Text that uses bare LF yields one element, and the index
        ' 2 access below then throws IndexOutOfRangeException.
        aryTemp = Split(strMetar, vbCrLf)
        strMetar = aryTemp(2)
        ' Mid is 1-based, so start 11 drops the first ten characters. A length past the end just
        ' returns the rest, so a 60-character line leaves 50.
        strMetar = Mid(strMetar, 11, strMetar.Length)
        ' Removing AUTO shifts every later character four places left before the fixed window is
        ' taken, so the window's position does not depend on whether AUTO appeared.
        strMetar = strMetar.Replace("AUTO", "")
        ' Keeps characters 20 to 31 of what remains (zero-based 19 to 30). If fewer than 20
        ' characters remain, Mid returns an empty string and no test matches. Of 50 remaining
        ' characters, for example, the 12 starting at the 20th are tested.
        strMetar = Mid(strMetar, 20, 12)
        ' Tests run top to bottom and the first Contains hit ends the chain, so a broader code
        ' placed above a narrower one decides the result for any slice holding both.
        If strMetar.Contains("VCFG") Then
        ElseIf strMetar.Contains("FU") Then
            GetPhenomenafromMetar = 4
        ElseIf strMetar.Contains("HZ") Then
            GetPhenomenafromMetar = 5
        ElseIf strMetar.Contains("BLDU") Then
            GetPhenomenafromMetar = 6
        ElseIf strMetar.Contains("DRDU") Then
            GetPhenomenafromMetar = 6
        ElseIf strMetar.Contains("DU") Then
            ' DU matches as a substring anywhere in the slice, so any group containing those
            ' letters that got this far returns 6, not only a plain dust group.
            GetPhenomenafromMetar = 6
        ElseIf strMetar.Contains("VCBLDU") Then
            GetPhenomenafromMetar = 6
        ElseIf strMetar.Contains("VCBLSA") Then
            GetPhenomenafromMetar = 7
        ElseIf strMetar.Contains("BLSA") Then
            GetPhenomenafromMetar = 7
        ElseIf strMetar.Contains("SA") AndAlso Not strMetar.Contains("TSSA") Then
            ' Any slice containing SA other than TSSA, including DRSA further down, returns 7 at
            ' this point.
            GetPhenomenafromMetar = 7
        ElseIf strMetar.Contains("VCPO") Then
            GetPhenomenafromMetar = 8
        ElseIf strMetar.Contains("DRSA") Then
            GetPhenomenafromMetar = 7
        ElseIf strMetar.Contains("PO") Then
            GetPhenomenafromMetar = 8
        ElseIf strMetar.Contains("VCSS") Then
            GetPhenomenafromMetar = 9
        ElseIf strMetar.Contains("VCDS") Then
            GetPhenomenafromMetar = 9
        ElseIf strMetar.Contains("BR") Then
            GetPhenomenafromMetar = 10
        ElseIf strMetar.Contains("MIFG") Then
            GetPhenomenafromMetar = 11
        ElseIf strMetar.Contains("MIFG") Then
            GetPhenomenafromMetar = 12
        ElseIf strMetar.Contains("LT") Then
            GetPhenomenafromMetar = 13
        ElseIf strMetar.Contains("VCRA") Then
            GetPhenomenafromMetar = 14
        ElseIf strMetar.Contains("VCRA") Then
            GetPhenomenafromMetar = 15
        ElseIf strMetar.Contains("VCRA") Then
            GetPhenomenafromMetar = 16
        ElseIf strMetar.Contains("TS") AndAlso Not ContainsAnyCode(strMetar, "RETS", "TSRA", "TSGR", "TSSA", "TSSH") Then
            ' Every group containing TS, such as VCTS, returns 17 here, except those that have
            ' their own thunderstorm test below.
            GetPhenomenafromMetar = 17
        ElseIf strMetar.Contains("SQ") Then
            GetPhenomenafromMetar = 18
        ElseIf strMetar.Contains("FC") Then
            GetPhenomenafromMetar = 19
        ElseIf strMetar.Contains("REDZ") Then
            ' RE groups are tested before the plain weather they repeat, so REDZ gives 20 instead
            ' of reaching the drizzle tests.
            GetPhenomenafromMetar = 20
        ElseIf strMetar.Contains("RERA") Then
            GetPhenomenafromMetar = 21
        ElseIf strMetar.Contains("RESN") AndAlso Not strMetar.Contains("RESNRA") Then
            ' RESN is taken only when it is not part of RESNRA, which falls to the next test and
            ' gives 23.
            GetPhenomenafromMetar = 22
        ElseIf strMetar.Contains("RESNRA") Then
            GetPhenomenafromMetar = 23
        ElseIf strMetar.Contains("RERA") Then
            GetPhenomenafromMetar = 24
        ElseIf strMetar.Contains("RESHRA") Then
            GetPhenomenafromMetar = 25
        ElseIf strMetar.Contains("RESHSN") Then
            GetPhenomenafromMetar = 26
        ElseIf strMetar.Contains("REGR") Then
            GetPhenomenafromMetar = 27
        ElseIf strMetar.Contains("REFG") Then
            GetPhenomenafromMetar = 28
        ElseIf strMetar.Contains("RETS") Then
            GetPhenomenafromMetar = 29

        ElseIf strMetar.Contains("DS") AndAlso Not ContainsAnyCode(strMetar, "-DS", "+DS") Then
            ' VCDS was already caught as 9 above, so this handles DS without a minus or plus sign
            ' and gives 30. A -DS slice then gives 31 and a +DS slice gives 34.
            GetPhenomenafromMetar = 30
        ElseIf strMetar.Contains("-DS") Then
            GetPhenomenafromMetar = 31
        ElseIf strMetar.Contains("DS") AndAlso Not strMetar.Contains("+DS") Then
            GetPhenomenafromMetar = 32
        ElseIf strMetar.Contains("DS") AndAlso Not strMetar.Contains("+DS") Then
            GetPhenomenafromMetar = 33
        ElseIf strMetar.Contains("+DS") Then
            GetPhenomenafromMetar = 34

        ElseIf strMetar.Contains("+DS") Then
            GetPhenomenafromMetar = 35

        ElseIf strMetar.Contains("DRSN") Then
            ' DRSN is matched as a substring, so a +DRSN group also returns 36 here.
            GetPhenomenafromMetar = 36
        ElseIf strMetar.Contains("+DRSN") Then
            GetPhenomenafromMetar = 37

        ElseIf strMetar.Contains("BLSN") Then
            ' Likewise, a +BLSN group contains BLSN and returns 38.
            GetPhenomenafromMetar = 38

        ElseIf strMetar.Contains("+BLSN") Then
            GetPhenomenafromMetar = 39
        ElseIf strMetar.Contains("BCFG") Then
            GetPhenomenafromMetar = 40
        ElseIf strMetar.Contains("PRFG") Then
            GetPhenomenafromMetar = 41
        ElseIf strMetar.Contains("-FG") Then
            ' BCFG and PRFG are tested first, so -FG gives 42 only when neither is present.
            GetPhenomenafromMetar = 42
        ElseIf strMetar.Contains("-FG") Then
            GetPhenomenafromMetar = 43

        ElseIf strMetar.Contains("FG") AndAlso Not ContainsAnyCode(strMetar, "+FG", "FZFG") Then
            ' Plain FG gives 44 once VCFG, BCFG, PRFG and -FG are ruled out. +FG and FZFG are
            ' excluded so they reach 46 and 48.
            GetPhenomenafromMetar = 44
        ElseIf strMetar.Contains("FG") AndAlso Not ContainsAnyCode(strMetar, "+FG", "FZFG") Then
            GetPhenomenafromMetar = 45
        ElseIf strMetar.Contains("+FG") Then
            GetPhenomenafromMetar = 46

        ElseIf strMetar.Contains("+FG") Then
            GetPhenomenafromMetar = 47

        ElseIf strMetar.Contains("FZFG") Then
            GetPhenomenafromMetar = 48
        ElseIf strMetar.Contains("+FZFG") Then
            GetPhenomenafromMetar = 49

        ElseIf strMetar.Contains("-DZ") Then
            ' Drizzle runs in the order minus-sign, plain, plus-sign, FZ, RA-prefixed: -DZ 50, DZ
            ' 52, +DZ 54, FZDZ 56, RADZ 58. A -RADZ slice contains RADZ but not -DZ, so it gives
            ' 58.
            GetPhenomenafromMetar = 50
        ElseIf strMetar.Contains("-DZ") Then
            GetPhenomenafromMetar = 51

        ElseIf strMetar.Contains("DZ") AndAlso Not ContainsAnyCode(strMetar, "+DZ", "FZDZ", "RADZ", "SNDZ") Then
            GetPhenomenafromMetar = 52
        ElseIf strMetar.Contains("DZ") AndAlso Not ContainsAnyCode(strMetar, "+DZ", "FZDZ", "RADZ", "SNDZ") Then
            GetPhenomenafromMetar = 53

        ElseIf strMetar.Contains("+DZ") Then
            GetPhenomenafromMetar = 54

        ElseIf strMetar.Contains("+DZ") Then
            GetPhenomenafromMetar = 55

        ElseIf strMetar.Contains("FZDZ") Then
            GetPhenomenafromMetar = 56
        ElseIf strMetar.Contains("+FZDZ") Then
            GetPhenomenafromMetar = 57

        ElseIf strMetar.Contains("RADZ") Then
            GetPhenomenafromMetar = 58
        ElseIf strMetar.Contains("+RADZ") Then
            GetPhenomenafromMetar = 59

        ElseIf strMetar.Contains("-RA") Then
            GetPhenomenafromMetar = 60
        ElseIf strMetar.Contains("-RA") Then
            GetPhenomenafromMetar = 61

        ElseIf strMetar.Contains("RA") AndAlso Not ContainsAnyCode(strMetar, "+RA", "FZRA", "SHRA", "SNRA", "TSRA") Then
            ' Any slice with RA not caught above returns 62 here, apart from groups that have
            ' their own rain test below.
            GetPhenomenafromMetar = 62
        ElseIf strMetar.Contains("RA") AndAlso Not ContainsAnyCode(strMetar, "+RA", "FZRA", "SHRA", "SNRA", "TSRA") Then

            GetPhenomenafromMetar = 63

        ElseIf strMetar.Contains("+RA") Then
            ' +RA gives 64. +SHRA, +TSRA and +FZRA do not contain +RA, so they fall through to the
            ' FZRA, shower and thunderstorm tests.
            GetPhenomenafromMetar = 64

        ElseIf strMetar.Contains("+RA") Then
            GetPhenomenafromMetar = 65

        ElseIf strMetar.Contains("FZRA") Then
            ' FZRA gives 66 for both FZRA and +FZRA, since the plus form contains it.
            GetPhenomenafromMetar = 66
        ElseIf strMetar.Contains("+FZRA") Then
            GetPhenomenafromMetar = 67

        ElseIf strMetar.Contains("SNDZ") Then
            ' SNDZ was excluded from the plain drizzle test, so it reaches here and gives 68.
            GetPhenomenafromMetar = 68
        ElseIf strMetar.Contains("+SNDZ") Then
            GetPhenomenafromMetar = 69

        ElseIf strMetar.Contains("-SN") Then
            ' -SN gives 70 for any slice containing it, including -SNRA, because SNRA was excluded
            ' from the rain test above.
            GetPhenomenafromMetar = 70
        ElseIf strMetar.Contains("-SN") Then
            GetPhenomenafromMetar = 71

        ElseIf strMetar.Contains("SN") AndAlso Not ContainsAnyCode(strMetar, "+SN", "SHSN", "SNRA", "SHRASN") Then
            ' Plain SN gives 72. +SN, SHSN, SNRA and SHRASN are excluded so they reach their own
            ' tests further down, with +SN giving 74.
            GetPhenomenafromMetar = 72
        ElseIf strMetar.Contains("SN") AndAlso Not ContainsAnyCode(strMetar, "+SN", "SHSN", "SNRA", "SHRASN") Then
            GetPhenomenafromMetar = 73
        ElseIf strMetar.Contains("+SN") Then


            GetPhenomenafromMetar = 74
        ElseIf strMetar.Contains("+SN") Then
            GetPhenomenafromMetar = 75

        ElseIf strMetar.Contains("IC") Then
            ' IC and PE are tested after snow, so a slice holding SN as well as IC returns 72
            ' first.
            GetPhenomenafromMetar = 76
        ElseIf strMetar.Contains("SN") AndAlso Not ContainsAnyCode(strMetar, "+SN", "SHSN", "SNRA", "SHRASN") Then
            GetPhenomenafromMetar = 77

        ElseIf strMetar.Contains("SN") AndAlso Not ContainsAnyCode(strMetar, "+SN", "SHSN", "SNRA", "SHRASN") Then
            GetPhenomenafromMetar = 78

        ElseIf strMetar.Contains("PE") Then
            GetPhenomenafromMetar = 79
        ElseIf strMetar.Contains("-SHRA") Then
            GetPhenomenafromMetar = 80
        ElseIf strMetar.Contains("SHRA") Then
            ' +SHRA, +SHRASN and TSSHRA all contain SHRA, so each returns 81 here. Only -SHRA,
            ' tested just above, gives 80.
            GetPhenomenafromMetar = 81
        ElseIf strMetar.Contains("+SHRA") Then
            GetPhenomenafromMetar = 82
        ElseIf strMetar.Contains("+SHRASN") Then
            GetPhenomenafromMetar = 83
        ElseIf strMetar.Contains("+SHRASN") Then


            GetPhenomenafromMetar = 84
        ElseIf strMetar.Contains("-SHSN") Then
            ' -SHSN gives 85 and +SHSN gives 86, but only when no SHRA is present, since a slice
            ' with SHRA has already returned 81.
            GetPhenomenafromMetar = 85
        ElseIf strMetar.Contains("+SHSN") Then
            GetPhenomenafromMetar = 86

        ElseIf strMetar.Contains("GR") AndAlso Not ContainsAnyCode(strMetar, "+GR", "TSGR") Then
            ' GR gives 87 unless +GR or TSGR is present, and +GR then gives 88. REGR was already
            ' caught as 27.
            GetPhenomenafromMetar = 87
        ElseIf strMetar.Contains("+GR") Then
            GetPhenomenafromMetar = 88
        ElseIf strMetar.Contains("GR") AndAlso Not ContainsAnyCode(strMetar, "+GR", "TSGR") Then
            GetPhenomenafromMetar = 89
        ElseIf strMetar.Contains("+GR") Then
            GetPhenomenafromMetar = 90

        ElseIf strMetar.Contains("RARETS") Then
            GetPhenomenafromMetar = 91
        ElseIf strMetar.Contains("+RARETS") Then
            GetPhenomenafromMetar = 92
        ElseIf strMetar.Contains("GRRETS") Then
            GetPhenomenafromMetar = 93
        ElseIf strMetar.Contains("+GRRETS") Then
            GetPhenomenafromMetar = 94

        ElseIf strMetar.Contains("TSRA") Then
            ' TSRA and TSGR were excluded from the TS, RA and GR tests so they arrive here. TSRA,
            ' including +TSRA, gives 95 and TSGR gives 96.
            GetPhenomenafromMetar = 95
        ElseIf strMetar.Contains("TSGR") Then
            GetPhenomenafromMetar = 96

        ElseIf strMetar.Contains("+TSRA") Then
            GetPhenomenafromMetar = 95
        ElseIf strMetar.Contains("TSGR") Then
            GetPhenomenafromMetar = 96
        ElseIf strMetar.Contains("+TSRA") Then
            GetPhenomenafromMetar = 97
        ElseIf strMetar.Contains("TSSA") Then
            ' TSSA, excluded from both the SA and TS tests, gives 98.
            GetPhenomenafromMetar = 98
        ElseIf strMetar.Contains("TSGR") Then
            GetPhenomenafromMetar = 99
        ElseIf strMetar.Contains("TSSH") Then
            ' TSSH gives 97, which also covers TSSHSN. TSSHRA has already returned 81.
            GetPhenomenafromMetar = 97
        ElseIf strMetar.Contains("TSSHRA") Then
            GetPhenomenafromMetar = 97
        ElseIf strMetar.Contains("TSSHSN") Then
            GetPhenomenafromMetar = 97
        ElseIf strMetar.Contains("SNRA") Then
            ' SNRA, excluded from the rain and snow tests above, gives 69 here, and a plain SHSN
            ' that reached this point gives 86.
            GetPhenomenafromMetar = 69
        ElseIf strMetar.Contains("SHSN") Then
            GetPhenomenafromMetar = 86
        ElseIf strMetar.Contains("FZDZ") Then
            GetPhenomenafromMetar = 57
        ElseIf strMetar.Contains(" FZRA") Then
            GetPhenomenafromMetar = 67
        ElseIf strMetar.Contains("VCFC") Then

        ElseIf strMetar.Contains("VCSH") Then
            ' No earlier test matches VCSH, so it gives 80 here.
            GetPhenomenafromMetar = 80
        ElseIf strMetar.Contains("VCTS") Then
            GetPhenomenafromMetar = 17
        ElseIf strMetar.Contains("VCFG") Then
            GetPhenomenafromMetar = 40
        ElseIf strMetar.Contains("VCBLSN") Then
            GetPhenomenafromMetar = 38

        End If


    End Function



End Class
