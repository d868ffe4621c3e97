Imports PriviZo.WindowsAPI
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports PriviZo.Windows.Controls

''' <summary>
''' Borderless layered window drawn from a per-pixel-alpha bitmap. m_ControlForm follows its
''' location and visibility, so it must be set before these handlers run.
''' </summary>
Public Class PNGForm
    Inherits System.Windows.Forms.Form

    Private m_MousePoint As Point
    Private m_MouseDown As Boolean
    Private m_ControlForm As Form

    ''' <summary>
    ''' m_ControlForm is moved on every mouse move, not only while dragging.
    ''' </summary>
    Private Sub Form_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        If Me.FormBorderStyle = FormBorderStyle.None AndAlso m_MouseDown AndAlso e.Button = MouseButtons.Left Then
            ' Pressed at (10,5) and moved to (14,8): the window shifts 4 right and 3 down.
            Me.Location = New Point(Left + (e.X - m_MousePoint.X), Top + (e.Y - m_MousePoint.Y))
        End If
        m_ControlForm.Location = Me.Location
    End Sub

    ''' <summary>
    ''' Drag state is only cleared while the form is borderless, matching the check in
    ''' Form_MouseMove.
    ''' </summary>
    Private Sub Form_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Me.FormBorderStyle = FormBorderStyle.None Then
            m_MouseDown = False
        End If
    End Sub

    Public Sub SetPngBackground(ByVal bitmap As Bitmap)
        ' The bitmap must be 32bpp with alpha-channel to work.
        SetPngBackground(bitmap, 255)
    End Sub
    ''' <summary>
    ''' opacity scales the whole image on top of each pixel's alpha. 255 leaves it unchanged, and
    ''' 128 halves it.
    ''' </summary>
    Public Sub SetPngBackground(ByVal bitmap As Bitmap, ByVal opacity As Byte)

        ' The bitmap must be 32bpp with alpha-channel to work.
        If bitmap.PixelFormat <> System.Drawing.Imaging.PixelFormat.Format32bppArgb Then Throw New ApplicationException("The bitmap must be 32ppp with alpha-channel.")

        ' The ideas for this Updating method comes from
        ' http://www.codeproject.com/cpp/transparentimage_g.asp
        ' Define some variables first
        Dim screenDC As IntPtr = Win32Class.GetDC(IntPtr.Zero)
        ' The bitmap has to be selected into a memory DC to serve as the source for
        ' UpdateLayeredWindow.
        Dim memDC As IntPtr = Win32Class.CreateCompatibleDC(screenDC)
        Dim hBitmap As IntPtr = IntPtr.Zero
        Dim hOld As IntPtr = IntPtr.Zero
        Try
            ' We want our window to use this image (bitmap)
            ' For this to happen, we have to call the UpdateLayeredWindow window from user32.dll
            ' But there are a bunch of parameters... they're explained below.
            hBitmap = bitmap.GetHbitmap(Color.FromArgb(0))
            ' Keep the previous object so it can be selected back before the bitmap is deleted.
            hOld = Win32Class.SelectObject(memDC, hBitmap)

            ' Fill in the BLENDFUNCTION structure. Tells Windows to use SourceConstantAlpha for
            ' the entire window and also tells it that it is a 32bpp bitmap, which contains
            ' per-pixel alpha information.
            Dim blend As New Win32Class.BLENDFUNCTION
            blend.BlendOp = 0   ' AC_SRC_OVER, only option possible
            blend.BlendFlags = 0            ' Only option possible
            blend.SourceConstantAlpha = opacity '这里是0到255范围
            blend.AlphaFormat = 1 ' AC_SRC_ALPHA

            ' Update the window.
            Win32Class.UpdateLayeredWindow(Me.Handle, screenDC, New Win32Class.Point(Left, Top), _
                              New Win32Class.Size(bitmap.Width, bitmap.Height), _
                              memDC, New Win32Class.Point(0, 0), _
                              0, blend, 2) ' ULW_ALPHA == 2

        Finally
            ' Runs on every path, including when GetHbitmap throws.
            Win32Class.ReleaseDC(IntPtr.Zero, screenDC) ' Release DC
            If hBitmap <> IntPtr.Zero Then
                ' Reseted from 制作具有阴影效果的动态窗体
                ' The object we select into a DC always replaces some part of the original object
                ' with the same type. When we are done, we select the original object back into the DC.
                ' So we always leave the DC as it was.
                Win32Class.SelectObject(memDC, hOld)    ' Select back the old object
                Win32Class.DeleteObject(hBitmap)   ' Clean up
            End If
            ' The memory DC is always created above, so it is always deleted here.
            Win32Class.DeleteDC(memDC)     ' Also clean up the DC
        End Try
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams

            If Not Me.DesignMode Then

                ' UpdateLayeredWindow only works on windows created with this style. It is left
                ' off in the designer so the form still paints there.
                cp.ExStyle = cp.ExStyle Or &H80000 ' WS_EX_LAYERED

            End If
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Keeps m_ControlForm shown and hidden together with this form.
    ''' </summary>
    Private Sub PNGForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        m_ControlForm.Visible = Visible
    End Sub

End Class
