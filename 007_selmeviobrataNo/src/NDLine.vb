Partial Public Class NDLine
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private color As System.Drawing.Color = System.Drawing.Color.Black
    Public Property LineColor() As System.Drawing.Color
        Get

            Return color
        End Get
        Set(ByVal pcolor As System.Drawing.Color)
            color = pcolor
        End Set
    End Property

    ''' <summary>
    ''' The whole control is filled with LineColor, so the line's length and thickness are simply
    ''' the control's size.
    ''' </summary>
    Private Sub NDLine_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        e.Graphics.Clear(color)
    End Sub

End Class
