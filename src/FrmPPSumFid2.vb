''' <summary>
''' Summarises sterile item issues or returns by department and item, adding a subtotal row for each
''' department and a grand total row. Loading fills the combo with two report modes, coded 0 and 1.
''' Refreshing sends the chosen code and the date range to the service, sorts the returned rows,
''' inserts the summary rows and binds the list to the grid.
''' </summary>
Public Class FrmPPSumFid2
    Inherits FrmPP
    Sub New()

    End Sub
    Private Sub FrmPPSumFid2_aLoad(sender As Object, e As EventArgs) Handles Me.aLoad
        Me.Text = "无菌物品收发汇总表"
        CmbKS.Items.Clear()
        ' Padding to 200 characters puts the mode digit at the very end, so refresh reads it from
        ' the last ten characters (nine spaces, then 0 or 1).
        CmbKS.Items.Add(("发放按科室及名称汇总表").PadRight(200) & "0")
        CmbKS.Items.Add(("回收按科室及名称汇总表").PadRight(200) & "1")
        CmbKS.SelectedItem = CmbKS.Items(0)
    End Sub

    Private Sub FrmPPSumFid2_aRef(sender As Object, e As EventArgs) Handles Me.aRef
        Dim D = DB.Service.BagRecSumFid2(
            DB.UserKey,
            ToInteger(BeginDate.ToString("yyyyMMdd")),
            ToInteger(EndDate.ToString("yyyyMMdd")),
            ToInteger(ModPublic.Right(CmbKS.SelectedItem.ToString, 10)))
        Dim DO数据 As New List(Of AppWS.BagRecSumFid2Rec)
        Dim 上一个科室 = ""
        ' 小计 keeps the running sums for the current department and 总计 those for the whole report;
        ' 小计.科室 only serves as a flag and stays empty until the first department break.
        Dim 小计 As New AppWS.BagRecSumFid2Rec
        Dim 总计 As New AppWS.BagRecSumFid2Rec
        小计.数量 = 0
        总计.数量 = 0
        小计.金额 = 0
        总计.金额 = 0
        小计.科室 = ""

        ' Sorting keeps each department's rows together, so a change of 科室 ends a group. For
        ' example, rows A(2, 10), A(1, 5), B(3, 9) become A, A, 小计 3/15, B, 小计 3/9, 合计 6/24.
        For Each R In (From A In D Order By A.科室 Ascending, A.物品名称 Ascending, A.单价)
            If R.科室 <> 上一个科室 And 上一个科室 <> "" Then
                Dim R2 As New AppWS.BagRecSumFid2Rec
                R2.科室 = "小计"
                R2.物品名称 = ""
                R2.单价 = 0
                R2.数量 = 小计.数量
                R2.金额 = 小计.金额
                DO数据.Add(R2)
                小计.数量 = 0
                小计.金额 = 0
                小计.科室 = "1"
            End If
            DO数据.Add(R)
            小计.数量 += R.数量
            总计.数量 += R.数量
            小计.金额 += R.金额
            总计.金额 += R.金额
            上一个科室 = R.科室
        Next
        If 小计.科室 <> "" Then
            Dim R2 As New AppWS.BagRecSumFid2Rec
            R2.科室 = "小计"
            R2.物品名称 = ""
            R2.单价 = 0
            R2.数量 = 小计.数量
            R2.金额 = 小计.金额
            DO数据.Add(R2)
        End If

        ' When the service returns no rows, the 合计 row is left out and the grid is empty.
        If DO数据.Count > 0 Then
            Dim R2 As New AppWS.BagRecSumFid2Rec
            R2.科室 = "合计"
            R2.物品名称 = ""
            R2.单价 = 0
            R2.数量 = 总计.数量
            R2.金额 = 总计.金额
            DO数据.Add(R2)
        End If

        Grid.DataSourceWebserviceArray = DO数据.ToArray
        Grid.Columns("科室").Width = 150

        Grid.Columns("物品名称").Width = 200

        Grid.Columns("单价").Width = 80
        Grid.Columns("单价").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("单价").DefaultCellStyle.Format = "0.00"

        Grid.Columns("数量").Width = 80
        Grid.Columns("数量").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Grid.Columns("金额").Width = 80
        Grid.Columns("金额").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Grid.Columns("金额").DefaultCellStyle.Format = "0.00"
    End Sub
End Class
