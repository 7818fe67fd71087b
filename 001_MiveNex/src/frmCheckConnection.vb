' Shows a connection-check window. On load it picks English or Farsi texts from a registry
' language value, builds a row of nine small pictures and starts two timers. One timer walks a dot
' image along the row. The other re-runs ping every five seconds. ping reads the server address
' from the registry, pings it with a one-second timeout, and sets Label3 and PictureBox3 to a
' reachable, unreachable or error state. Option Compare Text makes the "English" checks
' case-insensitive.
Option Compare Text
Imports System.Threading
Public Class frmCheckConnection
    Dim pic(10) As PictureBox
    Dim pingThread As Threading.Thread
    Dim array_picmessage(10) As String
    Dim currentdot As Integer = 1
    Private Sub frmCheckConnection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' If reading the language value throws, neither setter runs and the labels keep their
            ' designer texts.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try

        tmrDisplayDot.Enabled = True

        ' Slot 0 is left empty, so currentdot can index slots 1 to 9 directly.
        For i = 1 To 9
            pic(i) = New PictureBox
            Me.Controls.Add(pic(i))
            pic(i).Tag = i
        Next


        Dim loc As Point
        loc.X = 157
        loc.Y = 115
        Dim siz As Size
        siz.Height = 15
        siz.Width = 15
        Dim ss As Integer = 157
        ' Each picture sits 15 pixels right of the previous one. The nine pictures therefore start
        ' at X 157, 172 and so on up to 277.
        For i = 0 To 8
            pic(i + 1).Location = loc
            pic(i + 1).Size = siz
            pic(i + 1).BorderStyle = Windows.Forms.BorderStyle.None
            pic(i + 1).SizeMode = PictureBoxSizeMode.CenterImage
            pic(i + 1).Image = System.Drawing.Image.FromFile("Pics/yellow.png")
            loc.X += 15
            ss += 15
        Next

        pic(1).Image = System.Drawing.Image.FromFile("Pics/dot.png")
        ' The dot starts on picture 1. The first tick restores picture 1 to yellow and moves the
        ' dot to picture 2.
        currentdot = 2
        ping()

    End Sub
    Sub ping()
        Control.CheckForIllegalCrossThreadCalls = False
        Try
            ' The address is read again for each label text, so all reads of one call come from
            ' the same registry value.
            Dim ip As String = GetRegKey("Software\Lordabex\AWS\Config", "ServerIP")
            If My.Computer.Network.Ping(ip, 1000) Then
                If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                    Label3.Text = My.Resources.RsrcfrmCheckConnectionENG.Label3_1 & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIP")
                Else
                    Label3.Text = My.Resources.RsrcfrmCheckConnectionFarsi.Label3_1 & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIP")
                End If
                PictureBox3.Image = System.Drawing.Image.FromFile("Pics/images.png")
            Else
                If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                    Label3.Text = My.Resources.RsrcfrmCheckConnectionENG.Label3_2 & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIP")
                Else
                    Label3.Text = My.Resources.RsrcfrmCheckConnectionFarsi.Label3_2 & " " & GetRegKey("Software\Lordabex\AWS\Config", "ServerIP")
                End If
                PictureBox3.Image = System.Drawing.Image.FromFile("Pics/Cross.png")
            End If
        Catch ex As Exception
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Label3.Text = My.Resources.RsrcfrmCheckConnectionENG.Label3_3
            Else
                Label3.Text = My.Resources.RsrcfrmCheckConnectionFarsi.Label3_3
            End If
            PictureBox3.Image = System.Drawing.Image.FromFile("Pics/cross.png")
        End Try
        ' Each ping call re-arms Timer1, so checks repeat five seconds apart.
        Timer1.Interval = 5000
        Timer1.Enabled = True
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Timer1 stays off while ping runs, so a slow ping cannot trigger overlapping checks.
        Timer1.Enabled = False
        ping()
        Timer1.Enabled = True
    End Sub
    Private Sub tmrDisplayDot_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrDisplayDot.Tick
        tmrDisplayDot.Enabled = False

        ' This step clears the previous dot. With currentdot at 1 the previous slot is 9, which
        ' closes the loop.
        If currentdot > 1 Then
            pic(currentdot - 1).Image = System.Drawing.Image.FromFile("Pics/yellow.png")
        ElseIf currentdot <> 0 Then
            pic(9).Image = System.Drawing.Image.FromFile("Pics/yellow.png")
        End If
        pic(currentdot).Image = System.Drawing.Image.FromFile("Pics/dot.png")

        currentdot += 1
        ' Wrapping at 10 keeps currentdot between 1 and 9, so the sequence runs 1 to 9 and back to
        ' 1.
        If currentdot = 10 Then currentdot = 1
        tmrDisplayDot.Enabled = True
    End Sub
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmCheckConnectionENG.Text
            Label1.Text = My.Resources.RsrcfrmCheckConnectionENG.Label1
            Label2.Text = My.Resources.RsrcfrmCheckConnectionENG.Label2
        Catch ex As Exception

        End Try
    End Sub
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmCheckConnectionFarsi.Text
            Label1.Text = My.Resources.RsrcfrmCheckConnectionFarsi.Label1
            Label2.Text = My.Resources.RsrcfrmCheckConnectionFarsi.Label2
        Catch ex As Exception

        End Try
    End Sub

End Class
