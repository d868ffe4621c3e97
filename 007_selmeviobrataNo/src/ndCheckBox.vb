' Draws a check box as a button whose face is one of two images, chosen by the Checked state and
' stretched to fill the control while keeping fixed-size borders. The ndGuiPositionData string
' sets four border sizes through ndGuiPositionStructure. The Paint handler reads those sizes to
' cut the image into bands or nine pieces, so corners keep their pixel size while edges and centre
' stretch. Setting either image property invalidates the control so the next paint uses the new
' image.
Imports System.Windows.Forms
Imports System.Drawing
Public Class ndCheckBox
    Inherits CheckBox
#Region "Varible(s)"
    Protected imgCheckedImage As Image
    Protected imgUnCheckImage As Image
    Protected mstrLabelText As String

    ''' <summary>
    ''' Border sizes read by the Paint handler: Width1 and Height1 are the left and top borders, and
    ''' Width2 and Height2 the right and bottom ones, in pixels of both the image and the control.
    ''' Left at its default, all four are zero.
    ''' </summary>
    Protected m_GuiPositionData As ndGuiPositionStructure
    Private mMouseDown, mMouseHover As Boolean
#End Region

#Region "Properties"
    ''' <summary>
    ''' Text form is "Width1,Height1,Width2,Height2". Setting it replaces the whole structure, so a
    ''' string that fails to parse sets all four sizes to zero, and reading it back gives the same
    ''' comma-separated form, e.g. "4,3,4,3".
    ''' </summary>
    Public Property ndGuiPositionData() As String
        Get
            Return m_GuiPositionData.GetString
        End Get
        Set(ByVal value As String)
            m_GuiPositionData = New ndGuiPositionStructure(value)
        End Set
    End Property
    Public Property ndCheckedImage() As Image
        Get
            Return imgCheckedImage
        End Get
        Set(ByVal Value As Image)
            imgCheckedImage = Value
            ' Invalidate makes the control repaint so the new image shows without waiting for
            ' another cause to paint.
            Invalidate()
        End Set
    End Property
    Public Property ndUnCheckImage() As Image
        Get
            Return imgUnCheckImage
        End Get
        Set(ByVal Value As Image)
            imgUnCheckImage = Value
            Invalidate()
        End Set
    End Property
#End Region

#Region "Membership Methods"
    Protected Overrides Sub OnAppearanceChanged(ByVal e As System.EventArgs)
        ' Forces the button look back whenever Appearance changes, before the base handler runs,
        ' so the image is drawn on a button-style control.
        Me.Appearance = Appearance.Button
        MyBase.OnAppearanceChanged(e)
    End Sub
#End Region

