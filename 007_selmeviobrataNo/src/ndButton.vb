' Draws an image-skinned button on a PictureBox. The mouse handlers pick one of three state images
' into m_imgBackImage. OnPaint then stretches that image using the m_Split margins, and draws an
' optional icon, a "more" glyph, an optional on-button tooltip line and the caption on top of it.
' Property setters store their value and repaint. The image setters and ndAutoSize also go through
' ReSetSize, which can resize the control to an image. m_imgBackImage is the only state shared
' between the mouse handlers, the setters and painting.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Drawing
''' <summary>
''' DefaultEvent makes Click the handler the designer creates when the control is double-clicked.
''' </summary>
<DefaultEvent("Click")> Public Class ndButton
    Inherits PictureBox
    Private m_imgMouseLeave As Image
    Private m_imgMouseHover As Image
    Private m_imgMouseDown As Image


    ''' <summary>
    ''' Holds the caption for both Text and ndText, so setting either one changes what is painted.
    ''' </summary>
    Private m_Text As String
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
    ''' Holds the image currently being painted. It always refers to one of the three state images,
    ''' or to Nothing.
    ''' </summary>
    Private m_imgBackImage As Image
    Private m_AutoSize As Boolean
    ''' <summary>
    ''' Supplies the four margins (Width1, Height1, Width2, Height2) that OnPaint uses to cut the
    ''' background into fixed corners and stretched edges.
    ''' </summary>
    Dim m_Split As ndGuiSplitStructure
    ''' <summary>
    ''' Holds the ordinary hover tooltip for this control. ndToolTip attaches its text through
    ''' SetToolTip.
    ''' </summary>
    Private m_ToolTipControl As New ToolTip

    Dim mVisible As Boolean

    Public Property MenuVisible() As Boolean
        Get
            Return mVisible
        End Get
        Set(ByVal value As Boolean)
            mVisible = value
        End Set
    End Property
    Public Property Text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal value As String)
            m_Text = value
            Invalidate()
        End Set
    End Property

    <Category("PriviZo 属性"), Description("背景图片的切割位置（Width1,Height1,Width2,Height2）")> _
Public ReadOnly Property ndSplit() As String
        Get
            Return m_Split.GetString
        End Get
    End Property

    <Category("PriviZo 属性"), Description("鼠标离开后显示的图片")> _
    Public Property ndImageMouseLeave() As Image
        Get
            Return m_imgMouseLeave
        End Get
        Set(ByVal value As Image)
            ' The leave image is the resting state, so assigning it always replaces the image
            ' being painted, even if a hover or down image is already showing.
            m_imgMouseLeave = value
            m_imgBackImage = value
            ReSetSize()
        End Set
    End Property
    <Category("PriviZo 属性"), Description("鼠标移到按钮上时显示的图片")> _
Public Property ndImageMouseHover() As Image
        Get
            Return m_imgMouseHover
        End Get
        Set(ByVal value As Image)
            m_imgMouseHover = value
            ' Hover and down images only become the painted image when nothing has been assigned
            ' yet. This lets a button with only one state image still draw something.
            If (m_imgBackImage Is Nothing) Then
                m_imgBackImage = value
            End If
            ReSetSize()
        End Set
    End Property

	<Category("PriviZo 属性"), Description("鼠标按下时显示的图片")> _
	Public Property ndImageMouseDown() As Image
		Get
			Return m_imgMouseDown
		End Get
		Set(ByVal value As Image)
			m_imgMouseDown = value
			If (m_imgBackImage Is Nothing) Then
				m_imgBackImage = value
			End If

			ReSetSize()
		End Set
	End Property

	<Browsable(True), Description("是否根据图片大小自动调整按钮大小"), Category("PriviZo 属性")> _
		Public Property ndAutoSize() As Boolean
		Get
			Return m_AutoSize
		End Get
		Set(ByVal value As Boolean)
			m_AutoSize = value
			ReSetSize()
		End Set
	End Property
	<Category("PriviZo 属性"), Description("按钮文字")> _
	Public Property ndText() As String
		Get
			Return m_Text
		End Get
		Set(ByVal value As String)
			m_Text = value
			Invalidate()
		End Set
	End Property

	<Browsable(True), Category("PriviZo 属性"), Description("按钮文字字体")> _
	Public Property ndTextFont() As Font
		Get
			Return Font
		End Get
		Set(ByVal value As Font)
			Font = value
			Invalidate()
		End Set
	End Property

	<Category("PriviZo 属性"), Description("按钮文字颜色")> _
	Public Property ndTextColor() As Color
		Get
			Return m_TextColor
		End Get
		Set(ByVal value As Color)
			m_TextColor = value
			Invalidate()
		End Set
	End Property

	<Description("按钮文字对齐方式"), Category("PriviZo 属性")> _
    Public Property ndTextAlign() As ContentAlignment
		Get
			Return m_TextAlign
		End Get
		Set(ByVal value As ContentAlignment)
			m_TextAlign = value
			Invalidate()
		End Set
	End Property

	<Category("PriviZo 属性"), Description("按钮上小图标的图片")> _
    Public Property ndIconImage() As Image
		Get
			Return m_imgIcon
		End Get
		Set(ByVal value As Image)
			m_imgIcon = value
			Invalidate()
		End Set
	End Property

	<Category("PriviZo 属性"), Description("按钮上小图标的对齐方式")> _
    Public Property ndIconImageAlign() As ContentAlignment
		Get
			Return m_IconImageAlign
		End Get
		Set(ByVal value As ContentAlignment)
			m_IconImageAlign = value
			Invalidate()
		End Set
	End Property

    Public Property ndIconHoldPlace() As Boolean
        Get
            Return m_IconHoldPlace
        End Get
        Set(ByVal value As Boolean)
            m_IconHoldPlace = value
            Invalidate()
        End Set
    End Property

    Public Property ndIconMore() As Boolean
        Get
            Return m_ShowMoreIcon
        End Get
        Set(ByVal value As Boolean)
            m_ShowMoreIcon = value
            Invalidate()
        End Set
    End Property

	Public Property ndToolTip() As String
		Get
			Return m_ToolTip
		End Get
		Set(ByVal value As String)
			m_ToolTip = value
			' Besides storing the text, this registers it with the ToolTip component so it pops up
			' on hover, independent of ndShowToolTipOnButton.
			Me.m_ToolTipControl.SetToolTip(Me, value)
		End Set
	End Property

	<Description("显示在按钮上的提示文字颜色，仅在允许在按钮上显示提示文本的时候有效"), Category("PriviZo 属性")> _
	Public Property ndToolTipColor() As Color
		Get
			Return m_ToolTipColor
		End Get
		Set(ByVal value As Color)
			m_ToolTipColor = value
			Invalidate()
		End Set
	End Property
	<Description("显示在按钮上的提示文字字体，仅在允许在按钮上显示提示文本的时候有效"), Category("PriviZo 属性"), Browsable(True)> _
	Public Property ndToolTipFont() As Font
		Get
			Return m_ToolTipFont
		End Get
		Set(ByVal value As Font)
			m_ToolTipFont = value
			Invalidate()
		End Set
	End Property

    Public Property ndShowToolTipOnButton() As Boolean
        Get
            Return m_ToolTipShowOnButton
        End Get
        Set(ByVal value As Boolean)
            m_ToolTipShowOnButton = value
            Invalidate()
        End Set
    End Property

	Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
		' Paint order sets the layering: background first, then icon, then the more glyph, then
		' the tooltip line, then the caption on top.
		MyBase.OnPaint(e)

		Dim g As Graphics = e.Graphics
		
		If (Not m_imgBackImage Is Nothing) Then

			' If either horizontal margin is zero, the image is cut into three horizontal bands
			' only. The top Height1 rows and bottom Height2 rows keep their height, and the middle
			' band stretches vertically. All bands stretch over the full width.
			If (m_Split.Width1 = 0 Or m_Split.Width2 = 0) Then
				g.DrawImage(m_imgBackImage, New Rectangle(0, 0, ClientRectangle.Width, m_Split.Height1), New Rectangle(0, 0, m_imgBackImage.Width, m_Split.Height1), GraphicsUnit.Pixel)
				g.DrawImage(m_imgBackImage, New Rectangle(0, m_Split.Height1, ClientRectangle.Width, ClientRectangle.Height - (m_Split.Height1 + m_Split.Height2)), New Rectangle(0, m_Split.Height1, m_imgBackImage.Width, m_imgBackImage.Height - (m_Split.Height1 + m_Split.Height2)), GraphicsUnit.Pixel)

				g.DrawImage(m_imgBackImage, New Rectangle(0, ClientRectangle.Height - m_Split.Height2, ClientRectangle.Width, m_Split.Height2), New Rectangle(0, m_imgBackImage.Height - m_Split.Height2, m_imgBackImage.Width, m_Split.Height2), GraphicsUnit.Pixel)
			ElseIf (m_Split.Height1 = 0 Or m_Split.Height2 = 0) Then
				g.DrawImage(m_imgBackImage, New Rectangle(0, 0, m_Split.Width1, ClientRectangle.Height), New Rectangle(0, 0, m_Split.Width1, m_imgBackImage.Height), GraphicsUnit.Pixel)
				g.DrawImage(m_imgBackImage, New Rectangle(m_Split.Width1, 0, ClientRectangle.Width - (m_Split.Width1 + m_Split.Width2), ClientRectangle.Height), New Rectangle(m_Split.Width1, 0, m_imgBackImage.Width - (m_Split.Width1 + m_Split.Width2), m_imgBackImage.Height), GraphicsUnit.Pixel)

				g.DrawImage(m_imgBackImage, New Rectangle(ClientRectangle.Width - m_Split.Width2, 0, m_Split.Width2, ClientRectangle.Height), New Rectangle(m_imgBackImage.Width - m_Split.Width2, 0, m_Split.Width2, m_imgBackImage.Height), GraphicsUnit.Pixel)
			Else
				g.DrawImage(m_imgBackImage, New Rectangle(0, 0, m_Split.Width1, m_Split.Height1), New Rectangle(0, 0, m_Split.Width1, m_Split.Height1), GraphicsUnit.Pixel)
				g.DrawImage(m_imgBackImage, New Rectangle(m_Split.Width1, 0, ClientRectangle.Width - (m_Split.Width1 + m_Split.Width2), m_Split.Height1), New Rectangle(m_Split.Width1, 0, m_imgBackImage.Width - (m_Split.Width1 + m_Split.Width2), m_Split.Height1), GraphicsUnit.Pixel) 'top
				g.DrawImage(m_imgBackImage, New Rectangle(ClientRectangle.Width - m_Split.Width2, 0, m_Split.Width2, m_Split.Height1), New Rectangle(m_imgBackImage.Width - m_Split.Width2, 0, m_Split.Width2, m_Split.Height1), GraphicsUnit.Pixel)

				g.DrawImage(m_imgBackImage, New Rectangle(0, m_Split.Height1, m_Split.Width1, ClientRectangle.Height - (m_Split.Height1 + m_Split.Height2)), New Rectangle(0, m_Split.Height1, m_Split.Width1, m_imgBackImage.Height - (m_Split.Height1 + m_Split.Height2)), GraphicsUnit.Pixel) 'left
				g.DrawImage(m_imgBackImage, New Rectangle(m_Split.Width1, m_Split.Height1, ClientRectangle.Width - (m_Split.Width1 + m_Split.Width2), ClientRectangle.Height - (m_Split.Height1 + m_Split.Height2)), New Rectangle(m_Split.Width1, m_Split.Height1, m_imgBackImage.Width - (m_Split.Width1 + m_Split.Width2), m_imgBackImage.Height - (m_Split.Height1 + m_Split.Height2)), GraphicsUnit.Pixel) 'Center
				g.DrawImage(m_imgBackImage, New Rectangle(ClientRectangle.Width - m_Split.Width2, m_Split.Height1, m_Split.Width2, ClientRectangle.Height - (m_Split.Height1 + m_Split.Height2)), New Rectangle(m_imgBackImage.Width - m_Split.Width2, m_Split.Height1, m_Split.Width2, m_imgBackImage.Height - (m_Split.Height1 + m_Split.Height2)), GraphicsUnit.Pixel) 'right

				g.DrawImage(m_imgBackImage, New Rectangle(0, ClientRectangle.Height - m_Split.Height2, m_Split.Width1, m_Split.Height2), New Rectangle(0, m_imgBackImage.Height - m_Split.Height2, m_Split.Width1, m_Split.Height2), GraphicsUnit.Pixel) 'bottom
				g.DrawImage(m_imgBackImage, New Rectangle(m_Split.Width1, ClientRectangle.Height - m_Split.Height2, ClientRectangle.Width - (m_Split.Width1 + m_Split.Width2), m_Split.Height2), New Rectangle(m_Split.Width1, m_imgBackImage.Height - m_Split.Height2, m_imgBackImage.Width - (m_Split.Width1 + m_Split.Width2), m_Split.Height2), GraphicsUnit.Pixel)
				g.DrawImage(m_imgBackImage, New Rectangle(ClientRectangle.Width - m_Split.Width2, ClientRectangle.Height - m_Split.Height2, m_Split.Width2, m_Split.Height2), New Rectangle(m_imgBackImage.Width - m_Split.Width2, m_imgBackImage.Height - m_Split.Height2, m_Split.Width2, m_Split.Height2), GraphicsUnit.Pixel)
			End If
		End If
		Dim iImageLeft As Integer = 0
		Dim iImageRight As Integer = 0
		' The text area starts one pixel down from the top edge.
		Dim iImageTop As Integer = 1
		Dim iImageBottom As Integer = 0

		If (Not ndIconImage Is Nothing) Then
			Dim I As Image
			' The icon is positioned within the full client area according to ndIconImageAlign,
			' independent of the text.
			Dim point1 As Point = GraphicSupport.GetPointAligned(ndIconImage.Size, New Point(0, 0), New Size(Me.ClientRectangle.Width, Me.ClientRectangle.Height), 4, 4, 4, 4, ndIconImageAlign)

			' When the control is disabled, a derived disabled version of the icon is drawn
			' instead of the icon itself.
			I = IIf(Me.Enabled, ndIconImage, GraphicSupport.GetDisabledImage(ndIconImage))
			g.DrawImage(I, point1.X, point1.Y, I.Width, I.Height)

			' ndIconHoldPlace reserves room so the caption avoids the icon. Side alignments
			' reserve the icon width plus 6 pixels, and TopCenter or BottomCenter reserve the icon
			' height. MiddleCenter reserves nothing. Example: a 16-pixel icon aligned MiddleLeft
			' gives iImageLeft = 22, so the text box is 22 pixels narrower.
			If ndIconHoldPlace = True Then
				Select Case ndIconImageAlign
					Case ContentAlignment.BottomCenter
						iImageBottom = iImageBottom + I.Height
					Case ContentAlignment.MiddleLeft, ContentAlignment.TopLeft, ContentAlignment.BottomLeft
						iImageLeft = iImageLeft + I.Width + 6
					Case ContentAlignment.MiddleRight, ContentAlignment.TopRight, ContentAlignment.BottomRight
						iImageRight = iImageRight + I.Width + 6
					Case ContentAlignment.TopCenter
						iImageTop = iImageTop + I.Height
				End Select

			End If
		End If
		If (ndIconMore) Then
			Dim pic As Image = ResourceDll.ResourceDll.GetInstance.GetImage("icon_more")
			' The glyph sits 7 pixels from the right edge and is centred vertically. Example:
			' client height 31 and glyph height 10 give (31-10)/2 = 10.5, which CInt rounds to 10.
			g.DrawImage(pic, ClientRectangle.Width - pic.Width - 7, CInt((ClientRectangle.Height - pic.Height) / 2))
		End If

		' The caption height is measured here so the tooltip box below can be sized relative to
		' it.
		Dim iTextHeight As Integer = g.MeasureString(Me.ndText, ndTextFont).Height
		Dim iTooltipHeight As Integer = 0

		' The tooltip text is painted on the button only when the option is on and the text is
		' non-blank after trimming.
		If ndShowToolTipOnButton AndAlso ndToolTip.Trim().Length > 0 Then
			iTooltipHeight = CInt(g.MeasureString(ndToolTip, ndToolTipFont).Height)

			' The tooltip box is taller than the client area by 1 plus the caption height. The
			' caption box below is shorter by the tooltip height, so with the same alignment the
			' two lines separate. Example: height 40, caption 15, tooltip 12, top 1 gives a
			' 55-pixel tooltip box and a 30-pixel caption box.
			GraphicSupport.WriteText(g, ndToolTip, ndToolTipFont, Me.Enabled, ndTextAlign, ndToolTipColor, iImageLeft, iImageTop, ClientRectangle.Width - (iImageLeft + iImageRight), ClientRectangle.Height - (iImageTop + iImageBottom) + 1 + iTextHeight)
		End If
		' The caption box spans the width left between the reserved icon spaces.
		GraphicSupport.WriteText(g, Me.ndText, ndTextFont, Me.Enabled, ndTextAlign, ndTextColor, iImageLeft, iImageTop, ClientRectangle.Width - (iImageLeft + iImageRight), ClientRectangle.Height - (iImageTop + iImageBottom) + 3 - iTooltipHeight)
	End Sub

	Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
		Invalidate()

		' With ndAutoSize and a background image set, any resize is undone by snapping Size back
		' to that image's size.
		If ndAutoSize AndAlso Not m_imgBackImage Is Nothing Then
			Size = m_imgBackImage.Size
		End If
	End Sub

	Private Sub ndButton_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
		' The pressed look falls back to the leave image when no down image is set.
		m_imgBackImage = IIf(Not ndImageMouseDown Is Nothing, ndImageMouseDown, ndImageMouseLeave)
		Invalidate()
	End Sub

	Private Sub ndButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
		' Leaving always restores the resting image, whichever state was showing.
		m_imgBackImage = ndImageMouseLeave
		Invalidate()
	End Sub

	Private Sub ndButton_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseMove
		' The handler skips moves made while the left button is held, so the pressed image stays
		' during a drag. It also skips moves when the hover image is already showing, so it does
		' not repaint on every mouse move. After the button is released, the next move switches
		' back to hover.
		If e.Button <> Windows.Forms.MouseButtons.Left AndAlso m_imgBackImage IsNot ndImageMouseHover Then
			m_imgBackImage = IIf(Not ndImageMouseHover Is Nothing, ndImageMouseHover, ndImageMouseLeave)
			Invalidate()
		End If
	End Sub


	Private Sub ReSetSize()
		' Sizing uses the first image that is set, in the order leave, hover, down. With
		' ndAutoSize off or no images set, the size is left alone, but the control is still
		' repainted.
		If ndAutoSize Then
			If Not ndImageMouseLeave Is Nothing Then
				Size = ndImageMouseLeave.Size
			ElseIf Not ndImageMouseHover Is Nothing Then
				Size = ndImageMouseHover.Size
			ElseIf Not ndImageMouseDown Is Nothing Then
				Size = ndImageMouseDown.Size
			End If
		End If
		Invalidate()
	End Sub

End Class
