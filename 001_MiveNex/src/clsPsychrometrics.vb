' Declares an empty class with no members.
Option Compare Text
Option Explicit On
Public Class clsPsychrometrics

End Class
