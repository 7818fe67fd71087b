' Draws a runway diagram labelled with wind values into a bitmap and shows it in PictureBox1. Each
' property setter stores its value and calls _redraw, which swaps in a fresh GetFrame bitmap at
' the client size and disposes the old one; load and resize also redraw. GetFrame turns every
' shape by P_RunwayDirection through _rotate. It paints the runway, its threshold bars, four
' markers with their values, then the title.
Option Compare Text
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Public Class RVR2

    '----------- Properties
    'text setting
    Private _title As String
    ''' <summary>
    ''' Caption drawn at the frame's top-left corner.
    ''' </summary>
    Public Property P_Title() As String
        Get
            Return _title
        End Get
        Set(ByVal value As String)
            _title = value
            _redraw()
        End Set
    End Property

    'Variables
    Private _runwayDirection As Single
    ''' <summary>
    ''' Heading clockwise from the top for the runway and markers: the tail marker sits on it, and
    ''' the left, head and right markers at +90, +180 and +270.
    ''' </summary>
    Public Property P_RunwayDirection() As Single
        Get
            Return _runwayDirection
        End Get
        Set(ByVal value As Single)
            _runwayDirection = value
            _redraw()
        End Set
    End Property

    Private _left As Single
    ''' <summary>
    ''' P_Left, P_Right, P_Head and P_Tail are only printed after a prefix, never used for geometry.
    ''' </summary>
    Public Property P_Left() As Single
        Get
            Return _left
        End Get
        Set(ByVal value As Single)
            _left = value
            _redraw()
        End Set
    End Property

    Private _right As Single
    Public Property P_Right() As Single
        Get
            Return _right
        End Get
        Set(ByVal value As Single)
            _right = value
            _redraw()
        End Set
    End Property

    Private _head As Single
    Public Property P_Head() As Single
        Get
            Return _head
        End Get
        Set(ByVal value As Single)
            _head = value
            _redraw()
        End Set
    End Property

    Private _tail As Single
    Public Property P_Tail() As Single
        Get
            Return _tail
        End Get
        Set(ByVal value As Single)
            _tail = value
            _redraw()
        End Set
    End Property

    '---------- Functions

    Private Function _rotate(ByVal x As Single, ByVal y As Single, ByVal Xc As Single, ByVal Yc As Single, ByVal a As Single) As PointF
        ' Maps local (x, y), with y pointing outward, onto the screen turned by a degrees; a = 0
        ' points up, a = 90 points right.
        Dim a2 As Single = a * Math.PI / 180
        Dim rr As New PointF(Xc + x * Math.Cos(a2) + y * Math.Sin(a2), Yc + x * Math.Sin(a2) - y * Math.Cos(a2))
        Return rr
    End Function

    Public Function GetFrame(ByVal width As Integer, ByVal height As Integer) As Bitmap
        ' Clamping to 1 pixel keeps the Bitmap constructor from throwing on a collapsed control,
        ' so _redraw needs no size check.
        width = Math.Max(width, 1)
        height = Math.Max(height, 1)
        Dim b1 As New Bitmap(width, height)
        Dim MainCircleRadius As Single = Math.Min(width, height) * 0.55
        Dim x As Single = width / 2
        Dim y As Single = height / 2
        Dim g As Graphics = Graphics.FromImage(b1)
        g.TextRenderingHint = TextRenderingHint.AntiAlias
        g.SmoothingMode = SmoothingMode.AntiAlias

        Dim FillColor As New SolidBrush(Color.White)
        g.FillRectangle(FillColor, 0, 0, width, height)

        Dim lineColor As New Pen(Color.Gray)

        Dim pegTop As Single = MainCircleRadius * 0.5
        ' The far end reaches 2 radii, 1.1 times the smaller side, past the centre, so on a square
        ' frame the runway runs off the edge.
        Dim pegBottom As Single = MainCircleRadius * 2
        Dim pegRunwayBase As Single = MainCircleRadius * 0.4
        Dim pegRunwayTop As Single = MainCircleRadius * 0.07
        Dim pegRunwayInside As Single = MainCircleRadius * 0.1
        Dim pegRunwayCenter As Single = MainCircleRadius * 0.3
        Dim pegDirectionBase As Single = MainCircleRadius * 0.5

        Dim rectHWidth As Single = MainCircleRadius * 0.25
        Dim rectSpace As Single = MainCircleRadius * 0.12
        Dim rectVWidth As Single = MainCircleRadius * 0.055
        ' Half the triangle base: (0.3 - 0.1) * 0.5 = 0.1 radius, so each marker is as wide as it
        ' is tall.
        Dim pegRunwayWidth As Single = (pegRunwayCenter - pegRunwayInside) * 0.5
        Dim r1 As PointF = _rotate(rectHWidth, pegTop, x, y, P_RunwayDirection)
        Dim r2 As PointF = _rotate(-rectHWidth, pegTop, x, y, P_RunwayDirection)
        ' Rotating by 180 mirrors x, so r3 lands beside r2 on the -x side and r1, r2, r3, r4 trace
        ' the perimeter.
        Dim r3 As PointF = _rotate(rectHWidth, pegBottom, x, y, P_RunwayDirection + 180)
        Dim r4 As PointF = _rotate(-rectHWidth, pegBottom, x, y, P_RunwayDirection + 180)
        fillColor.Color = Color.FromArgb(160, 160, 160)
        g.FillPolygon(fillColor, New PointF() {r1, r2, r3, r4})

        fillColor.Color = Color.White
        ' Four bars between radii 0.07 and 0.4, each centred in a rectSpace slot so the set is
        ' symmetric about the centreline.
        For i As Single = -rectSpace * 2 To rectSpace Step rectSpace
            r1 = _rotate(i + ((rectSpace - rectVWidth) / 2), pegRunwayBase, x, y, P_RunwayDirection)
            r2 = _rotate(i + ((rectSpace - rectVWidth) / 2) + rectVWidth, pegRunwayBase, x, y, P_RunwayDirection)
            r3 = _rotate(i + ((rectSpace - rectVWidth) / 2) + rectVWidth, pegRunwayTop, x, y, P_RunwayDirection)
            r4 = _rotate(i + ((rectSpace - rectVWidth) / 2), pegRunwayTop, x, y, P_RunwayDirection)

            g.FillPolygon(fillColor, New PointF() {r1, r2, r3, r4})
        Next

        Dim sf1 As New StringFormat
        sf1.Alignment = StringAlignment.Center
        sf1.LineAlignment = StringAlignment.Center

        Dim font1 As New Font("tahoma", MainCircleRadius * 0.15)
        For i As Integer = 1 To 4
            'black triangles
            r1 = _rotate(0, pegRunwayInside, x, y, P_RunwayDirection + (i - 1) * 90)
            ' Triangle apex sits 0.1 radius from the centre with its base at 0.3, turned another
            ' 90 degrees each pass.
            r2 = _rotate(pegRunwayWidth, pegRunwayCenter, x, y, P_RunwayDirection + (i - 1) * 90)
            r3 = _rotate(-pegRunwayWidth, pegRunwayCenter, x, y, P_RunwayDirection + (i - 1) * 90)
            fillColor.Color = Color.Black
            g.FillPolygon(fillColor, New PointF() {r1, r2, r3})

            'text
            Dim t As PointF = _rotate(0, pegDirectionBase, x, y, P_RunwayDirection + (i - 1) * 90)
            ' Choose is 1-based, pairing - with P_Tail, L with P_Left, + with P_Head and R with
            ' P_Right; black copies one pixel off diagonally outline the white text drawn last.
            g.DrawString(Choose(i, "-", "L", "+", "R") & Choose(i, P_Tail, P_Left, P_Head, P_Right), font1, fillColor, t.X - 1, t.Y - 1, sf1)
            g.DrawString(Choose(i, "-", "L", "+", "R") & Choose(i, P_Tail, P_Left, P_Head, P_Right), font1, fillColor, t.X - 1, t.Y + 1, sf1)
            g.DrawString(Choose(i, "-", "L", "+", "R") & Choose(i, P_Tail, P_Left, P_Head, P_Right), font1, fillColor, t.X + 1, t.Y - 1, sf1)
            g.DrawString(Choose(i, "-", "L", "+", "R") & Choose(i, P_Tail, P_Left, P_Head, P_Right), font1, fillColor, t.X + 1, t.Y + 1, sf1)

            fillColor.Color = Color.White
            g.DrawString(Choose(i, "-", "L", "+", "R") & Choose(i, P_Tail, P_Left, P_Head, P_Right), font1, fillColor, t, sf1)
        Next
        font1.Dispose()

        Dim font2 As New Font("tahoma", MainCircleRadius * 0.2)
        'background text
        fillColor.Color = Color.White
        ' Reverse outline: white copies offset by a pixel, then black text on top.
        g.DrawString(P_Title, font2, fillColor, -1, -1)
        g.DrawString(P_Title, font2, fillColor, -1, 1)
        g.DrawString(P_Title, font2, fillColor, 1, -1)
        g.DrawString(P_Title, font2, fillColor, 1, 1)
        fillColor.Color = Color.Black
        g.DrawString(P_Title, font2, fillColor, 0, 0)

        sf1.Dispose()

        font2.Dispose()

        lineColor.Dispose()
        fillColor.Dispose()
        g.Dispose()
        Return b1
    End Function

    Private Sub _redraw()
        ' Disposing only after the swap keeps the box from ever holding a disposed image.
        Dim oldImage As Image = PictureBox1.Image
        PictureBox1.Image = GetFrame(PictureBox1.ClientSize.Width, PictureBox1.ClientSize.Height)
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub
    '------------ Control events


    Private Sub RVR2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _redraw()
    End Sub

    Private Sub PictureBox1_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.SizeChanged
        _redraw()
    End Sub
End Class
