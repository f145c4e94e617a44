<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWP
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.CmdRef = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.CmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.CmdDel = New System.Windows.Forms.ToolStripButton()
        Me.CmdToolLine = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdTool = New System.Windows.Forms.ToolStripButton()
        Me.CmdOptLine = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdOpt = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdExit = New System.Windows.Forms.ToolStripButton()
        Me.LabCount = New System.Windows.Forms.ToolStripLabel()
        Me.置顶ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.上移ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.下移ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.置底ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Grid = New evnoRia.xGrid()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmdRef, Me.ToolStripSeparator2, Me.CmdAdd, Me.CmdEdit, Me.CmdDel, Me.CmdToolLine, Me.CmdTool, Me.CmdOptLine, Me.CmdOpt, Me.ToolStripSeparator4, Me.CmdExit, Me.LabCount})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(786, 56)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'CmdRef
        '
        Me.CmdRef.Image = Global.evnoRia.My.Resources.Resources.pngRef
        Me.CmdRef.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CmdRef.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdRef.Name = "CmdRef"
        Me.CmdRef.Size = New System.Drawing.Size(52, 53)
        Me.CmdRef.Text = "  刷新  "
        Me.CmdRef.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 56)
        '
        'CmdAdd
        '
        Me.CmdAdd.Image = Global.evnoRia.My.Resources.Resources.pngAdd
        Me.CmdAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdAdd.Name = "CmdAdd"
        Me.CmdAdd.Size = New System.Drawing.Size(52, 53)
        Me.CmdAdd.Text = "  增加  "
        Me.CmdAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CmdEdit
        '
        Me.CmdEdit.Image = Global.evnoRia.My.Resources.Resources.pngEdit
        Me.CmdEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdEdit.Name = "CmdEdit"
        Me.CmdEdit.Size = New System.Drawing.Size(52, 53)
        Me.CmdEdit.Text = "  编辑  "
        Me.CmdEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CmdDel
        '
        Me.CmdDel.Image = Global.evnoRia.My.Resources.Resources.pngDel
        Me.CmdDel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CmdDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdDel.Name = "CmdDel"
        Me.CmdDel.Size = New System.Drawing.Size(52, 53)
        Me.CmdDel.Text = "  删除  "
        Me.CmdDel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CmdToolLine
        '
        Me.CmdToolLine.Name = "CmdToolLine"
        Me.CmdToolLine.Size = New System.Drawing.Size(6, 56)
        Me.CmdToolLine.Visible = False
        '
        'CmdTool
        '
        Me.CmdTool.Image = Global.evnoRia.My.Resources.Resources.Tool001
        Me.CmdTool.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CmdTool.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdTool.Name = "CmdTool"
        Me.CmdTool.Size = New System.Drawing.Size(52, 53)
        Me.CmdTool.Text = "  工具  "
        Me.CmdTool.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CmdTool.Visible = False
        '
        'CmdOptLine
        '
        Me.CmdOptLine.Name = "CmdOptLine"
        Me.CmdOptLine.Size = New System.Drawing.Size(6, 56)
        '
        'CmdOpt
        '
        Me.CmdOpt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.置顶ToolStripMenuItem, Me.上移ToolStripMenuItem, Me.下移ToolStripMenuItem, Me.置底ToolStripMenuItem})
        Me.CmdOpt.Image = Global.evnoRia.My.Resources.Resources.pngOpt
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
        Me.CmdExit.Image = Global.evnoRia.My.Resources.Resources.pngExit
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
        '置顶ToolStripMenuItem
        '
        Me.置顶ToolStripMenuItem.Name = "置顶ToolStripMenuItem"
        Me.置顶ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.置顶ToolStripMenuItem.Text = "置顶"
        '
        '上移ToolStripMenuItem
        '
        Me.上移ToolStripMenuItem.Name = "上移ToolStripMenuItem"
        Me.上移ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.上移ToolStripMenuItem.Text = "上移"
        '
        '下移ToolStripMenuItem
        '
        Me.下移ToolStripMenuItem.Name = "下移ToolStripMenuItem"
        Me.下移ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.下移ToolStripMenuItem.Text = "下移"
        '
        '置底ToolStripMenuItem
        '
        Me.置底ToolStripMenuItem.Name = "置底ToolStripMenuItem"
        Me.置底ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.置底ToolStripMenuItem.Text = "置底"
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
        Me.Grid.Location = New System.Drawing.Point(0, 56)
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
        Me.Grid.Size = New System.Drawing.Size(786, 420)
        Me.Grid.SystemID = 0
        Me.Grid.TabIndex = 4
        Me.Grid.TableName = ""
        '
        'FrmWP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(786, 476)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "FrmWP"
        Me.Text = "物品包配置"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents CmdRef As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdToolLine As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdTool As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdOptLine As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdOpt As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabCount As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Grid As xGrid
    Friend WithEvents 置顶ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 上移ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 下移ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 置底ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
