' Draws a circular wind dial into a bitmap and shows it in PictureBox1. Each property setter
' stores its value and calls _redraw, which requests a bitmap sized to the picture box's client
' area from GetFrame and disposes the previous image; load and resize also redraw. GetFrame
' positions every shape through _rotate, so all angles are headings clockwise from the top. It
' paints in layers: ring segments, runway, wind arrow, translucent centre disc, then labels and
' readouts.
Option Compare Text
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Public Class RVR1
    '--------------- Properties

    'Numbers
    Private _steps As Single = 30
    ''' <summary>
    ''' Degrees between ring labels, used as the label loop's negative step: 30 gives labels at 360,
    ''' 330, ... 30.
    ''' </summary>
    Public Property P_Steps() As Single
        Get
            Return _steps
        End Get
        Set(ByVal value As Single)
            _steps = value
            _redraw()
        End Set
    End Property

    Private _scale As SByte = -1
    ''' <summary>
    ''' Power of ten applied to label angles; the label digit count is 3 plus this value, so it must
    ''' stay between -3 and 3 for the Substring in GetFrame.
    ''' </summary>
    Public Property P_Scale() As SByte
        Get
            Return _scale
        End Get
        Set(ByVal value As SByte)
            _scale = value
            _redraw()
        End Set
    End Property

    'Graph settings
    Private _pegWidth As Single = 10
    ''' <summary>
    ''' Angular width of each ring segment; rounded to an Integer it is also the loop step, so the
    ''' segments tile the ring.
    ''' </summary>
    Public Property P_PegWidth() As Single
        Get
            Return _pegWidth
        End Get
        Set(ByVal value As Single)
            _pegWidth = value
            _redraw()
        End Set
    End Property

    Private _min10m As Single
    ''' <summary>
    ''' A segment is in a band when its angle i lies in [min, max] with no wrap past 360; the 2m
    ''' band is tested first and wins where the two overlap.
    ''' </summary>
    Public Property P_Min10m() As Single
        Get
            Return _min10m
        End Get
        Set(ByVal value As Single)
            _min10m = value
            _redraw()
        End Set
    End Property

    Private _max10m As Single
    Public Property P_Max10m() As Single
        Get
            Return _max10m
        End Get
        Set(ByVal value As Single)
            _max10m = value
            _redraw()
        End Set
    End Property

    Private _min2m As Single
    Public Property P_Min2m() As Single
        Get
            Return _min2m
        End Get
        Set(ByVal value As Single)
            _min2m = value
            _redraw()
        End Set
    End Property

    Private _max2m As Single
    Public Property P_Max2m() As Single
        Get
            Return _max2m
        End Get
        Set(ByVal value As Single)
            _max2m = value
            _redraw()
        End Set
    End Property

    Private _direction As Single
    Public Property P_Direction() As Single
        Get
            Return _direction
        End Get
        Set(ByVal value As Single)
            _direction = value
            _redraw()
        End Set
    End Property

    Private _speed As Single
    Public Property P_Speed() As Single
        Get
            Return _speed
        End Get
        Set(ByVal value As Single)
            _speed = value
            _redraw()
        End Set
    End Property

    Private _runwayDirection As Single
    Public Property P_RunwayDirection() As Single
        Get
            Return _runwayDirection
        End Get
        Set(ByVal value As Single)
            _runwayDirection = value
            _redraw()
        End Set
    End Property

    Private _profile As Drawing.Color
    Public Property P_Profile() As Drawing.Color
        Get
            Return _profile
        End Get
        Set(ByVal value As Drawing.Color)
            _profile = value
            _redraw()
        End Set
    End Property

    '--------------- Functions

    Private Function _rotate(ByVal x As Single, ByVal y As Single, ByVal Xc As Single, ByVal Yc As Single, ByVal a As Single) As PointF
        ' Maps local (x, y), with y pointing outward, onto the screen turned by a degrees: x = 0,
        ' y = r gives (Xc, Yc - r) at a = 0 and (Xc + r, Yc) at a = 90.
        Dim a2 As Single = a * Math.PI / 180
        Dim rr As New PointF(Xc + x * Math.Cos(a2) + y * Math.Sin(a2), Yc + x * Math.Sin(a2) - y * Math.Cos(a2))
        Return rr
    End Function

    ''' <summary>
    ''' Returns a new bitmap the caller must dispose; every size is a fraction of a radius just
    ''' under half the smaller side.
    ''' </summary>
    Public Function GetFrame(ByVal width As Integer, ByVal height As Integer) As Bitmap
        Dim b1 As New Bitmap(width, height)
        Dim mainCircleradius As Single = Math.Min(width, height) * 0.48
        Dim x As Single = width / 2
        Dim y As Single = height / 2
        Dim g As Graphics = Graphics.FromImage(b1)
        g.TextRenderingHint = TextRenderingHint.AntiAlias
        g.SmoothingMode = SmoothingMode.AntiAlias

        Dim fillColor As New SolidBrush(Color.White)
        g.FillRectangle(fillColor, 0, 0, width, height)

        Dim c As New Pen(Color.Gray)

        ' Radial spans: plain segments 0.80 to 0.85, 10m segments 0.76 to 0.85, 2m segments 0.73
        ' to 0.85; labels at 0.95.
        Dim peg10inside As Single = mainCircleradius * 0.95
        Dim peg10side As Single = mainCircleradius * 0.8

        Dim peg2inside As Single = mainCircleradius * 0.85
        Dim peg2side As Single = mainCircleradius * 0.76

        Dim pegRunwayBase As Single = mainCircleradius * 0.73
        Dim pegRunwayTop As Single = mainCircleradius * 0.65
        Dim pegRunwayWidth As Single = mainCircleradius * 0.62
        Dim pegRunwayWidth2 As Single = mainCircleradius * 0.52

        Dim pegDirectionBase As Single = mainCircleradius * 0.76
        Dim pegDirectionTop As Single = mainCircleradius * 0.62

        Dim circle As Single = mainCircleradius * 0.3

        Dim rectHWidth As Single = mainCircleradius * 0.1
        Dim rectSpace As Single = mainCircleradius * 0.045
        Dim rectVWidth As Single = mainCircleradius * 0.025
        Dim fStep As Integer = P_PegWidth

        For i As Integer = 0 To 359 Step fStep
            Dim p1 As Single = peg10side
            Dim p2 As Single = peg2inside
            If i >= P_Min2m And i <= P_Max2m Then
                p1 = peg2inside
                p2 = pegRunwayBase
                fillColor.Color = Color.FromArgb(255, 0, 180, 255) 'lighter blue
            ElseIf i >= P_Min10m And i <= P_Max10m Then
                p1 = peg2inside
                p2 = peg2side
                fillColor.Color = Color.FromArgb(255, 0, 60, 255) 'darker blue
            Else
                fillColor.Color = Color.LightGray
            End If

            ' Edges sit half a width either side of i, pulled in 1 degree: with width 10 and i =
            ' 20 the segment spans 16 to 24, leaving 2-degree gaps.
            Dim p1i As PointF = _rotate(0, p1, x, y, i - P_PegWidth / 2 + 1)
            Dim p1o As PointF = _rotate(0, p2, x, y, i - P_PegWidth / 2 + 1)
            Dim p2o As PointF = _rotate(0, p2, x, y, i + P_PegWidth / 2 - 1)
            Dim p2i As PointF = _rotate(0, p1, x, y, i + P_PegWidth / 2 - 1)

            g.FillPolygon(fillColor, New PointF() {p1i, p1o, p2o, p2i})
        Next
        fillColor.Color = Color.FromArgb(160, 160, 160)

        'Runway image
        If True Then
            Dim r1 As PointF = _rotate(-rectHWidth, pegRunwayTop, x, y, P_RunwayDirection)
            Dim r2 As PointF = _rotate(rectHWidth, pegRunwayTop, x, y, P_RunwayDirection)
            ' Rotating by 180 also mirrors x, so r4 lands on the +x side; ordering r1, r2, r4, r3
            ' keeps the rectangle from crossing into a bow-tie.
            Dim r4 As PointF = _rotate(-rectHWidth, pegRunwayTop, x, y, P_RunwayDirection + 180)
            Dim r3 As PointF = _rotate(rectHWidth, pegRunwayTop, x, y, P_RunwayDirection + 180)
            g.FillPolygon(fillColor, New PointF() {r1, r2, r4, r3})

            fillColor.Color = Color.White
            ' Four bars, each rectVWidth wide and centred in a rectSpace slot from -2*rectSpace to
            ' 2*rectSpace; at radius 100 they span -8 to -5.5, -3.5 to -1, 1 to 3.5 and 5.5 to 8.
            For i As Single = -rectSpace * 2 To rectSpace Step rectSpace
                Dim r5 As PointF = _rotate(i + ((rectSpace - rectVWidth) / 2), pegRunwayWidth, x, y, P_RunwayDirection)
                Dim r6 As PointF = _rotate(i + ((rectSpace - rectVWidth) / 2), pegRunwayWidth2, x, y, P_RunwayDirection)
                Dim r7 As PointF = _rotate(i + ((rectSpace - rectVWidth) / 2) + rectVWidth, pegRunwayWidth2, x, y, P_RunwayDirection)
                Dim r8 As PointF = _rotate(i + ((rectSpace - rectVWidth) / 2) + rectVWidth, pegRunwayWidth, x, y, P_RunwayDirection)

                g.FillPolygon(fillColor, New PointF() {r5, r6, r7, r8})
            Next

            'Wind Direction Image
            Dim Wind1 As PointF = _rotate(0, pegDirectionBase, x, y, P_Direction)
            ' Arrow: Wind1 is the tip at the heading, these two are barbs 9 degrees either side
            ' and further in, and Wind4 is the tail opposite.
            Dim Wind2 As PointF = _rotate(0, pegDirectionTop, x, y, P_Direction + 9)
            Dim Wind4 As PointF = _rotate(0, pegDirectionBase, x, y, P_Direction + 180)
            Dim Wind3 As PointF = _rotate(0, pegDirectionTop, x, y, P_Direction - 9)

            fillColor.Color = Color.FromArgb(255, 230, 170)
            g.FillPolygon(fillColor, New PointF() {Wind1, Wind2, Wind4, Wind3})
            c.Color = Color.FromArgb(220, 180, 80)
            c.Width = 1
            g.DrawPolygon(c, New PointF() {Wind1, Wind2, Wind4, Wind3})
        End If

        ' Alpha 220 lets the runway and arrow show faintly behind the readouts.
        fillColor.Color = Color.FromArgb(220, Color.White)
        g.FillEllipse(fillColor, (x - circle), (y - circle), (circle * 2), (circle * 2))
        c.Color = Color.Gray
        c.Width = 1
        g.DrawEllipse(c, (x - circle), (y - circle), (circle * 2), (circle * 2))

        Dim sf1 As New StringFormat
        sf1.Alignment = StringAlignment.Center
        sf1.LineAlignment = StringAlignment.Center

        Dim font1 As New Font("tahoma", mainCircleradius * 0.1)
        fillColor.Color = Color.Black
        ' P_Scale = -1 divides by 10 and formats with "00", so 360 prints 36 and 30 prints 03; the
        ' loop stops at 1 so 0 never repeats 360.
        For i As Integer = 360 To 1 Step -P_Steps
            Dim p As PointF = _rotate(0, peg10inside, x, y, i)
            g.DrawString(Format(i * 10 ^ P_Scale, "000000".Substring(0, 3 + P_Scale)), font1, fillColor, p, sf1)
        Next
        font1.Dispose()

        Dim font2 As New Font("tahoma", mainCircleradius * 0.18)
        Dim mDistance As Single = mainCircleradius * 0.12

        fillColor.Color = Color.DarkBlue
        ' Heading above centre, speed below; a heading of 0 displays as 360.
        g.DrawString(Format(IIf(P_Direction = 0, 360, P_Direction), "000"), font2, fillColor, x, y - mDistance, sf1)
        g.DrawString(P_Speed, font2, fillColor, x, y + mDistance, sf1)
        font2.Dispose()

        sf1.Dispose()

        c.Dispose()
        fillColor.Dispose()
        g.Dispose()
        Return b1
    End Function

    Private Sub _redraw()
        ' The Bitmap constructor throws on a zero dimension, so drawing waits until the box has
        ' area.
        If PictureBox1.ClientSize.Width < 1 OrElse PictureBox1.ClientSize.Height < 1 Then Return
        Dim oldImage As Image = PictureBox1.Image
        PictureBox1.Image = GetFrame(PictureBox1.ClientSize.Width, PictureBox1.ClientSize.Height)
        ' Disposing only after the swap keeps the box from ever holding a disposed image.
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub
    '------------ Control events


    Private Sub RVR1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Bitmaps match the client size, so load and each resize redraw.
        _redraw()
    End Sub

    Private Sub PictureBox1_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.SizeChanged
        _redraw()
    End Sub


End Class
