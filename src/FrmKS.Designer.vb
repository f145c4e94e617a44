<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKS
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
        Me.CmdDisable = New System.Windows.Forms.ToolStripButton()
        Me.CmdOptLine = New System.Windows.Forms.ToolStripSeparator()
        Me.CmdExit = New System.Windows.Forms.ToolStripButton()
        Me.LabCount = New System.Windows.Forms.ToolStripLabel()
        Me.CmdEnable = New System.Windows.Forms.ToolStripButton()
        Me.CmdRename = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Grid = New evnoRia.xGrid()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CmdRef, Me.ToolStripSeparator2, Me.CmdRename, Me.ToolStripSeparator1, Me.CmdDisable, Me.CmdEnable, Me.CmdOptLine, Me.CmdExit, Me.LabCount})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(939, 56)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'CmdRef
        '
        Me.CmdRef.Image = My.Resources.Resources.pngRef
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
        'CmdDisable
        '
        Me.CmdDisable.Image = My.Resources.Resources.pngEdit
        Me.CmdDisable.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CmdDisable.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdDisable.Name = "CmdDisable"
        Me.CmdDisable.Size = New System.Drawing.Size(52, 53)
        Me.CmdDisable.Text = "  停用  "
        Me.CmdDisable.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CmdOptLine
        '
        Me.CmdOptLine.Name = "CmdOptLine"
        Me.CmdOptLine.Size = New System.Drawing.Size(6, 56)
        Me.CmdOptLine.Visible = False
        '
        'CmdExit
        '
        Me.CmdExit.Image = My.Resources.Resources.pngExit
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
        'CmdEnable
        '
        Me.CmdEnable.Image = My.Resources.Resources.pngEdit
        Me.CmdEnable.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CmdEnable.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdEnable.Name = "CmdEnable"
        Me.CmdEnable.Size = New System.Drawing.Size(52, 53)
        Me.CmdEnable.Text = "  启用  "
        Me.CmdEnable.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CmdRename
        '
        Me.CmdRename.Image = My.Resources.Resources.pngEdit
        Me.CmdRename.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CmdRename.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CmdRename.Name = "CmdRename"
        Me.CmdRename.Size = New System.Drawing.Size(60, 53)
        Me.CmdRename.Text = "名称编辑"
        Me.CmdRename.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 56)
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
        Me.Grid.Size = New System.Drawing.Size(939, 540)
        Me.Grid.SystemID = 0
        Me.Grid.TabIndex = 6
        Me.Grid.TableName = ""
        '
        'FrmKS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(939, 596)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "FrmKS"
        Me.Text = "科室（中转箱）配置"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents CmdRef As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdDisable As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdOptLine As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CmdExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabCount As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Grid As xGrid
    Friend WithEvents CmdEnable As System.Windows.Forms.ToolStripButton
    Friend WithEvents CmdRename As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
