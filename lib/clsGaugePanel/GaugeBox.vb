''' <summary>
''' One gauge: draws Value on the face its GaugeFile (.gdf) describes, with Caption under it.
''' A file that can't be read leaves a plain text face, so the value still shows.
''' </summary>
Public Class GaugeBox
    Inherits UserControl

    ''' <summary>
    ''' Raw path as given; the getter returns it unchanged even when Resolve found the file under
    ''' another spelling or with ".gdf" added.
    ''' </summary>
    Private _gaugeFile As String
    ''' <summary>
    ''' Starts as the default definition (Text kind) and is replaced on every GaugeFile set, so the
    ''' paint code never sees Nothing here.
    ''' </summary>
    Private _definition As New GaugeDefinition
    Private _value As Double
    ''' <summary>
    ''' Nothing means the definition's caption is used; an empty string shows no caption at all.
    ''' </summary>
    Private _caption As String
    Private _imageLayout As PictureBoxSizeMode = PictureBoxSizeMode.Zoom
    ''' <summary>
    ''' Side in pixels of the face for the layouts that don't scale it: Normal, AutoSize and
    ''' CenterImage.
    ''' </summary>
    Private Const FaceSize As Integer = 200

    Public Sub New()
        MyBase.New()
        ' User painting with double buffering draws each frame off screen; ResizeRedraw repaints
        ' the whole control on every size change, which all layouts need because FaceRectangle
        ' depends on the client size.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
        Size = New Size(160, 160)
    End Sub

    ''' <summary>Path of the .gdf file; setting it loads the face.</summary>
    Public Property GaugeFile() As String
        Get
            Return _gaugeFile
        End Get
        Set(ByVal value As String)
            _gaugeFile = value
            ' Resolve returns Nothing for an empty path or one it can't find, which takes the
            ' default-definition branch below.
            Dim f As String = GaugeDefinition.Resolve(value)
            ' Any failure from Load falls back to the default definition, whose Text kind still
            ' shows the value in a plain box.
            Try
                If f Is Nothing Then
                    _definition = New GaugeDefinition
                Else
                    _definition = GaugeDefinition.Load(f)
                End If
            Catch ex As Exception
                _definition = New GaugeDefinition
            End Try
            Invalidate()
        End Set
    End Property

    Public Property Value() As Double
        Get
            Return _value
        End Get
        Set(ByVal value As Double)
            _value = value
            Invalidate()
        End Set
    End Property

    ''' <summary>Text under the face; when Nothing, the caption the gauge file gives.</summary>
    Public Property Caption() As String
        Get
            Return _caption
        End Get
        Set(ByVal value As String)
            _caption = value
            Invalidate()
        End Set
    End Property

    ''' <summary>How the face fits the box, as in a PictureBox: Normal and AutoSize draw it at 200 x 200 from the corner, CenterImage centred, StretchImage fills the box, Zoom fills it keeping its shape.</summary>
    Public Property ImageLayout() As PictureBoxSizeMode
        Get
            Return _imageLayout
        End Get
        Set(ByVal value As PictureBoxSizeMode)
            _imageLayout = value
            ' AutoSize snaps the control to the fixed face size, so the face drawn from the corner
            ' fills it exactly.
            If value = PictureBoxSizeMode.AutoSize Then Size = New Size(FaceSize, FaceSize)
            Invalidate()
        End Set
    End Property

    Public ReadOnly Property Definition() As GaugeDefinition
        Get
            Return _definition
        End Get
    End Property

    Private Function FaceRectangle() As RectangleF
        Dim area As Rectangle = ClientRectangle
        ' Padding shrinks the drawing area; width and height stay at least 1, so Zoom never gets a
        ' negative side.
        area = New Rectangle(area.X + Padding.Left, area.Y + Padding.Top, Math.Max(1, area.Width - Padding.Horizontal), Math.Max(1, area.Height - Padding.Vertical))
        Select Case _imageLayout
            Case PictureBoxSizeMode.StretchImage
                Return area
            Case PictureBoxSizeMode.CenterImage
                ' Centres a fixed 200 square; in a box smaller than 200 the offsets go negative
                ' and the edges are clipped.
                Return New RectangleF(area.X + (area.Width - FaceSize) / 2.0F, area.Y + (area.Height - FaceSize) / 2.0F, FaceSize, FaceSize)
            Case PictureBoxSizeMode.Zoom
                ' Largest square that fits: an area 300 x 200 gives s = 200, placed at x + 50.
                Dim s As Single = Math.Min(area.Width, area.Height)
                Return New RectangleF(area.X + (area.Width - s) / 2.0F, area.Y + (area.Height - s) / 2.0F, s, s)
            Case Else
                ' Normal, AutoSize and any other mode draw the fixed square from the top-left
                ' corner of the padded area.
                Return New RectangleF(area.X, area.Y, FaceSize, FaceSize)
        End Select
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Try
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim r As RectangleF = FaceRectangle()
            ' Below 8 pixels on either side nothing of the gauge is drawn.
            If r.Width < 8 OrElse r.Height < 8 Then Return
            Dim captionText As String = If(_caption, _definition.Caption)
            ' The bottom 14% is the caption strip: a face 200 high gives a 28-pixel strip and a
            ' 14-pixel bold caption font (half the strip, at least 6).
            Dim captionHeight As Single = r.Height * 0.14F
            Dim face As New RectangleF(r.X, r.Y, r.Width, r.Height - captionHeight)
            Using back As New SolidBrush(_definition.BackColor)
                ' The background covers the whole rectangle, caption strip included, while the
                ' gauge is drawn only in the part above it.
                g.FillRectangle(back, r)
            End Using
            Select Case _definition.Kind
                Case GaugeDefinition.GaugeKind.Dial
                    DrawDial(g, face, _definition.StartAngle, _definition.SweepAngle, True)
                Case GaugeDefinition.GaugeKind.Compass
                    ' The compass ignores the file's angles: a full 360 degrees from -90, which is
                    ' straight up because GDI+ angles run clockwise from 3 o'clock; numbers False
                    ' puts N E S W in place of scale values.
                    DrawDial(g, face, -90, 360, False)
                Case GaugeDefinition.GaugeKind.Bar
                    DrawBar(g, face)
                Case Else
                    DrawText(g, face)
            End Select
            Using f As New Font(Font.FontFamily, Math.Max(6.0F, captionHeight * 0.5F), FontStyle.Bold, GraphicsUnit.Pixel), b As New SolidBrush(_definition.TextColor)
                Dim sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter}
                g.DrawString(captionText, f, b, New RectangleF(r.X, r.Bottom - captionHeight, r.Width, captionHeight), sf)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Private Function ValueText() As String
        ' Rounds, then formats with the same number of decimals in the invariant culture, so the
        ' point is always ".": Decimals 1 and 12.34 give "12.3".
        Dim t As String = Math.Round(_value, _definition.Decimals).ToString("F" & _definition.Decimals, CultureInfo.InvariantCulture)
        If _definition.Unit <> "" Then t &= " " & _definition.Unit
        Return t
    End Function

    Private Function AngleOf(ByVal v As Double, ByVal start As Single, ByVal sweep As Single) As Single
        Dim d As GaugeDefinition = _definition
        ' Clamps v to Minimum..Maximum and maps it to 0..1, then along the sweep; Load and the
        ' defaults keep Maximum above Minimum, so the divisor is never zero. Defaults 135 and 270
        ' with value 50 of 0..100 give k 0.5 and 270 degrees, the top of the dial.
        Dim k As Double = (Math.Min(Math.Max(v, d.Minimum), d.Maximum) - d.Minimum) / (d.Maximum - d.Minimum)
        Return CSng(start + sweep * k)
    End Function

    Private Shared Function PointAt(ByVal c As PointF, ByVal radius As Single, ByVal angle As Single) As PointF
        ' Degrees to radians; with screen y growing downward, positive angles turn clockwise,
        ' matching DrawArc.
        Dim a As Double = angle * Math.PI / 180
        Return New PointF(CSng(c.X + radius * Math.Cos(a)), CSng(c.Y + radius * Math.Sin(a)))
    End Function

    ''' <summary>A round scale; for the compass the whole circle from north, with N E S W marked.</summary>
    Private Sub DrawDial(ByVal g As Graphics, ByVal face As RectangleF, ByVal start As Single, ByVal sweep As Single, ByVal numbers As Boolean)
        Dim d As GaugeDefinition = _definition
        ' The dial's diameter is 92% of the face's smaller side, centred in the face.
        Dim s As Single = Math.Min(face.Width, face.Height) * 0.92F
        Dim c As New PointF(face.X + face.Width / 2, face.Y + face.Height / 2)
        Dim rad As Single = s / 2
        Dim circle As New RectangleF(c.X - rad, c.Y - rad, s, s)
        Using b As New SolidBrush(d.FaceColor), p As New Pen(d.TextColor, Math.Max(1.0F, s / 100))
            g.FillEllipse(b, circle)
            g.DrawEllipse(p, circle)
        End Using
        Dim band As Single = rad * 0.1F
        For Each cr As GaugeDefinition.ColorRange In d.Ranges
            Dim a1 As Single = AngleOf(cr.From, start, sweep), a2 As Single = AngleOf(cr.To, start, sweep)
            ' Range ends are clamped to the scale, so a range lying wholly outside it, or given
            ' reversed, has zero or negative sweep and is skipped.
            If a2 - a1 <= 0 Then Continue For
            Using p As New Pen(cr.Color, band)
                Dim br As Single = rad * 0.82F
                ' The band sits at 82% of the radius with a pen 10% of the radius wide, under the
                ' tick ring that runs out to 92%.
                g.DrawArc(p, c.X - br, c.Y - br, br * 2, br * 2, a1, a2 - a1)
            End Using
        Next
        ' Number of subdivisions of the scale: the defaults give 10 x 5 = 50, with a major tick
        ' every fifth.
        Dim steps As Integer = d.MajorTicks * d.MinorTicks
        Using major As New Pen(d.TextColor, Math.Max(1.0F, s / 80)), minor As New Pen(d.TextColor, Math.Max(1.0F, s / 200)),
              f As New Font(Font.FontFamily, Math.Max(6.0F, s * 0.06F), FontStyle.Regular, GraphicsUnit.Pixel), tb As New SolidBrush(d.TextColor)
            Dim sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
            ' On a full circle the last tick would fall on the first, so it is dropped: the
            ' compass draws 50 ticks 7.2 degrees apart, a 270-degree dial 51.
            Dim last As Integer = If(sweep >= 360, steps - 1, steps)
            For i As Integer = 0 To last
                Dim a As Single = start + sweep * i / steps
                Dim isMajor As Boolean = (i Mod d.MinorTicks = 0)
                g.DrawLine(If(isMajor, major, minor), PointAt(c, rad * If(isMajor, 0.78F, 0.84F), a), PointAt(c, rad * 0.92F, a))
                If isMajor AndAlso numbers Then
                    ' Value at major tick i: with the defaults, i = 25 gives 0 + 100 * 25 / 50 =
                    ' 50, printed with at most two decimals.
                    Dim v As Double = d.Minimum + (d.Maximum - d.Minimum) * i / steps
                    g.DrawString(v.ToString("0.##", CultureInfo.InvariantCulture), f, tb, PointAt(c, rad * 0.64F, a), sf)
                End If
            Next
            If Not numbers Then
                Dim marks() As String = {"N", "E", "S", "W"}
                For i As Integer = 0 To 3
                    g.DrawString(marks(i), f, tb, PointAt(c, rad * 0.64F, -90 + 90 * i), sf)
                Next
            End If
            Using vf As New Font(Font.FontFamily, Math.Max(6.0F, s * 0.09F), FontStyle.Bold, GraphicsUnit.Pixel)
                ' The numeric readout sits below the centre, at 45% of the radius, inside the
                ' dial.
                g.DrawString(ValueText(), vf, tb, New PointF(c.X, c.Y + rad * 0.45F), sf)
            End Using
        End Using
        ' A dial clamps the needle to the scale; a compass wraps the value into 0..360 first, so
        ' -30 becomes 330 and the needle points at -90 + 330 = 240 degrees, up and to the left.
        Dim needleAngle As Single = If(numbers, AngleOf(_value, start, sweep), CSng(-90 + ((_value Mod 360) + 360) Mod 360))
        Using np As New Pen(d.NeedleColor, Math.Max(2.0F, s / 40)) With {.EndCap = LineCap.ArrowAnchor}, hub As New SolidBrush(d.NeedleColor)
            g.DrawLine(np, c, PointAt(c, rad * 0.72F, needleAngle))
            g.FillEllipse(hub, c.X - s / 30, c.Y - s / 30, s / 15, s / 15)
        End Using
    End Sub

    ''' <summary>An upright column filled from Min to the value.</summary>
    Private Sub DrawBar(ByVal g As Graphics, ByVal face As RectangleF)
        Dim d As GaugeDefinition = _definition
        ' The column takes the middle 24% of the width and runs from 8% to 80% of the height,
        ' leaving room for labels on the right and the value text below.
        Dim bar As New RectangleF(face.X + face.Width * 0.38F, face.Y + face.Height * 0.08F, face.Width * 0.24F, face.Height * 0.72F)
        Using b As New SolidBrush(d.FaceColor), p As New Pen(d.TextColor, 1)
            g.FillRectangle(b, bar)
            ' Same clamped fraction as AngleOf; the fill rises from the bottom by that share, so k
            ' 0.25 of a 144-pixel column fills 36 pixels.
            Dim k As Double = (Math.Min(Math.Max(_value, d.Minimum), d.Maximum) - d.Minimum) / (d.Maximum - d.Minimum)
            Dim h As Single = CSng(bar.Height * k)
            Using fill As New SolidBrush(d.NeedleColor)
                g.FillRectangle(fill, bar.X, bar.Bottom - h, bar.Width, h)
            End Using
            g.DrawRectangle(p, bar.X, bar.Y, bar.Width, bar.Height)
            Using f As New Font(Font.FontFamily, Math.Max(6.0F, face.Height * 0.05F), FontStyle.Regular, GraphicsUnit.Pixel), tb As New SolidBrush(d.TextColor)
                ' MajorTicks + 1 labels from Minimum at the bottom to Maximum at the top; Load
                ' keeps MajorTicks at least 1, so the division is safe.
                For i As Integer = 0 To d.MajorTicks
                    Dim y As Single = bar.Bottom - bar.Height * i / d.MajorTicks
                    g.DrawLine(p, bar.Right, y, bar.Right + bar.Width * 0.25F, y)
                    Dim v As Double = d.Minimum + (d.Maximum - d.Minimum) * i / d.MajorTicks
                    g.DrawString(v.ToString("0.##", CultureInfo.InvariantCulture), f, tb, bar.Right + bar.Width * 0.3F, y - f.Height / 2)
                Next
                Dim sf As New StringFormat With {.Alignment = StringAlignment.Center}
                ' Value text in a strip 15% of the face height just below the column.
                g.DrawString(ValueText(), f, tb, New RectangleF(face.X, bar.Bottom + 2, face.Width, face.Height * 0.15F), sf)
            End Using
        End Using
    End Sub

    ''' <summary>The value alone, in large digits.</summary>
    Private Sub DrawText(ByVal g As Graphics, ByVal face As RectangleF)
        Dim d As GaugeDefinition = _definition
        ' The value box spans 84% of the width and the middle half of the height; its font is 16%
        ' of the face height.
        Dim box As New RectangleF(face.X + face.Width * 0.08F, face.Y + face.Height * 0.25F, face.Width * 0.84F, face.Height * 0.5F)
        Using b As New SolidBrush(d.FaceColor), p As New Pen(d.TextColor, 1), f As New Font(Font.FontFamily, Math.Max(6.0F, face.Height * 0.16F), FontStyle.Bold, GraphicsUnit.Pixel), tb As New SolidBrush(d.TextColor)
            g.FillRectangle(b, box)
            g.DrawRectangle(p, box.X, box.Y, box.Width, box.Height)
            Dim sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
            g.DrawString(ValueText(), f, tb, box, sf)
        End Using
    End Sub
End Class
