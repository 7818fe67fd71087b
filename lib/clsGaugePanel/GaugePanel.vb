''' <summary>
''' A panel of gauges, one per sensor, found again by the name they were added with. AutoZoom
''' sizes the gauges so all fit the panel; without it they keep a fixed size (twice as large
''' when Zoom is set) and the panel scrolls.
''' </summary>
Public Class GaugePanel
    Inherits Panel

    Public Event ItemClick(ByVal gauge As GaugeBox, ByVal caption As String, ByVal index As Integer, ByVal e As EventArgs)

    Private ReadOnly _gauges As New List(Of GaugeBox)
    Private _autoZoom As Boolean = True
    Private _zoom As Boolean
    Private Const GaugeSize As Integer = 150

    Public Sub New()
        MyBase.New()
        AutoScroll = True
        DoubleBuffered = True
    End Sub

    Public Property AutoZoom() As Boolean
        Get
            Return _autoZoom
        End Get
        Set(ByVal value As Boolean)
            _autoZoom = value
            AutoScroll = Not value
            ArrangeGauges()
        End Set
    End Property

    Public Property Zoom() As Boolean
        Get
            Return _zoom
        End Get
        Set(ByVal value As Boolean)
            _zoom = value
            ArrangeGauges()
        End Set
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Return _gauges.Count
        End Get
    End Property

    ''' <summary>The gauge added under this name (case ignored), or Nothing.</summary>
    Public Function Gauge(ByVal name As String) As GaugeBox
        For Each g As GaugeBox In _gauges
            If String.Equals(g.Caption, name, StringComparison.OrdinalIgnoreCase) Then Return g
        Next
        Return Nothing
    End Function

    ''' <summary>Adds a gauge drawn from gdfFile, captioned and found by name.</summary>
    Public Function Add(ByVal gdfFile As String, ByVal name As String) As GaugeBox
        Dim g As New GaugeBox
        g.Caption = name
        g.Name = name
        g.GaugeFile = gdfFile
        g.ImageLayout = PictureBoxSizeMode.Zoom
        AddHandler g.Click, AddressOf Gauge_Click
        _gauges.Add(g)
        Controls.Add(g)
        ArrangeGauges()
        Return g
    End Function

    Private Sub Gauge_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim g As GaugeBox = CType(sender, GaugeBox)
        RaiseEvent ItemClick(g, g.Caption, _gauges.IndexOf(g), e)
    End Sub

    Protected Overrides Sub OnResize(ByVal eventargs As EventArgs)
        MyBase.OnResize(eventargs)
        ArrangeGauges()
    End Sub

    ''' <summary>Lays the gauges out in rows, right to left when the panel is right to left.</summary>
    Private Sub ArrangeGauges()
        If _gauges.Count = 0 Then Return
        Dim area As Rectangle = ClientRectangle
        Dim size As Integer
        Dim cols As Integer
        If _autoZoom Then
            ' The largest square size at which every gauge fits the panel.
            size = 16
            For c As Integer = 1 To _gauges.Count
                Dim rows As Integer = CInt(Math.Ceiling(_gauges.Count / c))
                Dim s As Integer = Math.Min(area.Width \ c, area.Height \ rows)
                If s > size Then size = s : cols = c
            Next
            If cols = 0 Then cols = Math.Max(1, area.Width \ size)
        Else
            size = If(_zoom, GaugeSize * 2, GaugeSize)
            cols = Math.Max(1, area.Width \ size)
        End If
        Dim origin As Point = If(AutoScroll, AutoScrollPosition, Point.Empty)
        For i As Integer = 0 To _gauges.Count - 1
            Dim col As Integer = i Mod cols, row As Integer = i \ cols
            Dim x As Integer = If(RightToLeft = RightToLeft.Yes, area.Width - (col + 1) * size, col * size)
            _gauges(i).Bounds = New Rectangle(origin.X + x, origin.Y + row * size, size, size)
        Next
    End Sub
End Class
