Imports System.Collections.ObjectModel
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' A fresh stand-in server from its data file, the program's start (/isDebug, the login) and its
' main window, as the program joins them; disposing closes the window and stops the server.
Public Class Session
    Implements IDisposable

    Public Const Mob As String = "13800000000"
    Public Const Password As String = "123456"
    Public ReadOnly Server As WxBoxServer.WxBoxServer
    Public Main As FrmMain

    Public Sub New(Optional ByVal ShowMain As Boolean = True)
        Server = New WxBoxServer.WxBoxServer(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Session).Assembly.Location), "data.xml"))
        Server.Start()
        DB.ExecCommandArgs(New ReadOnlyCollection(Of String)({"/isDebug"}))
        If Not ShowMain Then Return
        Assert.Equal(DialogResult.OK, Login(Mob, Password).DialogResult)
        Main = New FrmMain
        Main.Show()
    End Sub

    ' Types into FrmLogin and presses 登录, as a user does; the form is handed back open.
    Public Shared Function Login(ByVal Mobile As String, ByVal Pass As String) As FrmLogin
        Dim Frm As New FrmLogin
        Frm.Show()
        Frm.TxtMob.Text = Mobile
        Frm.TxtPassword.Text = Pass
        Frm.CmdOK.PerformClick()
        Return Frm
    End Function

    ' The grid's rows as the user sees them: each visible column's formatted text, in display order.
    Public Shared Function Rows(ByVal Grid As xGrid) As List(Of String)
        Dim Cols = Grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList
        Return Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", Cols.Select(Function(c) r.Cells(c.Index).FormattedValue.ToString))).ToList
    End Function

    ' One column's formatted text, row by row.
    Public Shared Function Column(ByVal Grid As xGrid, ByVal Name As String) As String()
        Return Grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(Name).FormattedValue.ToString).ToArray
    End Function

    Public Shared Sub SelectRow(ByVal Grid As xGrid, ByVal Index As Integer)
        Grid.ClearSelection()
        Grid.Rows(Index).Selected = True
    End Sub

    ' Calls a protected On... method of a control, as the toolkit does on a user's click.
    Public Shared Sub Raise(ByVal Target As Object, ByVal Method As String, ByVal Args As EventArgs)
        Target.GetType.GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {Args.GetType}, Nothing).Invoke(Target, {Args})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Main IsNot Nothing Then Main.Dispose()
        Server.Stop()
    End Sub
End Class

' Answers the modal windows that a job opens (message boxes, input boxes, dialogs), in order, the
' way a user would, and keeps the text of each.
Public Class UserAnswers
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly Replies As Queue(Of Action(Of Form))
    Private ReadOnly Seen As New HashSet(Of Form)
    Private WithEvents Clock As New Timer

    Public Sub New(ParamArray Replies As Action(Of Form)())
        Me.Replies = New Queue(Of Action(Of Form))(Replies)
        For Each F As Form In Application.OpenForms
            Seen.Add(F)
        Next
        Clock.Interval = 50
        Clock.Start()
    End Sub

    ' Presses the button with this text (OK, Cancel, 确定 ...).
    Public Shared Function Press(ByVal ButtonText As String) As Action(Of Form)
        Return Sub(F) Controls(F).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = ButtonText).PerformClick()
    End Function

    ' Fills the window's text boxes in tab order, then presses its accept button (an input box's OK).
    Public Shared Function Type(ParamArray Texts As String()) As Action(Of Form)
        Return Sub(F)
                   Dim Boxes = Controls(F).OfType(Of TextBox).OrderBy(Function(t) t.TabIndex).ToList
                   For i = 0 To Texts.Length - 1
                       Boxes(i).Text = Texts(i)
                   Next
                   If F.AcceptButton IsNot Nothing Then
                       F.AcceptButton.PerformClick()
                   Else
                       Press("OK")(F)
                   End If
               End Sub
    End Function

    Private Shared Function Controls(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function

    Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
        For Each F In Application.OpenForms.Cast(Of Form).ToList
            If Seen.Contains(F) OrElse Not F.Visible OrElse Not F.Modal Then Continue For
            Seen.Add(F)
            ' A message box keeps its text in a field.
            Dim Field = F.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
            If Field IsNot Nothing Then Messages.Add(CStr(Field.GetValue(F)))
            Dim Reply = If(Replies.Count = 0, New Action(Of Form)(Sub(x) x.Close()), Replies.Dequeue())
            ' Answered from the window's own loop, so that the windows the answer opens get theirs;
            ' a window that stays open gets the next answer.
            F.BeginInvoke(New MethodInvoker(Sub()
                                                Reply(F)
                                                If F.Visible Then Seen.Remove(F)
                                            End Sub))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Clock.Dispose()
        Assert.Empty(Replies)
    End Sub
End Class
