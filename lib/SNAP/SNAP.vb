''' <summary>
''' One frame of the S.N.A.P. serial protocol: SYNC, HDB2, HDB1, destination address bytes,
''' source address bytes, data bytes, check sum. The address and data lists keep the order the
''' bytes have on the line; data bytes are handed over from last to first.
''' </summary>
Public Class SNAP
    Public SYNC As Byte = &H54
    Public HDB2 As Byte
    Public HDB1 As Byte
    Public Check_Sum As Byte
    Public ReadOnly DAB1 As New List(Of Byte)
    Public ReadOnly SAB1 As New List(Of Byte)
    Public ReadOnly DB1 As New List(Of Byte)

    Public Sub Set_DAB1(ByVal b As Byte)
        DAB1.Add(b)
    End Sub

    Public Sub Set_SAB1(ByVal b As Byte)
        SAB1.Add(b)
    End Sub

    Public Sub Set_DB1(ByVal b As Byte)
        DB1.Insert(0, b)
    End Sub

    ''' <summary>
    ''' The check sum is the low byte of the sum of every byte after SYNC.
    ''' </summary>
    Public Sub Calculate_Check_sum()
        Dim Sum As Integer = CInt(HDB2) + HDB1
        For Each b As Byte In DAB1
            Sum += b
        Next
        For Each b As Byte In SAB1
            Sum += b
        Next
        For Each b As Byte In DB1
            Sum += b
        Next
        Check_Sum = CByte(Sum And &HFF)
    End Sub
End Class
