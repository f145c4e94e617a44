<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.Mnu = New System.Windows.Forms.MenuStrip
        Me.MnuSys = New System.Windows.Forms.ToolStripMenuItem
        Me.修改我的密码ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.退出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PanMenu = New System.Windows.Forms.Panel
        Me.Mnu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Mnu
        '
        Me.Mnu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuSys})
        Me.Mnu.Location = New System.Drawing.Point(0, 0)
        Me.Mnu.Name = "Mnu"
        Me.Mnu.Size = New System.Drawing.Size(1127, 25)
        Me.Mnu.TabIndex = 3
        Me.Mnu.Text = "MenuStrip1"
        '
        'MnuSys
        '
        Me.MnuSys.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.修改我的密码ToolStripMenuItem, Me.ToolStripMenuItem3, Me.退出ToolStripMenuItem})
        Me.MnuSys.Name = "MnuSys"
        Me.MnuSys.Size = New System.Drawing.Size(44, 21)
        Me.MnuSys.Text = "通用"
        '
        '修改我的密码ToolStripMenuItem
        '
        Me.修改我的密码ToolStripMenuItem.Image = CType(resources.GetObject("修改我的密码ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.修改我的密码ToolStripMenuItem.Name = "修改我的密码ToolStripMenuItem"
        Me.修改我的密码ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.修改我的密码ToolStripMenuItem.Text = "修改我的密码"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(149, 6)
        '
        '退出ToolStripMenuItem
        '
        Me.退出ToolStripMenuItem.Image = CType(resources.GetObject("退出ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.退出ToolStripMenuItem.Name = "退出ToolStripMenuItem"
        Me.退出ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.退出ToolStripMenuItem.Text = "退出"
        '
        'PanMenu
        '
        Me.PanMenu.AutoScroll = True
        Me.PanMenu.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanMenu.Location = New System.Drawing.Point(0, 25)
        Me.PanMenu.Name = "PanMenu"
        Me.PanMenu.Padding = New System.Windows.Forms.Padding(6, 6, 6, 0)
        Me.PanMenu.Size = New System.Drawing.Size(192, 570)
        Me.PanMenu.TabIndex = 7
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1127, 595)
        Me.Controls.Add(Me.PanMenu)
        Me.Controls.Add(Me.Mnu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "存包柜管理"
        Me.Mnu.ResumeLayout(False)
        Me.Mnu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Mnu As System.Windows.Forms.MenuStrip
    Friend WithEvents MnuSys As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 修改我的密码ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 退出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanMenu As System.Windows.Forms.Panel

End Class
