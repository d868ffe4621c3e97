' Draws one background image on a panel in one of three ways, chosen by SizeMode. It can draw the
' image at its natural size in the top-left corner, centre it in the client area, or slice it by
' the split margins so the image edges keep their pixel size while the middle stretches to fill
' the panel. OnPaint is the only code that reads the image and split fields, so each property
' change shows on the next repaint. Of the setters, only the image setter asks for that repaint at
' once.
Imports System.Drawing
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Public Class ND_Panel
    Inherits Panel

    ''' <summary>
    ''' m_SizeMode starts at zero, so Normal is the default. OnPaint sends any value other than
    ''' Normal and CenterImage to the sliced stretch.
    ''' </summary>
    Public Enum ndSizeMode
        Normal = 0
        StretchImage = 1
        CenterImage = 2
    End Enum

    Private m_SizeMode As ndSizeMode
    Private m_imgBackImage As Image

    ''' <summary>
    ''' Holds the four margins in image pixels. Width1 and Width2 are the left and right columns,
    ''' and Height1 and Height2 are the top and bottom rows. Each is copied to the screen at that
    ''' same size.
    ''' </summary>
    Private m_Split As ndGuiSplitStructure

    <Category("PriviZo 属性"), Description("背景图片的切割位置（Width1,Height1,Width2,Height2）")> _
    Public Property ndSplit() As String
        Get
            Return Me.m_Split.GetString
        End Get
        Set(ByVal value As String)
            ' Replaces the whole split from the text. It doesn't repaint, so the new slicing
            ' appears only at the next paint.
            m_Split = New ndGuiSplitStructure(value)
        End Set
    End Property

    Public Property SizeMode() As ndSizeMode
        Get
            Return Me.m_SizeMode
        End Get
        Set(ByVal value As ndSizeMode)
            Me.m_SizeMode = value

        End Set
    End Property

    <Category("PriviZo 属性"), Description("需要显示的背景图片")> _
    Public Property ndBackgroundImage() As Image
        Get
            Return Me.m_imgBackImage
        End Get
        Set(ByVal value As Image)
            Me.m_imgBackImage = value
            ' Repaints right away, so the new image replaces the old one without waiting for a
            ' resize or some other invalidation.
            Me.Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' The base call runs first, so anything it draws ends up beneath the image.
        MyBase.OnPaint(e)

        Dim g As Graphics = e.Graphics

        If Not Me.m_imgBackImage Is Nothing Then
            If Me.SizeMode = ndSizeMode.Normal Then
                ' Drawn at its own pixel size from the origin. A larger image is clipped at the
                ' right and bottom, and a smaller one leaves the rest of the panel uncovered.
                g.DrawImage(m_imgBackImage, 0, 0, m_imgBackImage.Width, m_imgBackImage.Height)
            ElseIf Me.SizeMode = ndSizeMode.CenterImage Then
                ' The offset is half the spare space, so a 300x200 client with a 100x50 image puts
                ' the image at (100, 75). When the image is larger, the offset goes negative and
                ' the image is cropped on both sides.
                g.DrawImage(m_imgBackImage, CInt((Me.ClientRectangle.Width - m_imgBackImage.Width) / 2), CInt((Me.ClientRectangle.Height - m_imgBackImage.Height) / 2))
            Else
                ' If either side margin is zero, the image is cut into three horizontal bands
                ' instead. The top and bottom bands keep their heights, and every band stretches
                ' to the full client width.
                If Me.m_Split.Width1 = 0 OrElse Me.m_Split.Width2 = 0 Then

                    g.DrawImage(Me.m_imgBackImage, _
                                New Rectangle(0, 0, Me.ClientRectangle.Width, Me.m_Split.Height1), _
                                New Rectangle(0, 0, Me.m_imgBackImage.Width, Me.m_Split.Height1), _
                                GraphicsUnit.Pixel)

                    ' The middle band stretches the image rows between the margins to the client
                    ' height that is left. For example, a 60-pixel image with margins of 10 and 10
                    ' in a 200-pixel panel maps rows 10..50 onto 10..190.
                    g.DrawImage(Me.m_imgBackImage, _
                                New Rectangle(0, Me.m_Split.Height1, Me.ClientRectangle.Width, Me.ClientRectangle.Height - (Me.m_Split.Height1 + Me.m_Split.Height2)), _
                                New Rectangle(0, Me.m_Split.Height1, Me.m_imgBackImage.Width, Me.m_imgBackImage.Height - (Me.m_Split.Height1 + Me.m_Split.Height2)), _
                                GraphicsUnit.Pixel)

                    g.DrawImage(Me.m_imgBackImage, _
                                New Rectangle(0, Me.ClientRectangle.Height - Me.m_Split.Height2, Me.ClientRectangle.Width, Me.m_Split.Height2), _
                                New Rectangle(0, Me.m_imgBackImage.Height - Me.m_Split.Height2, Me.m_imgBackImage.Width, Me.m_Split.Height2), _
                                GraphicsUnit.Pixel)

                Else
                    ' Both side margins are set here. If the top or bottom margin is zero, the
                    ' image becomes three vertical columns: the side columns keep fixed widths,
                    ' and all three stretch to the full client height.
                    If Me.m_Split.Height1 = 0 OrElse Me.m_Split.Height2 = 0 Then

                        g.DrawImage(Me.m_imgBackImage, _
                                    New Rectangle(0, 0, Me.m_Split.Width1, Me.ClientRectangle.Height), _
                                    New Rectangle(0, 0, Me.m_Split.Width1, Me.m_imgBackImage.Height), _
                                    GraphicsUnit.Pixel)

                        ' The centre column gets whatever client width is left after both side
                        ' columns, and it is sourced from the image columns between them.
                        g.DrawImage(Me.m_imgBackImage, _
                                    New Rectangle(Me.m_Split.Width1, 0, Me.ClientRectangle.Width - (Me.m_Split.Width1 + Me.m_Split.Width2), Me.ClientRectangle.Height), _
                                    New Rectangle(Me.m_Split.Width1, 0, Me.m_imgBackImage.Width - (Me.m_Split.Width1 + Me.m_Split.Width2), Me.m_imgBackImage.Height), _
                                    GraphicsUnit.Pixel)

                        g.DrawImage(Me.m_imgBackImage, _
                                    New Rectangle(Me.ClientRectangle.Width - Me.m_Split.Width2, 0, Me.m_Split.Width2, Me.ClientRectangle.Height), _
                                    New Rectangle(Me.m_imgBackImage.Width - Me.m_Split.Width2, 0, Me.m_Split.Width2, Me.m_imgBackImage.Height), _
                                    GraphicsUnit.Pixel)
                    Else
                        ' All four margins are set, so the image is cut into nine pieces: corners
                        ' are copied 1:1, edges stretch along one axis and the centre along both.
                        ' For a 30x30 image with all margins at 10 in a 100x50 panel, the top edge
                        ' maps source x 10..20 onto x 10..90.
                        g.DrawImage(Me.m_imgBackImage, _
                                    New Rectangle(0, 0, Me.m_Split.Width1, Me.m_Split.Height1), _
                                    New Rectangle(0, 0, Me.m_Split.Width1, Me.m_Split.Height1), _
                                    GraphicsUnit.Pixel)

                        g.DrawImage(Me.m_imgBackImage, _
                                    New Rectangle(Me.m_Split.Width1, 0, Me.ClientRectangle.Width - (Me.m_Split.Width1 + Me.m_Split.Width2), Me.m_Split.Height1), _
                                    New Rectangle(Me.m_Split.Width1, 0, Me.m_imgBackImage.Width - (Me.m_Split.Width1 + Me.m_Split.Width2), Me.m_Split.Height1), _
                                    GraphicsUnit.Pixel)

                        g.DrawImage(Me.m_imgBackImage, _
                                    New Rectangle(Me.ClientRectangle.Width - Me.m_Split.Width2, 0, Me.m_Split.Width2, Me.m_Split.Height1), _
                                    New Rectangle(Me.m_imgBackImage.Width - Me.m_Split.Width2, 0, Me.m_Split.Width2, Me.m_Split.Height1), _
                                    GraphicsUnit.Pixel)

                        g.DrawImage(Me.m_imgBackImage, _
                                    New Rectangle(0, Me.m_Split.Height1, Me.m_Split.Width1, Me.ClientRectangle.Height - (Me.m_Split.Height1 + Me.m_Split.Height2)), _
                                    New Rectangle(0, Me.m_Split.Height1, Me.m_Split.Width1, Me.m_imgBackImage.Height - (Me.m_Split.Height1 + Me.m_Split.Height2)), _
                                    GraphicsUnit.Pixel)

                        g.DrawImage(Me.m_imgBackImage, _
                                    New Rectangle(Me.m_Split.Width1, Me.m_Split.Height1, Me.ClientRectangle.Width - (Me.m_Split.Width1 + Me.m_Split.Width2), Me.ClientRectangle.Height - (Me.m_Split.Height1 + Me.m_Split.Height2)), _
                                    New Rectangle(Me.m_Split.Width1, Me.m_Split.Height1, Me.m_imgBackImage.Width - (Me.m_Split.Width1 + Me.m_Split.Width2), Me.m_imgBackImage.Height - (Me.m_Split.Height1 + Me.m_Split.Height2)), _
                                    GraphicsUnit.Pixel)

                        g.DrawImage(Me.m_imgBackImage, _
                                    New Rectangle(Me.ClientRectangle.Width - Me.m_Split.Width2, Me.m_Split.Height1, Me.m_Split.Width2, Me.ClientRectangle.Height - (Me.m_Split.Height1 + Me.m_Split.Height2)), _
                                    New Rectangle(Me.m_imgBackImage.Width - Me.m_Split.Width2, Me.m_Split.Height1, Me.m_Split.Width2, Me.m_imgBackImage.Height - (Me.m_Split.Height1 + Me.m_Split.Height2)), _
                                    GraphicsUnit.Pixel)


                        g.DrawImage(Me.m_imgBackImage, _
                                    New Rectangle(0, Me.ClientRectangle.Height - Me.m_Split.Height2, Me.m_Split.Width1, Me.m_Split.Height2), _
                                    New Rectangle(0, Me.m_imgBackImage.Height - Me.m_Split.Height2, Me.m_Split.Width1, Me.m_Split.Height2), _
                                    GraphicsUnit.Pixel)

                        g.DrawImage(Me.m_imgBackImage, _
                                    New Rectangle(Me.m_Split.Width1, Me.ClientRectangle.Height - Me.m_Split.Height2, Me.ClientRectangle.Width - (Me.m_Split.Width1 + Me.m_Split.Width2), Me.m_Split.Height2), _
                                    New Rectangle(Me.m_Split.Width1, Me.m_imgBackImage.Height - Me.m_Split.Height2, Me.m_imgBackImage.Width - (Me.m_Split.Width1 + Me.m_Split.Width2), Me.m_Split.Height2), _
                                    GraphicsUnit.Pixel)

                        g.DrawImage(Me.m_imgBackImage, _
                                    New Rectangle(Me.ClientRectangle.Width - Me.m_Split.Width2, Me.ClientRectangle.Height - Me.m_Split.Height2, Me.m_Split.Width2, Me.m_Split.Height2), _
                                    New Rectangle(Me.m_imgBackImage.Width - Me.m_Split.Width2, Me.m_imgBackImage.Height - Me.m_Split.Height2, Me.m_Split.Width2, Me.m_Split.Height2), _
                                    GraphicsUnit.Pixel)
                    End If
                End If


            End If
        End If

    End Sub

    ''' <summary>
    ''' Invalidating the whole client area makes OnPaint recompute every stretched piece from the
    ''' current size.
    ''' </summary>
    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Invalidate()
    End Sub

End Class
