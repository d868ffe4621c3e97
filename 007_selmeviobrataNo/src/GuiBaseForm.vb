''' <summary>
''' Supplies a borderless, skinned base window that subclasses extend through the overridable hooks
''' InitControls, SetSkinInterface, SetInterface, BeforeFormShow and BeforeFormClose, which the load
''' and closing handlers call in a fixed order. Painting composes a sliced background image, a title
''' mark and a watermark into an off-screen bitmap and clips the window to a rounded region; Radius
''' feeds both that region and the hit zones used for edge resizing. Resizing and drag-moving share
''' mouse state: the overridden OnMouse methods run before the MouseDown, MouseMove and MouseUp
''' handlers, so an active resize suppresses moving. The form can also disable its controls, which
''' blocks closing, and can close itself when the shared phone object raises Disconnect.
''' </summary>
Public Class GuiBaseForm

    ''' <summary>
    ''' Parameterless signature used only to marshal ConnectStateChange onto the form's thread
    ''' through Invoke.
    ''' </summary>
    Private Delegate Sub ConnectStateChangeDelegate()

    ''' <summary>
    ''' Subscribed to MyPhone.Disconnect while AutoCloseWhenDisconnect is on. When the event arrives
    ''' on another thread, InvokeRequired is True and Invoke runs ConnectStateChange synchronously
    ''' on the form's thread, because Close must run there; otherwise it closes directly.
    ''' </summary>
    Private Sub myPhone_Disconnect(ByVal sender As Object, ByVal e As selmevio.iPhone.NotificationMessage)

        If Me.InvokeRequired Then
            Me.Invoke(New ConnectStateChangeDelegate(AddressOf ConnectStateChange))
        Else
            ConnectStateChange()
        End If

    End Sub

#Region "属性"

    ''' <summary>
    ''' Write-only switch for the whole control tree. Visible text boxes, including the nd text
    ''' types, become read-only instead of disabled; labels, panels, layout containers, pictures,
    ''' the wait form and browsers are left as they are; every other visible control gets Enabled =
    ''' Value. Hidden controls are skipped. The calls are late-bound on Object, so a control lacking
    ''' the property throws, and the empty Catch moves on to the next control.
    ''' </summary>
    Public WriteOnly Property ControlsEnabled() As Boolean
        Set(ByVal Value As Boolean)
            Dim objControl As Object

            ' Stored inverted: True while controls are disabled, which makes OnFormClosing cancel
            ' every close request except during a Windows shutdown.
            m_OnControlsEnabled = Not Value
            ' The collection is rebuilt from the current control tree.
            FillControlsToCollection()

            ' Controls are visited in the order FillControls found them, each parent before its
            ' children.
            For Each objControl In FormControls
                Try
                    If objControl.Visible Then
                        Select Case TypeName(objControl)
                            '处理可读属性
                            Case "ndTextc", "ndTextn", "TextBox", "RichTextBox"
                                objControl.ReadOnly = Not Value
                                '处理不需要处理的控件
                            Case "Label", "ndLabel", "Panel", "ndPanel", "ndLayoutPanel", "ndLayoutContainer", "TableLayoutPanel", "PictureBox", "ndPicture", "ndWaitForm", "WebBrowser"

                            Case Else
                                objControl.Enabled = Value
                        End Select
                    End If
                Catch e1 As Exception

                End Try
            Next
        End Set
    End Property


    ''' <summary>
    ''' Name-keyed collection of the controls, filled depth-first by FillControlsToCollection; that
    ''' method replaces the collection rather than clearing it, so a reference kept from an earlier
    ''' call goes stale.
    ''' </summary>
    Public ReadOnly Property FormControls() As Collection
        Get
            FormControls = m_colFormControls
        End Get
    End Property

    ''' <summary>
    ''' Read by BaseForm_KeyDown; Esc reaches that handler while a child control has focus only with
    ''' KeyPreview on, which the CloseBox setter turns on.
    ''' </summary>
    Public Property PressEscCanClose() As Boolean
        Get
            PressEscCanClose = m_PressEscCanClose
        End Get
        Set(ByVal Value As Boolean)
            m_PressEscCanClose = Value
        End Set
    End Property

    ''' <summary>
    ''' When True, MainForm_Resize re-lays the caption buttons on every size change so they stay at
    ''' the right edge.
    ''' </summary>
    Public Property SetButton() As Boolean
        Get
            SetButton = mblnSetButton
        End Get
        Set(ByVal Value As Boolean)
            mblnSetButton = Value
        End Set
    End Property

    ''' <summary>
    ''' Adds or removes the Disconnect handler only when the value actually changes, so repeated
    ''' assignments never subscribe twice. If MyPhone is Nothing the flag still changes but no
    ''' handler is attached, and FormClosed checks for Nothing the same way before removing.
    ''' Removing with a fresh delegate works because handlers are matched by target and method.
    ''' </summary>
    Public Property AutoCloseWhenDisconnect() As Boolean
        Get
            AutoCloseWhenDisconnect = m_bAutoCloseWhenDisconnect
        End Get
        Set(ByVal Value As Boolean)
            If m_bAutoCloseWhenDisconnect <> Value Then
                If MyPhone Is Nothing = False Then
                    If Value = True Then
                        AddHandler MyPhone.Disconnect, New selmevio.iPhone.iPhoneConnectEventHandler(AddressOf myPhone_Disconnect)
                    Else
                        RemoveHandler MyPhone.Disconnect, New selmevio.iPhone.iPhoneConnectEventHandler(AddressOf myPhone_Disconnect)
                    End If
                End If
                m_bAutoCloseWhenDisconnect = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Setting it also turns on KeyPreview and lays out the caption buttons at once, since
    ''' SetButtonLoacation shows maximize and minimize only when the close box is on.
    ''' </summary>
    Public Property CloseBox() As Boolean
        Get
            Return m_bCloseBox
        End Get
        Set(ByVal value As Boolean)
            m_bCloseBox = value
            Me.KeyPreview = True
            SetButtonLoacation()
        End Set
    End Property


    ''' <summary>
    ''' Background image for the paint handler, sliced according to ndGuiPositionData; each image
    ''' setter invalidates so the change appears on the next paint.
    ''' </summary>
    Public Property ndGuiBackground() As Image
        Get
            Return m_GuiBackground
        End Get
        Set(ByVal value As Image)
            m_GuiBackground = value
            Me.Invalidate()
        End Set
    End Property

    Public Property ndGuiTitlemark() As Image
        Get
            Return m_GuiTitlemark
        End Get
        Set(ByVal value As Image)
            m_GuiTitlemark = value
            Me.Invalidate()
        End Set
    End Property
    Public Property ndGuiWatermark() As Image
        Get
            Return m_GuiWatermark
        End Get
        Set(ByVal value As Image)
            m_GuiWatermark = value
            Me.Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Slice sizes for the background, round-tripped as a string through the ndGuiPositionStructure
    ''' constructor and its GetString. Unlike the image setters this one does not invalidate, so new
    ''' slices appear only at the next paint.
    ''' </summary>
    Public Property ndGuiPositionData() As String
        Get
            Return m_GuiPositionData.GetString
        End Get
        Set(ByVal value As String)
            m_GuiPositionData = New ndGuiPositionStructure(value)
        End Set
    End Property

    ''' <summary>
    ''' Top-left corner, in client coordinates, where the title mark is drawn at its own size.
    ''' </summary>
    Public Property ndGuiTitlemarkLocation() As Point
        Get
            Return m_GuiTitlemarkLocation
        End Get
        Set(ByVal value As Point)
            m_GuiTitlemarkLocation = value
            Me.Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Offset of the watermark's top-left corner measured back from the bottom-right of the client
    ''' area: location (120, 50) on a 400 x 300 client draws it at (280, 250), so it follows that
    ''' corner as the form resizes.
    ''' </summary>
    Public Property ndGuiWatermarkLocation() As Point
        Get
            Return m_GuiWatermarkLocation
        End Get
        Set(ByVal value As Point)
            m_GuiWatermarkLocation = value
            Me.Invalidate()
        End Set
    End Property


    ''' <summary>
    ''' Size of the corner arcs in GetRoundedRectRegion and, halved, a lower bound on the corner
    ''' resize zones in ResizeZoneAt.
    ''' </summary>
    Public Property Radius() As Integer
        Get
            Return m_radius
        End Get
        Set(ByVal value As Integer)
            m_radius = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Depth in pixels of the edge resize zones; with 0 no edge zone matches, though corner zones
    ''' still get at least 10 px.
    ''' </summary>
    Public Property ResizeActiveBorderWidth() As Integer
        Get
            Return m_resizeActiveBorderWidth
        End Get
        Set(ByVal value As Integer)
            m_resizeActiveBorderWidth = value
        End Set
    End Property

    ''' <summary>
    ''' Also saved in m_InitResizeAble so MainForm_Resize can turn resizing back on after a maximize
    ''' only for forms that were set resizable.
    ''' </summary>
    Public Property Resizeable() As Boolean
        Get
            Return m_resizeable
        End Get
        Set(ByVal value As Boolean)
            m_resizeable = value
            m_InitResizeAble = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Order matters: SetSkinInterface loads the button images that BeforeFormShow sizes the
    ''' buttons from, and the collection is filled after SetInterface so controls created up to then
    ''' are included. Resize_Collect follows BeforeFormShow so bottom controls registered with
    ''' AddToControl by that point are laid out before the form first shows.
    ''' </summary>
    Private Sub BaseForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.InitControls()
        Me.SetSkinInterface()
        Me.SetInterface()
        ' Subclasses find their controls by name in the collection while BeforeFormShow runs.
        FillControlsToCollection()
        Me.BeforeFormShow()
        Resize_Collect()
        Me.Icon = Me.MyResourceDLL.GetIcon("iPhone")
        Me.Update()
    End Sub

    ''' <summary>
    ''' Esc closes only when PressEscCanClose is set and BeforeFormClose leaves its flag False.
    ''' Close then raises OnFormClosing, which calls BeforeFormClose again, so an override sees this
    ''' request twice.
    ''' </summary>
    Private Sub BaseForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim pblnCancel As Boolean
        If m_PressEscCanClose AndAlso e.KeyCode = Keys.Escape Then
            pblnCancel = False
            Me.BeforeFormClose(pblnCancel)
            If pblnCancel = False Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' MyBase.OnFormClosing runs first, so FormClosing handlers have set e.Cancel before it seeds
    ''' the flag passed to BeforeFormClose.
    ''' </summary>
    Protected Overrides Sub OnFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        MyBase.OnFormClosing(e)
        Dim pblnCancel As Boolean
        pblnCancel = e.Cancel
        Me.BeforeFormClose(pblnCancel)
        ' During a Windows shutdown e.Cancel stays as the handlers left it, so neither
        ' BeforeFormClose nor disabled controls can hold the form open.
        If e.CloseReason <> CloseReason.WindowsShutDown Then
            ' The close proceeds only when controls are enabled and BeforeFormClose did not
            ' cancel: after ControlsEnabled = False, m_OnControlsEnabled is True and Cancel
            ' becomes True whatever the override returned.
            e.Cancel = Not ((Me.m_OnControlsEnabled = False) AndAlso (Not pblnCancel))
        End If
    End Sub

    ''' <summary>
    ''' Detaches from the shared phone object so it no longer holds a delegate to this closed form;
    ''' done only when the handler was attached through AutoCloseWhenDisconnect.
    ''' </summary>
    Private Sub GuiBaseForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Me.m_bAutoCloseWhenDisconnect Then
            If Me.MyPhone Is Nothing = False Then
                RemoveHandler Me.MyPhone.Disconnect, New selmevio.iPhone.iPhoneConnectEventHandler(AddressOf myPhone_Disconnect)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maximizing suspends edge resizing; returning to Normal restores it only if Resizeable
    ''' enabled it, and Minimized leaves the flag alone. The bottom row is re-laid and Refresh
    ''' repaints the whole window, since the sliced background and rounded region depend on the new
    ''' size.
    ''' </summary>
    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            m_resizeable = False
        ElseIf Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
            If m_InitResizeAble = True Then
                m_resizeable = True
            End If
        End If
        If mblnSetButton Then
            SetButtonLoacation()
        End If
        Resize_Collect()
        Me.Refresh()
    End Sub

    Private m_GuiBackground As Image
    Private m_GuiTitlemark As Image
    Private m_GuiWatermark As Image
    Private m_GuiPositionData As ndGuiPositionStructure
    Private m_GuiTitlemarkLocation As Point
    Private m_GuiWatermarkLocation As Point
    ''' <summary>
    ''' Composes the frame in an off-screen bitmap and copies it to the screen in one draw. If
    ''' either slice width is 0 the background is cut into top, middle and bottom bands; otherwise,
    ''' if either height is 0, into left, middle and right columns; otherwise into a 3 x 3 grid.
    ''' Outer bands and corners keep their source size and only middle parts stretch. Example: a 100
    ''' x 80 image with widths 10/10 and heights 30/10 on a 400 x 300 client maps source (10, 30,
    ''' 80, 40) to (10, 30, 380, 260).
    ''' </summary>
    Public Sub MainForm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        '当窗体大小为0时不显示
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
            ' A zero width or height would make the Bitmap constructor throw, so painting stops; a
            ' minimized form skips painting entirely.
            If Me.ClientRectangle.Width = 0 Then
                Exit Sub
            End If
            If Me.ClientRectangle.Height = 0 Then
                Exit Sub
            End If
            Using bm As New Bitmap(Me.ClientRectangle.Width, Me.ClientRectangle.Height)
                ' Everything is drawn into the bitmap first, so the screen never shows a
                ' half-built frame.
                Dim g As Graphics = Graphics.FromImage(bm)
                g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                g.CompositingQuality = Drawing2D.CompositingQuality.Default
                g.InterpolationMode = Drawing2D.InterpolationMode.Default

                '开始绘制背景图
                If Not (m_GuiBackground Is Nothing) Then
                    '进行三行三列绘图
                    If m_GuiPositionData.Width1 = 0 OrElse m_GuiPositionData.Width2 = 0 Then
                        '上中下三栏
                        '绘制第一行
                        g.DrawImage(Me.m_GuiBackground, New Rectangle(0, 0, Me.ClientRectangle.Width, Me.m_GuiPositionData.Height1), New Rectangle(0, 0, Me.m_GuiBackground.Width, Me.m_GuiPositionData.Height1), GraphicsUnit.Pixel)
                        '绘制第二行
                        g.DrawImage(Me.m_GuiBackground, New Rectangle(0, Me.m_GuiPositionData.Height1, Me.ClientRectangle.Width, Me.ClientRectangle.Height - (Me.m_GuiPositionData.Height1 + Me.m_GuiPositionData.Height2)), New Rectangle(0, Me.m_GuiPositionData.Height1, Me.m_GuiBackground.Width, Me.m_GuiBackground.Height - (Me.m_GuiPositionData.Height1 + Me.m_GuiPositionData.Height2)), GraphicsUnit.Pixel)
                        '绘制第三行
                        g.DrawImage(Me.m_GuiBackground, New Rectangle(0, Me.ClientRectangle.Height - Me.m_GuiPositionData.Height2, Me.ClientRectangle.Width, Me.m_GuiPositionData.Height2), New Rectangle(0, Me.m_GuiBackground.Height - (Me.m_GuiPositionData.Height2), Me.m_GuiBackground.Width, Me.m_GuiPositionData.Height2), GraphicsUnit.Pixel)
                    ElseIf Me.m_GuiPositionData.Height1 = 0 OrElse Me.m_GuiPositionData.Height2 = 0 Then
                        '左中右
                        '绘制第一列
                        g.DrawImage(Me.m_GuiBackground, New Rectangle(0, 0, Me.m_GuiPositionData.Width1, Me.ClientRectangle.Height), New Rectangle(0, 0, Me.m_GuiPositionData.Width1, Me.m_GuiBackground.Height), GraphicsUnit.Pixel)
                        '绘制第二列
                        g.DrawImage(Me.m_GuiBackground, New Rectangle(Me.m_GuiPositionData.Width1, 0, Me.ClientRectangle.Width - (Me.m_GuiPositionData.Width1 + Me.m_GuiPositionData.Width2), Me.ClientRectangle.Height), New Rectangle(Me.m_GuiPositionData.Width1, 0, Me.m_GuiBackground.Width - (Me.m_GuiPositionData.Width1 + Me.m_GuiPositionData.Width2), Me.m_GuiBackground.Height), GraphicsUnit.Pixel)
                        '绘制第三列
                        g.DrawImage(Me.m_GuiBackground, New Rectangle(Me.ClientRectangle.Width - Me.m_GuiPositionData.Width2, 0, Me.m_GuiPositionData.Width2, Me.ClientRectangle.Height), New Rectangle(Me.m_GuiBackground.Width - Me.m_GuiPositionData.Width2, 0, Me.m_GuiPositionData.Width2, Me.m_GuiBackground.Height), GraphicsUnit.Pixel)

                    Else '3 * 3
                        '绘制第一行
                        '绘制第一列
                        g.DrawImage(Me.m_GuiBackground, New Rectangle(0, 0, Me.m_GuiPositionData.Width1, Me.m_GuiPositionData.Height1), New Rectangle(0, 0, Me.m_GuiPositionData.Width1, Me.m_GuiPositionData.Height1), GraphicsUnit.Pixel)
                        '绘制第二列
                        g.DrawImage(Me.m_GuiBackground, New Rectangle(Me.m_GuiPositionData.Width1, 0, Me.ClientRectangle.Width - (Me.m_GuiPositionData.Width1 + Me.m_GuiPositionData.Width2), Me.m_GuiPositionData.Height1), New Rectangle(Me.m_GuiPositionData.Width1, 0, Me.m_GuiBackground.Width - (Me.m_GuiPositionData.Width1 + Me.m_GuiPositionData.Width2), Me.m_GuiPositionData.Height1), GraphicsUnit.Pixel)
                        '绘制第三列
                        g.DrawImage(Me.m_GuiBackground, New Rectangle(Me.ClientRectangle.Width - Me.m_GuiPositionData.Width2, 0, Me.m_GuiPositionData.Width2, Me.m_GuiPositionData.Height1), New Rectangle(Me.m_GuiBackground.Width - Me.m_GuiPositionData.Width2, 0, Me.m_GuiPositionData.Width2, Me.m_GuiPositionData.Height1), GraphicsUnit.Pixel)

                        '绘制第二行
                        '绘制第一列
                        g.DrawImage(Me.m_GuiBackground, New Rectangle(0, Me.m_GuiPositionData.Height1, Me.m_GuiPositionData.Width1, Me.ClientRectangle.Height - (Me.m_GuiPositionData.Height1 + Me.m_GuiPositionData.Height2)), New Rectangle(0, Me.m_GuiPositionData.Height1, Me.m_GuiPositionData.Width1, Me.m_GuiBackground.Height - (Me.m_GuiPositionData.Height1 + Me.m_GuiPositionData.Height2)), GraphicsUnit.Pixel)
                        '绘制第二列
                        g.DrawImage(Me.m_GuiBackground, New Rectangle(Me.m_GuiPositionData.Width1, Me.m_GuiPositionData.Height1, Me.ClientRectangle.Width - (Me.m_GuiPositionData.Width1 + Me.m_GuiPositionData.Width2), Me.ClientRectangle.Height - (Me.m_GuiPositionData.Height1 + Me.m_GuiPositionData.Height2)), New Rectangle(Me.m_GuiPositionData.Width1, Me.m_GuiPositionData.Height1, Me.m_GuiBackground.Width - (Me.m_GuiPositionData.Width1 + Me.m_GuiPositionData.Width2), Me.m_GuiBackground.Height - (Me.m_GuiPositionData.Height1 + Me.m_GuiPositionData.Height2)), GraphicsUnit.Pixel)
                        '绘制第三列
                        g.DrawImage(Me.m_GuiBackground, New Rectangle(Me.ClientRectangle.Width - Me.m_GuiPositionData.Width2, Me.m_GuiPositionData.Height1, Me.m_GuiPositionData.Width2, Me.ClientRectangle.Height - (Me.m_GuiPositionData.Height1 + Me.m_GuiPositionData.Height2)), New Rectangle(Me.m_GuiBackground.Width - Me.m_GuiPositionData.Width2, Me.m_GuiPositionData.Height1, Me.m_GuiPositionData.Width2, Me.m_GuiBackground.Height - (Me.m_GuiPositionData.Height1 + Me.m_GuiPositionData.Height2)), GraphicsUnit.Pixel)
                        '绘制第三行
                        '绘制第一列
                        g.DrawImage(Me.m_GuiBackground, New Rectangle(0, Me.ClientRectangle.Height - Me.m_GuiPositionData.Height2, Me.m_GuiPositionData.Width1, Me.m_GuiPositionData.Height2), New Rectangle(0, Me.m_GuiBackground.Height - Me.m_GuiPositionData.Height2, Me.m_GuiPositionData.Width1, Me.m_GuiPositionData.Height2), GraphicsUnit.Pixel)
                        '绘制第二列
                        g.DrawImage(Me.m_GuiBackground, New Rectangle(Me.m_GuiPositionData.Width1, Me.ClientRectangle.Height - Me.m_GuiPositionData.Height2, Me.ClientRectangle.Width - (Me.m_GuiPositionData.Width1 + Me.m_GuiPositionData.Width2), Me.m_GuiPositionData.Height2), New Rectangle(Me.m_GuiPositionData.Width1, Me.m_GuiBackground.Height - Me.m_GuiPositionData.Height2, Me.m_GuiBackground.Width - (Me.m_GuiPositionData.Width1 + Me.m_GuiPositionData.Width2), Me.m_GuiPositionData.Height2), GraphicsUnit.Pixel)
                        '绘制第三列
                        g.DrawImage(Me.m_GuiBackground, New Rectangle(Me.ClientRectangle.Width - Me.m_GuiPositionData.Width2, Me.ClientRectangle.Height - Me.m_GuiPositionData.Height2, Me.m_GuiPositionData.Width2, Me.m_GuiPositionData.Height2), New Rectangle(Me.m_GuiBackground.Width - Me.m_GuiPositionData.Width2, Me.m_GuiBackground.Height - Me.m_GuiPositionData.Height2, Me.m_GuiPositionData.Width2, Me.m_GuiPositionData.Height2), GraphicsUnit.Pixel)
                    End If
                End If

                ' The marks are drawn after the background so they sit on top of it.
                If Not (m_GuiTitlemark Is Nothing) Then
                    g.DrawImage(Me.m_GuiTitlemark, Me.m_GuiTitlemarkLocation.X, Me.m_GuiTitlemarkLocation.Y, Me.m_GuiTitlemark.Width, Me.m_GuiTitlemark.Height)
                End If
                If Not (m_GuiWatermark Is Nothing) Then
                    g.DrawImage(Me.m_GuiWatermark, Me.ClientRectangle.Width - Me.m_GuiWatermarkLocation.X, Me.ClientRectangle.Height - Me.m_GuiWatermarkLocation.Y, Me.m_GuiWatermark.Width, Me.m_GuiWatermark.Height)
                End If

                '画圆角窗口
                Me.Region = Me.GetRoundedRectRegion(ClientRectangle, Radius)
                ' The window region has just been rebuilt from the current client size and Radius,
                ' so the rounded outline tracks every resize; the finished bitmap now goes to the
                ' real paint surface.
                Dim grfx As Graphics = e.Graphics

                '画背景图
                grfx.DrawImageUnscaled(bm, 0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
                ' Disposed explicitly because the Using block owns only the bitmap.
                g.Dispose()
                g = Nothing

            End Using
        End If
    End Sub

    '根据对面传过来的string合成Point
    Function GetPointFromString(ByVal value As String) As Point
        ' Parses "x,y" after removing spaces: "12, 34" gives (12, 34), a third part is ignored,
        ' and a single value or a non-numeric part gives (0, 0), the latter through the caught
        ' conversion error.
        Dim rtPoint As Point = New Point(0, 0)
        Try
            Dim valueArray As Object = Nothing
            value = value.Replace(" ", "")
            valueArray = Split(value, ","c)
            If UBound(valueArray) >= 1 Then
                ' valueArray is Object, so this constructor call is late-bound and each string
                ' part is converted to Integer at run time.
                rtPoint = New Point(valueArray(0), valueArray(1))
            End If
        Catch ex As Exception
            rtPoint = New Point(0, 0)
        End Try

        Return rtPoint
    End Function

    ''' <summary>
    ''' Runs on the form's thread, reached directly or via Invoke from myPhone_Disconnect; Close
    ''' passes through OnFormClosing, so disabled controls or BeforeFormClose can still keep the
    ''' form open.
    ''' </summary>
    Private Sub ConnectStateChange()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Appends to the bottom row; adding order is the right-to-left order in Resize_Collect, and
    ''' the first control added fixes the row's top.
    ''' </summary>
    Public Sub AddToControl(ByVal value As Control)
        m_colBottomControls.Add(value)
    End Sub

    ''' <summary>
    ''' Toggles between Normal and Maximized. MaximizedBounds is set to the working area of the
    ''' screen holding the form, so a maximized borderless window fills that area, which excludes
    ''' the taskbar; X is reduced modulo the width of the screen at (0, 0), e.g. a working area
    ''' starting at 1920 beside a 1920-wide screen becomes 0. The maximize button swaps to the
    ''' "normal" image set while maximized and back afterwards.
    ''' </summary>
    Private Sub OnMaximize()
        If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
            Dim screenArea As Rectangle = Screen.FromControl(Me).WorkingArea
            screenArea.X = screenArea.X Mod Screen.GetBounds(New Point()).Width
            Me.MaximizedBounds = screenArea
            Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            With Me.btn_maximize
                .MouseLeaveImage = Me.MyResourceDLL.GetImage("normal")
                .MouseDownImage = Me.MyResourceDLL.GetImage("normal_d")
                .MouseHoverImage = Me.MyResourceDLL.GetImage("normal_h")
            End With
        Else
            Me.WindowState = System.Windows.Forms.FormWindowState.Normal
            With Me.btn_maximize
                .MouseLeaveImage = Me.MyResourceDLL.GetImage("maximize")
                .MouseDownImage = Me.MyResourceDLL.GetImage("maximize_d")
                .MouseHoverImage = Me.MyResourceDLL.GetImage("maximize_h")
            End With
        End If
    End Sub

    ''' <summary>
    ''' Lays the bottom row out right to left, 12 px in from the right and bottom edges and 3 px
    ''' apart, skipping hidden controls. Example: a 500 x 400 form whose first control is 23 high,
    ''' with two 75 px controls, gives top 365 and x 413 then 335. The top comes from the first
    ''' control added even when that control is hidden.
    ''' </summary>
    Public Sub Resize_Collect()
        If m_colBottomControls.Count > 0 Then
            Dim pConpatible As Control = m_colBottomControls.Item(1)
            Dim dblTop As Integer
            Dim dblLeft As Integer
            dblTop = (Me.Height - pConpatible.Height) - 12
            dblLeft = Me.Width - 12

            Dim objControl As Control
            For Each objControl In m_colBottomControls
                If objControl.Visible Then
                    objControl.Location = New Point(dblLeft - objControl.Width, dblTop)
                    dblLeft = objControl.Location.X - 3
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Replaces the collection and refills it from the whole control tree.
    ''' </summary>
    Protected Sub FillControlsToCollection()
        m_colFormControls = New Collection
        FillControls(Me)
    End Sub

    ''' <summary>
    ''' Recursive and depth-first: each control is keyed by its Name, then its children are visited.
    ''' When two controls share a Name only the first one reached is stored, so name lookups return
    ''' that one.
    ''' </summary>
    Protected Sub FillControls(ByVal pObjControl As Object)
        Dim objControl As Control
        For Each objControl In pObjControl.Controls
            If m_colFormControls.Contains(objControl.Name) = False Then
                m_colFormControls.Add(objControl, objControl.Name)
            End If
            FillControls(objControl)
        Next
    End Sub


#Region "拉伸窗口"

    ''' <summary>
    ''' Which edge or corner a resize drags; the anchor chosen in BeginResize and the mapping in
    ''' ResizeWindow both switch on it.
    ''' </summary>
    Private Enum ResizeDirection
        Top
        Left
        Right
        Bottom
        TopLeft
        TopRight
        BottomLeft
        BottomRight
    End Enum
    ''' <summary>
    ''' Resize state: theRectangle holds a fixed anchor corner plus a signed size whose far corner
    ''' follows the mouse, and startPoint is the last mouse position in screen coordinates.
    ''' </summary>
    Private direction As ResizeDirection
    ''' <summary>
    ''' True from BeginResize until EndResize; while set, OnMouseMove resizes and Form_MouseMove
    ''' does not move the form.
    ''' </summary>
    Private isDrag As Boolean = False
    Private theRectangle As Rectangle
    Private startPoint As Point

    ''' <summary>
    ''' The resize zone that (x, y), in client coordinates, lies in, or Nothing.
    ''' </summary>
    Private Function ResizeZoneAt(ByVal x As Integer, ByVal y As Integer) As ResizeDirection?
        ' Corner zones are as wide as the larger of half the radius and the border width, but at
        ' least 10 px: radius 30 with border 4 gives 15. Corners are tested first, then edges
        ' using the border width alone.
        Dim w As Integer = CInt(IIf(m_radius / 2 > m_resizeActiveBorderWidth, m_radius / 2, m_resizeActiveBorderWidth))
        w = CInt(IIf(w < 10, 10, w))

        If x < w AndAlso y < w Then
            Return ResizeDirection.TopLeft
        ElseIf x < w AndAlso y > Me.Height - w AndAlso y < Me.Height Then
            Return ResizeDirection.BottomLeft
        ElseIf x > Me.Width - w AndAlso x < Me.Width AndAlso y < w Then
            Return ResizeDirection.TopRight
        ElseIf x > Me.Width - w AndAlso x < Me.Width AndAlso y > Me.Height - w AndAlso y < Me.Height Then
            Return ResizeDirection.BottomRight
        ElseIf x < m_resizeActiveBorderWidth Then
            Return ResizeDirection.Left
        ElseIf x > Me.Width - m_resizeActiveBorderWidth AndAlso x < Me.Width Then
            Return ResizeDirection.Right
        ElseIf y < m_resizeActiveBorderWidth Then
            Return ResizeDirection.Top
        ElseIf y > Me.Height - m_resizeActiveBorderWidth AndAlso y < Me.Height Then
            Return ResizeDirection.Bottom
        End If
        ' Returning Nothing from this nullable function gives no value, which callers treat as
        ' outside every zone.
        Return Nothing
    End Function

    ''' <summary>
    ''' Starts an edge resize when (x, y), in client coordinates, lies in one of the zones whose
    ''' cursors OnMouseMove shows. theRectangle is anchored at the corner opposite the dragged edge.
    ''' </summary>
    Private Sub BeginResize(ByVal x As Integer, ByVal y As Integer)
        Dim zone As ResizeDirection? = ResizeZoneAt(x, y)
        If Not zone.HasValue Then Exit Sub
        direction = zone.Value
        Dim b As Rectangle = Me.Bounds
        Select Case direction
            Case ResizeDirection.Top, ResizeDirection.TopLeft
                theRectangle = New Rectangle(b.Right, b.Bottom, -b.Width, -b.Height)
            Case ResizeDirection.Left, ResizeDirection.BottomLeft
                theRectangle = New Rectangle(b.Right, b.Top, -b.Width, b.Height)
            Case ResizeDirection.TopRight
                theRectangle = New Rectangle(b.Left, b.Bottom, b.Width, -b.Height)
            Case Else
                theRectangle = b
        End Select
        ' Screen coordinates are kept because the form itself moves while the top or left edge is
        ' dragged, which would shift client coordinates under the mouse.
        startPoint = Me.PointToScreen(New Point(x, y))
        isDrag = True
    End Sub

    ''' <summary>
    ''' Moves the dragged edges by the mouse movement since the last call.
    ''' </summary>
    Private Sub Resizing(ByVal x As Integer, ByVal y As Integer)
        ' Top and Bottom change only the height, Left and Right only the width, corners both. The
        ' delta adds to the signed size, so for anchors stored with a negative size, moving left
        ' or up grows the window.
        Dim p As Point = Me.PointToScreen(New Point(x, y))
        If direction <> ResizeDirection.Top AndAlso direction <> ResizeDirection.Bottom Then
            ' Example: a Left drag of bounds (100, 100, 400, 300) stores (500, 100, -400, 300);
            ' moving 20 px left makes the width -420, and ResizeWindow sets Left 80 and Width 420.
            theRectangle.Width += p.X - startPoint.X
        End If
        If direction <> ResizeDirection.Left AndAlso direction <> ResizeDirection.Right Then
            theRectangle.Height += p.Y - startPoint.Y
        End If
        ' Reset on each call so the next delta is measured from here, not from the original press.
        startPoint = p
        ResizeWindow()
    End Sub

    Private Sub EndResize()
        isDrag = False
    End Sub

    ''' <summary>
    ''' Turns the signed rectangle back into bounds: a negative side means the window lies left of
    ''' or above the anchor, so its position is anchor plus size and its extent is the negated size.
    ''' </summary>
    Private Sub ResizeWindow()
        Select Case direction
            Case ResizeDirection.Top, ResizeDirection.TopLeft
                Me.Top = theRectangle.Top + theRectangle.Height
                Me.Left = theRectangle.Left + theRectangle.Width
                Me.Width = -theRectangle.Width
                Me.Height = -theRectangle.Height
            Case ResizeDirection.Left, ResizeDirection.BottomLeft
                Me.Top = theRectangle.Top
                Me.Left = theRectangle.Left + theRectangle.Width
                Me.Width = -theRectangle.Width
                Me.Height = theRectangle.Height
            Case ResizeDirection.TopRight
                Me.Top = theRectangle.Top + theRectangle.Height
                Me.Left = theRectangle.Left
                Me.Width = theRectangle.Width
                Me.Height = -theRectangle.Height
            Case ResizeDirection.Right, ResizeDirection.Bottom, ResizeDirection.BottomRight
                Me.Top = theRectangle.Top
                Me.Left = theRectangle.Left
                Me.Width = theRectangle.Width
                Me.Height = theRectangle.Height
        End Select
    End Sub

#End Region

#Region "实现窗体可移动"
    ''' <summary>
    ''' Client point where the left button went down; the form is moved so this point stays under
    ''' the cursor.
    ''' </summary>
    Private m_MousePoint As Point
    Private m_MouseDown As Boolean
    ''' <summary>
    ''' Only borderless forms are dragged this way. OnMouseDown has already run BeginResize before
    ''' this handler is raised, so a press in a resize zone sets isDrag first.
    ''' </summary>
    Private Sub Form_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None AndAlso e.Button = Windows.Forms.MouseButtons.Left Then
            m_MousePoint = e.Location
            m_MouseDown = True
        End If
    End Sub

    Private Sub Form_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None Then
            If m_MouseDown Then
                'MouseDown
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    If Not isDrag Then
                        ' Client coordinates move with the form, so e.X - m_MousePoint.X is the
                        ' cursor's drift from the grab point; adding it keeps the grab point under
                        ' the cursor.
                        Me.Location = New Point(Me.Left + (e.X - m_MousePoint.X), Me.Top + (e.Y - m_MousePoint.Y))
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub Form_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None Then
            ' Any button release ends the drag-move, matching the left-button check made on press.
            m_MouseDown = False
        End If
    End Sub

#End Region

#Region "私有变量"

    Protected m_colFormControls As Collection
    Protected m_PressEscCanClose As Boolean
    Private m_OnControlsEnabled As Boolean
    Private m_radius As Integer
    Private m_resizeable As Boolean
    Private m_InitResizeAble As Boolean
    Private m_resizeActiveBorderWidth As Integer
    Private m_bAutoCloseWhenDisconnect As Boolean
    ' The bottom button row that AddToControl fills and Resize_Collect lays out.
    Private m_colBottomControls As New Collection
    ''' <summary>
    ''' Taken from MyPCSuite when the form is constructed; the Disconnect wiring checks MyPhone for
    ''' Nothing before using it.
    ''' </summary>
    Protected MyPhone As selmevio.iPhone.iPhoneInterface = MyPCSuite.MyPhone
    Protected MyResource As Resource = MyPCSuite.MyResource
    Protected MyResourceDLL As ResourceDll.ResourceDll = MyPCSuite.MyResourceDLL

#End Region

#Region "虚拟函数"

    ''' <summary>
    ''' Empty hook, called from Load after SetSkinInterface and before the control collection is
    ''' filled.
    ''' </summary>
    Protected Overridable Sub SetInterface()

    End Sub


    ''' <summary>
    ''' Loads the idle, pressed and hover images for the three caption buttons; an override that
    ''' skips MyBase leaves them without images, and BeforeFormShow then keeps their current sizes.
    ''' </summary>
    Protected Overridable Sub SetSkinInterface()
        With Me.btn_maximize
            .MouseLeaveImage = Me.MyResourceDLL.GetImage("maximize")
            .MouseDownImage = Me.MyResourceDLL.GetImage("maximize_d")
            .MouseHoverImage = Me.MyResourceDLL.GetImage("maximize_h")
        End With

        With Me.btn_minimize
            .MouseLeaveImage = Me.MyResourceDLL.GetImage("minimize")
            .MouseDownImage = Me.MyResourceDLL.GetImage("minimize_d")
            .MouseHoverImage = Me.MyResourceDLL.GetImage("minimize_h")
        End With

        With Me.btn_close
            .MouseLeaveImage = Me.MyResourceDLL.GetImage("close")
            .MouseDownImage = Me.MyResourceDLL.GetImage("close_d")
            .MouseHoverImage = Me.MyResourceDLL.GetImage("close_h")
        End With
    End Sub

    ''' <summary>
    ''' Empty hook and the first call made from Load.
    ''' </summary>
    Protected Overridable Sub InitControls()

    End Sub

    ''' <summary>
    ''' Backs SetButton; False leaves the caption buttons where they are on resize.
    ''' </summary>
    Private mblnSetButton As Boolean

    Private m_bCloseBox As Boolean
    ''' <summary>
    ''' The buttons are placed right to left from Width - 10 at y = 0, in the order close, maximize,
    ''' minimize, and a hidden button takes no space. Example: Width 402 with 19 px buttons gives x
    ''' = 373, 354 and 335. As with a window's control box, maximize and minimize show only beside
    ''' the close box, so a form that draws its own caption buttons keeps them uncovered.
    ''' </summary>
    Private Sub SetButtonLoacation()
        Dim buttonLocation As New Point
        Dim buttonLeft As Integer
        buttonLeft = Me.Width - 10
        If Me.m_bCloseBox = True Then
            buttonLeft = buttonLeft - Me.btn_close.Width
            buttonLocation = New Point(buttonLeft, 0)
            Me.btn_close.Location = buttonLocation
            Me.btn_close.Visible = True
        Else
            Me.btn_close.Visible = False
        End If
        If Me.m_bCloseBox AndAlso Me.MaximizeBox = True Then
            buttonLeft = buttonLeft - Me.btn_maximize.Width
            buttonLocation = New Point(buttonLeft, 0)
            Me.btn_maximize.Location = buttonLocation
            Me.btn_maximize.Visible = True
        Else
            Me.btn_maximize.Visible = False
        End If
        If Me.m_bCloseBox AndAlso MinimizeBox Then
            buttonLeft = buttonLeft - Me.btn_minimize.Width
            buttonLocation = New Point(buttonLeft, 0)
            Me.btn_minimize.Location = buttonLocation
            Me.btn_minimize.Visible = True
        Else
            Me.btn_minimize.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Sizes each caption button to its idle image when one is loaded, then places them; an
    ''' override must call MyBase for the buttons to be sized and placed.
    ''' </summary>
    Protected Overridable Sub BeforeFormShow()
        If Not (Me.btn_close.MouseLeaveImage Is Nothing) Then
            Me.btn_close.Size = Me.btn_close.MouseLeaveImage.Size
        End If
        If Not (Me.btn_maximize.MouseLeaveImage Is Nothing) Then
            Me.btn_maximize.Size = Me.btn_maximize.MouseLeaveImage.Size
        End If
        If Not (Me.btn_minimize.MouseLeaveImage Is Nothing) Then
            Me.btn_minimize.Size = Me.btn_minimize.MouseLeaveImage.Size
        End If

        SetButtonLoacation()

    End Sub

    ''' <summary>
    ''' Empty hook; setting pblnCancelClose to True keeps the form open. Called from Esc handling
    ''' and from OnFormClosing, where a Windows shutdown ignores the result.
    ''' </summary>
    Protected Overridable Sub BeforeFormClose(ByRef pblnCancelClose As Boolean)

    End Sub

    ''' <summary>
    ''' With radius 0 the current Region is returned unchanged. Otherwise four arcs, each in a
    ''' radius by radius box, outline the rectangle, so the corner curve has half that radius:
    ''' Radius 20 rounds the corners by 10 px.
    ''' </summary>
    Protected Overridable Function GetRoundedRectRegion(ByVal rect As Rectangle, ByVal radius As Integer) As Region
        If radius = 0 Then
            Return Me.Region
        End If

        Dim topRectangle As New Rectangle(rect.Location, New Size(radius, radius))
        Dim path As New Drawing2D.GraphicsPath()
        path.AddArc(0, 0, radius, radius, 180, 90)
        path.AddArc(rect.Right - radius, 0, radius, radius, 270, 90)
        path.AddArc(rect.Right - radius, rect.Bottom - radius, radius, radius, 0, 90)
        path.AddArc(0, rect.Bottom - radius, radius, radius, 90, 90)
        Return New Region(path)
    End Function

    ''' <summary>
    ''' A left press on a resizable form starts a resize when it lands in a zone; MyBase then raises
    ''' MouseDown for Form_MouseDown.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)

        If e.Button = Windows.Forms.MouseButtons.Left AndAlso m_resizeable Then
            Me.BeginResize(e.X, e.Y)
        End If
        MyBase.OnMouseDown(e)
    End Sub

    ''' <summary>
    ''' While resizing, moves go to Resizing; otherwise a resizable form shows the cursor for the
    ''' zone under the mouse. Select Case on an empty nullable falls to Case Else and restores the
    ''' default cursor.
    ''' </summary>
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        If isDrag Then
            Resizing(e.X, e.Y)
        Else
            If m_resizeable Then
                Select Case ResizeZoneAt(e.X, e.Y)
                    Case ResizeDirection.TopLeft, ResizeDirection.BottomRight
                        Me.Cursor = Cursors.SizeNWSE
                    Case ResizeDirection.BottomLeft, ResizeDirection.TopRight
                        Me.Cursor = Cursors.SizeNESW
                    Case ResizeDirection.Left, ResizeDirection.Right
                        Me.Cursor = Cursors.SizeWE
                    Case ResizeDirection.Top, ResizeDirection.Bottom
                        Me.Cursor = Cursors.SizeNS
                    Case Else
                        Me.Cursor = Cursors.Default
                End Select

            End If
        End If
        MyBase.OnMouseMove(e)
    End Sub

    ''' <summary>
    ''' The cursor is reset on every left release, but a resize is ended only while the form is
    ''' resizable.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Cursor = Cursors.Default
            If m_resizeable Then
                Me.EndResize()
            End If

        End If

        MyBase.OnMouseUp(e)
    End Sub


    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_minimize.Click
        Me.WindowState = Windows.Forms.FormWindowState.Minimized
    End Sub

    Private Sub btn_maximize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_maximize.Click
        Me.OnMaximize()
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Double-clicking the top 30 client pixels acts like a caption double-click when MaximizeBox
    ''' is on.
    ''' </summary>
    Private Sub GuiBaseForm_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        If Me.MaximizeBox And Me.PointToClient(Control.MousePosition).Y < 30 Then
            Me.OnMaximize()
        End If
    End Sub
#End Region

End Class
