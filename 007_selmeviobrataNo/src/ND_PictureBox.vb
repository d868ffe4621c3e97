' Extends the standard picture box with a second image that it paints itself, on top of the base
' painting. With SizeMode Normal the image is drawn at its pixel size at the top-left. With
' CenterImage it is centred. In any other mode it is stretched by slicing it with the four edge
' sizes in m_Split, so the edges keep their size while the middle grows. Assigning the image
' triggers a repaint, and turning on ndAutoSize sizes the control to the image.
Imports System.Windows.Forms
Imports System.ComponentModel

''' <summary>
'''    PriviZo 自定义控件
'''    Create 2006-7-26
'''    IconBox
''' </summary>
Public Class ND_PictureBox
    Inherits System.Windows.Forms.PictureBox

#Region "变量声明"

    ''' <summary>
    ''' 自适应大小
    ''' </summary>
    Private m_blnAutoSize As Boolean

    ''' <summary>
    ''' 背景图片
    ''' </summary>
    Private m_imgBackImage As Image

    ''' <summary>
    ''' 切割结构
    ''' </summary>
    Private m_Split As ndGuiSplitStructure

#End Region '变量声明用

#Region "属性定义"

    ''' <summary>
    ''' 自适应大小
    ''' </summary>
    Public Property ndAutoSize() As Boolean
        Get
            Return Me.m_blnAutoSize
        End Get
        Set(ByVal Value As Boolean)
            Me.m_blnAutoSize = Value
            ' The control is resized only at the moment the flag is set to True with an image
            ' already present. Assigning ndBackgroundImage later does not resize the control.
            If Me.m_blnAutoSize Then
                If ndBackgroundImage Is Nothing = False Then
                    Me.Size = ndBackgroundImage.Size
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' 切割位置（Score3表单使用）
    ''' </summary>
    <Category("PriviZo 属性"), Description("背景图片的切割位置（Width1,Height1,Width2,Height2）")> _
    Public ReadOnly Property ndSplit() As String
        Get
            ' This property is read-only, so the split sizes are only exposed here as text and
            ' cannot be changed through it.
            Return Me.m_Split.GetString
        End Get
    End Property

    ''' <summary>
    ''' 显示的图片（Score3表单使用）
    ''' </summary>
    <Category("PriviZo 属性"), Description("需要显示的背景图片")> _
    Public Property ndBackgroundImage() As Image
        Get
            Return Me.m_imgBackImage
        End Get
        Set(ByVal bytValue As Image)
            Me.m_imgBackImage = bytValue
            ' Invalidate schedules a repaint so OnPaint draws the new image. A Nothing value makes
            ' OnPaint skip drawing it entirely.
            Invalidate()
        End Set
    End Property
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The base painting runs first, so every DrawImage call below lands on top of whatever the
        ' picture box itself painted.
        MyBase.OnPaint(e)

        Dim g As Graphics = e.Graphics
        If Me.m_imgBackImage Is Nothing = False Then
            If SizeMode = PictureBoxSizeMode.Normal Then
                ' Width and height are passed explicitly, so the image is drawn at its own pixel
                ' size from the top-left corner, with no stretching.
                g.DrawImage(Me.m_imgBackImage, 0, 0, Me.m_imgBackImage.Width, Me.m_imgBackImage.Height)
            ElseIf SizeMode = PictureBoxSizeMode.CenterImage Then
                ' For example, a client width of 100 and an image width of 60 give x = 20. An
                ' image larger than the client gives a negative offset, and the overflow is
                ' clipped.
                g.DrawImage(Me.m_imgBackImage, CInt((ClientRectangle.Width - Me.m_imgBackImage.Width) / 2), CInt((ClientRectangle.Height - Me.m_imgBackImage.Height) / 2))
            Else
                ' If either side width is zero, the image is cut into three horizontal bands
                ' stretched to the full client width. For example, with image height 30, Height1
                ' 8, Height2 6 and client height 50, the middle band goes from source y 8, height
                ' 16, to destination y 8, height 36, and the bottom band is drawn at y 44.
                If (Me.m_Split.Width1 = 0 OrElse Me.m_Split.Width2 = 0) Then
                    g.DrawImage(Me.m_imgBackImage, New Rectangle(0, 0, ClientRectangle.Width, Me.m_Split.Height1), New Rectangle(0, 0, Me.m_imgBackImage.Width, Me.m_Split.Height1), GraphicsUnit.Pixel)
                    g.DrawImage(Me.m_imgBackImage, New Rectangle(0, Me.m_Split.Height1, ClientRectangle.Width, ClientRectangle.Height - (Me.m_Split.Height1 + Me.m_Split.Height2)), New Rectangle(0, Me.m_Split.Height1, Me.m_imgBackImage.Width, Me.m_imgBackImage.Height - (Me.m_Split.Height1 + Me.m_Split.Height2)), GraphicsUnit.Pixel)
                    g.DrawImage(Me.m_imgBackImage, New Rectangle(0, ClientRectangle.Height - Me.m_Split.Height2, ClientRectangle.Width, Me.m_Split.Height2), New Rectangle(0, Me.m_imgBackImage.Height - Me.m_Split.Height2, Me.m_imgBackImage.Width, Me.m_Split.Height2), GraphicsUnit.Pixel)

                ElseIf (Me.m_Split.Height1 = 0 OrElse Me.m_Split.Height2 = 0) Then
                    ' These are the same three-band steps turned sideways, with left, middle and
                    ' right columns stretched to the full client height. The middle column only
                    ' has room when the client is wider than Width1 plus Width2.
                    g.DrawImage(Me.m_imgBackImage, New Rectangle(0, 0, Me.m_Split.Width1, ClientRectangle.Height), New Rectangle(0, 0, Me.m_Split.Width1, Me.m_imgBackImage.Height), GraphicsUnit.Pixel)
                    g.DrawImage(Me.m_imgBackImage, New Rectangle(Me.m_Split.Width1, 0, ClientRectangle.Width - (Me.m_Split.Width1 + Me.m_Split.Width2), ClientRectangle.Height), New Rectangle(Me.m_Split.Width1, 0, Me.m_imgBackImage.Width - (Me.m_Split.Width1 + Me.m_Split.Width2), Me.m_imgBackImage.Height), GraphicsUnit.Pixel)
                    g.DrawImage(Me.m_imgBackImage, New Rectangle(ClientRectangle.Width - Me.m_Split.Width2, 0, Me.m_Split.Width2, ClientRectangle.Height), New Rectangle(Me.m_imgBackImage.Width - Me.m_Split.Width2, 0, Me.m_Split.Width2, Me.m_imgBackImage.Height), GraphicsUnit.Pixel)

                Else

                    ' Nine-slice: the corners are copied unscaled, the edges stretch along one
                    ' axis and the centre stretches both ways. For example, with a 30x30 image,
                    ' all four splits at 10 and a 100x50 client, the top edge goes from source
                    ' (10,0,10,10) to (10,0,80,10), the centre to (10,10,80,30) and the
                    ' bottom-right corner to (90,40,10,10).
                    g.DrawImage(Me.m_imgBackImage, New Rectangle(0, 0, Me.m_Split.Width1, Me.m_Split.Height1), New Rectangle(0, 0, Me.m_Split.Width1, Me.m_Split.Height1), GraphicsUnit.Pixel)
                    g.DrawImage(Me.m_imgBackImage, New Rectangle(Me.m_Split.Width1, 0, ClientRectangle.Width - (Me.m_Split.Width1 + Me.m_Split.Width2), Me.m_Split.Height1), New Rectangle(Me.m_Split.Width1, 0, Me.m_imgBackImage.Width - (Me.m_Split.Width1 + Me.m_Split.Width2), Me.m_Split.Height1), GraphicsUnit.Pixel)
                    g.DrawImage(Me.m_imgBackImage, New Rectangle(ClientRectangle.Width - Me.m_Split.Width2, 0, Me.m_Split.Width2, Me.m_Split.Height1), New Rectangle(Me.m_imgBackImage.Width - Me.m_Split.Width2, 0, Me.m_Split.Width2, Me.m_Split.Height1), GraphicsUnit.Pixel)
                    g.DrawImage(Me.m_imgBackImage, New Rectangle(0, Me.m_Split.Height1, Me.m_Split.Width1, ClientRectangle.Height - (Me.m_Split.Height1 + Me.m_Split.Height2)), New Rectangle(0, Me.m_Split.Height1, Me.m_Split.Width1, Me.m_imgBackImage.Height - (Me.m_Split.Height1 + Me.m_Split.Height2)), GraphicsUnit.Pixel)
                    g.DrawImage(Me.m_imgBackImage, New Rectangle(Me.m_Split.Width1, Me.m_Split.Height1, ClientRectangle.Width - (Me.m_Split.Width1 + Me.m_Split.Width2), ClientRectangle.Height - (Me.m_Split.Height1 + Me.m_Split.Height2)), New Rectangle(Me.m_Split.Width1, Me.m_Split.Height1, Me.m_imgBackImage.Width - (Me.m_Split.Width1 + Me.m_Split.Width2), Me.m_imgBackImage.Height - (Me.m_Split.Height1 + Me.m_Split.Height2)), GraphicsUnit.Pixel)
                    g.DrawImage(Me.m_imgBackImage, New Rectangle(ClientRectangle.Width - Me.m_Split.Width2, Me.m_Split.Height1, Me.m_Split.Width2, ClientRectangle.Height - (Me.m_Split.Height1 + Me.m_Split.Height2)), New Rectangle(Me.m_imgBackImage.Width - Me.m_Split.Width2, Me.m_Split.Height1, Me.m_Split.Width2, Me.m_imgBackImage.Height - (Me.m_Split.Height1 + Me.m_Split.Height2)), GraphicsUnit.Pixel)
                    g.DrawImage(Me.m_imgBackImage, New Rectangle(0, ClientRectangle.Height - Me.m_Split.Height2, Me.m_Split.Width1, Me.m_Split.Height2), New Rectangle(0, Me.m_imgBackImage.Height - Me.m_Split.Height2, Me.m_Split.Width1, Me.m_Split.Height2), GraphicsUnit.Pixel)
                    g.DrawImage(Me.m_imgBackImage, New Rectangle(Me.m_Split.Width1, ClientRectangle.Height - Me.m_Split.Height2, ClientRectangle.Width - (Me.m_Split.Width1 + Me.m_Split.Width2), Me.m_Split.Height2), New Rectangle(Me.m_Split.Width1, Me.m_imgBackImage.Height - Me.m_Split.Height2, Me.m_imgBackImage.Width - (Me.m_Split.Width1 + Me.m_Split.Width2), Me.m_Split.Height2), GraphicsUnit.Pixel)
                    g.DrawImage(Me.m_imgBackImage, New Rectangle(ClientRectangle.Width - Me.m_Split.Width2, ClientRectangle.Height - Me.m_Split.Height2, Me.m_Split.Width2, Me.m_Split.Height2), New Rectangle(Me.m_imgBackImage.Width - Me.m_Split.Width2, Me.m_imgBackImage.Height - Me.m_Split.Height2, Me.m_Split.Width2, Me.m_Split.Height2), GraphicsUnit.Pixel)
                End If
            End If
        End If
    End Sub
#End Region

    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A repaint is forced so the slices are recomputed against the new ClientRectangle size.
        Invalidate()
    End Sub

End Class
