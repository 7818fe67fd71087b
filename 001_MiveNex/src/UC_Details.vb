' Renders a vertical stack of title/value rows into a bitmap and shows it in PictureBox1. Adding,
' removing or clearing CLS_Detail entries, changing RTL or Gap, and every resize of the picture
' box all call _redraw. _redraw asks GetFrame for a new bitmap at the box's client size and
' disposes the old one. GetFrame splits the height evenly among the rows and draws each row as a
' rounded box with a coloured title section, on the left or on the right when RTL is set.
Option Compare Text

Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Public Class UC_Details

    ''' <summary>
    ''' Holds one row's text and styling. Each instance makes its own brushes, and a Nothing Font
    ''' makes GetFrame use a Tahoma font scaled to the row height.
    ''' </summary>
    Public Class CLS_Detail
        Public Title As String
        Public TitleForeColor As Brush = New SolidBrush(Color.White)
        Public TitleBackColor As Brush = New SolidBrush(Color.SkyBlue)
        Public Value As String
        Public ValueForeColor As Brush = New SolidBrush(Color.DarkBlue)
        Public ValueBackColor As Brush = New SolidBrush(Color.WhiteSmoke)
        ''' <summary>
        ''' Corner radius in pixels; each corner arc is drawn in a square twice this size.
        ''' </summary>
        Public BorderRoundness As Single = 5
        Public BorderThickness As Single = 3
        Public BorderBrush As Brush = New SolidBrush(Color.DarkBlue)
        ''' <summary>
        ''' Fraction of the row width given to the title section; for example, 0.4 on a 191-pixel
        ''' row puts the split at 76.4.
        ''' </summary>
        Public SplitLine As Single = 0.4
        Public Font As Font = Nothing

    End Class
    Private _rightToLeft As Boolean = False
    Public Property RTL() As Boolean
        Get
            Return _rightToLeft
        End Get
        Set(value As Boolean)
            _rightToLeft = value
            _redraw()
        End Set
    End Property
    Private _gap As Single = 4
    Public Property Gap() As Single
        Get
            Return _gap
        End Get
        Set(value As Single)
            _gap = value
            _redraw()
        End Set
    End Property
    Private _details As New List(Of CLS_Detail)
    Public Sub New()

        InitializeComponent()
        ' Redraw on every resize so the bitmap always matches the box's client size.
        AddHandler PictureBox1.SizeChanged, Sub(sender, e) _redraw()
    End Sub

    Public Sub AddDetail(ByVal detail As CLS_Detail)
        _details.Add(detail)
        _redraw()
    End Sub

    ''' <summary>
    ''' RemoveAt throws for an index outside the list, before any redraw happens.
    ''' </summary>
    Public Sub RemoveDetail(ByVal index As Integer)
        _details.RemoveAt(index)
        _redraw()
    End Sub

    ''' <summary>
    ''' Remove does nothing if the detail is not in the list, but the frame is still redrawn.
    ''' </summary>
    Public Sub RemoveDetail(ByVal detail As CLS_Detail)
        _details.Remove(detail)
        _redraw()
    End Sub

    Public Sub Clear()
        _details.Clear()
        _redraw()
    End Sub

    Public Function GetFrame(ByVal width As Integer, ByVal height As Integer) As Bitmap
        ' Returns Nothing unless there is at least one row and room for the gaps plus rows more
        ' than one pixel tall; _redraw then leaves the picture box empty.
        If width > _gap * 3 AndAlso height > _gap * _details.Count * 2 AndAlso _details.Count > 0 AndAlso height - (_gap * (_details.Count + 1)) > _details.Count Then
            Dim frame As New Bitmap(width, height)
            Dim _graphics As Graphics = Graphics.FromImage(frame)
            _graphics.SmoothingMode = SmoothingMode.AntiAlias
            _graphics.TextRenderingHint = TextRenderingHint.AntiAlias
            Dim _brush As Brush = Brushes.White
            Dim _format As New StringFormat
            _format.Alignment = StringAlignment.Center
            _format.LineAlignment = StringAlignment.Center
            Dim _gap As Single = Gap
            Dim _width As Single = width - (_gap * 2) - 1
            ' Rows share the height left after count+1 gaps, minus one pixel that is added back
            ' when stepping _top. Width 200, height 100, gap 4 and two rows give _width 191 and
            ' _height 43, with the rows starting at tops 4 and 52.
            Dim _height As Single = ((height - (_gap * (_details.Count + 1))) / _details.Count) - 1
            Dim _default_font As Font = New Font("tahoma", _height * 0.6)
            Dim _left As Single = _gap
            Dim _top As Single = _gap
            Dim _pen As New Pen(Brushes.Black, 1)
            For index As Integer = 0 To _details.Count - 1
                Dim detail As CLS_Detail = _details(index)
                ' Both paths are built at the origin and moved into place by the matrix below.
                Dim _path As New GraphicsPath
                Dim _section As New GraphicsPath
                _path.AddArc(0, 0, detail.BorderRoundness * 2, detail.BorderRoundness * 2, 180, 90)
                _path.AddLine(detail.BorderRoundness, 0, _width - detail.BorderRoundness, 0)
                _path.AddArc(_width - (detail.BorderRoundness * 2), 0, detail.BorderRoundness * 2, detail.BorderRoundness * 2, 270, 90)
                _path.AddLine(_width, detail.BorderRoundness, _width, _height - detail.BorderRoundness)
                _path.AddArc(_width - (detail.BorderRoundness * 2), _height - (detail.BorderRoundness * 2), detail.BorderRoundness * 2, detail.BorderRoundness * 2, 0, 90)
                _path.AddLine(_width - detail.BorderRoundness, _height, detail.BorderRoundness, _height)
                _path.AddArc(0, _height - (detail.BorderRoundness * 2), detail.BorderRoundness * 2, detail.BorderRoundness * 2, 90, 90)
                _path.AddLine(0, _height - detail.BorderRoundness, 0, detail.BorderRoundness)
                ' With RTL the title section runs from the split to the right edge; otherwise it
                ' runs from the left edge to the split. In both cases it follows the outer rounded
                ' corners on its side.
                If _rightToLeft Then
                    _section.AddLine((_width * detail.SplitLine), 0, (_width * detail.SplitLine), _height)
                    _section.AddLine((_width * detail.SplitLine), 0, _width - detail.BorderRoundness, 0)
                    _section.AddArc(_width - (detail.BorderRoundness * 2), 0, detail.BorderRoundness * 2, detail.BorderRoundness * 2, 270, 90)
                    _section.AddLine(_width, detail.BorderRoundness, _width, _height - detail.BorderRoundness)
                    _section.AddArc(_width - (detail.BorderRoundness * 2), _height - (detail.BorderRoundness * 2), detail.BorderRoundness * 2, detail.BorderRoundness * 2, 0, 90)
                    _section.AddLine(_width - detail.BorderRoundness, _height, (_width * detail.SplitLine), _height)
                Else
                    _section.AddArc(0, 0, detail.BorderRoundness * 2, detail.BorderRoundness * 2, 180, 90)
                    _section.AddLine(detail.BorderRoundness, 0, (_width * detail.SplitLine), 0)
                    _section.AddLine((_width * detail.SplitLine), 0, (_width * detail.SplitLine), _height)
                    _section.AddLine((_width * detail.SplitLine), _height, detail.BorderRoundness, _height)
                    _section.AddArc(0, _height - (detail.BorderRoundness * 2), detail.BorderRoundness * 2, detail.BorderRoundness * 2, 90, 90)
                    _section.AddLine(0, _height - detail.BorderRoundness, 0, detail.BorderRoundness)
                End If


                Dim _matrix As New Matrix(1, 0, 0, 1, _left, _top)
                _path.Transform(_matrix)
                _section.Transform(_matrix)
                _matrix.Dispose()
                ' Fill the whole box first, then paint the title section over it, and stroke the
                ' border last so no fill covers it. The single pen is restyled for each row.
                _graphics.FillPath(detail.ValueBackColor, _path)
                _graphics.FillPath(detail.TitleBackColor, _section)

                _pen.Brush = detail.BorderBrush
                _pen.Width = detail.BorderThickness
                _graphics.DrawPath(_pen, _path)

                _path.Dispose()
                _section.Dispose()
                ' Each text is centred at the midpoint of its section; with the split at 76.4, the
                ' centres sit at x offsets 38.2 and 133.7 from _left.
                If _rightToLeft Then
                    _graphics.DrawString(detail.Value, If(detail.Font Is Nothing, _default_font, detail.Font), detail.ValueForeColor, _left + (_width * detail.SplitLine) * 0.5, _top + (_height / 2), _format)
                    _graphics.DrawString(detail.Title, If(detail.Font Is Nothing, _default_font, detail.Font), detail.TitleForeColor, _left + (_width * (1 + detail.SplitLine)) * 0.5, _top + (_height / 2), _format)
                Else
                    _graphics.DrawString(detail.Title, If(detail.Font Is Nothing, _default_font, detail.Font), detail.TitleForeColor, _left + (_width * detail.SplitLine) * 0.5, _top + (_height / 2), _format)
                    _graphics.DrawString(detail.Value, If(detail.Font Is Nothing, _default_font, detail.Font), detail.ValueForeColor, _left + (_width * (1 + detail.SplitLine)) * 0.5, _top + (_height / 2), _format)

                End If
                _top += _height + _gap + 1
            Next
            _pen.Dispose()
            _format.Dispose()
            _default_font.Dispose()
            _graphics.Dispose()
            Return frame
        Else
            Return Nothing
        End If

    End Function

    Private Sub _redraw()
        ' Keep the old image until the new one is assigned, so the box never holds a disposed
        ' bitmap.
        Dim prev As Image = PictureBox1.Image
        PictureBox1.Image = GetFrame(PictureBox1.ClientSize.Width, PictureBox1.ClientSize.Height)
        If prev IsNot Nothing Then
            prev.Dispose()
        End If
    End Sub

End Class
