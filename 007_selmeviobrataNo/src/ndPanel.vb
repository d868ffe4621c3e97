''' <summary>
''' Draws a background image in slices so that its borders keep their pixel size while the panel is
''' resized. Four margins, parsed from text into an ndGuiPositionStructure, decide how the image is
''' cut. If either width margin is zero, only the top and bottom bands keep a fixed height.
''' Otherwise, if either height margin is zero, only the left and right bands keep a fixed width.
''' Otherwise the image is cut into a three-by-three grid with corners at native size. Setting the
''' image repaints at once, and OnPaint works out the layout again from the current client size on
''' every paint.
''' </summary>
Public Class ndPanel
    Inherits Panel

    ''' <summary>
    ''' Image that OnPaint slices; when it is Nothing, no slices are drawn.
    ''' </summary>
    Protected imgBackImage As Image

    ''' <summary>
    ''' Margins in pixels, read on every paint: Width1 and Width2 from the left and right edges,
    ''' Height1 and Height2 from the top and bottom, measured the same way in the image and in the
    ''' client area.
    ''' </summary>
    Private m_GuiPositionData As ndGuiPositionStructure

    ''' <summary>
    ''' Setting this replaces the whole structure but does not invalidate, so new margins appear
    ''' only at the next paint.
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
    ''' The setter invalidates so the new image is painted straight away.
    ''' </summary>
    Public Property ndBackgroundImage() As Image
        Get
            Return imgBackImage
        End Get
        Set(ByVal value As Image)
            imgBackImage = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The base call comes first and raises the Paint event, so anything handlers draw lies beneath
    ''' the slices. Each DrawImage maps a source rectangle in image pixels to a destination in
    ''' client pixels, stretching wherever the sizes differ.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Drawing.Graphics = e.Graphics
        If Not imgBackImage Is Nothing Then
            ' A width margin is zero, so the image is split into three horizontal bands. When all
            ' four margins are zero, the top and bottom bands are empty and the whole image
            ' stretches over the client area.
            If (m_GuiPositionData.Width1 = 0 OrElse m_GuiPositionData.Width2 = 0) Then
                g.DrawImage(imgBackImage, New Drawing.Rectangle(0, 0, Me.ClientRectangle.Width, m_GuiPositionData.Height1), New Drawing.Rectangle(0, 0, imgBackImage.Width, m_GuiPositionData.Height1), Drawing.GraphicsUnit.Pixel)

                ' Middle band. For an image 60 high, a client 200 high and both height margins at
                ' 8, image rows 8 to 52 (44 rows) fill client rows 8 to 192 (184 rows).
                g.DrawImage(imgBackImage, New Drawing.Rectangle(0, m_GuiPositionData.Height1, Me.ClientRectangle.Width, Me.ClientRectangle.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), New Drawing.Rectangle(0, m_GuiPositionData.Height1, imgBackImage.Width, imgBackImage.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), Drawing.GraphicsUnit.Pixel)
                ' Anchored to both bottom edges, so this band stays Height2 rows tall whatever the
                ' client height.
                g.DrawImage(imgBackImage, New Drawing.Rectangle(0, Me.ClientRectangle.Height - m_GuiPositionData.Height2, Me.ClientRectangle.Width, m_GuiPositionData.Height2), New Drawing.Rectangle(0, imgBackImage.Height - m_GuiPositionData.Height2, imgBackImage.Width, m_GuiPositionData.Height2), Drawing.GraphicsUnit.Pixel)

            Else
                ' Both widths are nonzero but a height margin is zero, so the image is split into
                ' three vertical bands stretched to full height.
                If (m_GuiPositionData.Height1 = 0 OrElse m_GuiPositionData.Height2 = 0) Then
                    g.DrawImage(imgBackImage, New Drawing.Rectangle(0, 0, m_GuiPositionData.Width1, Me.ClientRectangle.Height), New Drawing.Rectangle(0, 0, m_GuiPositionData.Width1, imgBackImage.Height), Drawing.GraphicsUnit.Pixel)

                    g.DrawImage(imgBackImage, New Drawing.Rectangle(m_GuiPositionData.Width1, 0, Me.ClientRectangle.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), Me.ClientRectangle.Height), New Drawing.Rectangle(m_GuiPositionData.Width1, 0, imgBackImage.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), imgBackImage.Height), Drawing.GraphicsUnit.Pixel)
                    g.DrawImage(imgBackImage, New Drawing.Rectangle(Me.ClientRectangle.Width - m_GuiPositionData.Width2, 0, m_GuiPositionData.Width2, Me.ClientRectangle.Height), New Drawing.Rectangle(imgBackImage.Width - m_GuiPositionData.Width2, 0, m_GuiPositionData.Width2, imgBackImage.Height), Drawing.GraphicsUnit.Pixel)
                Else
                    ' Nine-slice example: image 100 by 60, client 300 by 200, width margins 10 and
                    ' height margins 8. This top-left corner copies 10 by 8 pixels unscaled.
                    g.DrawImage(imgBackImage, New Drawing.Rectangle(0, 0, m_GuiPositionData.Width1, m_GuiPositionData.Height1), New Drawing.Rectangle(0, 0, m_GuiPositionData.Width1, m_GuiPositionData.Height1), Drawing.GraphicsUnit.Pixel)
                    ' Top edge: image columns 10 to 90 (80 wide) stretch to client columns 10 to
                    ' 290 (280 wide) at height 8.
                    g.DrawImage(imgBackImage, New Drawing.Rectangle(m_GuiPositionData.Width1, 0, Me.ClientRectangle.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), m_GuiPositionData.Height1), New Drawing.Rectangle(m_GuiPositionData.Width1, 0, imgBackImage.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), m_GuiPositionData.Height1), Drawing.GraphicsUnit.Pixel)
                    g.DrawImage(imgBackImage, New Drawing.Rectangle(Me.ClientRectangle.Width - m_GuiPositionData.Width2, 0, m_GuiPositionData.Width2, m_GuiPositionData.Height1), New Drawing.Rectangle(imgBackImage.Width - m_GuiPositionData.Width2, 0, m_GuiPositionData.Width2, m_GuiPositionData.Height1), Drawing.GraphicsUnit.Pixel)

                    g.DrawImage(imgBackImage, New Drawing.Rectangle(0, m_GuiPositionData.Height1, m_GuiPositionData.Width1, Me.ClientRectangle.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), New Drawing.Rectangle(0, m_GuiPositionData.Height1, m_GuiPositionData.Width1, imgBackImage.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), Drawing.GraphicsUnit.Pixel)
                    ' Centre: 80 by 44 image pixels stretch to 280 by 184, the only piece scaled
                    ' on both axes.
                    g.DrawImage(imgBackImage, New Drawing.Rectangle(m_GuiPositionData.Width1, m_GuiPositionData.Height1, Me.ClientRectangle.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), Me.ClientRectangle.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), New Drawing.Rectangle(m_GuiPositionData.Width1, m_GuiPositionData.Height1, imgBackImage.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), imgBackImage.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), Drawing.GraphicsUnit.Pixel)
                    g.DrawImage(imgBackImage, New Drawing.Rectangle(Me.ClientRectangle.Width - m_GuiPositionData.Width2, m_GuiPositionData.Height1, m_GuiPositionData.Width2, Me.ClientRectangle.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), New Drawing.Rectangle(imgBackImage.Width - m_GuiPositionData.Width2, m_GuiPositionData.Height1, m_GuiPositionData.Width2, imgBackImage.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), Drawing.GraphicsUnit.Pixel)

                    g.DrawImage(imgBackImage, New Drawing.Rectangle(0, Me.ClientRectangle.Height - m_GuiPositionData.Height2, m_GuiPositionData.Width1, m_GuiPositionData.Height2), New Drawing.Rectangle(0, imgBackImage.Height - m_GuiPositionData.Height2, m_GuiPositionData.Width1, m_GuiPositionData.Height2), Drawing.GraphicsUnit.Pixel)
                    g.DrawImage(imgBackImage, New Drawing.Rectangle(m_GuiPositionData.Width1, Me.ClientRectangle.Height - m_GuiPositionData.Height2, Me.ClientRectangle.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), m_GuiPositionData.Height2), New Drawing.Rectangle(m_GuiPositionData.Width1, imgBackImage.Height - m_GuiPositionData.Height2, imgBackImage.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), m_GuiPositionData.Height2), Drawing.GraphicsUnit.Pixel)
                    ' Bottom-right corner: client (290, 192) receives image (90, 52) at native 10
                    ' by 8.
                    g.DrawImage(imgBackImage, New Drawing.Rectangle(Me.ClientRectangle.Width - m_GuiPositionData.Width2, Me.ClientRectangle.Height - m_GuiPositionData.Height2, m_GuiPositionData.Width2, m_GuiPositionData.Height2), New Drawing.Rectangle(imgBackImage.Width - m_GuiPositionData.Width2, imgBackImage.Height - m_GuiPositionData.Height2, m_GuiPositionData.Width2, m_GuiPositionData.Height2), Drawing.GraphicsUnit.Pixel)

                End If
            End If
        End If


    End Sub

    Private Sub MainForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Invalidate()
    End Sub
End Class
