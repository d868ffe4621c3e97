Imports selmevio.iPhone
Imports selmevio.brataNo

''' <summary>
''' The start of "iPhone PC Suite.exe [ScreenClassName]": the shared phone and language resource,
''' the folder, what's-new and helper daemon checks, then the named screen (FileManage when none).
''' </summary>
Public Module Program

    Public Sub Main(ByVal args As String())
        Application.EnableVisualStyles()
        Dim MyiPhone As iPhoneInterface = MyPCSuite.MyPhone
        Dim iResource As Resource = MyPCSuite.MyResource

        CheckFolder()
        CheckWhatIsNew(iResource)
        CheckTQServer(MyiPhone, iResource)

        ' A screen of this program or of the file manager library, found by its class name.
        Dim sName As String = If(args.Length > 0, args(0), "FileManage")
        Dim tScreen As Type = Type.GetType("selmevio.brireRo." & sName)
        If tScreen Is Nothing Then tScreen = Type.GetType("selmevio.iPhoneExplorer." & sName & ", selmevio.iPhoneExplorer", True)
        Dim frmScreen As Form
        If tScreen Is GetType(AddressSortPackForm) Then
            ' The sort pack installs into the address book its caller downloads, and records the
            ' version of the program whose py.dat it loads.
            MyiPhone.DownFromPhone(MyiPhone.CommonFile.AddressBook_DB, gstrTempFolder & "AddressBook.sqlitedb")
            frmScreen = New AddressSortPackForm(MyiPhone, iResource, New IniClass().GetIniSectionKey("Main", "Version", gstrAppFolder & "Update.ini"))
        ElseIf tScreen.GetConstructor(New Type() {GetType(iPhoneInterface), GetType(Resource)}) Is Nothing Then
            frmScreen = CType(Activator.CreateInstance(tScreen), Form)
        Else
            frmScreen = CType(Activator.CreateInstance(tScreen, MyiPhone, iResource), Form)
        End If
        ' The program runs until no window of it is left: a screen that opens the next window and
        ' closes itself (PhotoChooseForm) leaves it running, one that closes while it opens ends it.
        Dim onIdle As EventHandler = Sub() If Not Application.OpenForms.Cast(Of Form).Any(Function(f) f.Visible) Then Application.ExitThread()
        AddHandler Application.Idle, onIdle
        frmScreen.Show()
        Application.Run()
        RemoveHandler Application.Idle, onIdle
    End Sub

End Module
