' Thumbnail tile control combining a picture box and a check box, where clicking the picture
' toggles the check. Each change of the check box is re-raised as this control's CheckedChanged
' with the control as sender. Load scales a file to a 75×75 thumbnail through GetMinPic. OnPaint
' draws imgBackImage as a nine-slice frame whose fixed margins come from m_GuiPositionData.
Imports selmevio.brataNo

Public Class sdPicture

    ''' <summary>
    ''' Background skin that OnPaint draws; when it is Nothing, only the base painting occurs.
    ''' </summary>
    Protected imgBackImage As Image
    ''' <summary>
    ''' Width1/Height1 are the left and top margins, and Width2/Height2 are the right and bottom
    ''' margins, of the unstretched border in imgBackImage.
    ''' </summary>
    Private m_GuiPositionData As ndGuiPositionStructure 'GUI外形数据

    Public Event CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Property BorderStyle() As BorderStyle
        Get
            Return picImage.BorderStyle
        End Get
        Set(ByVal value As BorderStyle)
            picImage.BorderStyle = value
        End Set
    End Property

    Public Property SizeMode() As PictureBoxSizeMode
        Get
            Return picImage.SizeMode
        End Get
        Set(ByVal value As PictureBoxSizeMode)
            picImage.SizeMode = value
        End Set
    End Property

    Public Property Checked() As Boolean
        Get
            Return chkImage.Checked
        End Get
        Set(ByVal value As Boolean)
            chkImage.Checked = value
        End Set
    End Property

    Public Property Image() As Image
        Get
            Return picImage.Image
        End Get
        Set(ByVal value As Image)
            picImage.Image = value
        End Set
    End Property

    Public Sub Load(ByVal url As String)
        ' Backslashes are mapped to the platform separator before loading, and the image is then
        ' reduced to a 75×75 centre-cropped thumbnail.
        picImage.Image = GetMinPic(Image.FromFile(url.Replace("\"c, IO.Path.DirectorySeparatorChar)), New Size(75, 75))
    End Sub

    ''' <summary>
    ''' 生成缩略图,给OBJ图片等比缩 MaxWidth 最大宽度,MaxHight最大高度
    ''' </summary>
    ''' <param name="objImage">图片流对象</param>
    ''' <returns>图片流对象</returns>
    ''' <remarks></remarks>
    Public Function GetMinPic(ByVal objImage As Image, ByVal MaxSize As Size) As Image
        ' Defaults keep the crop origin at 0,0 when the image is not scaled, so a small image is
        ' drawn at its own size in the top-left corner.
        Dim nheight As Integer = MaxSize.Height
        Dim nWidth As Integer = MaxSize.Width
        ' Scaling happens only when a side exceeds the target box; smaller images are passed
        ' through unchanged.
        If objImage.Height > MaxSize.Width Or objImage.Width > MaxSize.Height Then
            If objImage.Height < objImage.Width Then
                ' Scales so the shorter side fills the box: for a 150×100 image and a 75×75 box,
                ' 150/(100/75)=112.5, which rounds to 112 on assignment, with height 75.
                nWidth = objImage.Width / (objImage.Height / MaxSize.Width)
                nheight = MaxSize.Height
            Else
                nWidth = MaxSize.Width
                nheight = objImage.Height / (objImage.Width / MaxSize.Height)
            End If
            objImage = objImage.GetThumbnailImage(nWidth, nheight, Nothing, Nothing)
        End If

        ' The output is always exactly MaxSize; the part of the scaled image outside the box is
        ' cropped off.
        Dim objNewBitmap As Image = New Bitmap(MaxSize.Width, MaxSize.Height)
        Dim objNewImage As Graphics = Graphics.FromImage(objNewBitmap)

        ' The source rectangle is centred on the scaled image: for width 112 the crop starts at
        ' (112−75)/2=18.5, which rounds to 18, so equal amounts are trimmed from both sides.
        objNewImage.DrawImage(objImage, New Rectangle(0, 0, MaxSize.Width, MaxSize.Height), New Rectangle((nWidth - MaxSize.Width) / 2, (nheight - MaxSize.Height) / 2, MaxSize.Width, MaxSize.Height), GraphicsUnit.Pixel)
        objNewImage.Dispose()

        Return objNewBitmap
    End Function

    Private Sub chkImage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkImage.CheckedChanged
        ' Forwards the event with this control as sender, so handlers see the tile rather than the
        ' inner check box.
        RaiseEvent CheckedChanged(Me, e)
    End Sub

    Private Sub picImage_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles picImage.Click
        ' Going through the Checked property changes the check box, which in turn raises
        ' CheckedChanged.
        Me.Checked = Not Me.Checked
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        ' Corners are copied at their own size, edges stretch along one axis, and the centre
        ' stretches both ways; for a 30-pixel-wide skin with 10-pixel margins on a 100-pixel-wide
        ' control, the 10-pixel top middle strip stretches to 80 pixels.
        If Not (imgBackImage Is Nothing) Then
            '左上角
            g.DrawImage(imgBackImage, New Rectangle(0, 0, m_GuiPositionData.Width1, m_GuiPositionData.Height1), New Rectangle(0, 0, m_GuiPositionData.Width1, m_GuiPositionData.Height1), GraphicsUnit.Pixel)
            '上
            g.DrawImage(imgBackImage, New Rectangle(m_GuiPositionData.Width1, 0, Me.ClientRectangle.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), m_GuiPositionData.Height1), New Rectangle(m_GuiPositionData.Width1, 0, imgBackImage.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), m_GuiPositionData.Height1), GraphicsUnit.Pixel)
            '右上角
            g.DrawImage(imgBackImage, New Rectangle(Me.ClientRectangle.Width - m_GuiPositionData.Width2, 0, m_GuiPositionData.Width2, m_GuiPositionData.Height1), New Rectangle(imgBackImage.Width - m_GuiPositionData.Width2, 0, m_GuiPositionData.Width2, m_GuiPositionData.Height1), GraphicsUnit.Pixel)
            '左
            g.DrawImage(imgBackImage, New Rectangle(0, m_GuiPositionData.Height1, m_GuiPositionData.Width1, Me.ClientRectangle.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), New Rectangle(0, m_GuiPositionData.Height1, m_GuiPositionData.Width1, imgBackImage.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), GraphicsUnit.Pixel)
            '中
            g.DrawImage(imgBackImage, New Rectangle(m_GuiPositionData.Width1, m_GuiPositionData.Height1, Me.ClientRectangle.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), Me.ClientRectangle.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), New Rectangle(m_GuiPositionData.Width1, m_GuiPositionData.Height1, imgBackImage.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), imgBackImage.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), GraphicsUnit.Pixel)
            '右
            g.DrawImage(imgBackImage, New Rectangle(Me.ClientRectangle.Width - m_GuiPositionData.Width2, m_GuiPositionData.Height1, m_GuiPositionData.Width2, Me.ClientRectangle.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), New Rectangle(imgBackImage.Width - m_GuiPositionData.Width2, m_GuiPositionData.Height1, m_GuiPositionData.Width2, imgBackImage.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), GraphicsUnit.Pixel)
            '左下角
            g.DrawImage(imgBackImage, New Rectangle(0, Me.ClientRectangle.Height - m_GuiPositionData.Height2, m_GuiPositionData.Width1, m_GuiPositionData.Height2), New Rectangle(0, imgBackImage.Height - m_GuiPositionData.Height2, m_GuiPositionData.Width1, m_GuiPositionData.Height2), GraphicsUnit.Pixel)
            '下
            g.DrawImage(imgBackImage, New Rectangle(m_GuiPositionData.Width1, Me.ClientRectangle.Height - m_GuiPositionData.Height2, Me.ClientRectangle.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), m_GuiPositionData.Height2), New Rectangle(m_GuiPositionData.Width1, imgBackImage.Height - m_GuiPositionData.Height2, imgBackImage.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), m_GuiPositionData.Height2), GraphicsUnit.Pixel)
            '右下角
            g.DrawImage(imgBackImage, New Rectangle(Me.ClientRectangle.Width - m_GuiPositionData.Width2, Me.ClientRectangle.Height - m_GuiPositionData.Height2, m_GuiPositionData.Width2, m_GuiPositionData.Height2), New Rectangle(imgBackImage.Width - m_GuiPositionData.Width2, imgBackImage.Height - m_GuiPositionData.Height2, m_GuiPositionData.Width2, m_GuiPositionData.Height2), GraphicsUnit.Pixel)

        End If
    End Sub

    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Invalidating forces a full repaint, so the nine-slice frame is redrawn at the new client
        ' size instead of leaving stale stretched edges.
        Me.Invalidate()
    End Sub

End Class
