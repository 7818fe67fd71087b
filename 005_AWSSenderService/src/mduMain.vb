''' <summary>
''' The culture every handler of the service puts on its thread: en-US with yyyy/MM/dd dates and
''' HH:mm:ss times.
''' </summary>
Module mduMain
    Public CI As New CultureInfo("en-US")
    Public DTI As New DateTimeFormatInfo With {.DateSeparator = "/", .LongDatePattern = "yyyy/MMMM/dd", .ShortDatePattern = "yyyy/MM/dd", .LongTimePattern = "HH:mm:ss", .ShortTimePattern = "HH:mm"}
End Module
