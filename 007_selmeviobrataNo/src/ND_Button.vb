' Implements a picture-box-based button that swaps among three background images as the mouse
' leaves, hovers over or presses it, and paints text, an optional icon and an optional second line
' of text over the background. The mouse handlers and image setters choose which image goes into
' m_imgBackImage and then call Invalidate. OnPaint then stretches that image into the client area
' using the offsets in m_Split, draws the icon, and reserves room for it when asked. It lays out
' the text and on-button tooltip last. ReSetSize and the Resize handler keep the control at the
' image size while ndAutoSize is on.
Imports System.ComponentModel

''' <summary>
''' DefaultEvent makes the designer create a Click handler when the control is double-clicked; all
''' painting is layered on top of the PictureBox base painting.
''' </summary>
<System.ComponentModel.DefaultEvent("Click")> Public Class ND_Button
    Inherits System.Windows.Forms.PictureBox

    Dim Resource As ResourceDll.ResourceDll

#Region "Private Variable"
    ''' <summary>
    ''' The three state images; the leave image is the fallback whenever the hover or down image is
    ''' Nothing.
    ''' </summary>
    Private m_imgMouseLeave As Image
    Private m_imgMouseHover As Image
    Private m_imgMouseDown As Image

    Private m_Text As String        '按钮文字
    Private m_TextColor As Color
    Private m_TextAlign As ContentAlignment

    Private m_imgIcon As Image
    Private m_IconImageAlign As ContentAlignment

    Private m_IconHoldPlace As Boolean
    Private m_ShowMoreIcon As Boolean

    Private m_ToolTip As String
    Private m_ToolTipColor As Color
    Private m_ToolTipFont As Font
    Private m_ToolTipShowOnButton As Boolean

    ''' <summary>
    ''' The image currently painted as the background; it always refers to one of the three state
    ''' images, or to Nothing.
    ''' </summary>
    Private m_imgBackImage As Image

    Private m_AutoSize As Boolean


    ''' <summary>
    ''' Border offsets used by OnPaint to split the background into stretchable bands or a nine-cell
    ''' grid; a zero width or height selects the simpler band layouts.
    ''' </summary>
    Private m_Split As ndGuiSplitStructure

    ''' <summary>
    ''' Owned ToolTip component; ndToolTip registers this control with it so the text also pops up
    ''' on hover.
    ''' </summary>
    Private m_ToolTipControl As New System.Windows.Forms.ToolTip
