Imports System.Data
Imports System.Reflection
Imports Mono.Data.Sqlite
Imports selmevio.iPhone

''' <summary>
''' What the screen tests share: copies of the sample phone, a timer that answers the windows a call
''' opens, and reaching a form's controls and handlers by name.
''' </summary>
Friend Module FormDriver

    ''' <summary>The folder of the phone NewPhone made last.</summary>
    Friend PhoneFolder As String
    Private ReadOnly Errors As New List(Of Exception)

    Sub New()
        ' A handler that fails inside the message loop fails Answering instead of opening a dialog.
        AddHandler Application.ThreadException, Sub(s, e) Errors.Add(e.Exception)
    End Sub

    ''' <summary>A temp path of its own, starting with sPrefix.</summary>
    Function TempName(ByVal sPrefix As String) As String
        Return Path.Combine(Path.GetTempPath(), sPrefix & Guid.NewGuid.ToString("N"))
    End Function

    ''' <summary>Copies the sample phone folder to sPhone, which SELMEVIO_PHONE then names.</summary>
    Function CopyPhone(ByVal sPhone As String) As String
        My.Computer.FileSystem.CopyDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "phone"), sPhone)
        Environment.SetEnvironmentVariable("SELMEVIO_PHONE", sPhone)
        Return sPhone
    End Function

    ''' <summary>A phone on a fresh copy of the sample phone folder, which PhoneFolder then names.</summary>
    Function NewPhone() As iPhoneInterface
        PhoneFolder = CopyPhone(TempName("phone-"))
        Return New iPhoneInterface
    End Function

    ''' <summary>Runs the query on the database at sDB in the folder of the phone NewPhone made last.</summary>
    Function Query(ByVal sDB As String, ByVal sSQL As String) As DataTable
        Using cnn As New SqliteConnection("Data Source=" & PhoneFolder & sDB)
            cnn.Open()
            Dim dt As New DataTable
            dt.Load(New SqliteCommand(sSQL, cnn).ExecuteReader)
            Return dt
        End Using
    End Function

    ''' <summary>
    ''' Runs the call while a timer hands every window that opens meanwhile to answer (Yes when none
    ''' is given); windows open before are passed over. A handler's exception in the message loop fails it.
    ''' </summary>
    Function Answering(ByVal run As Action, Optional ByVal answer As Action(Of Form) = Nothing, Optional ByVal iInterval As Integer = 100) As List(Of Form)
        Errors.Clear()
        Dim before As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim seen As New List(Of Form)
        Dim tmr As New Timer With {.Interval = iInterval}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                     If f.Visible AndAlso Not seen.Contains(f) AndAlso Not before.Contains(f) Then
                                         seen.Add(f)
                                         If answer Is Nothing Then Yes(f) Else answer(f)
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        Try
            run()
        Finally
            tmr.Stop()
        End Try
        If Errors.Count > 0 Then Throw New Exception("In a handler", Errors(0))
        Return seen
    End Function

    ''' <summary>Shows f; the windows that open meanwhile are handed to answer (Yes when none is given).</summary>
    Function Shown(ByVal f As Form, Optional ByVal answer As Action(Of Form) = Nothing) As Form
        Answering(Sub() f.Show(), Sub(x) If x IsNot f Then If answer Is Nothing Then Yes(x) Else answer(x))
        Return f
    End Function

    ''' <summary>A file dialog gets sFile typed in and its accept button; a message box gets Yes; other windows stay.</summary>
    Function Pick(ByVal sFile As String) As Action(Of Form)
        Return Sub(f)
                   Dim cboName = All(f).OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   If cboName IsNot Nothing Then
                       cboName.Text = sFile
                       f.AcceptButton.PerformClick()
                   ElseIf f.GetType.Name.Contains("MessageBox") Then
                       f.DialogResult = DialogResult.Yes
                   End If
               End Sub
    End Function

    ''' <summary>Message boxes get Yes (or OK).</summary>
    Sub Yes(ByVal f As Form)
        f.DialogResult = If(f.GetType.Name.Contains("MessageBox"), DialogResult.Yes, DialogResult.OK)
    End Sub

    Function Ctl(ByVal f As Form, ByVal sName As String) As Object
        Return f.GetType.GetProperty(sName, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f, Nothing)
    End Function

    ''' <summary>Calls the form's method; a handler given fewer arguments gets (Nothing, EventArgs.Empty).</summary>
    Function Run(ByVal f As Form, ByVal sName As String, ByVal ParamArray args() As Object) As Object
        Dim m As MethodInfo = f.GetType.GetMethod(sName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        If args.Length < m.GetParameters.Length Then args = New Object() {Nothing, EventArgs.Empty}
        Return m.Invoke(f, args)
    End Function

    ''' <summary>The items' texts in the given columns (the first when none is named), joined by a space.</summary>
    Function Texts(ByVal lvw As ListView, ByVal ParamArray iColumns() As Integer) As String()
        If iColumns.Length = 0 Then iColumns = New Integer() {0}
        Return lvw.Items.Cast(Of ListViewItem).Select(Function(i) String.Join(" ", iColumns.Select(Function(c) i.SubItems(c).Text))).ToArray
    End Function

    ''' <summary>All the controls within c, at any depth.</summary>
    Function All(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) New Control() {x}.Concat(All(x)))
    End Function

End Module
