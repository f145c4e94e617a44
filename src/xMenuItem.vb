''' <summary>
''' A collapsible menu section control: a clickable title bar sits over a panel of link labels, one
''' label for each MenuItemNode in an ordered list. Adding or removing nodes, or clicking the title,
''' rebuilds the panel through RefItem. RefItem sizes the control from the node count. When the
''' section is expanded, RefItem also collapses every sibling of the same type under the same
''' parent, so only one section stays open at a time. A left click on a label looks up its node by
''' KeyText and raises aLinkClicked with that node.
''' </summary>
Public Class xMenuItem

#Region "属性"

    Private mExState As Boolean = True
    Public Property ExState() As Boolean
        Get
            Return mExState
        End Get
        Set(ByVal value As Boolean)
            ' The setter never stores value; because value differs from the current state, one
            ' toggle through Click_ExStateChange reaches it and refreshes the layout.
            If value = mExState Then
                Return
            End If
            Me.Click_ExStateChange(Me, New EventArgs)
        End Set
    End Property

    Public Property Title() As String
        Get
            Return Me.LabTitle.Text
        End Get
        Set(ByVal value As String)
            Me.LabTitle.Text = value
        End Set
    End Property

    Public Class MenuItemNode
        Public Property KeyText As String = ""
        Public Property Title As String = ""
        Public Property Image As Image = Nothing

        ''' <summary>
        ''' KeyText falls back to Title and Image falls back to the MenuHead resource, so
        ''' ItemAdd("Open") gets KeyText "Open".
        ''' </summary>
        Public Sub New(ByVal Title As String, Optional ByVal KeyText As String = "", Optional ByVal Image As Image = Nothing)
            Me.Title = Title
            If String.IsNullOrEmpty(KeyText) Then
                Me.KeyText = Me.Title
            Else
                Me.KeyText = KeyText
            End If
            If Image Is Nothing Then
                Me.Image = My.Resources.MenuHead
            Else
                Me.Image = Image
            End If
        End Sub

    End Class

    Private mLstItem As New List(Of MenuItemNode)
    ''' <summary>
    ''' This is the live list: changes made through it skip the duplicate KeyText check and appear
    ''' only after RefItem runs.
    ''' </summary>
    Public ReadOnly Property ListItem() As List(Of MenuItemNode)
        Get
            Return Me.mLstItem
        End Get
    End Property

#End Region

