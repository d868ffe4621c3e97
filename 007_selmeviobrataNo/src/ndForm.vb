' A base form that runs a fixed sequence of overridable setup hooks on load. It then indexes every
' nested control by name and wires any direct child named btn_close, btn_normal, btn_minimize or
' btn_exit to close, maximize or restore, or minimize the window. On each resize it lines up the
' exit, update, ok and confirm buttons along the bottom-right edge. ControlsEnabled walks the
' indexed controls to lock or unlock input. OnFormClosing cancels closing while the form is
' locked, when AllowFormClose is False, or when the BeforeFormClose hook asks it to. Escape closes
' the form only when PressEscCanClose is set.
Imports Microsoft.VisualBasic

''' <summary>
''' 该类是基类，用于例继承，所以不需要争正对外
''' </summary>
''' <remarks></remarks>
Public Class ndForm
    Inherits Form

#Region "私有成员"
    ''' <summary>
    ''' Button fields are looked up by name in AddButtonsAction and stay Nothing when the form has
    ''' no direct child of that name, so Resize and FormClosed check them before use.
    ''' </summary>
    Private m_button_close As Control = Nothing
    Private m_button_normal As Control = Nothing
    Private m_button_minimize As Control = Nothing
    Private m_button_exit As Control = Nothing
    ''' <summary>
    ''' A name-keyed index of all nested controls, rebuilt by FillControlsToCollection; only the
    ''' first control found with a given name is kept.
    ''' </summary>
    Private m_colFormControls As New Collection
    Private m_PressEscCanClose As Boolean = False
    Private m_AllowFormClose As Boolean = True
    ''' <summary>
    ''' True while ControlsEnabled was last set to False, and OnFormClosing then refuses to close.
    ''' </summary>
    Private m_OnControlsEnabled As Boolean = False
#End Region

    ''' <summary>
    ''' Hooks run in a fixed order, and controls are collected and buttons wired only after them, so
    ''' controls a subclass adds in any hook are included. An exception anywhere skips the
    ''' remaining steps and is rethrown to the caller.
    ''' </summary>
    Private Sub ndForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets the form see key presses before the focused control does, so Escape reaches
        ' ndForm_KeyDown.
        Me.KeyPreview = True
        Try
            InitControls()
            SetSkinInterface()
            SetInterface()
            BeforeFormShow()
            FillControlsToCollection()
            AddButtonsAction()
            ' Runs the layout once now that m_button_exit is known; Resize events raised before
            ' Load find it Nothing and skip it.
            ndForm_Resize(Me, New EventArgs)
            Me.Update()
            ' For borderless forms, sets the bounds used when maximized to the screen's working
            ' area, so maximizing keeps the taskbar visible; the X offset is reduced modulo the
            ' width of the screen that contains the origin.
            If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
                Dim rect As Rectangle = Screen.FromControl(Me).WorkingArea
                rect.X = rect.X Mod Screen.GetBounds(New Point(0, 0)).Width
                Me.MaximizedBounds = rect
            End If
            Application.DoEvents()
            Activate()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub ndForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' Detaches the handlers that AddButtonsAction attached; any failure here is ignored so
            ' closing carries on.
            If Not m_button_close Is Nothing Then RemoveHandler m_button_close.Click, AddressOf btn_close_Click
            If Not m_button_normal Is Nothing Then RemoveHandler m_button_normal.Click, AddressOf btn_normal_Click
            If Not m_button_minimize Is Nothing Then RemoveHandler m_button_minimize.Click, AddressOf btn_minimize_Click
            If Not m_button_exit Is Nothing Then RemoveHandler m_button_exit.Click, AddressOf btn_close_Click
        Catch ex As Exception
        End Try
    End Sub

    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        MyBase.OnFormClosing(e)
        ' Copied so the hook can change it by reference without touching e until the final
        ' decision.
        Dim cancel As Boolean = e.Cancel
        BeforeFormClose(cancel)
        ' During a Windows shutdown the result is left as it is, so locked controls,
        ' AllowFormClose and the hook cannot block it; otherwise any one of the three cancels
        ' closing.
        If Not e.CloseReason = CloseReason.WindowsShutDown Then
            e.Cancel = m_OnControlsEnabled OrElse Not Me.AllowFormClose OrElse cancel
        End If
    End Sub

    Private Sub ndForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If m_PressEscCanClose AndAlso e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub ndForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Me.DesignMode Then
            AddButtonsAction()
        End If
        ' Controls(name) looks only at direct children and yields Nothing for a missing name, so
        ' buttons inside panels are not laid out.
        Dim btn_update As Control = Controls("btn_update")
        Dim btn_confirm As Control = Controls("btn_confirm")
        Dim btn_ok As Control = Controls("btn_ok")
        Dim X As Integer = ClientRectangle.Width
        X = Me.ClientRectangle.Width
        ' Buttons are placed right to left with a 16-pixel right margin, 6-pixel gaps and 10
        ' pixels above the bottom, in the order exit, update, ok, confirm. For a 400-wide client
        ' and a 75-wide exit button, X goes 384, then 309 (the exit button's left edge), then 303
        ' as the next button's right edge.
        X -= 16
        If Not m_button_exit Is Nothing Then
            X -= m_button_exit.Width
            m_button_exit.Location = New Point(X, ClientRectangle.Height - m_button_exit.Height - 10)
            X -= 6
        End If
        If Not btn_update Is Nothing Then
            X -= btn_update.Width
            btn_update.Location = New Point(X, ClientRectangle.Height - btn_update.Height - 10)
            X -= 6
        End If
        If Not btn_ok Is Nothing Then
            X -= btn_ok.Width
            btn_ok.Location = New Point(X, ClientRectangle.Height - btn_ok.Height - 10)
            X -= 6
        End If
        If Not btn_confirm Is Nothing Then
            X -= btn_confirm.Width
            btn_confirm.Location = New Point(X, ClientRectangle.Height - btn_confirm.Height - 10)
            X -= 6
        End If
    End Sub

    Protected Sub FillControlsToCollection()
        ' A fresh collection drops controls removed since the last fill.
        m_colFormControls = New Collection
        FillControls(Me)
    End Sub
    Protected Sub FillControls(ByVal pObjControl As Object)
        ' Walks depth first, a parent before its children; late binding lets the form or any
        ' control be passed in.
        For Each ctl As Control In pObjControl.Controls
            If Not m_colFormControls.Contains(ctl.Name) Then
                m_colFormControls.Add(ctl, ctl.Name)
            End If
            FillControls(ctl)
        Next
    End Sub