#Region "Event Method(s)"
    ''' <summary>
    ''' Nothing is drawn when the image for the current state is Nothing. With Width1 or Width2
    ''' zero, the image is cut into three horizontal bands filling the full control width;
    ''' otherwise, with Height1 or Height2 zero, into three vertical columns filling the full
    ''' height; otherwise into nine pieces. With all sizes zero the first case applies, and the
    ''' whole image is stretched over the control.
    ''' </summary>
    Private Sub MainForm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim imgImage As Image
        ' Checked picks which image is used each time the control paints.
        imgImage = CType(IIf(Checked, Me.ndCheckedImage, Me.ndUnCheckImage), Image)

        With e.Graphics
            If imgImage Is Nothing = False Then
                ' Example for the band case: with an image 20 high, Height1=4, Height2=4 and a
                ' control 50 high, the top 4 rows are copied at height 4. Source rows 4 to 15 (12
                ' rows) stretch over control rows 4 to 45 (42 rows), and the last 4 rows land on
                ' 46 to 49.
                If m_GuiPositionData.Width1 = 0 OrElse m_GuiPositionData.Width2 = 0 Then
                    ' draw top
                    .DrawImage(imgImage, New Rectangle(0, 0, Me.ClientRectangle.Width, m_GuiPositionData.Height1), New Rectangle(0, 0, imgImage.Width, m_GuiPositionData.Height1), GraphicsUnit.Pixel)
                    ' draw middle
                    .DrawImage(imgImage, New Rectangle(0, m_GuiPositionData.Height1, Me.ClientRectangle.Width, Me.ClientRectangle.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), New Rectangle(0, m_GuiPositionData.Height1, imgImage.Width, imgImage.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), GraphicsUnit.Pixel)
                    ' draw bottom
                    .DrawImage(imgImage, New Rectangle(0, Me.ClientRectangle.Height - m_GuiPositionData.Height2, Me.ClientRectangle.Width, m_GuiPositionData.Height2), New Rectangle(0, imgImage.Height - m_GuiPositionData.Height2, imgImage.Width, m_GuiPositionData.Height2), GraphicsUnit.Pixel)
                ElseIf m_GuiPositionData.Height1 = 0 OrElse m_GuiPositionData.Height2 = 0 Then
                    ' left
                    .DrawImage(imgImage, New Rectangle(0, 0, m_GuiPositionData.Width1, Me.ClientRectangle.Height), New Rectangle(0, 0, m_GuiPositionData.Width1, imgImage.Height), GraphicsUnit.Pixel)
                    ' draw middle
                    .DrawImage(imgImage, New Rectangle(m_GuiPositionData.Width1, 0, Me.ClientRectangle.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), Me.ClientRectangle.Height), New Rectangle(m_GuiPositionData.Width1, 0, imgImage.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), imgImage.Height), GraphicsUnit.Pixel)
                    ' draw right
                    .DrawImage(imgImage, New Rectangle(Me.ClientRectangle.Width - m_GuiPositionData.Width2, 0, m_GuiPositionData.Width2, Me.ClientRectangle.Height), New Rectangle(imgImage.Width - m_GuiPositionData.Width2, 0, m_GuiPositionData.Width2, imgImage.Height), GraphicsUnit.Pixel)
                Else
                    ' draw corner(s)
                    .DrawImage(imgImage, New Rectangle(0, 0, m_GuiPositionData.Width1, m_GuiPositionData.Height1), New Rectangle(0, 0, m_GuiPositionData.Width1, m_GuiPositionData.Height1), GraphicsUnit.Pixel)
                    ' Top edge, stretched only horizontally between the two top corners. Example
                    ' with a 30x20 image, Width1=Width2=5, Height1=Height2=4 and a 100x40 control:
                    ' this maps source (5,0,20,4) to (5,0,90,4), the centre later maps (5,4,20,12)
                    ' to (5,4,90,32), and each corner stays 5x4.
                    .DrawImage(imgImage, New Rectangle(m_GuiPositionData.Width1, 0, Me.ClientRectangle.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), m_GuiPositionData.Height1), New Rectangle(m_GuiPositionData.Width1, 0, imgImage.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), m_GuiPositionData.Height1), GraphicsUnit.Pixel)
                    ' Top-right corner is anchored to the right edge of both image and control, so
                    ' it is never stretched.
                    .DrawImage(imgImage, New Rectangle(Me.ClientRectangle.Width - m_GuiPositionData.Width2, 0, m_GuiPositionData.Width2, m_GuiPositionData.Height1), New Rectangle(imgImage.Width - m_GuiPositionData.Width2, 0, m_GuiPositionData.Width2, m_GuiPositionData.Height1), GraphicsUnit.Pixel)
                    ' draw left
                    .DrawImage(imgImage, New Rectangle(0, m_GuiPositionData.Height1, m_GuiPositionData.Width1, Me.ClientRectangle.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), New Rectangle(0, m_GuiPositionData.Height1, m_GuiPositionData.Width1, imgImage.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), GraphicsUnit.Pixel)
                    ' draw middle
                    .DrawImage(imgImage, New Rectangle(m_GuiPositionData.Width1, m_GuiPositionData.Height1, Me.ClientRectangle.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), Me.ClientRectangle.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), New Rectangle(m_GuiPositionData.Width1, m_GuiPositionData.Height1, imgImage.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), imgImage.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), GraphicsUnit.Pixel)
                    ' draw right
                    .DrawImage(imgImage, New Rectangle(Me.ClientRectangle.Width - m_GuiPositionData.Width2, m_GuiPositionData.Height1, m_GuiPositionData.Width2, Me.ClientRectangle.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), New Rectangle(imgImage.Width - m_GuiPositionData.Width2, m_GuiPositionData.Height1, m_GuiPositionData.Width2, imgImage.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), GraphicsUnit.Pixel)
                    ' draw corner(s)
                    .DrawImage(imgImage, New Rectangle(0, Me.ClientRectangle.Height - m_GuiPositionData.Height2, m_GuiPositionData.Width1, m_GuiPositionData.Height2), New Rectangle(0, imgImage.Height - m_GuiPositionData.Height2, m_GuiPositionData.Width1, m_GuiPositionData.Height2), GraphicsUnit.Pixel)
                    ' Bottom edge mirrors the top edge, taken from the last Height2 rows of the
                    ' image and placed on the last Height2 rows of the control.
                    .DrawImage(imgImage, New Rectangle(m_GuiPositionData.Width1, Me.ClientRectangle.Height - m_GuiPositionData.Height2, Me.ClientRectangle.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), m_GuiPositionData.Height2), New Rectangle(m_GuiPositionData.Width1, imgImage.Height - m_GuiPositionData.Height2, imgImage.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), m_GuiPositionData.Height2), GraphicsUnit.Pixel)
                    ' Bottom-right corner, anchored to the bottom-right of both image and control
                    ' at its own size.
                    .DrawImage(imgImage, New Rectangle(Me.ClientRectangle.Width - m_GuiPositionData.Width2, Me.ClientRectangle.Height - m_GuiPositionData.Height2, m_GuiPositionData.Width2, m_GuiPositionData.Height2), New Rectangle(imgImage.Width - m_GuiPositionData.Width2, imgImage.Height - m_GuiPositionData.Height2, m_GuiPositionData.Width2, m_GuiPositionData.Height2), GraphicsUnit.Pixel)
                End If
            End If
        End With
    End Sub

    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Invalidate()
        If Me.AutoSize = True Then Me.Size = Me.ndUnCheckImage.Size
    End Sub
#End Region

End Class
