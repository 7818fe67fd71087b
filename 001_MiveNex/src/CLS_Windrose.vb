Option Compare Text

Imports System.Drawing.Text

Public Class CLS_Windrose
#Region "Instructive comments"
    ' * * Usage:  VB.Net
    ' *           Dim image As System.Drawing.Image = CLS_Windrose.Generate_Windrose(wind_speeds, wind_directions, 500, 500, Color.BlanchedAlmond, "m/s")
    ' *           pictureBox1.Image = image
    ' *
    ' * Input parameters:
    ' * ========================================================================
    ' * @param[in] wind_speeds - Single array of wind speed data.
    ' * @param[in] wind_directions - Single array of wind directions data. It should have the same length as the array of wind_speeds.
    ' * @param[in] image_width  - Image's width in pixels.
    ' * @param[in] image_height - Image's height in pixels.
    ' * @param[in] backcolor    - Image's background color
    ' * @param[in] (Optional)unit - Wind speed's unit. By default it's m/s.
    ' *
    ' * Output parameters:
    ' * ========================================================================
    ' * @param[out] - Windrose as Bitmap object.
    ' *
    ' * References
    ' * ========================================================================
    ' * [1] Holleman, I., & Beekhuis, H.
    ' *     Analysis and visualization of historic upperair wind and temperature
    ' *     data using weather roses. July 2006.
    ' * @date July 2011
    ' ************/
