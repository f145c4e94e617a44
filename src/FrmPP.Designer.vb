<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPP
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanTool = New System.Windows.Forms.Panel()
        Me.CmbKS = New System.Windows.Forms.ComboBox()
        Me.LabKS = New System.Windows.Forms.Label()
        Me.PanDate = New System.Windows.Forms.Panel()
        Me.DTP2 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DTP1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.CmdRef = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdOutToExcel = New System.Windows.Forms.ToolStripButton()
        Me.CmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.CmdPrintHenXiang = New System.Windows.Forms.ToolStripButton()
        Me.CmdOptLine = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdOpt = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdExit = New System.Windows.Forms.ToolStripButton()
        Me.LabCount = New System.Windows.Forms.ToolStripLabel()
        Me.Grid = New evnoRia.xGrid()
        Me.PanTool.SuspendLayout()
        Me.PanDate.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanTool
        '
        Me.PanTool.Controls.Add(Me.CmbKS)
        Me.PanTool.Controls.Add(Me.LabKS)
        Me.PanTool.Controls.Add(Me.PanDate)
        Me.PanTool.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanTool.Location = New System.Drawing.Point(0, 56)
        Me.PanTool.Name = "PanTool"
        Me.PanTool.Padding = New System.Windows.Forms.Padding(12, 10, 0, 6)
        Me.PanTool.Size = New System.Drawing.Size(871, 44)
        Me.PanTool.TabIndex = 8
        '
        'CmbKS
        '
        Me.CmbKS.Dock = System.Windows.Forms.DockStyle.Left
        Me.CmbKS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbKS.FormattingEnabled = True
        Me.CmbKS.Location = New System.Drawing.Point(431, 10)
        Me.CmbKS.Name = "CmbKS"
        Me.CmbKS.Size = New System.Drawing.Size(185, 20)
        Me.CmbKS.TabIndex = 4
        '
        'LabKS
        '
        Me.LabKS.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabKS.Location = New System.Drawing.Point(381, 10)
        Me.LabKS.Name = "LabKS"
        Me.LabKS.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.LabKS.Size = New System.Drawing.Size(50, 28)
        Me.LabKS.TabIndex = 3
        Me.LabKS.Text = "科室"
        Me.LabKS.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanDate
        '
        Me.PanDate.Controls.Add(Me.DTP2)
        Me.PanDate.Controls.Add(Me.Label2)
        Me.PanDate.Controls.Add(Me.DTP1)
        Me.PanDate.Controls.Add(Me.Label1)
        Me.PanDate.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanDate.Location = New System.Drawing.Point(12, 10)
        Me.PanDate.Name = "PanDate"
        Me.PanDate.Size = New System.Drawing.Size(369, 28)
        Me.PanDate.TabIndex = 0
        '
        'DTP2
        '
        Me.DTP2.CustomFormat = "yyyy-MM-dd"
        Me.DTP2.Dock = System.Windows.Forms.DockStyle.Left
        Me.DTP2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP2.Location = New System.Drawing.Point(251, 0)
        Me.DTP2.Name = "DTP2"
        Me.DTP2.Size = New System.Drawing.Size(104, 21)
        Me.DTP2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label2.Location = New System.Drawing.Point(173, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(78, 28)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "结束日期"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DTP1
        '
        Me.DTP1.CustomFormat = "yyyy-MM-dd"
        Me.DTP1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DTP1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP1.Location = New System.Drawing.Point(66, 0)
        Me.DTP1.Name = "DTP1"
        Me.DTP1.Size = New System.Drawing.Size(107, 21)
        Me.DTP1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(66, 28)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "开始日期"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmdRef, Me.ToolStripSeparator1, Me.CmdOutToExcel, Me.CmdPrint, Me.CmdPrintHenXiang, Me.CmdOptLine, Me.CmdOpt, Me.ToolStripSeparator4, Me.CmdExit, Me.LabCount})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(871, 56)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'CmdRef
        '
        Me.CmdRef.Image = My.Resources.pngRef
        Me.CmdRef.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CmdRef.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdRef.Name = "CmdRef"
        Me.CmdRef.Size = New System.Drawing.Size(52, 53)
        Me.CmdRef.Text = "  刷新  "
        Me.CmdRef.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 56)
        '
        'CmdOutToExcel
        '
        Me.CmdOutToExcel.Image = My.Resources.pngExcel
        Me.CmdOutToExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CmdOutToExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdOutToExcel.Name = "CmdOutToExcel"
        Me.CmdOutToExcel.Size = New System.Drawing.Size(52, 53)
        Me.CmdOutToExcel.Text = "  导出  "
        Me.CmdOutToExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CmdPrint
        '
        Me.CmdPrint.Image = My.Resources.pngPrint
        Me.CmdPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdPrint.Name = "CmdPrint"
        Me.CmdPrint.Size = New System.Drawing.Size(60, 53)
        Me.CmdPrint.Text = "纵向打印"
        Me.CmdPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CmdPrintHenXiang
        '
        Me.CmdPrintHenXiang.Image = My.Resources.pngPrint
        Me.CmdPrintHenXiang.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CmdPrintHenXiang.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdPrintHenXiang.Name = "CmdPrintHenXiang"
        Me.CmdPrintHenXiang.Size = New System.Drawing.Size(60, 53)
        Me.CmdPrintHenXiang.Text = "横向打印"
        Me.CmdPrintHenXiang.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CmdOptLine
        '
        Me.CmdOptLine.Name = "CmdOptLine"
        Me.CmdOptLine.Size = New System.Drawing.Size(6, 56)
        '
        'CmdOpt
        '
        Me.CmdOpt.Image = My.Resources.pngOpt
        Me.CmdOpt.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CmdOpt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdOpt.Name = "CmdOpt"
        Me.CmdOpt.Size = New System.Drawing.Size(61, 53)
        Me.CmdOpt.Text = "  选项  "
        Me.CmdOpt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 56)
        '
        'CmdExit
        '
        Me.CmdExit.Image = My.Resources.pngExit
        Me.CmdExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CmdExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdExit.Name = "CmdExit"
        Me.CmdExit.Size = New System.Drawing.Size(52, 53)
        Me.CmdExit.Text = "  返回  "
        Me.CmdExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'LabCount
        '
        Me.LabCount.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.LabCount.Name = "LabCount"
        Me.LabCount.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        Me.LabCount.Size = New System.Drawing.Size(66, 53)
        Me.LabCount.Text = "记录数:0"
        Me.LabCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Grid
        '
        Me.Grid.AllowUserToAddRows = False
        Me.Grid.AllowUserToDeleteRows = False
        Me.Grid.AllowUserToOrderColumns = True
        Me.Grid.AllowUserToResizeRows = False
        Me.Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Grid.DataRefreshing = False
        Me.Grid.DataSourceEditTable = Nothing
        Me.Grid.DataSourceWebserviceArray = Nothing
        Me.Grid.DB = Nothing
        Me.Grid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid.isRefRowsColor = True
        Me.Grid.JinDuTiao = Nothing
        Me.Grid.JinDuTiaoLab = Nothing
        Me.Grid.Location = New System.Drawing.Point(0, 100)
        Me.Grid.MnuSaveToDef = False
        Me.Grid.Name = "Grid"
        Me.Grid.PopupMenuColumnHeader = True
        Me.Grid.ReadOnly = True
        Me.Grid.RefreshedReSelectRow = True
        Me.Grid.RowBackColor1 = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.Grid.RowBackColor2 = System.Drawing.Color.White
        Me.Grid.RowHeadersVisible = False
        Me.Grid.RowTemplate.Height = 23
        Me.Grid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Grid.Size = New System.Drawing.Size(871, 391)
        Me.Grid.SystemID = 0
        Me.Grid.TabIndex = 9
        Me.Grid.TableName = ""
        '
        'FrmPP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(871, 491)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.PanTool)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "FrmPP"
        Me.Text = "报表"
        Me.PanTool.ResumeLayout(False)
        Me.PanDate.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanTool As System.Windows.Forms.Panel
    Friend WithEvents PanDate As System.Windows.Forms.Panel
    Friend WithEvents DTP2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DTP1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents CmdRef As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdOutToExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdPrintHenXiang As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdOptLine As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdOpt As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabCount As System.Windows.Forms.ToolStripLabel
    Friend WithEvents LabKS As System.Windows.Forms.Label
    Friend WithEvents Grid As evnoRia.xGrid
    Friend WithEvents CmbKS As System.Windows.Forms.ComboBox
End Class
