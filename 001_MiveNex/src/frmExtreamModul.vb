''' <summary>
''' Declares an assembly-scoped class whose body here defines no members or behavior.
''' </summary>
Friend Class frmExtreamModul

End Class
