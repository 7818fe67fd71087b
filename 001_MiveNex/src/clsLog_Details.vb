' Keeps a list of log strings that callers reset with Clear_Logs and read through Get_Logs, which
' returns Nothing until Clear_Logs has run once.
Option Compare Text


Public Class clsLog_Details
    Structure Log
        Dim LogDate As Date
        Dim RecordingRate As Integer
        Dim LogQuantity As Integer
        Dim Data As List(Of Single)
    End Structure

    Private Logs As List(Of Log)

    Private Log_Bytes As List(Of Byte)


    Private _Log_List As List(Of String)
    Public Sub Clear_Logs()
        ' Replaces the list instead of emptying it, so a list taken earlier from Get_Logs keeps
        ' its old entries.
        _Log_List = New List(Of String)
    End Sub
    Public ReadOnly Property Get_Logs As List(Of String)
        Get
            Return _Log_List
        End Get
    End Property

End Class
