''' <summary>
''' Closes every message box the code shows while it is in use, and keeps their texts.
''' </summary>
Public Class MsgBoxCatcher
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private WithEvents T As New Timer With {.Interval = 100}

    Public Sub New()
        T.Start()
    End Sub

    Private Sub T_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles T.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Texts.Add(If(fi Is Nothing, f.Text, CStr(fi.GetValue(f))))
                f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        T.Stop()
        T.Dispose()
    End Sub
End Class
