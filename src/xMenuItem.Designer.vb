Partial Class xMenuItem
    Inherits System.Windows.Forms.Panel

    'Control 重写 Dispose 以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.PanTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanTitle.Height = 24
        Me.PanTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Controls.Add(Me.PanTitle)
        Me.PanTitle.Controls.Add(Me.PanTitlePic)
        Me.PanTitle.Controls.Add(Me.LabTitle)
        Me.Controls.Add(Me.PanWork)
        Me.PanTitlePic.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanTitlePic.Width = 24
        Me.PanTitlePic.Padding = New System.Windows.Forms.Padding(4)
        Me.PanTitlePic.Controls.Add(Me.PicTitle)
        Me.PicTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicTitle.Image = My.Resources.img_up
        Me.PicTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LabTitle.AutoSize = False
        Me.LabTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabTitle.Text = "标题"
        Me.PanWork.BringToFront()
        Me.PanWork.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanWork.BackColor = System.Drawing.Color.White
        Me.PanWork.Padding = New System.Windows.Forms.Padding(4, 0, 0, 0)
    End Sub
    Friend WithEvents PanTitle As New System.Windows.Forms.Panel
    Friend WithEvents PanTitlePic As New System.Windows.Forms.Panel
    Friend WithEvents LabTitle As New System.Windows.Forms.Label
    Friend WithEvents PicTitle As New System.Windows.Forms.PictureBox
    Friend WithEvents PanWork As New System.Windows.Forms.Panel

End Class
