Imports System.Drawing.Imaging

''' <summary>
''' Drawing helpers of the nd* buttons: a greyed copy of an image for a disabled control, the
''' place of an image aligned inside an area with margins, and text aligned in a box.
''' </summary>
Public Class GraphicSupport

    ''' <summary>
    ''' A grey, half-transparent copy; Nothing gives Nothing.
    ''' </summary>
    Public Shared Function GetDisabledImage(ByVal img As Image) As Image
        If img Is Nothing Then Return Nothing
        Dim bmp As New Bitmap(img.Width, img.Height)
        Dim cm As New ColorMatrix(New Single()() { _
            New Single() {0.3F, 0.3F, 0.3F, 0, 0}, New Single() {0.59F, 0.59F, 0.59F, 0, 0}, _
            New Single() {0.11F, 0.11F, 0.11F, 0, 0}, New Single() {0, 0, 0, 0.5F, 0}, New Single() {0, 0, 0, 0, 1}})
        Using g As Graphics = Graphics.FromImage(bmp), ia As New ImageAttributes
            ia.SetColorMatrix(cm)
            g.DrawImage(img, New Rectangle(0, 0, img.Width, img.Height), 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, ia)
        End Using
        Return bmp
    End Function

    ''' <summary>
    ''' Top-left point of an item of itemSize aligned inside the area at origin, within the margins.
    ''' </summary>
    Public Shared Function GetPointAligned(ByVal itemSize As Size, ByVal origin As Point, ByVal area As Size, ByVal marginLeft As Integer, ByVal marginTop As Integer, ByVal marginRight As Integer, ByVal marginBottom As Integer, ByVal align As ContentAlignment) As Point
        Return New Point(Place(Horizontal(align), origin.X + marginLeft, area.Width - marginLeft - marginRight, itemSize.Width), _
                         Place(Vertical(align), origin.Y + marginTop, area.Height - marginTop - marginBottom, itemSize.Height))
    End Function

    ''' <summary>
    ''' Draws text in the box, grey when the control is disabled. Empty text draws nothing.
    ''' </summary>
    Public Shared Sub WriteText(ByVal g As Graphics, ByVal text As String, ByVal font As Font, ByVal enabled As Boolean, ByVal align As ContentAlignment, ByVal color As Color, ByVal left As Integer, ByVal top As Integer, ByVal width As Integer, ByVal height As Integer)
        If String.IsNullOrEmpty(text) OrElse font Is Nothing Then Exit Sub
        Using sf As New StringFormat, br As New SolidBrush(IIf(enabled, color, SystemColors.GrayText))
            sf.Alignment = Horizontal(align)
            sf.LineAlignment = Vertical(align)
            g.DrawString(text, font, br, New RectangleF(left, top, width, height), sf)
        End Using
    End Sub

    Private Shared Function Horizontal(ByVal align As ContentAlignment) As StringAlignment
        If (align And (ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter)) <> 0 Then Return StringAlignment.Center
        If (align And (ContentAlignment.TopRight Or ContentAlignment.MiddleRight Or ContentAlignment.BottomRight)) <> 0 Then Return StringAlignment.Far
        Return StringAlignment.Near
    End Function

    Private Shared Function Vertical(ByVal align As ContentAlignment) As StringAlignment
        If (align And (ContentAlignment.MiddleLeft Or ContentAlignment.MiddleCenter Or ContentAlignment.MiddleRight)) <> 0 Then Return StringAlignment.Center
        If (align And (ContentAlignment.BottomLeft Or ContentAlignment.BottomCenter Or ContentAlignment.BottomRight)) <> 0 Then Return StringAlignment.Far
        Return StringAlignment.Near
    End Function

    Private Shared Function Place(ByVal a As StringAlignment, ByVal start As Integer, ByVal space As Integer, ByVal size As Integer) As Integer
        If a = StringAlignment.Center Then Return start + (space - size) \ 2
        If a = StringAlignment.Far Then Return start + space - size
        Return start
    End Function

End Class
