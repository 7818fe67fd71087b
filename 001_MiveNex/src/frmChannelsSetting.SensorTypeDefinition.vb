' Handles the sensor-definition grid: it patches cells whose values the grid rejects, closes the
' form on cancel, and on Next saves each row's sensor ID, alias and type through the database
' layer. After saving, it rebuilds each row's alias-related cells from the same table. It then
' shows either an error or a localized confirmation.
Option Compare Text
Imports System.Data.OleDb
Imports System.Data.SqlClient
''' <summary>
''' Register and define sensor type and alias name of choosed sensor  
''' </summary>
Partial Public Class frmChannelsSetting
    Inherits System.Windows.Forms.Form

    Private Sub DGRD_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGRD.DataError
        ' A rejected alias also resets that row's unit, so both cells are left with placeholder
        ' values.
        If DGRD.Columns(e.ColumnIndex).Name = "AliasName" Then
            DGRD.Rows(e.RowIndex).Cells("AliasName").Value = "NA"
            DGRD.Rows(e.RowIndex).Cells("SenUnit").Value = "-"
        ElseIf DGRD.Columns(e.ColumnIndex).Name = "SenUnit" Then
            DGRD.Rows(e.RowIndex).Cells("SenUnit").Value = "-"
        End If
    End Sub
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        flagchange = True
        Me.tmrBlinkButton1.Enabled = False
        Me.btnNext.ForeColor = Color.Black
        Me.tmrBlinkButton2.Interval = 1000
        Me.tmrBlinkButton2.Enabled = True
        ' Unit, value and alias columns become editable once the Next step has run.
        Me.DGRD.Columns("SenUnit").ReadOnly = False
        Me.DGRD.Columns("SenValue").ReadOnly = False
        Me.DGRD.Columns("AliasName").ReadOnly = False
        Dim dt As New DataTable
        Dim i As Long
        dt.Columns.Add("JoinSensorType_LoggerModuleID")
        dt.Columns.Add("SensorAliasName")
        dt.Columns.Add("SensorTypeName")
        ' The table rows follow grid order, so later the row index i addresses the same grid row.
        For i = 0 To DGRD.Rows.Count - 1
            dt.Rows.Add()
            With dt.Rows(CInt(i))
                .Item("JoinSensorType_LoggerModuleID") = DGRD.Rows(CInt(i)).Cells("SenID").Value
                .Item("SensorAliasName") = DGRD.Rows(CInt(i)).Cells("AliasName").Value
                .Item("SensorTypeName") = DGRD.Rows(CInt(i)).Cells("SenType").Value
            End With
        Next
        mduMain.DatabaseLayer.Update_Sensors_Definition(dt)

        'for updateing Grid we have 2 parameters : aliasname ridefined is such a flag
        Dim rowError As Exception = Nothing
        For i = 0 To (dt.Rows.Count - 1)
            Try
                Try
                    ' An alias of "1" is passed as empty, "2" is passed as "2", and a non-numeric
                    ' alias such as "NA" makes CDbl throw, so the inner Catch passes "" too.
                    If (CDbl(CStr(dt.Rows(CInt(i))("SensorAliasName"))) = 1) Then
                        AliasNameComboAndOthers(CStr(dt.Rows(CInt(i))("SensorTypeName")), CInt(i), "")
                    Else
                        AliasNameComboAndOthers(CStr(dt.Rows(CInt(i))("SensorTypeName")), CInt(i), CStr(dt.Rows(CInt(i))("SensorAliasName")))
                    End If
                Catch ex As Exception
                    AliasNameComboAndOthers(CStr(dt.Rows(CInt(i))("SensorTypeName")), CInt(i), "")
                End Try
            Catch ex As Exception
                ' Failing rows don't stop the loop; only the last exception is kept and reported.
                rowError = ex
            End Try
        Next
        Me.tmrBlinkButton2.Enabled = True

        If rowError IsNot Nothing Then
            MsgBox(rowError.Message, MsgBoxStyle.Critical)
            Return
        End If

        ' An empty grid ends silently, without the confirmation.
        If DGRD.Rows.Count = 0 Then Return

        ' The message text for code "_0068" is looked up in the language stored in the registry.
        MsgBox(GetMsgByCode_Lang("_0068", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))), MsgBoxStyle.Information)

    End Sub
End Class
