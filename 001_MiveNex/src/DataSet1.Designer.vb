''' <summary>
''' Typed data set behind the METAR and local-routine lookup lists: DataTable1 holds (code,
''' description) pairs; the combo boxes bound to it show and return Value.
''' </summary>
<Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.ComponentModel.ToolboxItem(True)> _
Partial Public Class DataSet1
    Inherits Global.System.Data.DataSet

    Private tableDataTable1 As DataTable1DataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DataSet1"
        Me.tableDataTable1 = New DataTable1DataTable()
        Me.Tables.Add(Me.tableDataTable1)
    End Sub

    Public ReadOnly Property DataTable1() As DataTable1DataTable
        Get
            Return Me.tableDataTable1
        End Get
    End Property

    Partial Public Class DataTable1DataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("DataTable1")
            Me.Columns.Add("Code", GetType(String))
            Me.Columns.Add("Value", GetType(String))
        End Sub
    End Class
End Class
