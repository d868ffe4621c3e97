
''' <summary>
''' Tests the Outlook contact sync and the desktop shortcut helper end to end. Each Outlook test
''' sets SELMEVIO_OUTLOOK to a fresh temp file, so every OutLookSyncHelper in that test shares one
''' saved store and no test sees another's contacts. Each test saves contacts, answers
''' OnDataConflict in a chosen way, then loads everything back and checks what was kept. The Contact
''' helper builds a "Lee" contact in the "Friends" group, with one mobile property (NdProperty 3)
''' holding the given number.
''' </summary>
Public Class ShellTests

    Private Shared Function Contact(ByVal first As String, ByVal mobile As String) As ContactDTO
        Dim c As New ContactDTO With {.Person = New PersonDTO With {.FirstName = first, .MiddleName = "", .LastName = "Lee", .GroupName = "Friends"}}
        c.PropertyList.Add(New PropertyDTO With {.NdProperty = 3, .LabelText = "_$!<Mobile>!$_", .Value = mobile})
        Return c
    End Function

    <Fact>
    Public Sub OutlookContacts_SaveReportsProgressAndConflicts_AndLoadBack()
        ' The path is unique per run, so the store starts empty except for the XML written on the
        ' next line.
        Environment.SetEnvironmentVariable("SELMEVIO_OUTLOOK", Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xml"))
        ' A distribution list in the group's folder is neither matched nor loaded.
        File.WriteAllText(Environment.GetEnvironmentVariable("SELMEVIO_OUTLOOK"), "<Outlook><Folder Name=""Contacts"" Type=""10""><Folder Name=""Friends"" Type=""10""><Item Class=""DistListItem""><DLName>Team</DLName></Item></Folder></Folder></Outlook>")
        Dim progress As New List(Of Integer)
        Dim first As New OutLookSyncHelper
        AddHandler first.OnProgress, Sub(s, e) progress.Add(e.Current)
        first.SaveOutlookContacts(New List(Of ContactDTO) From {Contact("Ann", "555"), Contact("Bob", "777")})
        ' One progress event per contact, with Current counting from 1, so two contacts give
        ' exactly {1, 2}.
        Assert.Equal({1, 2}, progress)

        ' Saving Ann again asks what to do; covering her keeps one Ann with the new number.
        Dim conflicts As Integer = 0
        Dim second As New OutLookSyncHelper
        AddHandler second.OnDataConflict, Sub(s, e)
                                               conflicts += 1
                                               ' TagData carries the contact already stored (555),
                                               ' not the incoming one (666).
                                               Assert.Equal("555", e.TagData.PropertyList.Find(Function(p) p.NdProperty = 3).Value)
                                               e.HandleType = ConflictHandleType.CoverOne
                                           End Sub
        second.SaveOutlookContacts(New List(Of ContactDTO) From {Contact("Ann", "666")})
        Assert.Equal(1, conflicts)

        Dim loaded As List(Of ContactDTO) = New OutLookSyncHelper().LoadOutlookContacts()
        ' Ann replaced in place plus Bob gives 2; covering must not add a second Ann.
        Assert.Equal(2, loaded.Count)
        Dim ann As ContactDTO = loaded.Find(Function(c) c.Person.FirstName = "Ann")
        Assert.Equal("Friends", ann.Person.GroupName)
        Assert.Equal("666", ann.PropertyList.Find(Function(p) p.NdProperty = 3).Value)
    End Sub

    <Fact>
    Public Sub OutlookContacts_ConflictChoices_CreateNewSkipAndDoNotBother()
        Environment.SetEnvironmentVariable("SELMEVIO_OUTLOOK", Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xml"))
        Call New OutLookSyncHelper().SaveOutlookContacts(New List(Of ContactDTO) From {Contact("Ann", "555")})

        ' CreateNew with DoNotBother: asked once, then the same choice for the next Ann.
        Dim asked As Integer = 0
        Dim keep As New OutLookSyncHelper
        AddHandler keep.OnDataConflict, Sub(s, e)
                                             asked += 1
                                             e.HandleType = ConflictHandleType.CreateNew
                                             e.DoNotBother = True
                                         End Sub
        ' Only the first Ann asks. DoNotBother makes the second Ann reuse CreateNew, so asked
        ' stays 1 while both 666 and 777 are added.
        keep.SaveOutlookContacts(New List(Of ContactDTO) From {Contact("Ann", "666"), Contact("Ann", "777")})
        Assert.Equal(1, asked)

        ' A handler that leaves SkipOne is offered every match and nothing is written.
        asked = 0
        Dim skip As New OutLookSyncHelper
        ' The handler sets nothing, so HandleType keeps its default.
        AddHandler skip.OnDataConflict, Sub(s, e) asked += 1
        skip.SaveOutlookContacts(New List(Of ContactDTO) From {Contact("Ann", "888")})
        ' The store now holds three Anns (555 from the first save, 666 and 777 from CreateNew), so
        ' one incoming Ann is offered three matches.
        Assert.Equal(3, asked)

        Dim numbers As New List(Of String)
        For Each c As ContactDTO In New OutLookSyncHelper().LoadOutlookContacts()
            numbers.Add(c.PropertyList.Find(Function(p) p.NdProperty = 3).Value)
        Next
        numbers.Sort()
        ' Sorting makes the check independent of load order; 888 is absent because every match was
        ' skipped.
        Assert.Equal({"555", "666", "777"}, numbers)
    End Sub

    <Fact>
    Public Sub OutlookContacts_NoDateStaysUnset_AndResavingKeepsTheNotes()
        Environment.SetEnvironmentVariable("SELMEVIO_OUTLOOK", Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xml"))
        Dim ann As ContactDTO = Contact("Ann", "555")
        ' The value is the date's ToString in the current culture, and CDate below reads it back
        ' in that same culture.
        ann.PropertyList.Add(New PropertyDTO With {.NdProperty = 12, .LabelText = "_$!<Anniversary>!$_", .Value = #5/20/2001#.ToString})
        Call New OutLookSyncHelper().SaveOutlookContacts(New List(Of ContactDTO) From {ann, Contact("Bob", "777")})

        ' Outlook's "no date" (4501-01-01) gives no birthday and no anniversary, in any culture.
        Dim loaded As List(Of ContactDTO) = New OutLookSyncHelper().LoadOutlookContacts()
        Dim bob As ContactDTO = loaded.Find(Function(c) c.Person.FirstName = "Bob")
        ' Bob was saved with no birthday, so the stored date stays at the "no date" value and must
        ' load as Nothing.
        Assert.Null(bob.Person.Birthday)
        Assert.DoesNotContain(bob.PropertyList, Function(p) p.NdProperty = 12)
        Dim anniversary As PropertyDTO = loaded.Find(Function(c) c.Person.FirstName = "Ann").PropertyList.Find(Function(p) p.NdProperty = 12)
        Assert.Equal(#5/20/2001#, CDate(anniversary.Value))

        ' Covering each contact with itself as loaded leaves every note as it was.
        Dim again As New OutLookSyncHelper
        AddHandler again.OnDataConflict, Sub(s, e)
                                              ' The stored contact handed to the handler must also
                                              ' carry no birthday.
                                              Assert.Null(e.TagData.Person.Birthday)
                                              e.HandleType = ConflictHandleType.CoverOne
                                          End Sub
        ' Each loaded contact matches itself in the store, so every one raises a conflict and is
        ' covered.
        again.SaveOutlookContacts(loaded)
        For Each c As ContactDTO In New OutLookSyncHelper().LoadOutlookContacts()
            ' Contacts are paired by first name, since Ann and Bob are unique here.
            Assert.Equal(loaded.Find(Function(l) l.Person.FirstName = c.Person.FirstName).Person.Note, c.Person.Note)
        Next
    End Sub

    <Fact>
    Public Sub CreateShortCut_PutsALinkToTheProgramOnTheDesktop()
        Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Dim link As String = Path.Combine(desktop, "selmevio test.lnk")
        ' This records whether the desktop existed beforehand, so the Finally block removes only a
        ' folder that the call itself had to create.
        Dim madeDesktop As Boolean = Not Directory.Exists(desktop)
        Try
            ' The paths are Unix-style, and the link is then read as plain text with TargetPath=
            ' and WorkingDirectory= lines.
            Assert.True(Util.CreateShortCut("selmevio test", "/opt/suite/iPhone PC Suite.exe", "/opt/suite"))
            Dim text As String = File.ReadAllText(link)
            Assert.Contains("TargetPath=/opt/suite/iPhone PC Suite.exe", text)
            Assert.Contains("WorkingDirectory=/opt/suite", text)
        Finally
            File.Delete(link)
            If madeDesktop AndAlso Directory.Exists(desktop) Then Directory.Delete(desktop, True)
        End Try
    End Sub

End Class
