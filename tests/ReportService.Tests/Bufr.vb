''' <summary>
''' Reads a BUFR message back with Debian's bufr_dump (libeccodes-tools): the values of every
''' element, in message order, under their ecCodes key names.
''' </summary>
Friend Module Bufr
    ''' <summary>
    ''' Writes the message to a temporary file for bufr_dump. Both output streams are read to the
    ''' end before WaitForExit. The file is deleted before the exit code is checked, so a failed
    ''' dump still removes it and then throws with the tool's error text.
    ''' </summary>
    Public Function Decode(ByVal message As Byte()) As List(Of KeyValuePair(Of String, String))
        Dim file As String = Path.GetTempFileName()
        IO.File.WriteAllBytes(file, message)
        Dim p As New Process
        p.StartInfo = New ProcessStartInfo("bufr_dump", "-jf " & file) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        p.Start()
        Dim json As String = p.StandardOutput.ReadToEnd()
        Dim err As String = p.StandardError.ReadToEnd()
        p.WaitForExit()
        IO.File.Delete(file)
        If p.ExitCode <> 0 Then Throw New Exception("bufr_dump: " & err)
        Dim result As New List(Of KeyValuePair(Of String, String))
        For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(json, """key"" : ""(\w+)"",\s*""value"" : (""[^""]*""|[^,\r\n}]+)")
            ' Each "key"/"value" pair in the JSON becomes one entry. Quotes and outer spaces are
            ' trimmed, so padded text compares bare, and an absent value reads as the literal
            ' "null".
            result.Add(New KeyValuePair(Of String, String)(m.Groups(1).Value, m.Groups(2).Value.Trim(""""c, " "c)))
        Next
        Return result
    End Function

    Public Function Value(ByVal decoded As List(Of KeyValuePair(Of String, String)), ByVal key As String) As String
        ' Returns the first match only, so later replicated values are skipped; a key that is not
        ' there makes First throw.
        Return decoded.First(Function(k) k.Key = key).Value
    End Function
End Module
