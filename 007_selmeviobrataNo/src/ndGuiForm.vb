' Paints a skinnable form background made of three images: a background image cut at set split
' widths and heights, a title image at a fixed point, and a watermark anchored to the bottom-right
' corner. Each image and location setter invalidates the form, and so does every resize, because
' the stretched parts of the background depend on the client size. OnPaint picks one of three
' cutting modes based on which split values are zero. It draws the fixed-size pieces unscaled and
' stretches the rest to fill the client area.
Imports Microsoft.VisualBasic
Imports System.ComponentModel


#Region "ndGuiForm.属性定义"
Partial Public Class ndGuiForm

    Private m_MousePoint As Point
    Private m_MouseDown As Boolean
    Private m_GuiBackground As Image
    Private m_GuiTitlemark As Image
    Private m_GuiWatermark As Image
    ''' <summary>
    ''' Cut positions in pixels of the source image: Width1 and Width2 are the left and right
    ''' strips, and Height1 and Height2 are the top and bottom strips; ndSplit exposes them only as
    ''' text.
    ''' </summary>
    Private m_Split As ndGuiSplitStructure
    Private m_GuiTitlemarkLocation As Point
    ''' <summary>
    ''' The offset of the watermark's top-left corner, measured back from the right and bottom edges
    ''' of the client area rather than from the origin.
    ''' </summary>
    Private m_GuiWatermarkLocation As Point
    Private isDrag As Boolean
    Private theRectangle As Rectangle
    Private startPoint As Point

    '背景图像
    Public Property ndGuiBackground() As Image
        Get
            Return m_GuiBackground
        End Get
        Set(ByVal value As Image)
            m_GuiBackground = value
            ' Repaints so the new image shows at once.
            Invalidate()
        End Set
    End Property

    Public Property ndGuiTitlemark() As Image
        Get
            Return m_GuiTitlemark
        End Get
        Set(ByVal value As Image)
            m_GuiTitlemark = value
            Invalidate()
        End Set
    End Property

    Public Property ndGuiWatermark() As Image
        Get
            Return m_GuiWatermark
        End Get
        Set(ByVal value As Image)
            m_GuiWatermark = value
            Invalidate()
        End Set
    End Property

    <Description("背景图片的切割位置（Width1,Height1,Width2,Height2）"), Category("PriviZo 属性")> _
    Public ReadOnly Property ndSplit() As String
        Get
            Return m_Split.GetString
        End Get
    End Property

    Public Property ndGuiTitlemarkLocation() As Point
        Get
            Return m_GuiTitlemarkLocation
        End Get
        Set(ByVal value As Point)
            m_GuiTitlemarkLocation = value
            Invalidate()
        End Set
    End Property
    Public Property ndGuiWatermarkLocation() As Point
        Get
            Return m_GuiWatermarkLocation
        End Get
        Set(ByVal value As Point)
            m_GuiWatermarkLocation = value
            Invalidate()
        End Set
    End Property

End Class
#End Region


Partial Public Class ndGuiForm


    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        '//绘制背景
        If Not m_GuiBackground Is Nothing Then
            ' With either width zero, the image is cut into three horizontal bands. The top
            ' Height1 and bottom Height2 rows keep their height, the middle band stretches
            ' vertically, and all three stretch across the full client width.
            If m_Split.Width1 = 0 OrElse m_Split.Width2 = 0 Then
                g.DrawImage(m_GuiBackground, New Rectangle(0, 0, ClientRectangle.Width, m_Split.Height1), New Rectangle(0, 0, m_GuiBackground.Width, m_Split.Height1), GraphicsUnit.Pixel)
                g.DrawImage(m_GuiBackground, New Rectangle(0, m_Split.Height1, ClientRectangle.Width, ClientRectangle.Height - (m_Split.Height1 + m_Split.Height2)), New Rectangle(0, m_Split.Height1, m_GuiBackground.Width, m_GuiBackground.Height - (m_Split.Height1 + m_Split.Height2)), GraphicsUnit.Pixel)
                g.DrawImage(m_GuiBackground, New Rectangle(0, ClientRectangle.Height - m_Split.Height2, ClientRectangle.Width, m_Split.Height2), New Rectangle(0, m_GuiBackground.Height - m_Split.Height2, m_GuiBackground.Width, m_Split.Height2), GraphicsUnit.Pixel)
            ElseIf m_Split.Height1 = 0 OrElse m_Split.Height2 = 0 Then
                g.DrawImage(m_GuiBackground, New Rectangle(0, 0, m_Split.Width1, ClientRectangle.Height), New Rectangle(0, 0, m_Split.Width1, m_GuiBackground.Height), GraphicsUnit.Pixel)
                g.DrawImage(m_GuiBackground, New Rectangle(m_Split.Width1, 0, ClientRectangle.Width - (m_Split.Width1 + m_Split.Width2), ClientRectangle.Height), New Rectangle(m_Split.Width1, 0, m_GuiBackground.Width - (m_Split.Width1 + m_Split.Width2), m_GuiBackground.Height), GraphicsUnit.Pixel)
                g.DrawImage(m_GuiBackground, New Rectangle(ClientRectangle.Width - m_Split.Width2, 0, m_Split.Width2, ClientRectangle.Height), New Rectangle(m_GuiBackground.Width - m_Split.Width2, 0, m_Split.Width2, m_GuiBackground.Height), GraphicsUnit.Pixel)
            Else
                ' Otherwise the image is cut into nine parts. The corners are copied unscaled, the
                ' top and bottom edges stretch horizontally, the side edges stretch vertically,
                ' and the centre stretches both ways. For a 100x80 image split 10,20,10,20 on a
                ' 300x200 client, the top edge maps source 80x20 to 280x20 and the centre maps
                ' source 80x40 to 280x160.
                g.DrawImage(m_GuiBackground, New Rectangle(0, 0, m_Split.Width1, m_Split.Height1), New Rectangle(0, 0, m_Split.Width1, m_Split.Height1), GraphicsUnit.Pixel)
                g.DrawImage(m_GuiBackground, New Rectangle(m_Split.Width1, 0, ClientRectangle.Width - (m_Split.Width1 + m_Split.Width2), m_Split.Height1), New Rectangle(m_Split.Width1, 0, m_GuiBackground.Width - (m_Split.Width1 + m_Split.Width2), m_Split.Height1), GraphicsUnit.Pixel)
                g.DrawImage(m_GuiBackground, New Rectangle(ClientRectangle.Width - m_Split.Width2, 0, m_Split.Width2, m_Split.Height1), New Rectangle(m_GuiBackground.Width - m_Split.Width2, 0, m_Split.Width2, m_Split.Height1), GraphicsUnit.Pixel)
                g.DrawImage(m_GuiBackground, New Rectangle(0, m_Split.Height1, m_Split.Width1, ClientRectangle.Height - (m_Split.Height1 + m_Split.Height2)), New Rectangle(0, m_Split.Height1, m_Split.Width1, m_GuiBackground.Height - (m_Split.Height1 + m_Split.Height2)), GraphicsUnit.Pixel)
                g.DrawImage(m_GuiBackground, New Rectangle(m_Split.Width1, m_Split.Height1, ClientRectangle.Width - (m_Split.Width1 + m_Split.Width2), ClientRectangle.Height - (m_Split.Height1 + m_Split.Height2)), New Rectangle(m_Split.Width1, m_Split.Height1, m_GuiBackground.Width - (m_Split.Width1 + m_Split.Width2), m_GuiBackground.Height - (m_Split.Height1 + m_Split.Height2)), GraphicsUnit.Pixel)
                g.DrawImage(m_GuiBackground, New Rectangle(ClientRectangle.Width - m_Split.Width2, m_Split.Height1, m_Split.Width2, ClientRectangle.Height - (m_Split.Height1 + m_Split.Height2)), New Rectangle(m_GuiBackground.Width - m_Split.Width2, m_Split.Height1, m_Split.Width2, m_GuiBackground.Height - (m_Split.Height1 + m_Split.Height2)), GraphicsUnit.Pixel)
                g.DrawImage(m_GuiBackground, New Rectangle(0, ClientRectangle.Height - m_Split.Height2, m_Split.Width1, m_Split.Height2), New Rectangle(0, m_GuiBackground.Height - m_Split.Height2, m_Split.Width1, m_Split.Height2), GraphicsUnit.Pixel)
                g.DrawImage(m_GuiBackground, New Rectangle(m_Split.Width1, ClientRectangle.Height - m_Split.Height2, ClientRectangle.Width - (m_Split.Width1 + m_Split.Width2), m_Split.Height2), New Rectangle(m_Split.Width1, m_GuiBackground.Height - m_Split.Height2, m_GuiBackground.Width - (m_Split.Width1 + m_Split.Width2), m_Split.Height2), GraphicsUnit.Pixel)
                g.DrawImage(m_GuiBackground, New Rectangle(ClientRectangle.Width - m_Split.Width2, ClientRectangle.Height - m_Split.Height2, m_Split.Width2, m_Split.Height2), New Rectangle(m_GuiBackground.Width - m_Split.Width2, m_GuiBackground.Height - m_Split.Height2, m_Split.Width2, m_Split.Height2), GraphicsUnit.Pixel)
            End If
        End If
        If Not m_GuiTitlemark Is Nothing Then
            ' The title image is drawn at its own size, with its top-left corner at
            ' ndGuiTitlemarkLocation.
            g.DrawImage(m_GuiTitlemark, m_GuiTitlemarkLocation.X, m_GuiTitlemarkLocation.Y, m_GuiTitlemark.Width, m_GuiTitlemark.Height)
        End If
        If Not m_GuiWatermark Is Nothing Then
            ' The watermark position is counted from the bottom-right corner: on a 300x200 client
            ' with location (120,50), its top-left corner lands at (180,150).
            g.DrawImage(m_GuiWatermark, ClientRectangle.Width - m_GuiWatermarkLocation.X, ClientRectangle.Height - m_GuiWatermarkLocation.Y, m_GuiWatermark.Width, m_GuiWatermark.Height)
        End If
    End Sub

    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Repaints the whole client area after a resize, since the stretched slices and the
        ' watermark position depend on the client size.
        Invalidate()
    End Sub
End Class
