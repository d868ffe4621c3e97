' Shows a status text above a progress bar whose pixel width follows ProgressValue as a share of
' ProgressMaxValue, with the percentage appended under the text. ShowAndSetText shows the form and
' sets the text; callers then set ProgressValue or turn on AutoProgress for the 25 ms timer. Close
' fills the bar, pauses about 0.2 seconds, then closes.
Imports PriviZo.WindowsAPI
Imports selmevio.Tools

''' <summary>
''' An futuristic progress form described by a block line!<para/>
''' src form brataNo.WaitForm
''' </summary>
''' <remarks></remarks>
Public Class WaitForm

    Private m_StatusText As String

    Private m_Value As Int64

    Private m_MaxValue As Int64 = 100

    Private m_AutoProgress As Boolean

    Private m_MousePoint As Point
    Private m_MouseDown As Boolean

    Private Sub Form_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        If m_MouseDown AndAlso e.Button = MouseButtons.Left Then
            Me.Location = New Point(Left + (e.X - m_MousePoint.X), Top + (e.Y - m_MousePoint.Y))
        End If
    End Sub

    Private Sub Form_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        m_MouseDown = False
    End Sub

    Public Property ProgressValue() As Int64
        Get
            Return m_Value
        End Get
        Set(ByVal Value As Int64)
            ' Clamps into 0..ProgressMaxValue before storing, so the width below never exceeds the
            ' 183 pixel track.
            If Value > ProgressMaxValue Then
                Value = ProgressMaxValue
            ElseIf Value < 0 Then
                Value = 0
            End If
            m_Value = Value
            Const Max As Integer = 183

            ' Value 50 of max 100 gives 91.5, converted to 92; pic_Light then sits 3 pixels left
            ' of the bar end, at 89.
            Dim NewWidth As Integer = Max * Value / ProgressMaxValue
            Me.ProgressBar.Width = NewWidth
            Me.pic_Light.Left = Me.ProgressBar.Width - 3
            Me.ProgressBar.Refresh()
            Update()
            System.Windows.Forms.Application.DoEvents()
            ' Rebuilds the label from the text last stored by SetStatusText, a blank line and the
            ' percentage, such as 50%.
            Me.lblStatus.Text = m_StatusText & ControlChars.NewLine & ControlChars.NewLine & Format(ProgressValue / ProgressMaxValue, "0%")
        End Set
    End Property

    Public Property ProgressMaxValue() As Int64
        Get
            Return m_MaxValue
        End Get
        Set(ByVal Value As Int64)
            ' Zero or negative becomes 1, so the division in ProgressValue never divides by zero;
            ' the current value and bar are not rescaled here.
            If Value <= 0 Then
                m_MaxValue = 1
            Else
                m_MaxValue = Value
            End If
        End Set
    End Property

    Public Overloads Sub ShowAndSetText(ByVal text As String)
        ' The image is set before Show so the region built in Form_Load uses it.
        Me.BackgroundImage = MyPCSuite.MyResourceDLL.GetImage("Watting_wm")


        Me.Show()
        SetStatusText(text)
    End Sub

    Public Overloads Sub SetStatusText(ByVal text As String)
        ' A Nothing text throws from Trim.
        m_StatusText = text.Trim

        Me.lblStatus.Text = m_StatusText

        Me.Text = Resource.GetInstance.GetString("WaitForm.Text")

        Update()

        System.Windows.Forms.Application.DoEvents()
    End Sub


    Public Property AutoProgress() As Boolean
        Get
            Return m_AutoProgress
        End Get
        Set(ByVal Value As Boolean)
            m_AutoProgress = Value
        End Set
    End Property

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If m_AutoProgress Then
            ' Adds 1 each tick and wraps to 0 after reaching 100.
            If ProgressValue < 100 Then
                ProgressValue = ProgressValue + 1
            Else
                ProgressValue = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shadows hides Form.Close, so this runs only when called through a WaitForm reference.
    ''' </summary>
    Public Shadows Sub Close()
        AutoProgress = False
        ProgressValue = ProgressMaxValue

        WaitSeconds(0.2)
        MyBase.Close()
    End Sub

    ''' <summary>
    ''' Pumps messages every 50 ms until Timer, in seconds since midnight, has advanced more than
    ''' the given seconds.
    ''' </summary>
    Private Sub WaitSeconds(ByVal timer As Double)
        Dim StartTime As Double = Microsoft.VisualBasic.DateAndTime.Timer ' Set start time.
        Do
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(50)
        Loop Until Microsoft.VisualBasic.DateAndTime.Timer - StartTime > timer
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Timer1
            .Interval = 25
            .Enabled = True
        End With

        BitmapRegion.CreateControlRegion(Me, Me.BackgroundImage)
    End Sub

    Private Sub Form_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        BitmapRegion.CreateControlRegion(Me, Me.BackgroundImage)
    End Sub
End Class
