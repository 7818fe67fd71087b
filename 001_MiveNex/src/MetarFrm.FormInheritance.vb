Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.DateTime

Partial Public Class MetarFrm
    Inherits System.Windows.Forms.Form

End Class
