' UI tests for the borderless base form, the nd buttons, the wait form, the password dialogs and
' BitmapRegion, each driving a real form on the test thread. FormTestSupport points the shared
' phone at a scratch copy before any form starts. It raises mouse and key events through the
' controls' protected On... methods and builds one-colour bitmaps whose pixels the tests read
' back. DemoForm stands in for a real screen, so layout, locking and closing can be checked
' against known sizes.
Imports System.Reflection

' The forms share one UI thread and the shared phone, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module FormTestSupport

    Private m_phoneReady As Boolean

    ''' <summary>Points the shared phone at a copy of the sample phone before MyPCSuite first starts.</summary>
    Sub UsePhone()
        If m_phoneReady Then Return
        ' The flag is raised before copying, so any later call returns at once, even if the copy
        ' threw.
        m_phoneReady = True
        ' An already set SELMEVIO_PHONE is left alone, so a run can point the tests at another
        ' phone folder.
        If String.IsNullOrEmpty(Environment.GetEnvironmentVariable("SELMEVIO_PHONE")) Then
            ' The Guid in "N" form is 32 hex digits without hyphens, so each process copies into a
            ' fresh folder and never writes into the shipped sample phone.
            Dim folder As String = Path.Combine(Path.GetTempPath(), "brataNoForms" & Guid.NewGuid().ToString("N"))
            FileIO.FileSystem.CopyDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "phone"), folder)
            Environment.SetEnvironmentVariable("SELMEVIO_PHONE", folder)
        End If
    End Sub

    ''' <summary>Raises a control's event as the mouse or keyboard would, through its protected On... method.</summary>
    Sub Raise(ByVal ctl As Control, ByVal method As String, ByVal e As EventArgs)
        ' GetMethod on Control finds the protected handler, and Invoke dispatches virtually, so
        ' overrides in the nd buttons or GuiBaseForm run as for real input; a misspelt name makes
        ' GetMethod return Nothing and the call throws.
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, {e})
        ' Pumps the messages the handler posted, such as repaints or closes, before the test
        ' asserts.
        Application.DoEvents()
    End Sub

    Function Find(ByVal frm As Form, ByVal name As String) As Control
        ' Searches nested controls too; index 0 throws when no control has the name, so a renamed
        ' control fails loudly instead of giving Nothing.
        Return frm.Controls.Find(name, True)(0)
    End Function

    Function Solid(ByVal colour As Color) As Bitmap
        ' Every pixel has the one colour, so any pixel read back shows whether this image was
        ' drawn.
        Dim bmp As New Bitmap(20, 20)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(colour)
        End Using
        Return bmp
    End Function

    Function Mouse(ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer) As MouseEventArgs
        ' One click and wheel delta 0, at client coordinates x, y.
        Return New MouseEventArgs(button, 1, x, y, 0)
    End Function

End Module

