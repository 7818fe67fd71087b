''' <summary>
''' Holds one cloud entry as six string properties, set either by the full constructor or after
''' building with the empty one. The full constructor takes amount before type, which differs from
''' the order the properties are declared in.
''' </summary>
Public Class clsCloud
    Property BandNo() As String
    Property ParallelID() As String
    Property CloudType() As String
    Property CloudHeight() As String
    Property CloudAmount() As String
    Property VerticalVisibility() As String
    Sub New(ByVal BandNo As String, ByVal ParallelID As String, ByVal CloudAmount As String, ByVal CloudType As String, ByVal CloudHeight As String, ByVal VerticalVisibility As String)
        Me.BandNo = BandNo
        Me.ParallelID = ParallelID
        Me.CloudType = CloudType
        Me.CloudAmount = CloudAmount
        Me.CloudHeight = CloudHeight
        Me.VerticalVisibility = VerticalVisibility
    End Sub
    Sub New()

    End Sub
End Class
