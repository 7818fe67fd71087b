' Replaces the visible text of this form with strings from the RsrcfrmChannelsSettingSonatiFarsi
' resource set: first the window title, group boxes, buttons and labels, then the column headers
' of the DGRDModules and DGRD grids. All assignments run in order inside one Try block, so the
' first failure stops the rest and leaves those controls with the text they already had.
Option Compare Text
Imports System.IO.Ports
Partial Public Class frmChannelsSettingSonati
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every line dereferences a designer-created control or grid column, so this must run after
    ''' they exist; called earlier, it would throw and the empty Catch would hide it.
    ''' </summary>
    Private Sub setToFarsi()
        ' Any exception, such as a missing resource entry or column, is swallowed below, so a
        ' caller gets no signal that captions were only partly applied.
        Try
            ' Me.Text is the form's title-bar caption.
            Me.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.text
            GroupBox2.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.GroupBox2
            GroupBox1.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.GroupBox1
            GroupBox3.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.GroupBox3
            btnScan.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.btnScan
            btnSensorUpdate.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.btnSensorUpdate
            btnSensorDel.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.btnSensorDel
            Label1.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.Label1
            Label3.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.Label3
            Label2.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.Label2
            Label4.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.Label4
            Label11.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.Label11
            Label7.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.Label7
            Label8.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.Label8
            btnRange.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.btnRange
            btnAddformula.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.btnAddformula
            btnIitielize.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.btnIitielize
            btnEvaluate.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.btnEvaluate
            btnAddVirtual.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.btnAddVirtual
            Button1.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.Button1
            btnCancel.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.btnCancel
            btnSelectall.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.btnSelectall
            btnAdd.Text = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.btnAdd
            ' Columns are looked up by their Name key. Renaming a column in the designer without
            ' changing its string here breaks this line and skips every assignment after it.
            DGRDModules.Columns.Item("LoggerModuleName").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.LoggerModuleName
            DGRDModules.Columns.Item("LoggerModuleModel").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.LoggerModuleModel
            DGRDModules.Columns.Item("HardwareVersion").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.HardwareVersion
            DGRDModules.Columns.Item("SoftwareVersion").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.SoftwareVersion
            DGRDModules.Columns.Item("SerialNumber").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.SerialNumber
            DGRDModules.Columns.Item("VendorName").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.VendorName
            DGRDModules.Columns.Item("ChannelNumber").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.ChannelNumber
            ' The second grid follows the same pattern. Resource property names need not match the
            ' column keys: the SenID column takes its caption from SenId.
            DGRD.Columns.Item("SenOwner").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.SenOwner
            DGRD.Columns.Item("SenID").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.SenId
            DGRD.Columns.Item("SenName").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.SenName
            DGRD.Columns.Item("SenType").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.SenType
            DGRD.Columns.Item("AliasName").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.AliasName
            DGRD.Columns.Item("SenValue").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.SenValue
            DGRD.Columns.Item("SenUnit").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.SenUnit
            ' This is the last assignment, so a failure on any earlier line leaves this header
            ' unchanged as well.
            DGRD.Columns.Item("formula").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiFarsi.formula
        Catch ex As Exception

        End Try
    End Sub
End Class