#Region "ndForm.AddButtonsAction 增加缺省的按钮事件"
    Private Sub AddButtonsAction()
        ' btn_exit shares the close handler, so both buttons close the form.
        Me.m_button_close = Controls("btn_close")          '//关闭按钮
        Me.m_button_normal = Controls("btn_normal")        '//最大化按钮
        Me.m_button_minimize = Controls("btn_minimize")    '//最小化按钮
        Me.m_button_exit = Controls("btn_exit")            '//退出按钮
        If Not m_button_close Is Nothing Then AddHandler m_button_close.Click, AddressOf btn_close_Click
        If Not m_button_normal Is Nothing Then AddHandler m_button_normal.Click, AddressOf btn_normal_Click
        If Not m_button_minimize Is Nothing Then AddHandler m_button_minimize.Click, AddressOf btn_minimize_Click
        If Not m_button_exit Is Nothing Then AddHandler m_button_exit.Click, AddressOf btn_close_Click
    End Sub
    Private Sub btn_close_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub btn_normal_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Acts as a toggle: from Normal it maximizes, and from Maximized or Minimized it restores.
        If Me.WindowState = FormWindowState.Normal Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub
    Private Sub btn_minimize_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub
#End Region

    ''' <summary>
    ''' Empty hooks for subclasses; Load calls InitControls, SetSkinInterface, SetInterface and
    ''' BeforeFormShow in that order.
    ''' </summary>
    Protected Overridable Sub SetInterface()

    End Sub
    Protected Overridable Sub SetSkinInterface()

    End Sub
    Protected Overridable Sub InitControls()

    End Sub
    Protected Overridable Sub BeforeFormShow()

    End Sub
    ''' <summary>
    ''' Set the argument to True to stop the form closing; it starts with the current value of
    ''' e.Cancel.
    ''' </summary>
    Protected Overridable Sub BeforeFormClose(ByRef pblnCancelClose As Boolean)

    End Sub
    Public Overridable Function IsUseable() As Boolean

    End Function


    Public WriteOnly Property ControlsEnabled() As Boolean
        Set(ByVal value As Boolean)
            ' Setting False locks input and also blocks closing until the property is set True
            ' again; the collection is refilled first so controls added since Load are included.
            m_OnControlsEnabled = Not value
            FillControlsToCollection()
            For Each obj As Object In FormControls
                Try
                    ' Each control is handled through late binding. One that lacks Visible,
                    ' ReadOnly or Enabled raises an error that the empty Catch skips, and hidden
                    ' controls are left unchanged.
                    If CBool(obj.Visible) Then
                        Select Case TypeName(obj)
                            Case "ndTextc", "ndTextn", "TextBox", "RichTextBox"
                                ' Text boxes become read-only rather than disabled when value is
                                ' False. Labels and the listed container types are left alone, and
                                ' their children are in the collection and handled one by one.
                                obj.ReadOnly = value = False
                            Case "Label", "ndLabel"
                            Case "Panel", "ndPanel", "ndLayoutPanel", "ndLayoutContainer", "TableLayoutPanel", "PictureBox", "ndPicture", "ndWaitForm", "WebBrowser"
                            Case Else
                                obj.Enabled = value
                        End Select
                    End If
                Catch ex As Exception

                End Try
            Next
        End Set
    End Property
    ''' <summary>
    ''' Holds whatever the last fill produced; it is empty until Load or ControlsEnabled fills it.
    ''' </summary>
    Public ReadOnly Property FormControls() As Collection
        Get
            Return m_colFormControls
        End Get
    End Property
    Public Property PressEscCanClose() As Boolean
        Get
            Return m_PressEscCanClose
        End Get
        Set(ByVal value As Boolean)
            m_PressEscCanClose = value
        End Set
    End Property
    Public Property AllowFormClose() As Boolean
        Get
            Return m_AllowFormClose
        End Get
        Set(ByVal value As Boolean)
            m_AllowFormClose = value
        End Set
    End Property
End Class
