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
        If MyiPhone.IsConnected Then CheckTQServer(MyiPhone, iResource)

        ' A screen of this program or of the file manager library, found by its class name.
        Dim sName As String = If(args.Length > 0, args(0), "FileManage")
        Dim tScreen As Type = Type.GetType("selmevio.brireRo." & sName)
        If tScreen Is Nothing Then tScreen = Type.GetType("selmevio.iPhoneExplorer." & sName & ", selmevio.iPhoneExplorer", True)
        If tScreen Is GetType(AddressSortPackForm) Then
            ' The sort pack installs into the address book its caller downloads, and records the
            ' version of the program whose py.dat it loads.
            MyiPhone.DownFromPhone(MyiPhone.CommonFile.AddressBook_DB, gstrTempFolder & "AddressBook.sqlitedb")
            Application.Run(New AddressSortPackForm(MyiPhone, iResource, New IniClass().GetIniSectionKey("Main", "Version", gstrAppFolder & "Update.ini")))
        ElseIf tScreen.GetConstructor(New Type() {GetType(iPhoneInterface), GetType(Resource)}) Is Nothing Then
            Application.Run(CType(Activator.CreateInstance(tScreen), Form))
        Else
            Application.Run(CType(Activator.CreateInstance(tScreen, MyiPhone, iResource), Form))
        End If
    End Sub

End Module