#End Region

    ''' <summary>
    ''' Shares m_Text with ndText, so setting either changes what OnPaint draws.
    ''' </summary>
    Public Shadows Property Text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal Value As String)
            m_Text = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Read-only; it exposes m_Split as text for the designer's property grid.
    ''' </summary>
    <Category("PriviZo 属性"), Description("背景图片的切割位置（Width1,Height1,Width2,Height2）")> Public Shadows ReadOnly Property ndSplit() As String
        Get
            Return m_Split.GetString
        End Get
    End Property
    <Category("PriviZo 属性"), Description("鼠标离开后显示的图片")> Public Shadows Property ndImageMouseLeave() As Image
        Get
            Return m_imgMouseLeave
        End Get
        Set(ByVal Value As Image)
            ' Unlike the hover and down setters, this always replaces the current background, so
            ' the control shows the leave image right after it is assigned.
            m_imgMouseLeave = Value
            m_imgBackImage = Value
            ReSetSize()
        End Set
    End Property
    <Category("PriviZo 属性"), Description("鼠标移到按钮上时显示的图片")> Public Shadows Property ndImageMouseHover() As Image
        Get
            Return m_imgMouseHover
        End Get
        Set(ByVal Value As Image)
            m_imgMouseHover = Value
            ' Only seeds the background when nothing is showing yet, so the leave image keeps
            ' priority once set.
            If m_imgBackImage Is Nothing Then m_imgBackImage = Value
            ReSetSize()
        End Set
    End Property
    <Category("PriviZo 属性"), Description("鼠标按下时显示的图片")> Public Shadows Property ndImageMouseDown() As Image
        Get
            Return m_imgMouseDown
        End Get
        Set(ByVal Value As Image)
            m_imgMouseDown = Value
            If m_imgBackImage Is Nothing Then m_imgBackImage = Value
            ReSetSize()
        End Set
    End Property


    <Category("PriviZo 属性"), Browsable(True), Description("是否根据图片大小自动调整按钮大小")> Public Shadows Property ndAutoSize() As Boolean
        Get
            Return m_AutoSize
        End Get
        Set(ByVal Value As Boolean)
            m_AutoSize = Value
            ReSetSize()
        End Set
    End Property
    <Category("PriviZo 属性"), Description("按钮文字")> Public Property ndText() As String
        Get
            Return m_Text
        End Get
        Set(ByVal Value As String)
            m_Text = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the inherited Font, so font changes made through either property are
    ''' shared.
    ''' </summary>
    <Category("PriviZo 属性"), Description("按钮文字字体"), Browsable(True)> Public Shadows Property ndTextFont() As Font
        Get
            Return Font
        End Get
        Set(ByVal Value As Font)
            Font = Value
            Invalidate()
        End Set
    End Property

    <Category("PriviZo 属性"), Description("按钮文字颜色")> Public Property ndTextColor() As Color
        Get
            Return m_TextColor
        End Get
        Set(ByVal Value As Color)
            m_TextColor = Value
            Invalidate()
        End Set
    End Property
    <Category("PriviZo 属性"), Description("按钮文字对齐方式")> Public Property ndTextAlign() As ContentAlignment
        Get
            Return m_TextAlign
        End Get
        Set(ByVal Value As ContentAlignment)
            m_TextAlign = Value
            Invalidate()
        End Set
    End Property
    <Category("PriviZo 属性"), Description("按钮上小图标的图片")> Public Property ndIconImage() As Image
        Get
            Return m_imgIcon
        End Get
        Set(ByVal Value As Image)
            m_imgIcon = Value
            Invalidate()
        End Set
    End Property
    <Category("PriviZo 属性"), Description("按钮上小图标的对齐方式")> Public Property ndIconImageAlign() As ContentAlignment
        Get
            Return m_IconImageAlign
        End Get
        Set(ByVal Value As ContentAlignment)
            m_IconImageAlign = Value
            Invalidate()
        End Set
    End Property
    Public Property ndIconHoldPlace() As Boolean
        Get
            Return m_IconHoldPlace
        End Get
        Set(ByVal Value As Boolean)
            m_IconHoldPlace = Value
            Invalidate()
        End Set
    End Property
    Public Property ndIconMore() As Boolean
        Get
            Return m_ShowMoreIcon
        End Get
        Set(ByVal Value As Boolean)
            m_ShowMoreIcon = Value
            Invalidate()
        End Set
    End Property
    Public Property ndToolTip() As String
        Get
            Return m_ToolTip
        End Get
        Set(ByVal Value As String)
            m_ToolTip = Value
            ' Updating the ToolTip component here makes the hover popup follow the property with
            ' no repaint needed.
            m_ToolTipControl.SetToolTip(Me, Value)
        End Set
    End Property
    <Category("PriviZo 属性"), Description("显示在按钮上的提示文字颜色，仅在允许在按钮上显示提示文本的时候有效")> Public Property ndToolTipColor() As Color
        Get
            Return m_ToolTipColor
        End Get
        Set(ByVal Value As Color)
            m_ToolTipColor = Value
            Invalidate()
        End Set
    End Property
    <Category("PriviZo 属性"), Description("显示在按钮上的提示文字字体，仅在允许在按钮上显示提示文本的时候有效"), Browsable(True)> Public Shadows Property ndToolTipFont() As Font
        Get
            Return m_ToolTipFont
        End Get
        Set(ByVal Value As Font)
            m_ToolTipFont = Value
            Invalidate()
        End Set
    End Property
    Public Property ndShowToolTipOnButton() As Boolean
        Get
            Return m_ToolTipShowOnButton
        End Get
        Set(ByVal Value As Boolean)
            m_ToolTipShowOnButton = Value
            Invalidate()
        End Set
    End Property


    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics

        ' With no background image, the background step is skipped and only the icon and text are
        ' drawn.
        If Not m_imgBackImage Is Nothing Then

            Dim img As Image = IIf(Me.Enabled = True, m_imgBackImage, GraphicSupport.GetDisabledImage(m_imgBackImage))


            '画背景
            If m_Split.Width1 = 0 OrElse m_Split.Width2 = 0 Then
                'Horizontal拆分
                g.DrawImage(img, New Rectangle(0, 0, Me.ClientRectangle.Width, m_Split.Height1), New Rectangle(0, 0, img.Width, m_Split.Height1), GraphicsUnit.Pixel)
                g.DrawImage(img, New Rectangle(0, m_Split.Height1, Me.ClientRectangle.Width, Me.ClientRectangle.Height - (m_Split.Height1 + m_Split.Height2)), New Rectangle(0, m_Split.Height1, img.Width, img.Height - (m_Split.Height1 + m_Split.Height2)), GraphicsUnit.Pixel)
                g.DrawImage(img, New Rectangle(0, Me.ClientRectangle.Height - m_Split.Height2, Me.ClientRectangle.Width, m_Split.Height2), New Rectangle(0, img.Height - m_Split.Height2, img.Width, m_Split.Height2), GraphicsUnit.Pixel)
            ElseIf m_Split.Height1 = 0 OrElse m_Split.Height2 = 0 Then
                'Vertical拆分
                g.DrawImage(img, New Rectangle(0, 0, m_Split.Width1, Me.ClientRectangle.Height), New Rectangle(0, 0, m_Split.Width1, img.Height), GraphicsUnit.Pixel)
                g.DrawImage(img, New Rectangle(m_Split.Width1, 0, Me.ClientRectangle.Width - (m_Split.Width1 + m_Split.Width2), Me.ClientRectangle.Height), New Rectangle(m_Split.Width1, 0, img.Width - (m_Split.Width1 + m_Split.Width2), img.Height), GraphicsUnit.Pixel)
                g.DrawImage(img, New Rectangle(Me.ClientRectangle.Width - m_Split.Width2, 0, m_Split.Width2, Me.ClientRectangle.Height), New Rectangle(img.Width - m_Split.Width2, 0, m_Split.Width2, img.Height), GraphicsUnit.Pixel)
            Else '4/9拆分
                g.DrawImage(img, New Rectangle(0, 0, m_Split.Width1, m_Split.Height1), New Rectangle(0, 0, m_Split.Width1, m_Split.Height1), GraphicsUnit.Pixel)
                g.DrawImage(img, New Rectangle(m_Split.Width1, 0, Me.ClientRectangle.Width - (m_Split.Width1 + m_Split.Width2), m_Split.Height1), New Rectangle(m_Split.Width1, 0, img.Width - (m_Split.Width1 + m_Split.Width2), m_Split.Height1), GraphicsUnit.Pixel)
                g.DrawImage(img, New Rectangle(Me.ClientRectangle.Width - m_Split.Width2, 0, m_Split.Width2, m_Split.Height1), New Rectangle(img.Width - m_Split.Width2, 0, m_Split.Width2, m_Split.Height1), GraphicsUnit.Pixel)

                g.DrawImage(img, New Rectangle(0, m_Split.Height1, m_Split.Width1, Me.ClientRectangle.Height - (m_Split.Height1 + m_Split.Height2)), New Rectangle(0, m_Split.Height1, m_Split.Width1, img.Height - (m_Split.Height1 + m_Split.Height2)), GraphicsUnit.Pixel)
                g.DrawImage(img, New Rectangle(m_Split.Width1, m_Split.Height1, Me.ClientRectangle.Width - (m_Split.Width1 + m_Split.Width2), Me.ClientRectangle.Height - (m_Split.Height1 + m_Split.Height2)), New Rectangle(m_Split.Width1, m_Split.Height1, img.Width - (m_Split.Width1 + m_Split.Width2), img.Height - (m_Split.Height1 + m_Split.Height2)), GraphicsUnit.Pixel)
                g.DrawImage(img, New Rectangle(Me.ClientRectangle.Width - m_Split.Width2, m_Split.Height1, m_Split.Width2, Me.ClientRectangle.Height - (m_Split.Height1 + m_Split.Height2)), New Rectangle(img.Width - m_Split.Width2, m_Split.Height1, m_Split.Width2, img.Height - (m_Split.Height1 + m_Split.Height2)), GraphicsUnit.Pixel)

                g.DrawImage(img, New Rectangle(0, Me.ClientRectangle.Height - m_Split.Height2, m_Split.Width1, m_Split.Height2), New Rectangle(0, img.Height - m_Split.Height2, m_Split.Width1, m_Split.Height2), GraphicsUnit.Pixel)
                g.DrawImage(img, New Rectangle(m_Split.Width1, Me.ClientRectangle.Height - m_Split.Height2, Me.ClientRectangle.Width - (m_Split.Width1 + m_Split.Width2), m_Split.Height2), New Rectangle(m_Split.Width1, img.Height - m_Split.Height2, img.Width - (m_Split.Width1 + m_Split.Width2), m_Split.Height2), GraphicsUnit.Pixel)
                g.DrawImage(img, New Rectangle(Me.ClientRectangle.Width - m_Split.Width2, Me.ClientRectangle.Height - m_Split.Height2, m_Split.Width2, m_Split.Height2), New Rectangle(img.Width - m_Split.Width2, img.Height - m_Split.Height2, m_Split.Width2, m_Split.Height2), GraphicsUnit.Pixel)
            End If


        End If
        ' Padding that shrinks the text rectangle; the top starts at 1 pixel, and the icon may add
        ' to one side below.
        Dim intRightDistance As Integer = 0
        Dim intLeftDistance As Integer = 0
        Dim intTopDistance As Integer = 1
        Dim intBottomDistance As Integer = 0

        If Not ndIconImage Is Nothing Then
            ' The icon position is computed inside the full client area with 4 passed for each
            ' margin argument, before any space is reserved for it.
            Dim p As Point = GraphicSupport.GetPointAligned(ndIconImage.Size, New Point(0, 0), New Size(Me.ClientRectangle.Width, Me.ClientRectangle.Height), 4, 4, 4, 4, ndIconImageAlign)

            Dim tmpImg As Image = IIf(Me.Enabled, ndIconImage, GraphicSupport.GetDisabledImage(ndIconImage))
            g.DrawImage(tmpImg, p.X, p.Y, tmpImg.Width, tmpImg.Height)

            ' Reserves space so the text does not overlap the icon. The reservation is the icon
            ' width plus 6 for side alignments, and the icon height for the top and bottom
            ' centres. For example, a 16-pixel-wide icon aligned MiddleLeft moves the text 22
            ' pixels right. BottomCenter does not add the 6-pixel gap, and MiddleCenter reserves
            ' nothing.
            If ndIconHoldPlace Then
                Select Case ndIconImageAlign
                    Case ContentAlignment.BottomCenter
                        intBottomDistance += tmpImg.Height
                        Exit Select
                    Case ContentAlignment.BottomLeft, ContentAlignment.MiddleLeft, ContentAlignment.TopLeft
                        intLeftDistance += tmpImg.Width + 6
                        Exit Select
                    Case ContentAlignment.BottomRight, ContentAlignment.MiddleRight, ContentAlignment.TopRight
                        intRightDistance += tmpImg.Width + 6
                        Exit Select
                    Case ContentAlignment.TopCenter
                        intTopDistance += tmpImg.Height
                        Exit Select
                End Select
            End If

        End If


        ' The "icon_more" image is drawn 7 pixels in from the right edge and centred vertically
        ' with integer division. For example, a 10-pixel-high image in a 30-pixel-high client goes
        ' at y=10. No space is reserved for it.
        If ndIconMore Then
            'write icon more
            Dim tmpResource As Image = ResourceDll.ResourceDll.GetInstance.GetImage("icon_more")
            g.DrawImage(tmpResource, Me.ClientRectangle.Width - tmpResource.Width - 7, (Me.ClientRectangle.Height - tmpResource.Height) \ 2)
        End If

        ' The text height is measured first because it is used in the tooltip rectangle even
        ' though the main text is drawn after it.
        Dim intTextHeight As Integer = g.MeasureString(ndText, ndTextFont).Height()
        Dim intToolTipHeight As Integer = 0
        ' The tooltip is painted only when it is enabled and holds non-blank text. Otherwise
        ' intToolTipHeight stays 0 and the main text keeps the full height.
        If ndShowToolTipOnButton AndAlso ndToolTip.Trim.Length > 0 Then
            intToolTipHeight = g.MeasureString(ndToolTip, ndToolTipFont).Height()
            ' Both strings share the same left and top origin and ndTextAlign; only their
            ' rectangle heights differ. For a 40-pixel client with the default top of 1, a text
            ' height of 15 and a tooltip height of 13, the tooltip rectangle is 40-1+1+15=55 high
            ' and the text rectangle is 40-1+3-13=29 high.
            GraphicSupport.WriteText(g, ndToolTip, ndToolTipFont, Me.Enabled, ndTextAlign, ndToolTipColor, intLeftDistance, intTopDistance, Me.ClientRectangle.Width - (intLeftDistance + intRightDistance), Me.ClientRectangle.Height - (intTopDistance + intBottomDistance) + 1 + intTextHeight)
        End If

        'write text
        GraphicSupport.WriteText(g, ndText, ndTextFont, Me.Enabled, ndTextAlign, ndTextColor, intLeftDistance, intTopDistance, Me.ClientRectangle.Width - (intLeftDistance + intRightDistance), Me.ClientRectangle.Height - (intTopDistance + intBottomDistance) + 3 - intToolTipHeight)
    End Sub

    ''' <summary>
    ''' Any resize forces a repaint because the stretched background depends on the client size.
    ''' With auto-size on, the control snaps back to the size of the image currently shown, which
    ''' may be the hover or down image.
    ''' </summary>
    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Invalidate()

        If Me.ndAutoSize AndAlso Not m_imgBackImage Is Nothing Then
            Me.Size = m_imgBackImage.Size
        End If
    End Sub

    Private Sub ndButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Falls back to the leave image when no down image is set, so the background never becomes
        ' Nothing just because one state image is missing.
        m_imgBackImage = IIf(Not ndImageMouseDown Is Nothing, ndImageMouseDown, ndImageMouseLeave)
        Invalidate()
    End Sub

    Private Sub ndButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        ' Restores the leave image even if the button is still pressed, so dragging off the
        ' control drops the pressed look.
        m_imgBackImage = ndImageMouseLeave
        Invalidate()
    End Sub

    Private Sub ndButton_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Skipped while the left button is held, so moving during a press keeps the down image.
        ' The reference check avoids a repaint on every move once the hover image is already
        ' showing.
        If e.Button <> MouseButtons.Left AndAlso Not m_imgBackImage Is ndImageMouseHover Then
            m_imgBackImage = IIf(Not ndImageMouseHover Is Nothing, ndImageMouseHover, ndImageMouseLeave)
            Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Called by each state-image setter and by ndAutoSize. With auto-size on, the control takes
    ''' the size of the first image that is set, checking leave, then hover, then down. It always
    ''' invalidates, even when auto-size is off.
    ''' </summary>
    Private Sub ReSetSize()
        If Me.ndAutoSize Then
            If Not Me.ndImageMouseLeave Is Nothing Then
                Me.Size = Me.ndImageMouseLeave.Size
            ElseIf Not Me.ndImageMouseHover Is Nothing Then
                Me.Size = Me.ndImageMouseHover.Size
            ElseIf Not Me.ndImageMouseDown Is Nothing Then
                Me.Size = Me.ndImageMouseDown.Size
            End If
        End If

        Me.Invalidate()
    End Sub

End Class
