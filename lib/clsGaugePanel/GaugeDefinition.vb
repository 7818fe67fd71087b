''' <summary>
''' One gauge face read from a .gdf file: plain text, one "Key=Value" a line, ";" starts a comment.
''' Keys (any case): Type (Dial, Compass, Bar or Text), Caption, Unit, Min, Max, StartAngle and
''' SweepAngle (degrees, clockwise from 3 o'clock), MajorTicks, MinorTicks, Decimals, BackColor,
''' FaceColor, TextColor, NeedleColor and Ranges ("from:to:#RRGGBB" items separated by ";" after
''' the first "=", colouring the scale band between two values). Numbers use "." as decimal point.
''' </summary>
Public Class GaugeDefinition
    Public Enum GaugeKind
        Dial
        Compass
        Bar
        Text
    End Enum

    Public Class ColorRange
        Public From As Double
        Public [To] As Double
        Public Color As Color
    End Class

    Public Kind As GaugeKind = GaugeKind.Text
    Public Caption As String = ""
    Public Unit As String = ""
    Public Minimum As Double = 0
    Public Maximum As Double = 100
    Public StartAngle As Single = 135
    Public SweepAngle As Single = 270
    Public MajorTicks As Integer = 10
    Public MinorTicks As Integer = 5
    Public Decimals As Integer = 1
    Public BackColor As Color = Color.White
    Public FaceColor As Color = Color.WhiteSmoke
    Public TextColor As Color = Color.Black
    Public NeedleColor As Color = Color.Firebrick
    Public Ranges As New List(Of ColorRange)

    ''' <summary>
    ''' Reads a gauge file. Throws when the file can't be read; unknown keys and bad values are
    ''' skipped, so they keep their defaults.
    ''' </summary>
    Public Shared Function Load(ByVal fileName As String) As GaugeDefinition
        Dim d As New GaugeDefinition
        For Each line As String In File.ReadAllLines(fileName)
            Dim eq As Integer = line.IndexOf("="c)
            If line.TrimStart().StartsWith(";") OrElse eq < 1 Then Continue For
            Dim key As String = line.Substring(0, eq).Trim().ToLowerInvariant()
            Dim value As String = line.Substring(eq + 1)
            If key <> "ranges" AndAlso value.IndexOf(";"c) >= 0 Then value = value.Substring(0, value.IndexOf(";"c))
            value = value.Trim()
            Try
                Select Case key
                    Case "type" : d.Kind = CType([Enum].Parse(GetType(GaugeKind), value, True), GaugeKind)
                    Case "caption" : d.Caption = value
                    Case "unit" : d.Unit = value
                    Case "min" : d.Minimum = Num(value)
                    Case "max" : d.Maximum = Num(value)
                    Case "startangle" : d.StartAngle = CSng(Num(value))
                    Case "sweepangle" : d.SweepAngle = CSng(Num(value))
                    Case "majorticks" : d.MajorTicks = CInt(Num(value))
                    Case "minorticks" : d.MinorTicks = CInt(Num(value))
                    Case "decimals" : d.Decimals = CInt(Num(value))
                    Case "backcolor" : d.BackColor = ColorTranslator.FromHtml(value)
                    Case "facecolor" : d.FaceColor = ColorTranslator.FromHtml(value)
                    Case "textcolor" : d.TextColor = ColorTranslator.FromHtml(value)
                    Case "needlecolor" : d.NeedleColor = ColorTranslator.FromHtml(value)
                    Case "ranges"
                        For Each item As String In value.Split(";"c)
                            Dim p() As String = item.Trim().Split(":"c)
                            If p.Length = 3 Then d.Ranges.Add(New ColorRange With {.From = Num(p(0)), .To = Num(p(1)), .Color = ColorTranslator.FromHtml(p(2).Trim())})
                        Next
                End Select
            Catch ex As Exception
            End Try
        Next
        If d.Maximum <= d.Minimum Then d.Maximum = d.Minimum + 1
        If d.MajorTicks < 1 Then d.MajorTicks = 1
        If d.MinorTicks < 1 Then d.MinorTicks = 1
        If d.Decimals < 0 Then d.Decimals = 0
        Return d
    End Function

    Private Shared Function Num(ByVal s As String) As Double
        Return Double.Parse(s.Trim(), NumberStyles.Float, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The file a path names, also when it is written with "\" or without ".gdf", or differs in
    ''' case from the file on disk. Nothing when there is none.
    ''' </summary>
    Public Shared Function Resolve(ByVal path As String) As String
        If String.IsNullOrEmpty(path) Then Return Nothing
        Dim p As String = path.Replace("\"c, IO.Path.DirectorySeparatorChar).Replace("/"c, IO.Path.DirectorySeparatorChar)
        For Each candidate As String In New String() {path, p, p & ".gdf"}
            If File.Exists(candidate) Then Return candidate
        Next
        Try
            Dim dir As String = IO.Path.GetDirectoryName(p)
            Dim name As String = IO.Path.GetFileName(p)
            If name = "" OrElse Not Directory.Exists(dir) Then Return Nothing
            For Each f As String In Directory.GetFiles(dir)
                Dim fn As String = IO.Path.GetFileName(f)
                If String.Equals(fn, name, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(fn, name & ".gdf", StringComparison.OrdinalIgnoreCase) Then Return f
            Next
        Catch ex As Exception
        End Try
        Return Nothing
    End Function
End Class
