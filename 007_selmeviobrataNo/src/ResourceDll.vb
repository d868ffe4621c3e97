Namespace Global.ResourceDll

    ''' <summary>
    ''' The suite's skin-image provider. The skin artwork is not part of the tree, so every image the
    ''' code asks for is a blank placeholder in one plain colour, and the icon is the system's
    ''' application icon. One shared instance; each image is made once and then reused.
    ''' </summary>
    Public Class ResourceDll

        Private Shared mInstance As ResourceDll
        Private ReadOnly mImages As New Dictionary(Of String, Image)(StringComparer.OrdinalIgnoreCase)

        Public Shared Function GetInstance() As ResourceDll
            If mInstance Is Nothing Then
                mInstance = New ResourceDll
            End If
            Return mInstance
        End Function

        ''' <summary>
        ''' Nothing for a name the skin does not hold.
        ''' </summary>
        Public Function GetImage(ByVal name As String) As Image
            SyncLock mImages
                If Not mImages.ContainsKey(name) Then
                    Dim size As Size
                    Select Case LCase(name)
                        Case "bgr_white"
                            size = New Size(240, 160)
                        Case "watting_wm"
                            size = New Size(308, 141)
                        Case "button", "button_d", "button_h"
                            size = New Size(75, 23)
                        Case "icon_more"
                            size = New Size(8, 8)
                        Case "close", "close_d", "close_h", "maximize", "maximize_d", "maximize_h", _
                             "minimize", "minimize_d", "minimize_h", "normal", "normal_d", "normal_h"
                            size = New Size(19, 19)
                        Case Else
                            Return Nothing
                    End Select
                    Dim bmp As New Bitmap(size.Width, size.Height)
                    Using g As Graphics = Graphics.FromImage(bmp)
                        g.Clear(IIf(size.Width > 19, Color.White, Color.Silver))
                    End Using
                    ' BitmapRegion cuts away the corner colour, so the waiting window's corner pixel
                    ' differs and the rest of the window keeps its shape.
                    If LCase(name) = "watting_wm" Then bmp.SetPixel(0, 0, Color.Transparent)
                    mImages(name) = bmp
                End If
                Return mImages(name)
            End SyncLock
        End Function

        Public Function GetIcon(ByVal name As String) As Icon
            Return SystemIcons.Application
        End Function

    End Class

End Namespace
