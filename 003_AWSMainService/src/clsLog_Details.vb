''' <summary>
''' Parses a raw logger memory dump into timed samples. The constructor first drops two bytes out of
''' every 128, then scans what remains for record markers. For each record it decodes an ASCII
''' timestamp, a sample interval, a sample count and 16-bit readings scaled into the Min..Max range.
''' Finally it flattens every sample into a fixed-width text row, advancing the timestamp by the
''' interval for each sample. Get_Logs exposes those rows and Clear_Logs swaps in an empty list.
''' </summary>
Public Class clsLog_Details
    Private Logs As New List(Of Log)
    Private Log_Bytes As New List(Of Byte)
    Private _Log_List As List(Of String)

    Public Structure Log
        Dim LogDate As Date
        Dim RecordingRate As Integer
        Dim LogQuantity As Integer
        Dim Data As List(Of Single)
    End Structure

    Public Sub New(ByVal inpArray As List(Of Byte), ByVal Min As Single, ByVal Max As Single)
        ' Bytes 143 and 144 are dropped, then 271 and 272, and so on every 128 bytes; flg marks
        ' that the byte right after each limit index is dropped too.
        Dim index_Limit As Integer = 143
        Dim flg As Boolean = False
        For i As Integer = 0 To inpArray.Count - 1
            If i <> index_Limit Then
                If flg Then
                    flg = False
                Else
                    Log_Bytes.Add(inpArray(i))
                End If
            Else
                index_Limit = index_Limit + 128
                flg = True
            End If
        Next
        Dim Temp_Log As Log
        Dim iyy As Integer
        Dim imm, idd, ihh, imi, iss As Byte
        Dim Bytes_List As List(Of Byte)
        ' A record starts with FF or FE, then FF, then &H32; that third marker byte is also read
        ' below as the first year character.
        For Log_ptr As Integer = 17 To Log_Bytes.Count - 4
            If (Log_Bytes(Log_ptr) = &HFF Or Log_Bytes(Log_ptr) = &HFE) AndAlso Log_Bytes(Log_ptr + 1) = &HFF AndAlso Log_Bytes(Log_ptr + 2) = &H32 Then
                Temp_Log = New Log
                ' Year, month, day, hour, minute and second are ASCII digit pairs (four digits for
                ' the year) at offsets 2 to 15, each parsed with Val.
                iyy = Val(Chr(Log_Bytes(Log_ptr + 2)) & Chr(Log_Bytes(Log_ptr + 3)) & Chr(Log_Bytes(Log_ptr + 4)) & Chr(Log_Bytes(Log_ptr + 5)))
                imm = Val(Chr(Log_Bytes(Log_ptr + 6)) & Chr(Log_Bytes(Log_ptr + 7)))
                idd = Val(Chr(Log_Bytes(Log_ptr + 8)) & Chr(Log_Bytes(Log_ptr + 9)))
                ihh = Val(Chr(Log_Bytes(Log_ptr + 10)) & Chr(Log_Bytes(Log_ptr + 11)))
                imi = Val(Chr(Log_Bytes(Log_ptr + 12)) & Chr(Log_Bytes(Log_ptr + 13)))
                iss = Val(Chr(Log_Bytes(Log_ptr + 14)) & Chr(Log_Bytes(Log_ptr + 15)))
                Temp_Log.LogDate = New Date(iyy, imm, idd, ihh, imi, iss)
                Bytes_List = New List(Of Byte)
                Bytes_List.Add(Log_Bytes(Log_ptr + 18))
                Bytes_List.Add(Log_Bytes(Log_ptr + 19))
                Bytes_List.Add(Log_Bytes(Log_ptr + 20))
                Bytes_List.Add(Log_Bytes(Log_ptr + 21))
                Temp_Log.RecordingRate = BitConverter.ToUInt32(Bytes_List.ToArray, 0)
                Bytes_List = New List(Of Byte)
                Bytes_List.Add(Log_Bytes(Log_ptr + 22))
                Bytes_List.Add(Log_Bytes(Log_ptr + 23))
                Temp_Log.LogQuantity = BitConverter.ToUInt16(Bytes_List.ToArray, 0)
                Temp_Log.Data = New List(Of Single)
                ' Samples start 32 bytes after the marker and take two bytes each.
                Dim data_ptr As Integer = Log_ptr + 32
                For i As Integer = 1 To Temp_Log.LogQuantity
                    Bytes_List = New List(Of Byte)
                    Bytes_List.Add(Log_Bytes(data_ptr))
                    Bytes_List.Add(Log_Bytes(data_ptr + 1))
                    ' Raw values scale linearly: with Min 0 and Max 100, a raw 32760 gives 50 and
                    ' a raw 65520 gives 100.
                    Temp_Log.Data.Add(BitConverter.ToUInt16(Bytes_List.ToArray, 0) * (Max - Min) / 65520 + Min)
                    data_ptr = data_ptr + 2
                Next
                Logs.Add(Temp_Log)
                ' Moves the scan to the last sample byte, so the loop's own increment resumes
                ' right after this record and its data is never rescanned for markers.
                Log_ptr = data_ptr - 1
            End If
        Next
        _Log_List = New List(Of String)
        For Each LogItem In Logs
            Dim iDate As Date = LogItem.LogDate
            For Each Dataa In LogItem.Data
                ' Builds one row per sample with the date, the time and the value, separated and
                ' padded by runs of spaces.
                _Log_List.Add(iDate.ToString("yyyy/MM/dd") & Space(15) & iDate.ToString("HH:mm:ss") & Space(17) & Dataa.ToString & Space(25 - Dataa.ToString.Length))
                ' RecordingRate is added as milliseconds between consecutive samples of the same
                ' record.
                iDate = iDate.AddMilliseconds(LogItem.RecordingRate)
            Next
        Next
    End Sub

    Public Sub Clear_Logs()
        ' Replaces the list rather than emptying it, so a list taken earlier from Get_Logs keeps
        ' its rows.
        _Log_List = New List(Of String)
    End Sub



    ''' <summary>
    ''' Returns the live list, not a copy.
    ''' </summary>
    Public ReadOnly Property Get_Logs() As List(Of String)
        Get
            Return _Log_List
        End Get
    End Property
End Class