''' <summary>A screen as 005 and 006 build them: a GuiBaseForm with a row of nd buttons at the bottom.</summary>
Public Class DemoForm
    Inherits GuiBaseForm

    ''' <summary>
    ''' The names let Find and NamesBeforeShow locate these controls; 75 by 25 is the size the
    ''' layout asserts below are worked out from.
    ''' </summary>
    Public ReadOnly BtnOK As New ndPictureButton With {.Name = "btnOK", .Size = New Size(75, 25)}
    Public ReadOnly BtnCancel As New ndPictureButton With {.Name = "btnCancel", .Size = New Size(75, 25)}
    Public ReadOnly Box As New TextBox With {.Name = "txtName"}
    Public ReadOnly NamesBeforeShow As New List(Of String)

    Protected Overrides Sub InitControls()
        Me.Controls.Add(BtnOK)
        Me.Controls.Add(BtnCancel)
        Me.Controls.Add(Box)
        ' Cancel is registered first and ends up rightmost: the test expects it at x 313 and OK 78
        ' px to its left at 235.
        AddToControl(BtnCancel)
        AddToControl(BtnOK)
        ' Lets Escape close the form, as the locking test checks.
        Me.PressEscCanClose = True
    End Sub

    Protected Overrides Sub BeforeFormShow()
        ' The base runs first so m_colFormControls is filled before the names are copied.
        MyBase.BeforeFormShow()
        For Each c As Control In m_colFormControls
            NamesBeforeShow.Add(c.Name)
        Next
    End Sub

End Class

Public Class FormTests

    <Fact>
    Public Sub GuiBaseForm_LaysOutDrawsAndFollowsTheMouse()
        UsePhone()
        ' A red background skin, so the centre pixel shows whether the skin was drawn.
        Using f As New DemoForm With {.Size = New Size(400, 300), .ndGuiBackground = Solid(Color.Red)}
            f.Show()
            Application.DoEvents()
            ' Screens find their controls by name before they show; the button row sits bottom right.
            Assert.Contains("btnOK", f.NamesBeforeShow)
            ' 400 - 75 - 12 = 313 and 300 - 25 - 12 = 263: a 12 px margin from the right and
            ' bottom edges.
            Assert.Equal(New Point(313, 263), f.BtnCancel.Location)
            Assert.Equal(New Point(235, 263), f.BtnOK.Location)
            ' The base caption buttons stay hidden until the close box is asked for, so a screen's own
            ' caption buttons stay uncovered; with it they line up from the right edge.
            Assert.False(Find(f, "btn_maximize").Visible)
            f.CloseBox = True
            Assert.True(Find(f, "btn_maximize").Visible)
            ' 400 - 352 puts the maximize box 48 px in from the right edge, on the top edge.
            Assert.Equal(New Point(352, 0), Find(f, "btn_maximize").Location)
            f.CloseBox = False

            Using bmp As New Bitmap(400, 300)
                f.DrawToBitmap(bmp, New Rectangle(0, 0, 400, 300))
                Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(200, 150).ToArgb())
            End Using
            ' A left, middle and right skin fills the whole height too.
            f.ndGuiPositionData = "5,0,5,0"
            ' With "5,0,5,0" the skin is drawn as left, middle and right parts, and the centre
            ' pixel must still come from it.
            Using bmp As New Bitmap(400, 300)
                f.DrawToBitmap(bmp, New Rectangle(0, 0, 400, 300))
                Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(200, 150).ToArgb())
            End Using

            Dim leave As Bitmap = Solid(Color.Blue), hover As Bitmap = Solid(Color.Green), down As Bitmap = Solid(Color.Black)
            f.BtnOK.MouseLeaveImage = leave
            f.BtnOK.MouseHoverImage = hover
            f.BtnOK.MouseDownImage = down
            ' Hover, then press, then leave: each must swap Image to that very skin object,
            ' checked by reference.
            Raise(f.BtnOK, "OnMouseMove", Mouse(MouseButtons.None, 5, 5))
            Assert.Same(hover, f.BtnOK.Image)
            Raise(f.BtnOK, "OnMouseDown", Mouse(MouseButtons.Left, 5, 5))
            Assert.Same(down, f.BtnOK.Image)
            Raise(f.BtnOK, "OnMouseLeave", EventArgs.Empty)
            Assert.Same(leave, f.BtnOK.Image)
            Using bmp As New Bitmap(75, 25)
                f.BtnOK.DrawToBitmap(bmp, New Rectangle(0, 0, 75, 25))
                ' With Enabled on, the point inside the 75 by 25 button shows the plain blue leave
                ' image.
                Assert.Equal(Color.Blue.ToArgb(), bmp.GetPixel(30, 12).ToArgb())
                f.BtnOK.Enabled = False
                f.BtnOK.DrawToBitmap(bmp, New Rectangle(0, 0, 75, 25))
                ' Disabled drawing must change that pixel away from plain blue.
                Assert.NotEqual(Color.Blue.ToArgb(), bmp.GetPixel(30, 12).ToArgb())
                f.BtnOK.Enabled = True
            End Using

            ' A drag on the borderless window moves it.
            Dim start As Point = f.Location
            Raise(f, "OnMouseDown", Mouse(MouseButtons.Left, 100, 100))
            Raise(f, "OnMouseMove", Mouse(MouseButtons.Left, 110, 105))
            Raise(f, "OnMouseUp", Mouse(MouseButtons.Left, 110, 105))
            ' Down at (100,100) and a move to (110,105) shift the form 10 right and 5 down.
            Assert.Equal(New Point(start.X + 10, start.Y + 5), f.Location)

            ' A drag on the bottom-right corner resizes it, and the button row follows.
            f.Resizeable = True
            f.ResizeActiveBorderWidth = 4
            ' With a 4 px active border, (398,298) lies in the bottom-right corner of the 400 by
            ' 300 form.
            Raise(f, "OnMouseDown", Mouse(MouseButtons.Left, 398, 298))
            Raise(f, "OnMouseMove", Mouse(MouseButtons.Left, 408, 318))
            Raise(f, "OnMouseUp", Mouse(MouseButtons.Left, 408, 318))
            ' Dragging 10 right and 20 down grows 400 by 300 to 410 by 320.
            Assert.Equal(New Size(410, 320), f.Size)
            ' The row keeps its 12 px margins: 410 - 75 - 12 = 323 and 320 - 25 - 12 = 283.
            Assert.Equal(New Point(323, 283), f.BtnCancel.Location)
        End Using
    End Sub

    <Fact>
    Public Sub GuiBaseForm_LocksClosesOnEscAndOnDisconnect()
        UsePhone()
        ' No Using here, because Escape is expected to dispose the form.
        Dim f As New DemoForm
        f.Show()
        f.ControlsEnabled = False
        Assert.False(f.BtnOK.Enabled)
        ' Text stays selectable: boxes turn read-only rather than disabled.
        Assert.True(f.Box.ReadOnly)
        Assert.True(f.Box.Enabled)
        ' A locked form refuses to close.
        f.Close()
        ' Close on a locked form must leave it open and undisposed.
        Assert.False(f.IsDisposed)
        f.ControlsEnabled = True
        Assert.True(f.BtnOK.Enabled)
        ' Escape closes because InitControls set PressEscCanClose.
        Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.True(f.IsDisposed)

        Dim g As New DemoForm
        g.AutoCloseWhenDisconnect = True
        g.Show()
        Application.DoEvents()
        ' Rebooting the shared phone counts as a disconnect, which must dispose the form that
        ' asked to close on it.
        MyPCSuite.MyPhone.Reboot()
        Application.DoEvents()
        Assert.True(g.IsDisposed)
    End Sub

    <Fact>
    Public Sub WaitForm_RunsShowsProgressAndCloses()
        UsePhone()
        Dim w As New WaitForm
        ' The status shows the text without its outer spaces, then a blank line and the
        ' percentage.
        w.ShowAndSetText(" Reading the phone ")
        w.AutoProgress = True
        Dim until As Date = Date.Now.AddSeconds(1)
        ' Polls for up to one second, pumping messages so auto progress can advance the value.
        Do While w.ProgressValue = 0 AndAlso Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(w.ProgressValue > 0)
        w.AutoProgress = False
        w.ProgressMaxValue = 200
        w.ProgressValue = 100
        ' 100 of 200 is 50%, and the bar is expected 92 px wide at that value.
        Assert.Equal(92, Find(w, "ProgressBar").Width)
        Assert.Equal("Reading the phone" & vbCrLf & vbCrLf & "50%", Find(w, "lblStatus").Text)
        w.Close()
        Assert.True(w.IsDisposed)
    End Sub

    <Fact>
    Public Sub PasswordForms_ReturnThePasswordOnlyWhenConfirmed()
        UsePhone()
        Using f As New PasswordInForm
            f.Show()
            Find(f, "TextBox1").Text = "s3cret"
            Raise(Find(f, "btnOK"), "OnClick", EventArgs.Empty)
            Assert.Equal(DialogResult.OK, f.DialogResult)
            Assert.Equal("s3cret", f.PassWord)
        End Using
        Using g As New PasswordOutForm
            g.Show()
            Find(g, "TextBox1").Text = "one"
            Find(g, "TextBox2").Text = "two"
            ' The two boxes differ, so the dialog stays open, clears the second box and keeps
            ' PassWord empty.
            Raise(Find(g, "btnOK"), "OnClick", EventArgs.Empty)
            Assert.False(g.IsDisposed)
            Assert.Equal("", Find(g, "TextBox2").Text)
            Assert.Equal("", g.PassWord)
            ' Cancel closes and disposes the dialog with DialogResult.Cancel.
            Raise(Find(g, "btnCancel"), "OnClick", EventArgs.Empty)
            Assert.True(g.IsDisposed)
            Assert.Equal(DialogResult.Cancel, g.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub BitmapRegion_CutsAwayTheCornerColour()
        ' A magenta frame 3 px wide around a white 14 by 14 square.
        Using bmp As Bitmap = Solid(Color.Magenta), c As New Control With {.Size = New Size(20, 20)}
            Using g As Graphics = Graphics.FromImage(bmp)
                g.FillRectangle(Brushes.White, 3, 3, 14, 14)
            End Using
            ' The corner pixel is magenta, so magenta is cut away: (1,1) and (18,10) fall in the
            ' frame, (10,10) in the white square.
            BitmapRegion.CreateControlRegion(c, bmp)
            Assert.False(c.Region.IsVisible(1, 1))
            Assert.True(c.Region.IsVisible(10, 10))
            Assert.False(c.Region.IsVisible(18, 10))
        End Using
    End Sub

End Class
