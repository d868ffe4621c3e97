' Implements a picture box that acts as a button: it swaps among three images as the mouse leaves,
' hovers, presses and releases, paints the current image split by margins so its corners and edges
' keep their pixel size, and writes a text label over it. The Image property shadows the
' PictureBox one, so the mouse handlers and setters only change a private field and call
' Invalidate. All drawing happens when OnPaint calls the base, which raises Paint for the
' margin-based image drawing, and OnPaint then draws the label on top. The margins come from a
' position string parsed into ndGuiPositionStructure.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports ResourceDll.ResourceManagerEx
Imports ND.Tools


''' <summary>
''' Picture with MouseEvent
''' </summary>
Partial Public Class ndPictureButton
    Inherits System.Windows.Forms.PictureBox

    ':::::::::::::::::
    ':: Properties ::
    ':::::::::::::::::

#Region "Properties"

    ''' <summary>
    ''' Resting image, shown while the pointer is outside and after a release; its setter also makes
    ''' it the current image at once.
    ''' </summary>
    Protected imgMouseLeaveImage As Image
    ''' <summary>
    ''' Mouse out of zone Image
    ''' </summary>
    Public Property MouseLeaveImage() As Image
        Get
            Return imgMouseLeaveImage
        End Get
        Set(ByVal Value As Image)
            imgMouseLeaveImage = Value
            ' Me.Image here resolves to the shadowing Image property below, so this only sets the
            ' private field that MainForm_Paint draws; the base PictureBox image is left
            ' untouched.
            Me.Image = Value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Shown while the pointer moves over the control with the left button up; setting it does not
    ''' change the current image until the next mouse move. If it is Nothing, hovering makes Image
    ''' Nothing and Paint draws no image.
    ''' </summary>
    Protected imgMouseHoverImage As Image
    ''' <summary>
    ''' Mouse On Zone Image
    ''' </summary>
    Public Property MouseHoverImage() As Image
        Get
            Return imgMouseHoverImage
        End Get
        Set(ByVal Value As Image)
            imgMouseHoverImage = Value
        End Set
    End Property

    ''' <summary>
    ''' Shown from mouse down until mouse up; the setter only stores it.
    ''' </summary>
    Protected imgMouseDownImage As Image
    ''' <summary>
    ''' Mouse pressed Image
    ''' </summary>
    Public Property MouseDownImage() As Image
        Get
            Return imgMouseDownImage
        End Get
        Set(ByVal Value As Image)
            imgMouseDownImage = Value
        End Set
    End Property

    Protected mstrLabelText As String
    ''' <summary>
    ''' Text Label
    ''' </summary>
    Public Property LabelText() As String
        Get
            Return mstrLabelText
        End Get
        Set(ByVal Value As String)
            mstrLabelText = Value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Font label
    ''' </summary>
    <Browsable(True)> _
    Public Property LabelFont() As Font
        Get
            ' Wraps the control's own Font, so changing either changes the other; OnPaint draws
            ' the label with it.
            Return Font
        End Get
        Set(ByVal Value As Font)
            Font = Value
            Me.Invalidate()
        End Set
    End Property

    Protected mobjLabelTextColor As Drawing.Color
    ''' <summary>
    ''' Label Text Color
    ''' </summary>
    Public Property LabelTextColor() As Drawing.Color
        Get
            Return mobjLabelTextColor
        End Get
        Set(ByVal Value As Drawing.Color)
            mobjLabelTextColor = Value
            Me.Invalidate()
        End Set
    End Property

    Protected mobjLabelTextAlign As ContentAlignment
    ''' <summary>
    ''' Block Label text align
    ''' </summary>
    Public Property LabelTextAlign() As ContentAlignment
        Get
            Return mobjLabelTextAlign
        End Get
        Set(ByVal Value As ContentAlignment)
            mobjLabelTextAlign = Value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Holds the margins Width1, Width2, Height1 and Height2 that MainForm_Paint uses to split the
    ''' image into fixed and stretched parts.
    ''' </summary>
    Protected m_GuiPositionData As ndGuiPositionStructure
    ''' <summary>
    ''' Return the string data gui position.
    ''' </summary>
    Public Property ndGuiPositionData() As String
        Get
            Return m_GuiPositionData.GetString
        End Get
        Set(ByVal value As String)
            ' Each set parses the string into a new structure and does not call Invalidate, so new
            ' margins show only at the next repaint.
            m_GuiPositionData = New ndGuiPositionStructure(value)
        End Set
    End Property

    ''' <summary>
    ''' Declared with Overloads, this hides PictureBox.Image, so code using this class reads and
    ''' writes this field and the base control never draws it.
    ''' </summary>
    Private m_imgBackImage As Image
    ''' <summary>
    ''' Back Image control
    ''' </summary>
    Public Overloads Property Image() As Image
        Get
            Return m_imgBackImage
        End Get
        Set(ByVal Value As Image)
            ' No Invalidate here; the mouse handlers and other setters in this class invalidate
            ' after assigning.
            m_imgBackImage = Value
        End Set
    End Property


    Protected blnAutoSize As Boolean
    ''' <summary>
    ''' Automatique resize.
    ''' </summary>
    <Browsable(True)> _
    Public Property ndAutoSize() As Boolean
        Get
            Return blnAutoSize
        End Get
        Set(ByVal Value As Boolean)
            blnAutoSize = Value

            ' IIf returns Object, so CInt converts the chosen enum value before it is assigned to
            ' SizeMode.
            Me.SizeMode = CInt(IIf(Value, PictureBoxSizeMode.AutoSize, PictureBoxSizeMode.Normal))

            ' Reapplies sizing at once: with ndAutoSize on and an image set, the resize handler
            ' snaps the control size to the image size.
            Me.MainForm_Resize(Me, New System.EventArgs())
        End Set
    End Property

#End Region

    ':::::::::::
    ':: Event ::
    ':::::::::::

#Region " Events "

    Private Sub ndPictureButton_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        Me.Invalidate()
    End Sub

    Private Sub ndPictureButton_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
        ' The down image replaces whatever is current; MouseMove leaves it in place while the left
        ' button stays held.
        Me.Image = imgMouseDownImage
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Empty, so the hover image is first applied on the first MouseMove after the pointer enters.
    ''' </summary>
    Private Sub ndPictureButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter

    End Sub

    Private Sub ndPictureButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Me.Image = imgMouseLeaveImage
        Me.Invalidate()
    End Sub

    Private Sub ndPictureButton_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseMove
        ' Hover applies only when the left button is not held, so pressing and dragging keeps the
        ' down image.
        If e.Button <> MouseButtons.Left Then
            ' The identity check skips the swap and Invalidate when the hover image is already
            ' current, avoiding a repaint on every mouse move.
            If Not imgMouseHoverImage Is Me.Image Then
                Me.Image = imgMouseHoverImage
                Me.Invalidate()
            End If
        End If
    End Sub

    Private Sub ndPictureButton_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseUp
        ' Restores the resting image even if the pointer is still over the control; the next move
        ' brings the hover image back.
        Me.Image = imgMouseLeaveImage
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Raised from MyBase.OnPaint inside the OnPaint override, so it runs before the label is
    ''' drawn. Which margins are zero picks one of three layouts; when all four are non-zero the
    ''' image is cut into nine pieces, with corners copied at their own size, edges stretched along
    ''' one axis and the center stretched both ways.
    ''' </summary>
    Private Sub MainForm_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        Dim objGraphics As Graphics = e.Graphics

        If Not Image Is Nothing Then
            ' When disabled, the image from GraphicSupport.GetDisabledImage is drawn instead. IIf
            ' evaluates both arguments, so that call runs on every paint even when enabled.
            Dim imgImage As Image = CType(IIf(Me.Enabled, Image, GraphicSupport.GetDisabledImage(Image)), Image)

            ' Either width margin zero gives three full-width horizontal bands where only the
            ' heights are kept. Example: image 20x30, Height1 = Height2 = 5, client 100x60: source
            ' (0,0,20,5) goes to (0,0,100,5), source (0,5,20,20) to (0,5,100,50) and source
            ' (0,25,20,5) to (0,55,100,5). With all margins zero only the middle band has size,
            ' stretching the whole image over the client area.
            If m_GuiPositionData.Width1 = 0 OrElse m_GuiPositionData.Width2 = 0 Then
                objGraphics.DrawImage(imgImage, _
                                     New Rectangle(0, 0, Me.ClientRectangle.Width, m_GuiPositionData.Height1), _
                                     New Rectangle(0, 0, imgImage.Width, m_GuiPositionData.Height1), _
                                     GraphicsUnit.Pixel)

                objGraphics.DrawImage(imgImage, _
                                 New Rectangle(0, m_GuiPositionData.Height1, Me.ClientRectangle.Width, Me.ClientRectangle.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), _
                                 New Rectangle(0, m_GuiPositionData.Height1, imgImage.Width, imgImage.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), _
                                 GraphicsUnit.Pixel)

                objGraphics.DrawImage(imgImage, _
                                     New Rectangle(0, Me.ClientRectangle.Height - m_GuiPositionData.Height2, Me.ClientRectangle.Width, m_GuiPositionData.Height2), _
                                     New Rectangle(0, imgImage.Height - m_GuiPositionData.Height2, imgImage.Width, m_GuiPositionData.Height2), _
                                     GraphicsUnit.Pixel)
            ElseIf m_GuiPositionData.Height1 = 0 OrElse m_GuiPositionData.Height2 = 0 Then

                ' Widths are non-zero here but a height margin is zero, so three full-height
                ' columns are drawn: left Width1 and right Width2 keep their pixel width and the
                ' middle column takes the remaining width.
                objGraphics.DrawImage(imgImage, _
                                      New Rectangle(0, 0, m_GuiPositionData.Width1, Me.ClientRectangle.Height), _
                                      New Rectangle(0, 0, m_GuiPositionData.Width1, imgImage.Height), _
                                      GraphicsUnit.Pixel)

                objGraphics.DrawImage(imgImage, _
                                 New Rectangle(m_GuiPositionData.Width1, 0, Me.ClientRectangle.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), Me.ClientRectangle.Height), _
                                 New Rectangle(m_GuiPositionData.Width1, 0, imgImage.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), imgImage.Height), _
                                 GraphicsUnit.Pixel)

                objGraphics.DrawImage(imgImage, _
                                     New Rectangle(Me.ClientRectangle.Width - m_GuiPositionData.Width2, 0, m_GuiPositionData.Width2, Me.ClientRectangle.Height), _
                                     New Rectangle(imgImage.Width - m_GuiPositionData.Width2, 0, m_GuiPositionData.Width2, imgImage.Height), _
                                     GraphicsUnit.Pixel)

            Else
                'Angle top/Left
                objGraphics.DrawImage(imgImage, _
                                              New Rectangle(0, 0, m_GuiPositionData.Width1, m_GuiPositionData.Height1), _
                                              New Rectangle(0, 0, m_GuiPositionData.Width1, m_GuiPositionData.Height1), _
                                              GraphicsUnit.Pixel)

                'Top
                objGraphics.DrawImage(imgImage, _
                                    New Rectangle(m_GuiPositionData.Width1, 0, Me.ClientRectangle.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), m_GuiPositionData.Height1), _
                                    New Rectangle(m_GuiPositionData.Width1, 0, imgImage.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), m_GuiPositionData.Height1), _
                                    GraphicsUnit.Pixel)

                'Angle Top/Right
                objGraphics.DrawImage(imgImage, _
                                     New Rectangle(Me.ClientRectangle.Width - m_GuiPositionData.Width2, 0, m_GuiPositionData.Width2, m_GuiPositionData.Height1), _
                                     New Rectangle(imgImage.Width - m_GuiPositionData.Width2, 0, m_GuiPositionData.Width2, m_GuiPositionData.Height1), _
                                     GraphicsUnit.Pixel)

                'Left
                objGraphics.DrawImage(imgImage, _
                                    New Rectangle(0, m_GuiPositionData.Height1, m_GuiPositionData.Width1, Me.ClientRectangle.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), _
                                    New Rectangle(0, m_GuiPositionData.Height1, m_GuiPositionData.Width1, imgImage.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), _
                                    GraphicsUnit.Pixel)

                'Center
                objGraphics.DrawImage(imgImage, _
                                     New Rectangle(m_GuiPositionData.Width1, m_GuiPositionData.Height1, Me.ClientRectangle.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), Me.ClientRectangle.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), _
                                     New Rectangle(m_GuiPositionData.Width1, m_GuiPositionData.Height1, imgImage.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), imgImage.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), _
                                     GraphicsUnit.Pixel)

                'Right
                objGraphics.DrawImage(imgImage, _
                                    New Rectangle(Me.ClientRectangle.Width - m_GuiPositionData.Width2, m_GuiPositionData.Height1, m_GuiPositionData.Width2, Me.ClientRectangle.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), _
                                    New Rectangle(imgImage.Width - m_GuiPositionData.Width2, m_GuiPositionData.Height1, m_GuiPositionData.Width2, imgImage.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), _
                                    GraphicsUnit.Pixel)

                'Angle Bottom/Left
                objGraphics.DrawImage(imgImage, _
                                     New Rectangle(0, Me.ClientRectangle.Height - m_GuiPositionData.Height2, m_GuiPositionData.Width1, m_GuiPositionData.Height2), _
                                     New Rectangle(0, imgImage.Height - m_GuiPositionData.Height2, m_GuiPositionData.Width1, m_GuiPositionData.Height2), _
                                     GraphicsUnit.Pixel)

                'Bottom
                objGraphics.DrawImage(imgImage, _
                                     New Rectangle(m_GuiPositionData.Width1, Me.ClientRectangle.Height - m_GuiPositionData.Height2, Me.ClientRectangle.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), m_GuiPositionData.Height2), _
                                     New Rectangle(m_GuiPositionData.Width1, imgImage.Height - m_GuiPositionData.Height2, imgImage.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), m_GuiPositionData.Height2), _
                                     GraphicsUnit.Pixel)

                'Angle Bottom/Right
                objGraphics.DrawImage(imgImage, _
                                    New Rectangle(Me.ClientRectangle.Width - m_GuiPositionData.Width2, Me.ClientRectangle.Height - m_GuiPositionData.Height2, m_GuiPositionData.Width2, m_GuiPositionData.Height2), _
                                    New Rectangle(imgImage.Width - m_GuiPositionData.Width2, imgImage.Height - m_GuiPositionData.Height2, m_GuiPositionData.Width2, m_GuiPositionData.Height2), _
                                    GraphicsUnit.Pixel)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Invalidate because the stretched parts depend on the client size. With autosize, setting
    ''' Size to the image size raises Resize again, but then the size already matches, so it stops.
    ''' </summary>
    Private Sub MainForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Me.Invalidate()

        ' Uses the shadowing Image, so autosize follows the image this class draws rather than the
        ' base PictureBox image.
        If Me.ndAutoSize AndAlso Not Me.Image Is Nothing Then Me.Size = Me.Image.Size
    End Sub

#End Region

    Protected Overloads Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        ' Base painting comes first so the Paint handler draws the image, and the label drawn next
        ' ends up on top; reversing the order would hide the label under the image.
        MyBase.OnPaint(pe)
        ' Lays the label out over the whole control Size rather than the client rectangle, passing
        ' Enabled together with the alignment and color.
        GraphicSupport.WriteText(pe.Graphics, LabelText, Me.LabelFont, _
                                    Me.Enabled, Me.LabelTextAlign, mobjLabelTextColor, 0, 0, Me.Size.Width, Me.Size.Height)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' Runs the parameterless constructor first, so the container overload gets the same setup.
        MyClass.New()

        ' Adding the control to the container lets the container dispose it along with its other
        ' components.
        If Not (container Is Nothing) Then
            container.Add(Me)
        End If

    End Sub

End Class
