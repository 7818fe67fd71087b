' Sensor-definition grid handling. When the user clicks Next, each grid row is copied into a
' DataTable, the whole table is saved through DatabaseLayer.Update_Sensors_Definition, and then
' AliasNameComboAndOthers is called once per row. Option Compare Text makes the string tests below
' case-insensitive.
Option Compare Text
Imports System.Threading
Partial Public Class frmChannelsSettingEXT
    Inherits System.Windows.Forms.Form

#Region "Define Varible"
#End Region
#Region "Form Load and Standard Events"
    Private Sub DGRD_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGRD.DataError

        ' An alias error resets both the alias and the unit cells. A unit error resets only the
        ' unit cell.
        If (DGRD.Columns(e.ColumnIndex).Name = "AliasName") Then
            DGRD.Rows(e.RowIndex).Cells("AliasName").Value = "NA"
            DGRD.Rows(e.RowIndex).Cells("SenUnit").Value = "-"
        ElseIf (DGRD.Columns(e.ColumnIndex).Name = "SenUnit") Then
            DGRD.Rows(e.RowIndex).Cells("SenUnit").Value = "-"
        End If
    End Sub

#End Region
#Region "My Events"
    Private Sub btnCancel_Click(sender As Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnNext_Click(sender As Object, e As System.EventArgs) Handles btnNext.Click
        flagchange = True
        tmrBlinkButton1.Enabled = False
        btnNext.ForeColor = Color.Black
        tmrBlinkButton2.Interval = 1000
        tmrBlinkButton2.Enabled = True


        DGRD.Columns("SenUnit").ReadOnly = False
        DGRD.Columns("SenValue").ReadOnly = False
        DGRD.Columns("AliasName").ReadOnly = False

        Dim i As Long

        Dim dt As New DataTable

        dt.Columns.Add("JoinSensorType_LoggerModuleID")
        dt.Columns.Add("SensorAliasName")
        dt.Columns.Add("SensorTypeName")
        ' DataTable row i mirrors grid row i, so the index passed later points at the same grid
        ' row. With an empty grid the save still runs, with no rows.
        For i = 0 To DGRD.Rows.Count - 1
            dt.Rows.Add()
            With dt.Rows(i)
                .Item("JoinSensorType_LoggerModuleID") = DGRD.Rows(i).Cells("SenID").Value
                .Item("SensorAliasName") = DGRD.Rows(i).Cells("AliasName").Value
                .Item("SensorTypeName") = DGRD.Rows(i).Cells("SenType").Value
            End With
        Next
        DatabaseLayer.Update_Sensors_Definition(dt)
        Try
            For i = 0 To dt.Rows.Count - 1
                Try
                    ' An alias of "1" is treated as having no alias, so an empty string is passed.
                    If CStr(dt.Rows(i).Item("SensorAliasName")) = "1" Then
                        AliasNameComboAndOthers(CStr(dt.Rows(i).Item("SensorTypeName")), i, "")
                    Else
                        AliasNameComboAndOthers(CStr(dt.Rows(i).Item("SensorTypeName")), i, CStr(dt.Rows(i).Item("SensorAliasName")))
                    End If
                Catch ex As Exception
                    ' This branch runs, for example, when a cell was empty and CStr fails on
                    ' DBNull. If this call also throws, the outer Try ends the loop.
                    AliasNameComboAndOthers(CStr(dt.Rows(i).Item("SensorTypeName")), i, "")
                End Try
            Next
        Catch ex As Exception

        End Try

        tmrBlinkButton2.Enabled = True
        ' An empty grid skips the confirmation message.
        If DGRD.Rows.Count = 0 Then
            Exit Sub
        End If
        MsgBox(GetMsgByCode_Lang("_0068", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
    End Sub
#End Region


End Class
