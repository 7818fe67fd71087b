''' <summary>
''' Empty class with no members; a weather station still creates one instance.
''' </summary>
Public Class clsPsychrometrics

End Class
