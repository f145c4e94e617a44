' Keeps the application's shared state and tracks the MDI child forms opened for each module
' index. ClsDB holds the debug flag, user data, a ClsPublic that is created on first use, and one
' ClsDBMod. It also builds web service proxies and turns failed service results into exceptions.
' ClsDBMod opens each child form maximized inside MdiForm and stores it under the current module
' index. Calling TestFormShowed with an index before ShowForm lets later calls reuse the same
' window instead of opening another.
Imports System.Windows.Forms
Imports System.Collections.ObjectModel
Imports evnoRia.AppWS

Public Class ClsDBMod
    Private DB As ClsDB

    Public Property MdiForm As Form = Nothing
    ''' <summary>
    ''' Maps a module index to the child form last shown for it; TestFormShowed removes entries
    ''' whose form is missing or disposed.
    ''' </summary>
    Private mForms As New Dictionary(Of Int32, Form)

    Public Sub New(ByVal DB_ As ClsDB)
        DB = DB_
    End Sub

    ''' <summary>
    ''' Throws when MdiForm is unset. With AddForms left True, the form is stored under the current
    ''' NowModIndex and replaces any earlier form for that index.
    ''' </summary>
    Public Function ShowForm(ByVal FF As Form, Optional ByVal AddForms As Boolean = True) As Form
        If MdiForm Is Nothing Then Throw New Exception("未设置主窗体")
        FF.MdiParent = MdiForm
        FF.WindowState = FormWindowState.Maximized
        AddHandler FF.Activated, Sub() FF.Icon = My.Resources.window16
        FF.Show()
        If AddForms Then mForms(mNowModIndex) = FF
        Return FF
    End Function

    Private mNowModIndex As Integer = 0
    Public Property NowModIndex() As Integer
        Get
            Return mNowModIndex
        End Get
        Set(ByVal value As Integer)
            mNowModIndex = value
        End Set
    End Property
    Public Property NowForm As Form = Nothing
    Public Function TestFormShowed(ModIndex As Integer) As Boolean
        NowModIndex = ModIndex
        Dim FF As Form = Nothing
        If mForms.ContainsKey(mNowModIndex) Then
            FF = mForms.Item(mNowModIndex)
            If FF IsNot Nothing Then
                If FF.IsDisposed = False Then
                    If FF.Visible = False Then FF.Visible = True
                    ' Switching to Normal and back to Maximized makes the reactivated child fill
                    ' the MDI area again.
                    FF.Activate() : FF.WindowState = FormWindowState.Normal
                    FF.WindowState = FormWindowState.Maximized
                    NowForm = FF
                    Return True
                End If
            End If
            mForms.Remove(mNowModIndex)
        End If
        Return False
    End Function
End Class

Public Class ClsDB
    Public isDebug As Boolean = False
    Public UserKey As String = ""
    Public AppPath As String = My.Application.Info.DirectoryPath & "\"
    Public AppInfo As Microsoft.VisualBasic.ApplicationServices.AssemblyInfo = Nothing

    Public Property NowUser As wxBoxKeHu = Nothing
    Private mBP As ClsPublic = Nothing
    Public ReadOnly Property BP As ClsPublic
        Get
            If mBP Is Nothing Then mBP = New ClsPublic
            Return mBP
        End Get
    End Property

    Private mDoMod As New ClsDBMod(Me)
    Public Function DoMod() As ClsDBMod
        Return mDoMod
    End Function

    Public Function ShowForm(ByVal Frm As Form) As Form
        Return mDoMod.ShowForm(Frm)
    End Function

    Public Function TestFormShowed(ByVal Index As Int32) As Boolean
        Return DoMod().TestFormShowed(Index)
    End Function

    Public ReadOnly Property Service As wxBoxService
        Get
            Dim WS As New wxBoxService
            ' Each access builds a new proxy. Outside debug mode its address is replaced, so
            ' isDebug must be set before the service is used.
            If isDebug = False Then WS.Url = "http://www.service-host.example:81/wxBoxService.asmx"
            Return WS
        End Get
    End Property
    ''' <summary>
    ''' Stores the message even on success, then raises it as an exception when RetBool is False.
    ''' </summary>
    Public Function ShellWebService(ByVal BoolRet As AppWS.ClsBoolReturn) As AppWS.ClsBoolReturn
        ShellWebServiceLastMsg = BoolRet.Msg
        If BoolRet.RetBool = False Then Throw New Exception(BoolRet.Msg)
        Return BoolRet
    End Function
    Public Property ShellWebServiceLastMsg As String = ""

    Public Sub ExecCommandArgs(ByVal CommandArgs As ReadOnlyCollection(Of String))
        Dim Arg As String
        For Each Arg In CommandArgs
            ' Only an exact, case-sensitive match turns debug mode on; other arguments are
            ' ignored.
            If Arg = "/isDebug" Then isDebug = True
        Next
    End Sub
End Class
