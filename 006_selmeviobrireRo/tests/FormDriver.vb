Imports System.Reflection

''' <summary>
''' What the screen tests share: copies of the sample phone, a timer that answers the windows a call
''' opens, and reaching a form's controls and handlers by name.
''' </summary>
Friend Module FormDriver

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

    ''' <summary>
    ''' Runs the call while a timer hands every window that opens meanwhile to answer (Yes when none
    ''' is given); windows open before are passed over. A handler's exception caught in errors fails it.
    ''' </summary>
    Function Answering(ByVal run As Action, Optional ByVal answer As Action(Of Form) = Nothing, Optional ByVal errors As List(Of Exception) = Nothing, Optional ByVal iInterval As Integer = 100) As List(Of Form)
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
        If errors IsNot Nothing AndAlso errors.Count > 0 Then Throw New Exception("In a handler", errors(0))
        Return seen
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

    ''' <summary>All the controls within c, at any depth.</summary>
    Function All(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) New Control() {x}.Concat(All(x)))
    End Function

End Module
