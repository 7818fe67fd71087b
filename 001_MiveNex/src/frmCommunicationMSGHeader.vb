' A dialog edits twelve text settings kept as string values under one registry configuration key.
' Load reads each value into its text box, the save button writes all twelve back and closes the
' form, and a third button refills the boxes with fixed defaults. Each box is tied to one value
' name in all three places, so those mappings must change together.
Option Compare Text
Public Class frmCommunicationMSGHeader


    Private Sub frmCommunicationMSGHeader_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any read error is swallowed, so the form still opens; boxes after the failing read keep
        ' their designer text.
        Try

            txtmessage1.Text = GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM1")
            txtmessage2.Text = GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM2")
            txtmessage3.Text = GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSI1")
            txtmessage4.Text = GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSI2")
            txtmessage5.Text = GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSN1")
            txtmessage6.Text = GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSN2")
            txtmessage7.Text = GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSA1")
            txtmessage8.Text = GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSA2")
            txtmessage9.Text = GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageCS1")
            txtmessage10.Text = GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageCS2")
            txtmessage11.Text = GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSP1")
            txtmessage12.Text = GetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSP2")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes happen one at a time with no rollback.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try


            ' If a write throws, earlier values stay saved, later ones keep their old registry
            ' contents, and the form stays open because Close is skipped.
            SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM1", txtmessage1.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSM2", txtmessage2.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSI1", txtmessage3.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSI2", txtmessage4.Text)

            SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSN1", txtmessage5.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSN2", txtmessage6.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSA1", txtmessage7.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSA2", txtmessage8.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageCS1", txtmessage9.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageCS2", txtmessage10.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSP1", txtmessage11.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "CountryMessageSP2", txtmessage12.Text)

            ' This is reached only after all twelve writes return without throwing.
            MsgBox("saved successfully")

            Me.Close()
        Catch ex As Exception
            WriteLog("SETREG CountryMessageIDS ERROR" & ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Closing here discards every edit made since load, including defaults filled in by the
        ' third button.
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            ' Defaults only change the text boxes; nothing reaches the registry until the save
            ' button is clicked. Odd-numbered boxes all get the same text, while each
            ' even-numbered box gets its own two-digit value.
            txtmessage1.Text = "IR"
            txtmessage2.Text = "40"
            txtmessage3.Text = "IR"
            txtmessage4.Text = "41"

            txtmessage5.Text = "IR"
            txtmessage6.Text = "20"
            txtmessage7.Text = "IR"
            txtmessage8.Text = "42"
            txtmessage9.Text = "IR"
            txtmessage10.Text = "01"
            txtmessage11.Text = "IR"
            txtmessage12.Text = "45"

        Catch ex As Exception

        End Try
    End Sub
End Class