#End Region
#Region "Variables"
    ''' <summary>
    ''' Wind Speeds
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared WindSpeeds As Single()

    ''' <summary>
    ''' Wind Directions
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared WindDirections As Single()

    ''' <summary>
    ''' The intervals of windspeeds. By default 0, 0, 4, 8, 12, 16, 20, 24, 1000.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Divisions As Single() = {0, 0, 4, 8, 12, 16, 20, 24, 1000}

    ''' <summary>
    ''' The width of rose's petal.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Angle As Single = 22.5

    ''' <summary>
    ''' Default pattern rose colors.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Colors As Color() = {Color.LightBlue, Color.DarkBlue, Color.SlateBlue, Color.LightSeaGreen, Color.SpringGreen, Color.Green, Color.YellowGreen}

    ''' <summary>
    ''' The wind direction percentage lines step, got. 2 by default (every second percent line is painted or not).
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared PercentLines As Single = 2

    ''' <summary>
    ''' TextRenderingHint for strings
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared TextRendering As TextRenderingHint = TextRenderingHint.SingleBitPerPixelGridFit
#End Region
    ' * Generate the windrose.
    ' * @param image_width  - Image's width in pixels.
    ' * @param image_height - Image's height in pixels.
    ' * @param backcolor    - image's background color
    ' * @param unit - Wind speed's unit. By default it's m/s.
    ' * @return - Ready Bitmap object.
    Public Shared Function Generate_Windrose(ByVal image_width As Integer, ByVal image_height As Integer, ByVal backcolor As Color, Optional ByVal unit As String = "m/s") As Image
        Dim S As String = unit
        Dim cBKColor As Color = backcolor
        ' WindSpeeds and WindDirections must be set before this call. The direction at index i is
        ' read for the speed at index i, so WindDirections needs at least as many entries as
        ' WindSpeeds. Every share is divided by the total sample count, not by the sector's count.
        Dim WindSpds As List(Of Single) = WindSpeeds.ToList ' The wind speed data
        Dim WindDirs As List(Of Single) = WindDirections.ToList ' The wind direction data.
        ' Divs(1) must be 0 so that Wind_Speeds(0) counts only speeds of exactly 0 (calm). Every
        ' later class k counts speeds in (Divs(k), Divs(k+1)], so negative speeds and speeds above
        ' the last bound are counted nowhere. The colour tables hold nine entries, so Divs may
        ' have at most nine values after the zeros are added.
        Dim Divs As Single() = Divisions ' The intervals of windspeeds
        Dim WidthAngle As Single ' The width of rose's petal
        Dim Empty As Single ' Is there to be paintred an empty petals of wind (Works only when WindSpds are null, it represents missing data in WindSpds)

        ' first division depicts 'calm'
        If Divs.First <> 0 Then Divs = (New Single() {0}).Concat(Divs).ToArray()
        ' for first petal being painted if winds speed is 0
        If Divs(1) <> 0 Then Divs = (New Single() {0}).Concat(Divs).ToArray()

        ' Each direction is shifted by half a sector so that sector 0 is centred on 0 degrees.
        ' With 22.5, a direction of 350 becomes 1.25 and lands in sector 0, while 11.25 becomes
        ' 22.5 and lands in sector 1. The default angle gives 16 sectors. Directions below minus
        ' half a sector fall in no sector.
        WidthAngle = Angle
        Dim arrColors As Color() = Colors
        Dim extraPercLines As Single = PercentLines

        ' Calculate the frequencies for each wind speed range
        Dim directionsSum = Enumerable.Range(0, 360 \ WidthAngle).Select(Function(i) New With {.The_Direction = i * WidthAngle, .Samples_Percent = WindDirs.Where(Function(angleNumber) (angleNumber + WidthAngle / 2) Mod 360 >= i * WidthAngle AndAlso (angleNumber + WidthAngle / 2) Mod 360 < (i + 1) * WidthAngle OrElse ((angleNumber + 1) * WidthAngle = 360 AndAlso angleNumber + WidthAngle / 2 = 360)).Count() / CDbl(WindDirs.Count), .Wind_Speeds = Divs.Skip(1).Select(Function(minSpeed, divIndex) WindSpds.Where(Function(windSpeed, windSpeedCounter) (WindDirs(windSpeedCounter) + WidthAngle / 2) Mod 360 >= i * WidthAngle AndAlso (WindDirs(windSpeedCounter) + WidthAngle / 2) Mod 360 < (i + 1) * WidthAngle).Where(Function(windSpeed) windSpeed > Divs(divIndex) AndAlso windSpeed <= minSpeed OrElse windSpeed = 0 AndAlso minSpeed = 0).Count() / CDbl(WindDirs.Count))})

        ' Draw the image
        Dim windrose_diameter As Integer
        Dim Width As Integer ' windrose width and height
        Dim centerX As Integer
        Dim centerY As Integer
        Dim offset_width As Integer
        Dim offset_height As Integer
        ' This is used as the diameter of the outer ring, and shapes are offset from the centre by
        ' half of it.
        Dim radius As Integer ' Diameter authalic for circles
        Dim factor As Single = 1.25 ' canvas size coefficient
        Dim image_width_ As Integer = image_width
        Dim image_height_ As Integer = image_height
        ' The bitmap is windrose_diameter wide and Width high. The rose fills a Width square, and
        ' the right strip of w_ pixels holds the legend. For a 500 x 500 request, the diameter is
        ' 500, Width 400, radius 320 and the strip 100, so the image returned is 500 x 400.
        windrose_diameter = Math.Min(image_width_, image_height_ * factor)
        Width = windrose_diameter / factor
        offset_width = 0
        offset_height = 0
        centerX = CInt(offset_width + Width / 2)
        centerY = CInt(offset_height + Width / 2)
        ' Diameter authalic for circles
        radius = CInt(Width * 0.8)

        Dim bmp As Bitmap = New Bitmap(windrose_diameter, Width)
        Dim gw As Graphics = Graphics.FromImage(bmp)
        gw.Clear(cBKColor)
        gw.TextRenderingHint = TextRendering

        Empty = 0

        ' Draw the percentile lines
        Dim extraPercent As Integer = Math.Max(Math.Ceiling(Enumerable.Max(directionsSum, Function(directionsSum_) directionsSum_.Wind_Speeds.Skip(1).Sum() + Empty) * 100 / extraPercLines) * extraPercLines, extraPercLines)
        ' extraPercent is the largest non-calm share of any sector, in percent, rounded up to a
        ' multiple of extraPercLines and never below extraPercLines; for example, 13.7% becomes 14. Ring i is drawn at i /
        ' extraPercent of the outer ring.
        Dim penVisjuZilam_ As New Pen(Brushes.DimGray, 1)
        Dim brushDzeltenTumsha As New SolidBrush(Color.DimGray)
        Dim fon As Font = New Font("arial", CSng(radius ^ 0.75 / 5),
         FontStyle.Bold)
        ' With 22.5, the sectors passing (direction + 60) mod 90 <= 30 are the four diagonals. The
        ' one with the least non-calm share carries the labels. The +90 is the same offset the
        ' petals add to their GDI start angle.
        Dim windDir_ As Single = Enumerable.OrderBy(directionsSum, Function(directionsSum_) directionsSum_.Wind_Speeds.Skip(1).Sum()).First(Function(directionsSum_) (directionsSum_.The_Direction + 60) Mod 90 <= 30).The_Direction + 90 ' Best wind direction for putting percentages

        Dim fnt2 As Font = New Font("arial", CSng(radius ^ 0.75 / 8),
         FontStyle.Regular)
        ' This is a multiple of extraPercLines that grows with extraPercent, so labels do not
        ' crowd. For example, radius 320 and 14% give a step of 2.
        Dim percentStep As Integer = Math.Ceiling(0.4 / (radius ^ 0.2 * extraPercLines / extraPercent)) * extraPercLines ' Exact step in percent

        For i As Integer = CInt(extraPercLines) To extraPercent Step CInt(extraPercLines)
            ' Labelled rings are the ones the percentage loop below visits, counting down from
            ' extraPercent. They leave a wider gap centred on windDir_ for the text, and the gap
            ' narrows on outer rings.
            If (i Mod percentStep) = (extraPercent Mod percentStep) Then
                gw.DrawArc(penVisjuZilam_, centerX - CInt(radius * i / extraPercent / 2), centerY - CInt(radius * i / extraPercent / 2), CInt(radius * i / extraPercent), CInt(radius * i / extraPercent), CInt(windDir_ + 16 / (radius ^ 0.2 * i / extraPercent)), CInt(360 - 32 / (radius ^ 0.2 * i / extraPercent)))
            Else
                gw.DrawArc(penVisjuZilam_, centerX - CInt(radius * i / extraPercent / 2), centerY - CInt(radius * i / extraPercent / 2), CInt(radius * i / extraPercent), CInt(radius * i / extraPercent), CInt(windDir_ + 8 / (radius ^ 0.2 * i / extraPercent)), CInt(360 - 16 / (radius ^ 0.2 * i / extraPercent)))
            End If
        Next

        '
        ' Plot N, S, E, W signs
        '
        ' Draw compass
        gw.DrawLine(penVisjuZilam_, centerX - radius \ 2, centerY, centerX + radius \ 2, centerY)
        gw.DrawLine(penVisjuZilam_, centerX, centerY - radius \ 2, centerX, centerY + radius \ 2)
        ' Draw compass' signs
        Dim dzAlignment_ As New StringFormat
        dzAlignment_.Alignment = StringAlignment.Center
        dzAlignment_.LineAlignment = StringAlignment.Center
        gw.DrawString("N", fon, brushDzeltenTumsha, centerX, centerY - radius \ 2 - radius \ 24, dzAlignment_)
        gw.DrawString("E", fon, brushDzeltenTumsha, centerX + radius \ 2 + radius \ 24, centerY, dzAlignment_)
        gw.DrawString("S", fon, brushDzeltenTumsha, centerX, centerY + radius \ 2 + radius \ 24, dzAlignment_)
        gw.DrawString("W", fon, brushDzeltenTumsha, centerX - radius \ 2 - radius \ 24, centerY, dzAlignment_)

        ' Plot percentages
        Try
            For i As Integer = extraPercent To extraPercLines Step -percentStep
                Dim r_ As Integer = CInt((radius * i) / CDbl(extraPercent) / 2)
                brushDzeltenTumsha.Color = Color.DimGray
                gw.DrawString(i & "%", fnt2, brushDzeltenTumsha, CSng(centerX + Math.Cos(windDir_ * Math.PI / 180) * r_), CSng(centerY + Math.Sin(windDir_ * Math.PI / 180) * r_), dzAlignment_)
            Next i
        Catch ex As Exception
        End Try

        '
        ' Plot rose petals
        '

        ' Gradient fill array - red,green,blue; initial position and direction, radial
        Dim red() As Integer = {0, 0, 0, 0, 0, 0, 50, 150, 250}
        Dim green() As Integer = {200, 0, 100, 150, 200, 200, 250, 250, 250}
        Dim blue() As Integer = {250, 250, 250, 150, 100, 0, 0, 0, 0}
        For i As Integer = 0 To directionsSum.Count - 1 ' Plot wind directions
            ' Cumulative classes are drawn from the outermost inwards, so each shorter pie
            ' overpaints the longer one and leaves one band per class. r_ is a pie diameter; the
            ' size r_ \ 2 * 2 + 1 is odd so the pie centres on the centre pixel. A petal covers
            ' the middle three quarters of its sector, and colour j + 1 matches legend square j +
            ' 1.
            For j As Integer = Divs.Count - 2 To 1 Step -1 ' Plot wind speeds
                ' Calculate lower and higher radius values, depending on the direction. Higher value - the longer the winddirection line will be
                Dim r_ As Integer = CInt((directionsSum(i).Wind_Speeds.Skip(1).Take(j).Sum() + Empty) * 100 * radius \ extraPercent)
                ' Output only if at least at value higher than zero
                If r_ > 0 Then
                    ' Bring the last color of the gradient filling
                    brushDzeltenTumsha.Color = Color.FromArgb(255, red(j + 1), green(j + 1), blue(j + 1))
                    ' Plot painting
                    gw.FillPie(brushDzeltenTumsha, centerX - r_ \ 2, centerY - r_ \ 2, r_ \ 2 * 2 + 1, r_ \ 2 * 2 + 1, i * WidthAngle - WidthAngle * 3 / 8 + 90, WidthAngle * 3 / 4)

                    ' Specification of the line color
                    penVisjuZilam_.Color = Color.Black

                    ' Plot lines
                    gw.DrawPie(penVisjuZilam_, centerX - r_ \ 2, centerY - r_ \ 2, r_ \ 2 * 2 + 1, r_ \ 2 * 2 + 1, i * WidthAngle - WidthAngle * 3 / 8 + 90, WidthAngle * 3 / 4)
                End If
            Next j
        Next i
        ' Draw and fill legend rectangulars
        ' Set color for rectangulars
        Dim w_ As Integer = windrose_diameter - Width
        Dim RectangleRadius As Single = radius * 0.8 ' Calculate the maximum windspeed length in the legend
        Dim divs_ As Single = Divs.Last
        ' The last division should be less than others. so that it would be evenly plotted
        Divs(Divs.Count - 1) = Divs(Divs.Count - 2) * 1.5 - Divs(Divs.Count - 3) / 2
        ' Square j spans Divs(j - 1) to Divs(j), scaled so that Divs.Last maps to RectangleRadius,
        ' and is drawn upward from the bottom of the outer ring.
        For j As Integer = 2 To Divs.Count - 1 ' Plot colored squares of wind speed percentages
            brushDzeltenTumsha.Color = Color.FromArgb(255, red(j), green(j), blue(j)) ' Set Color
            gw.FillRectangle(brushDzeltenTumsha, Width, CSng((Width - radius) / 2 + radius - Divs(j) / Divs.Last * RectangleRadius), CSng(w_ / 15), CSng((Divs(j) - Divs(j - 1)) * RectangleRadius / Divs.Last))
            ' Set colors and draw rectangulars
            penVisjuZilam_.Color = Color.Black
            gw.DrawRectangle(penVisjuZilam_, Width, CSng((Width - radius) / 2 + radius - Divs(j) / Divs.Last * RectangleRadius), CSng(w_ / 15), CSng((Divs(j) - Divs(j - 1)) * RectangleRadius / Divs.Last))
        Next j

        brushDzeltenTumsha.Color = Color.DimGray
        '
        ' Plot windspeeds of each square
        '
        Dim fnt As Font = New Font("arial", CSng(radius ^ 0.75 / 9.2),
         FontStyle.Bold)
        Dim szWindSpeedLegend As String

        For j As Integer = 1 To Divs.Count - 1
            szWindSpeedLegend = Format(Divs(j), "0.00")
            If j = Divs.Count - 1 Then
                szWindSpeedLegend = ">" & Format(Divs(Divs.Count - 2), "0.00")
            End If
            dzAlignment_.Alignment = StringAlignment.Far
            gw.DrawString(szWindSpeedLegend, fnt, brushDzeltenTumsha, CSng(Width + w_ / 2.2), CSng((Width - radius) / 2 + radius - Divs(j) / Divs.Last * RectangleRadius), dzAlignment_) ' Plot windspeed
            dzAlignment_.Alignment = StringAlignment.Near
            ' Wind_Speeds(j - 1) is the class whose upper bound is Divs(j), so for j = 1 this is
            ' the calm share that "Calm->" points at.
            gw.DrawString("(" & Format(Math.Round(directionsSum.Sum(Function(windrose_) windrose_.Wind_Speeds(j - 1)) * 100, 1), "0.0") & "%)", fnt2, brushDzeltenTumsha, CSng(Width + w_ / 2.25), CSng((Width - radius) / 2 + radius - Divs(j) / Divs.Last * RectangleRadius), dzAlignment_)

        Next
        dzAlignment_.Alignment = StringAlignment.Far
        gw.DrawString("Calm->", fnt2, brushDzeltenTumsha, Width, CSng((Width - radius) / 2 + radius), dzAlignment_) ' Plot calm percentage
        Dim SelectedNamesFont As Font = New Font("arial", CSng(radius ^ 0.75 / 6.6), FontStyle.Bold)
        dzAlignment_.Alignment = StringAlignment.Center
        dzAlignment_.LineAlignment = StringAlignment.Far
        gw.DrawString("Wind Speed" & vbCrLf & S, SelectedNamesFont, brushDzeltenTumsha, CSng(Width + w_ / 2.5), CSng((Width - radius) / 2 + radius - RectangleRadius * 1.04), dzAlignment_)

        ' Unless a zero was prepended, Divs is the shared Divisions array itself. The changed top
        ' bound must be restored here, or later calls would bin speeds against it.
        Divs(Divs.Count - 1) = divs_

        penVisjuZilam_.Dispose()
        brushDzeltenTumsha.Dispose()
        fon.Dispose()
        fnt2.Dispose()
        fnt.Dispose()
        SelectedNamesFont.Dispose()
        dzAlignment_.Dispose()
        gw.Dispose()
        Return bmp
    End Function
    ' * Generate the windrose.
    ' * @param wind_speeds - Single array of wind speed data.
    ' * @param wind_directions - Single array of wind directions data. It should have the same length as the array of wind_speeds.
    ' * @param image_width  - Image's width in pixels.
    ' * @param image_height - Image's height in pixels.
    ' * @param backcolor- Image's background color
    ' * @param unit - Wind speed's unit. By default it's m/s.
    ' * @return - Ready Bitmap object.
    Public Shared Function Generate_Windrose(ByVal wind_speeds As Single(), ByVal wind_directions As Single(), ByVal image_width As Integer, ByVal image_height As Integer, ByVal backcolor As Color, Optional ByVal unit As String = "m/s") As Image
        ' The input is kept in the shared fields that the other overload reads, and these fields
        ' still hold the arrays after return.
        WindSpeeds = wind_speeds
        WindDirections = wind_directions
        Return Generate_Windrose(image_width, image_height, backcolor, unit)
    End Function
End Class
