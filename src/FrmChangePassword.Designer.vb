<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmChangePassword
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
        Me.LabOld = New System.Windows.Forms.Label()
        Me.TxtOld = New System.Windows.Forms.TextBox()
        Me.LabNew1 = New System.Windows.Forms.Label()
        Me.TxtNew1 = New System.Windows.Forms.TextBox()
        Me.LabNew2 = New System.Windows.Forms.Label()
        Me.TxtNew2 = New System.Windows.Forms.TextBox()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabOld
        '
        Me.LabOld.Location = New System.Drawing.Point(20, 24)
        Me.LabOld.Name = "LabOld"
        Me.LabOld.Size = New System.Drawing.Size(80, 20)
        Me.LabOld.TabIndex = 0
        Me.LabOld.Text = "原密码"
        Me.LabOld.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtOld
        '
        Me.TxtOld.Location = New System.Drawing.Point(106, 20)
        Me.TxtOld.Name = "TxtOld"
        Me.TxtOld.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtOld.Size = New System.Drawing.Size(170, 21)
        Me.TxtOld.TabIndex = 1
        '
        'LabNew1
        '
        Me.LabNew1.Location = New System.Drawing.Point(20, 56)
        Me.LabNew1.Name = "LabNew1"
        Me.LabNew1.Size = New System.Drawing.Size(80, 20)
        Me.LabNew1.TabIndex = 2
        Me.LabNew1.Text = "新密码"
        Me.LabNew1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtNew1
        '
        Me.TxtNew1.Location = New System.Drawing.Point(106, 52)
        Me.TxtNew1.Name = "TxtNew1"
        Me.TxtNew1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtNew1.Size = New System.Drawing.Size(170, 21)
        Me.TxtNew1.TabIndex = 3
        '
        'LabNew2
        '
        Me.LabNew2.Location = New System.Drawing.Point(20, 88)
        Me.LabNew2.Name = "LabNew2"
        Me.LabNew2.Size = New System.Drawing.Size(80, 20)
        Me.LabNew2.TabIndex = 4
        Me.LabNew2.Text = "确认新密码"
        Me.LabNew2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtNew2
        '
        Me.TxtNew2.Location = New System.Drawing.Point(106, 84)
        Me.TxtNew2.Name = "TxtNew2"
        Me.TxtNew2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtNew2.Size = New System.Drawing.Size(170, 21)
        Me.TxtNew2.TabIndex = 5
        '
        'CmdOK
        '
        Me.CmdOK.Location = New System.Drawing.Point(120, 124)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.Size = New System.Drawing.Size(75, 23)
        Me.CmdOK.TabIndex = 6
        Me.CmdOK.Text = "确定"
        Me.CmdOK.UseVisualStyleBackColor = True
        '
        'CmdCancel
        '
        Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdCancel.Location = New System.Drawing.Point(201, 124)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.CmdCancel.TabIndex = 7
        Me.CmdCancel.Text = "取消"
        Me.CmdCancel.UseVisualStyleBackColor = True
        '
        'FrmChangePassword
        '
        Me.AcceptButton = Me.CmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CmdCancel
        Me.ClientSize = New System.Drawing.Size(300, 164)
        Me.Controls.Add(Me.CmdCancel)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.TxtNew2)
        Me.Controls.Add(Me.LabNew2)
        Me.Controls.Add(Me.TxtNew1)
        Me.Controls.Add(Me.LabNew1)
        Me.Controls.Add(Me.TxtOld)
        Me.Controls.Add(Me.LabOld)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmChangePassword"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "修改我的密码"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabOld As System.Windows.Forms.Label
    Friend WithEvents TxtOld As System.Windows.Forms.TextBox
    Friend WithEvents LabNew1 As System.Windows.Forms.Label
    Friend WithEvents TxtNew1 As System.Windows.Forms.TextBox
    Friend WithEvents LabNew2 As System.Windows.Forms.Label
    Friend WithEvents TxtNew2 As System.Windows.Forms.TextBox
    Friend WithEvents CmdOK As System.Windows.Forms.Button
    Friend WithEvents CmdCancel As System.Windows.Forms.Button
End Class
