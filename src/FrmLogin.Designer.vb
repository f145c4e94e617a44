<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLogin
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
        Me.LabMob = New System.Windows.Forms.Label()
        Me.TxtMob = New System.Windows.Forms.TextBox()
        Me.LabPassword = New System.Windows.Forms.Label()
        Me.TxtPassword = New System.Windows.Forms.TextBox()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabMob
        '
        Me.LabMob.Location = New System.Drawing.Point(20, 24)
        Me.LabMob.Name = "LabMob"
        Me.LabMob.Size = New System.Drawing.Size(80, 20)
        Me.LabMob.TabIndex = 0
        Me.LabMob.Text = "手机号"
        Me.LabMob.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtMob
        '
        Me.TxtMob.Location = New System.Drawing.Point(106, 20)
        Me.TxtMob.Name = "TxtMob"
        Me.TxtMob.Size = New System.Drawing.Size(170, 21)
        Me.TxtMob.TabIndex = 1
        '
        'LabPassword
        '
        Me.LabPassword.Location = New System.Drawing.Point(20, 56)
        Me.LabPassword.Name = "LabPassword"
        Me.LabPassword.Size = New System.Drawing.Size(80, 20)
        Me.LabPassword.TabIndex = 2
        Me.LabPassword.Text = "密码"
        Me.LabPassword.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtPassword
        '
        Me.TxtPassword.Location = New System.Drawing.Point(106, 52)
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPassword.Size = New System.Drawing.Size(170, 21)
        Me.TxtPassword.TabIndex = 3
        '
        'CmdOK
        '
        Me.CmdOK.Location = New System.Drawing.Point(120, 92)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.Size = New System.Drawing.Size(75, 23)
        Me.CmdOK.TabIndex = 4
        Me.CmdOK.Text = "登录"
        Me.CmdOK.UseVisualStyleBackColor = True
        '
        'CmdCancel
        '
        Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdCancel.Location = New System.Drawing.Point(201, 92)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.CmdCancel.TabIndex = 5
        Me.CmdCancel.Text = "取消"
        Me.CmdCancel.UseVisualStyleBackColor = True
        '
        'FrmLogin
        '
        Me.AcceptButton = Me.CmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CmdCancel
        Me.ClientSize = New System.Drawing.Size(300, 132)
        Me.Controls.Add(Me.CmdCancel)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.TxtPassword)
        Me.Controls.Add(Me.LabPassword)
        Me.Controls.Add(Me.TxtMob)
        Me.Controls.Add(Me.LabMob)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "登录 - 存包柜管理"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabMob As System.Windows.Forms.Label
    Friend WithEvents TxtMob As System.Windows.Forms.TextBox
    Friend WithEvents LabPassword As System.Windows.Forms.Label
    Friend WithEvents TxtPassword As System.Windows.Forms.TextBox
    Friend WithEvents CmdOK As System.Windows.Forms.Button
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
End Class