#Region "方法群"

    Public Sub ItemAdd(ByVal ItemX As MenuItemNode)
        ' A duplicate KeyText throws before anything is added, so the list and the layout stay
        ' unchanged.
        For Each item In Me.mLstItem
            If item.KeyText = ItemX.KeyText Then
                Throw New Exception("ItemKeyText 重复")
            End If
        Next
        Me.mLstItem.Add(ItemX)
        Me.RefItem()
    End Sub

    Public Sub ItemAdd(ByVal Title As String)
        Me.ItemAdd(New MenuItemNode(Title))
    End Sub

    Public Sub ItemAdd(ByVal Title As String, ByVal KeyText As String)
        Me.ItemAdd(New MenuItemNode(Title, KeyText))
    End Sub

    Public Sub ItemAdd(ByVal Title As String, ByVal Image As Image)
        Me.ItemAdd(New MenuItemNode(Title, Title, Image))
    End Sub

    Public Sub ItemAdd(ByVal Title As String, ByVal KeyText As String, ByVal Image As Image)
        Me.ItemAdd(New MenuItemNode(Title, KeyText, Image))
    End Sub

    Public Sub ItemDel(ByVal KeyText As String)
        For i As Integer = 0 To Me.mLstItem.Count - 1 Step 1
            Dim item As MenuItemNode = Me.mLstItem(i)
            ' Only the first match is removed, and Exit For leaves the loop at once, so the
            ' shortened list is never indexed again; an unknown key changes nothing.
            If item.KeyText = KeyText Then
                Me.mLstItem.Remove(item)
                Me.RefItem()
                Exit For
            End If
        Next
    End Sub

    Public Sub RefItem()

        If Me.mExState Then
            ' Height is 27 for the title area plus 24 per item, so three items give 99; the
            ' collapsed height is 24.
            Me.Height = 27 + Me.mLstItem.Count * 24
            Me.PicTitle.Image = My.Resources.img_down
            ' ToList copies the collection first because disposing a label removes it from
            ' PanWork.Controls during the loop.
            For Each OldLab As Control In Me.PanWork.Controls.Cast(Of Control).ToList
                OldLab.Dispose()
            Next
            Me.PanWork.Controls.Clear()
            Dim i As Integer = 1
            For Each item In Me.mLstItem
                Dim Lab As New System.Windows.Forms.LinkLabel
                Lab.AutoSize = False
                Lab.BackColor = Me.PanWork.BackColor
                Lab.Padding = New Padding(24, 0, 0, 0)
                Lab.TextAlign = ContentAlignment.MiddleLeft
                Lab.ImageAlign = ContentAlignment.MiddleLeft
                Lab.Name = "LinkLab" & i
                Me.PanWork.Controls.Add(Lab)
                ' Docking to Top and then calling BringToFront places each new label below the
                ' earlier ones, so the labels run top to bottom in list order.
                Lab.Dock = DockStyle.Top
                Lab.BringToFront()
                Lab.Visible = False
                Lab.AutoEllipsis = True

                Lab.Image = item.Image
                Lab.Text = item.Title
                ' Tag carries KeyText so Lab_LinkClicked can find the node again.
                Lab.Tag = item.KeyText

                Lab.Visible = True

                AddHandler Lab.LinkClicked, AddressOf Me.Lab_LinkClicked
            Next
            ' Only the expanded path collapses siblings, and a collapsing sibling does not come
            ' back here, so the cascade stops after one level.
            Me.OtherMenuNotEx()
        Else
            Me.Height = 24
            Me.PicTitle.Image = My.Resources.img_up
        End If
    End Sub

    Private Sub OtherMenuNotEx()
        Try
            ' With no Parent, as during construction, the exception is swallowed and nothing
            ' collapses.
            For Each ctrl As Control In Me.Parent.Controls
                If ctrl.GetType() Is Me.GetType() Then
                    ' Siblings are told apart by Name, so a sibling that shares this control's
                    ' Name stays open.
                    If Not ctrl.Name = Me.Name Then
                        Dim item As xMenuItem = ctrl
                        item.ExState = False
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Lab_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Dim Item As MenuItemNode = Nothing
                For Each temp In Me.mLstItem
                    ' sender.tag is read late-bound; nothing is raised if no node in the list has
                    ' that KeyText.
                    If temp.KeyText = sender.tag Then
                        Item = temp
                        Exit For
                    End If
                Next
                If Item Is Nothing Then Exit Sub
                RaiseEvent aLinkClicked(sender, New LinkClickedArgs(e.Link, e.Button, Item))
        End Select
    End Sub

    Public Shadows Event aLinkClicked(ByVal sender As Object, ByVal e As LinkClickedArgs)
    Public Class LinkClickedArgs
        Inherits System.Windows.Forms.LinkLabelLinkClickedEventArgs
        Public Item As MenuItemNode
        Public Sub New(ByVal Link As System.Windows.Forms.LinkLabel.Link, _
                       ByVal Button As System.Windows.Forms.MouseButtons, ByVal ItemX As MenuItemNode)
            MyBase.New(Link, Button)
            Me.Item = ItemX
        End Sub
    End Class

    Private Sub Click_ExStateChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanTitlePic.Click, PicTitle.Click, LabTitle.Click
        ' The ExState setter also routes through here to flip the state.
        Me.mExState = Not Me.ExState
        Me.RefItem()
    End Sub

#End Region

    ''' <summary>
    ''' Because mExState starts True, the new control lays out expanded and empty, at height 27.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化
        Me.RefItem()
    End Sub

End Class
