''' <summary>
''' Paints the inherited BackgroundImage as stretchable slices on each Paint event, so the margins
''' keep their pixel size while the middle scales to the client area. The margins come from an
''' ndGuiPositionStructure parsed from text. A zero width margin selects three horizontal bands;
''' failing that, a zero height margin selects three vertical bands; otherwise a nine-piece grid
''' with native-size corners is drawn. The Resize handler invalidates the whole control so that
''' every new size is laid out again.
''' </summary>
Public Class ndPictureBox
    Inherits PictureBox

    ''' <summary>
    ''' Margins in pixels read by the Paint handler. Width1 and Width2 are measured from the left
    ''' and right edges, and Height1 and Height2 from the top and bottom, both in the image and on
    ''' the control.
    ''' </summary>
    Private m_GuiPositionData As ndGuiPositionStructure

    ''' <summary>
    ''' Exposes the position data as text; the setter reads the same text form.
    ''' </summary>
    Public Property ndGuiPositionData() As String
        Get
            Return m_GuiPositionData.GetString
        End Get
        Set(ByVal value As String)
            ' No Invalidate here, so changed margins show only when the control next repaints, for
            ' example after a resize.
            m_GuiPositionData = New ndGuiPositionStructure(value)
        End Set
    End Property


    ''' <summary>
    ''' Handles the Paint event, drawing over what the control has already painted. When
    ''' BackgroundImage is Nothing, nothing extra is drawn.
    ''' </summary>
    Private Sub MainForm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As Drawing.Graphics = e.Graphics
        If Not Me.BackgroundImage Is Nothing Then
            ' Example: Width1 = 0, Height1 = 12, Height2 = 6, image 80 by 40, client 200 by 100.
            ' Image rows 0 to 12 stretch across all 200 client columns at height 12.
            If (m_GuiPositionData.Width1 = 0 OrElse m_GuiPositionData.Width2 = 0) Then
                g.DrawImage(Me.BackgroundImage, New Drawing.Rectangle(0, 0, Me.ClientRectangle.Width, m_GuiPositionData.Height1), New Drawing.Rectangle(0, 0, Me.BackgroundImage.Width, m_GuiPositionData.Height1), Drawing.GraphicsUnit.Pixel)

                ' Middle band: image rows 12 to 34 (22 rows) fill client rows 12 to 94 (82 rows).
                g.DrawImage(Me.BackgroundImage, New Drawing.Rectangle(0, m_GuiPositionData.Height1, Me.ClientRectangle.Width, Me.ClientRectangle.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), New Drawing.Rectangle(0, m_GuiPositionData.Height1, Me.BackgroundImage.Width, Me.BackgroundImage.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), Drawing.GraphicsUnit.Pixel)
                ' The bottom band starts Height2 above each bottom edge, at client row 94 and
                ' image row 34.
                g.DrawImage(Me.BackgroundImage, New Drawing.Rectangle(0, Me.ClientRectangle.Height - m_GuiPositionData.Height2, Me.ClientRectangle.Width, m_GuiPositionData.Height2), New Drawing.Rectangle(0, Me.BackgroundImage.Height - m_GuiPositionData.Height2, Me.BackgroundImage.Width, m_GuiPositionData.Height2), Drawing.GraphicsUnit.Pixel)

            Else
                ' Vertical bands: the left Width1 and right Width2 columns keep their width and
                ' stretch to full height, and the centre takes the client width minus both
                ' margins.
                If (m_GuiPositionData.Height1 = 0 OrElse m_GuiPositionData.Height2 = 0) Then
                    g.DrawImage(Me.BackgroundImage, New Drawing.Rectangle(0, 0, m_GuiPositionData.Width1, Me.ClientRectangle.Height), New Drawing.Rectangle(0, 0, m_GuiPositionData.Width1, Me.BackgroundImage.Height), Drawing.GraphicsUnit.Pixel)

                    ' With both width margins at 5, an image 40 wide and a client 150 wide, image
                    ' columns 5 to 35 fill client columns 5 to 145.
                    g.DrawImage(Me.BackgroundImage, New Drawing.Rectangle(m_GuiPositionData.Width1, 0, Me.ClientRectangle.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), Me.ClientRectangle.Height), New Drawing.Rectangle(m_GuiPositionData.Width1, 0, Me.BackgroundImage.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), Me.BackgroundImage.Height), Drawing.GraphicsUnit.Pixel)
                    g.DrawImage(Me.BackgroundImage, New Drawing.Rectangle(Me.ClientRectangle.Width - m_GuiPositionData.Width2, 0, m_GuiPositionData.Width2, Me.ClientRectangle.Height), New Drawing.Rectangle(Me.BackgroundImage.Width - m_GuiPositionData.Width2, 0, m_GuiPositionData.Width2, Me.BackgroundImage.Height), Drawing.GraphicsUnit.Pixel)
                Else
                    ' Nine pieces, drawn row by row. Corners are copied at native size, top and
                    ' bottom edges stretch only horizontally, left and right edges only
                    ' vertically, and the centre both ways.
                    g.DrawImage(Me.BackgroundImage, New Drawing.Rectangle(0, 0, m_GuiPositionData.Width1, m_GuiPositionData.Height1), New Drawing.Rectangle(0, 0, m_GuiPositionData.Width1, m_GuiPositionData.Height1), Drawing.GraphicsUnit.Pixel)
                    g.DrawImage(Me.BackgroundImage, New Drawing.Rectangle(m_GuiPositionData.Width1, 0, Me.ClientRectangle.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), m_GuiPositionData.Height1), New Drawing.Rectangle(m_GuiPositionData.Width1, 0, Me.BackgroundImage.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), m_GuiPositionData.Height1), Drawing.GraphicsUnit.Pixel)
                    g.DrawImage(Me.BackgroundImage, New Drawing.Rectangle(Me.ClientRectangle.Width - m_GuiPositionData.Width2, 0, m_GuiPositionData.Width2, m_GuiPositionData.Height1), New Drawing.Rectangle(Me.BackgroundImage.Width - m_GuiPositionData.Width2, 0, m_GuiPositionData.Width2, m_GuiPositionData.Height1), Drawing.GraphicsUnit.Pixel)

                    g.DrawImage(Me.BackgroundImage, New Drawing.Rectangle(0, m_GuiPositionData.Height1, m_GuiPositionData.Width1, Me.ClientRectangle.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), New Drawing.Rectangle(0, m_GuiPositionData.Height1, m_GuiPositionData.Width1, Me.BackgroundImage.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), Drawing.GraphicsUnit.Pixel)
                    ' Centre: on each axis, the destination is the client size minus the two
                    ' margins and the source is the image size minus the same margins.
                    g.DrawImage(Me.BackgroundImage, New Drawing.Rectangle(m_GuiPositionData.Width1, m_GuiPositionData.Height1, Me.ClientRectangle.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), Me.ClientRectangle.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), New Drawing.Rectangle(m_GuiPositionData.Width1, m_GuiPositionData.Height1, Me.BackgroundImage.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), Me.BackgroundImage.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), Drawing.GraphicsUnit.Pixel)
                    g.DrawImage(Me.BackgroundImage, New Drawing.Rectangle(Me.ClientRectangle.Width - m_GuiPositionData.Width2, m_GuiPositionData.Height1, m_GuiPositionData.Width2, Me.ClientRectangle.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), New Drawing.Rectangle(Me.BackgroundImage.Width - m_GuiPositionData.Width2, m_GuiPositionData.Height1, m_GuiPositionData.Width2, Me.BackgroundImage.Height - (m_GuiPositionData.Height1 + m_GuiPositionData.Height2)), Drawing.GraphicsUnit.Pixel)

                    g.DrawImage(Me.BackgroundImage, New Drawing.Rectangle(0, Me.ClientRectangle.Height - m_GuiPositionData.Height2, m_GuiPositionData.Width1, m_GuiPositionData.Height2), New Drawing.Rectangle(0, Me.BackgroundImage.Height - m_GuiPositionData.Height2, m_GuiPositionData.Width1, m_GuiPositionData.Height2), Drawing.GraphicsUnit.Pixel)
                    g.DrawImage(Me.BackgroundImage, New Drawing.Rectangle(m_GuiPositionData.Width1, Me.ClientRectangle.Height - m_GuiPositionData.Height2, Me.ClientRectangle.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), m_GuiPositionData.Height2), New Drawing.Rectangle(m_GuiPositionData.Width1, Me.BackgroundImage.Height - m_GuiPositionData.Height2, Me.BackgroundImage.Width - (m_GuiPositionData.Width1 + m_GuiPositionData.Width2), m_GuiPositionData.Height2), Drawing.GraphicsUnit.Pixel)
                    ' Pinned to the client's bottom-right, this corner moves with each resize but
                    ' never scales.
                    g.DrawImage(Me.BackgroundImage, New Drawing.Rectangle(Me.ClientRectangle.Width - m_GuiPositionData.Width2, Me.ClientRectangle.Height - m_GuiPositionData.Height2, m_GuiPositionData.Width2, m_GuiPositionData.Height2), New Drawing.Rectangle(Me.BackgroundImage.Width - m_GuiPositionData.Width2, Me.BackgroundImage.Height - m_GuiPositionData.Height2, m_GuiPositionData.Width2, m_GuiPositionData.Height2), Drawing.GraphicsUnit.Pixel)

                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Every stretched slice depends on the client size, so the whole client area is invalidated to
    ''' redraw all of them, not only newly exposed parts.
    ''' </summary>
    Private Sub MainForm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Invalidate()
    End Sub
End Class
