' Shapes a form or control to the opaque part of a bitmap, treating the colour of pixel (0,0) as
' transparent. CreateControlRegion moves the control off-screen and gets a path from
' CalculateControlGraphicsPath. It makes that path the control's Region, disposes the old region
' and restores the location. The path is built from one-pixel strips that cover each row's
' outermost opaque span, scanned from the top and then from the bottom. Once enough rows in
' succession share one span, a single rectangle fills the middle.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Public Class BitmapRegion
    ''' 给窗体或控件创建异形不规则区域
    ''' <param name="control">要创建异形区域的控件或窗体</param>
    ''' <param name="bitmap">用透明色标识了不需要显示的区域的位图文件</param>
    Public Shared Sub CreateControlRegion(ByVal control As Control, ByVal bitmap As Image)
        If control Is Nothing Then
            Return
        End If

        If bitmap Is Nothing Then
            Return
        End If

        Dim objGPath As GraphicsPath
        Dim objTmp As Point

        ' The location is saved so the control can sit at (-2000,-2000) while its region is
        ' swapped, and then return to where it was.
        objTmp = control.Location
        control.Location = New Point(-2000, -2000)

        ' CType throws InvalidCastException for an Image that is not a Bitmap.
        objGPath = CalculateControlGraphicsPath(control, CType(bitmap, Bitmap))
        Dim objOldRegion As [Region] = control.Region
        control.Region = New [Region](objGPath)
        objGPath.Dispose()
        If objOldRegion IsNot Nothing Then
            objOldRegion.Dispose()
        End If

        control.Location = objTmp
    End Sub
    ''' <param name="control">要创建异形区域的控件或窗体</param>
    ''' <param name="bitmap">用透明色标识了不需要显示的区域的位图文件</param>
    Private Shared Function CalculateControlGraphicsPath(ByVal control As Control, ByVal bitmap As Bitmap) As GraphicsPath
        If control Is Nothing OrElse bitmap Is Nothing Then
            Return Nothing
        End If

        Dim objGPath As New GraphicsPath
        Dim clrTransparent As Color

        clrTransparent = bitmap.GetPixel(0, 0)

        '以下几个变量用于优化绘制区域，提高效率，并去掉图片可见边缘的边框
        Dim intIdenticCount As Integer = 0 '相同的行的数目
        Dim intStartX As Integer = -1
        Dim intEndX As Integer = -1
        Dim pntLocation As New Point(0, 0)
        Dim szControl As New Size(control.Width, control.Height)

        Dim y As Integer = 0
        While y < bitmap.Height
            Dim xFirst As Integer = 0
            Dim xLast As Integer = bitmap.Width - 1
            '设置起始行的起始点
            While xFirst <= xLast
                If bitmap.GetPixel(xFirst, y) <> clrTransparent Then
                    Exit While
                End If

                xFirst += 1
            End While

            '设置起始行的结束点
            While xLast > 0 AndAlso xLast > xFirst
                If bitmap.GetPixel(xLast, y) <> clrTransparent Then
                    Exit While
                End If

                xLast -= 1
            End While

            ' A row with at most one opaque pixel (xFirst >= xLast) adds nothing and does not
            ' reset the repeat count.
            If xFirst < xLast Then
                If intStartX = xFirst AndAlso intEndX = xLast Then
                    intIdenticCount += 1
                    ' The 8th row in succession with the same span ends the top scan. That row's
                    ' start becomes the block's top-left, and the bottom scan later closes the
                    ' block with one rectangle.
                    If 6 < intIdenticCount Then
                        pntLocation = New Point(intStartX, y)
                        szControl.Width = control.Width - intStartX - (bitmap.Width - intEndX) + 1

                        Exit While
                    End If
                Else
                    intIdenticCount = 0
                    intStartX = xFirst
                    intEndX = xLast
                End If

                '添加起始行到区域中
                objGPath.AddRectangle(New Rectangle(xFirst, y, control.Width - (xFirst + bitmap.Width - xLast) + 1, 1))
            End If
            y += 1
        End While

        intStartX = -1
        intEndX = -1

        y = bitmap.Height - 1
        ' The bottom scan stops at the block's top row. If no block was found, pntLocation stays
        ' (0,0) and the scan runs up to row 1.
        While y > 0 AndAlso y >= pntLocation.Y
            Dim xFirst As Integer = 0
            Dim xLast As Integer = bitmap.Width - 1
            While xFirst <= xLast
                If bitmap.GetPixel(xFirst, y) <> clrTransparent Then
                    Exit While
                End If

                xFirst += 1
            End While

            While xLast > 0 AndAlso xLast > xFirst
                If bitmap.GetPixel(xLast, y) <> clrTransparent Then
                    Exit While
                End If

                xLast -= 1
            End While

            If xFirst < xLast Then
                If intStartX = xFirst AndAlso intEndX = xLast Then
                    intIdenticCount += 1
                    If 6 < intIdenticCount Then
                        ' Control height 300, bitmap height 250, block top 40 and y 200 give 300 -
                        ' (250 - 200 + 40) + 1 = 211 rows. The block ends on control row 250,
                        ' where this bitmap row maps.
                        szControl.Height = control.Height - (bitmap.Height - y + pntLocation.Y) + 1
                        objGPath.AddRectangle(New Rectangle(pntLocation, szControl))

                        Exit While
                    End If
                Else
                    intIdenticCount = 0
                    intStartX = xFirst
                    intEndX = xLast
                End If

                '添加终止行到区域中
                objGPath.AddRectangle(New Rectangle(xFirst, control.Height - (bitmap.Height - y), control.Width - (xFirst + bitmap.Width - xLast) + 1, 1))
            End If
            y -= 1
        End While

        Return objGPath
    End Function

End Class
