Option Compare Text
Imports System.IO

''' <summary>
''' Builds the monthly SCData file: every SYNOP the station made in one month, one report per
''' line, written under Path as WMO code + period (yyMM) + ".SC", twelve characters as the
''' report sender expects for the upload name.
''' </summary>
Public Class clsSCData
    Public Path As String = ""

    ''' <summary>
    ''' First and last moment of the month. Returns 0, or 1 for a month or year out of range.
    ''' </summary>
    Public Function GetSatrtEndDateTimeForEachMonth(ByVal SCYear As Long, ByVal SCMonth As Long, ByRef S_DateTime As DateTime, ByRef E_DateTime As DateTime) As Long
        Try
            S_DateTime = New DateTime(CInt(SCYear), CInt(SCMonth), 1, 0, 0, 0)
            E_DateTime = S_DateTime.AddMonths(1).AddSeconds(-1)
            Return 0
        Catch ex As Exception
            WriteLogs("GetSatrtEndDateTimeForEachMonth:" & ex.Message)
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' Writes the reports of tblReports (the ReportContent column, or the whole row where there is
    ''' none) to the file. Returns 0 with FullFileName set, or 1 with ErrMsg.
    ''' </summary>
    Public Function GenerateSCDataFile(ByVal tblReports As DataTable, ByVal WMOCode As String, ByVal Period As String, ByRef FullFileName As String, ByRef ErrMsg As String) As Long
        Try
            If Not Directory.Exists(Path) Then Directory.CreateDirectory(Path)
            FullFileName = Path & WMOCode & Period & ".SC"
            Using sw As New StreamWriter(FullFileName, False)
                For Each row As DataRow In tblReports.Rows
                    If tblReports.Columns.Contains("ReportContent") Then
                        sw.WriteLine(row("ReportContent").ToString)
                    Else
                        sw.WriteLine(String.Join(" ", row.ItemArray.Select(Function(o) o.ToString).ToArray))
                    End If
                Next
            End Using
            ErrMsg = ""
            Return 0
        Catch ex As Exception
            ErrMsg = ex.Message
            Return 1
        End Try
    End Function
End Class
