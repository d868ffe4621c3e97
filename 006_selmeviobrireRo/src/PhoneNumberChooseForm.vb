''' <summary>
''' Lets the user pick phone numbers from a connected phone's address book and returns them as one
''' comma-joined string through Numbers. The caller sets Numbers before showing the form.
''' InitControls builds both lists and calls CreateConnection, which copies the phone's address-book
''' SQLite file into the temp folder, opens it, and fills the contact list through LoadList. On that
''' first fill, contacts whose numbers already appear in Numbers are copied into the chosen list.
''' Add, remove and double-click move items between the two lists, and OK rebuilds Numbers from the
''' chosen list. The SQLite connection is shared by every query and is closed when the form closes.
''' </summary>
Public Class PhoneNumberChooseForm
    Inherits brataNo.GuiBaseForm

#Region "property"
    ''' <summary>
    ''' Sort order toggled by btn_Sort; starting at False means the first load orders and groups
    ''' contacts by LastSort.
    ''' </summary>
    Private mblnSort As Boolean = False
    ''' <summary>
    ''' Comma-joined numbers: on entry it marks which contacts start out chosen, and after OK it
    ''' holds the user's final choice.
    ''' </summary>
    Private mstrNumbers As String = ""
    ''' <summary>
    ''' Local copy of the phone's address-book database; CreateConnection downloads it only when no
    ''' file exists at this path yet.
    ''' </summary>
    Private mstrAddressTempDB As String = PublicModule.gstrTempFolder & "AddressBook.sqlitedb"
    ''' <summary>
    ''' Opened in CreateConnection, used by every GetABPersonName query, and released in
    ''' FormClosing.
    ''' </summary>
    Private mcnnSQLite As Finisar.SQLite.SQLiteConnection = Nothing
    Private MyiPhone As iPhone.iPhoneInterface
    Private iResource As brataNo.Resource
#End Region

#Region "loading"

    Public Sub New(ByVal MyiPhone As iPhone.iPhoneInterface, ByVal iResource As brataNo.Resource)
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.MyiPhone = MyiPhone
        Me.iResource = iResource
        ' Runs before any download, so the temp folder should be in place when CreateConnection
        ' writes the database copy there.
        PublicModule.CheckFolder()
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub btn_minimize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_minimize.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Protected Overrides Sub SetInterface()
        MyBase.SetInterface()
        ''从资源文件获取相应字符串
        Me.btn_OK.LabelText = iResource.GetString("SMS.Button.Confirm")
        Me.btn_Cancel.LabelText = iResource.GetString("SMS.Button.Abort")
        Me.btn_add.LabelText = iResource.GetString("SMS.Button.Add")
        Me.btn_remove.LabelText = iResource.GetString("SMS.Button.Remove")
        Me.btn_Sort.Text = iResource.GetString("SMS.Button.Sort")
        Me.Text = iResource.GetString("PhoneNumberChoose")
    End Sub

    Protected Overrides Sub InitControls()
        ' The wait message stays up during the phone check, the possible download and the first
        ' list fill, which can all be slow.
        Dim tempWaitForm As brataNo.WaitForm = New brataNo.WaitForm
        tempWaitForm.ShowAndSetText(iResource.GetString("Wait.Connect"))

        With Me.lvwList
            .Columns.Clear()
            .View = View.Details
            .GridLines = True
            .FullRowSelect = True
            .HideSelection = False
            .MultiSelect = True
            .LabelEdit = False
            .SmallImageList = ImageList1
            .HeaderStyle = ColumnHeaderStyle.Clickable
            ' Both list views get the same name and number columns, because items are cloned from
            ' one to the other and keep their sub-item layout.
            .Columns.Add(iResource.GetString("SMS.ListColumn.Calendar"), 90)
            .Columns.Add(iResource.GetString("SMS.ListColumn.Tel"), 110)
        End With

        With Me.lvwSelect
            .Columns.Clear()
            .View = View.Details
            .GridLines = True
            .FullRowSelect = True
            .HideSelection = False
            .MultiSelect = True
            .LabelEdit = False
            .SmallImageList = ImageList1
            .HeaderStyle = ColumnHeaderStyle.Clickable
            .Columns.Add(iResource.GetString("SMS.ListColumn.Calendar"), 90)
            .Columns.Add(iResource.GetString("SMS.ListColumn.Tel"), 110)
        End With

        ' With no phone or a failed download, the form hides and closes instead of showing empty
        ' lists; the wait form is still closed after this.
        If Not CreateConnection() Then
            Me.Hide()
            Me.Close()
        End If

        tempWaitForm.Close()
    End Sub

    Private Function CreateConnection() As Boolean
        If MyiPhone.IsConnected Then
            ' An existing temp copy is reused without downloading again, so later openings read
            ' the same file.
            If Not My.Computer.FileSystem.FileExists(mstrAddressTempDB) Then
                If Not MyiPhone.DownFromPhone(MyiPhone.CommonFile.AddressBook_DB, mstrAddressTempDB) Then
                    Return False
                End If
            End If
            Dim connectionString As String = "Data Source=" & mstrAddressTempDB & ";Version=3"
            mcnnSQLite = brataNo.SQLiteClass.GetSQLiteConnection(connectionString)
            LoadList(mblnSort)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Rebuilds lvwList grouped by the first letter of the sort field. The name is built in
    ''' matching order: "First Middle Last" when sorting by FirstSort, otherwise "Last Middle
    ''' First".
    ''' </summary>
    Private Sub LoadList(Optional ByVal orderbyFirstSort As Boolean = True)
        Dim tblName As System.Data.DataTable
        Dim struIDName As PairObject
        Dim kvp As KeyValuePair(Of Integer, PairObject)
        Dim listItem As ListViewItem
        Dim fName As String = String.Empty
        Dim lName As String = String.Empty
        Dim Last As String = String.Empty
        Dim middle As String = String.Empty
        Dim first As String = String.Empty
        Dim key As String = String.Empty
        Dim firstSort As String = String.Empty
        Dim partialName As String = String.Empty
        Dim listGroup As New Dictionary(Of String, List(Of KeyValuePair(Of Integer, PairObject)))
        listGroup.Clear()
        ' Bucket "~" collects every contact whose sort field is empty or doesn't start with A–Z;
        ' the letters A to Z follow it.
        listGroup.Add("~", New List(Of KeyValuePair(Of Integer, PairObject)))
        For i As Integer = Asc("A") To Asc("Z")
            listGroup.Add(Chr(i), New List(Of KeyValuePair(Of Integer, PairObject)))
        Next

        ' Only the first load picks the contacts of Numbers; a re-sort leaves the chosen list as it is.
        Dim blnFirstLoad As Boolean = Me.lvwList.Items.Count = 0
        Me.lvwList.Items.Clear()
        firstSort = ""
        lName = ""
        fName = ""
        Last = ""
        middle = ""
        first = ""
        key = ""
        partialName = ""
        tblName = GetABPersonName(orderbyFirstSort)

        ' The query returns one row per matching number, so a contact with two numbers gives two
        ' list items that share one ROWID.
        For Each dr As System.Data.DataRow In tblName.Rows
            firstSort = dr("FirstSort").ToString.Trim
            lName = dr("LastSort").ToString.Trim
            Last = dr("Last").ToString.Trim
            middle = dr("Middle").ToString.Trim
            first = dr("First").ToString.Trim
            key = "~"
            ' The swap keeps the grouping letter and the leading name part from the same field,
            ' e.g. Last="Lee", First="Ann" sorted by last name gives key "L" and name "Lee Ann".
            If orderbyFirstSort Then
                key = GetFirstChar(firstSort)
                fName = first
                lName = Last
            Else
                key = GetFirstChar(lName)
                fName = Last
                lName = first
            End If
            ' Empty parts are skipped, but a missing leading part still leaves a leading space,
            ' e.g. only Last="Lee" while sorting by first name gives " Lee".
            partialName = String.Empty
            If fName <> String.Empty Then
                partialName += fName
            End If
            If middle <> String.Empty Then
                partialName += " " + middle
            End If
            If lName <> String.Empty Then
                partialName += " " + lName
            End If

            Dim rowID As Integer = Convert.ToInt32(dr("ROWID"))
            struIDName = New PairObject(partialName, (dr("value").ToString.Trim()))
            kvp = New KeyValuePair(Of Integer, PairObject)(rowID, struIDName)
            ' The lookup cannot miss, because GetFirstChar only returns "~" or an upper-case A–Z
            ' letter, and every one of those has a bucket.
            listGroup(key.ToUpper).Add(kvp)

        Next

        Dim listKey As New List(Of String)
        ' A group is added for every bucket, including empty ones, and items are added bucket by
        ' bucket so each group keeps the query's sort order.
        For Each key In listGroup.Keys
            If Not listKey.Contains(key) Then
                listKey.Add(key)
                lvwList.Groups.Add(key, key)
            End If
            For i As Integer = 0 To listGroup.Item(key).Count - 1
                listItem = lvwList.Items.Add(listGroup.Item(key).Item(i).Value.Name, 0)
                ' The Tag holds the contact's ROWID, not the number; the number is in sub-item 1,
                ' which btn_OK_Click reads.
                listItem.Tag = listGroup.Item(key).Item(i).Key  ' Id
                listItem.SubItems.Add(listGroup.Item(key).Item(i).Value.Number)    ' number
                listItem.Group = lvwList.Groups(key)
                Dim str As String = NumberFormat(listGroup.Item(key).Item(i).Value.Number).Trim
                ' The Length check matters because IndexOf of an empty string returns 0, which
                ' would select every contact without a number. The match is a plain substring test
                ' against the whole comma-joined string.
                If blnFirstLoad AndAlso (mstrNumbers.IndexOf(str) >= 0 AndAlso str.Length > 0) Then
                    lvwSelect.Items.Add(listItem.Clone)
                End If
            Next
        Next
    End Sub
#End Region

    Public Property Numbers() As String
        Get
            Return mstrNumbers
        End Get
        Set(ByVal value As String)
            mstrNumbers = value
        End Set
    End Property

#Region "sort searth"

    Private Sub btn_Sort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Sort.Click
        mblnSort = Not mblnSort
        LoadList(mblnSort)
    End Sub

    Public Function GetABPersonName(ByVal orderbyFirstSort As Boolean) As System.Data.DataTable
        Dim errMsg As String = String.Empty
        Dim SQLString As String = String.Empty
        SQLString = "SELECT ROWID,Last,Middle,First,FirstSort,LastSort,abmultivalue.value From ABPerson left join abmultivalue" &
                     " on abperson.rowid=abmultivalue.record_id where abmultivalue.property=3"
        ' The ORDER BY column matches the field LoadList groups on, so the items inside each
        ' letter group come out sorted.
        SQLString += " ORDER BY " & IIf(orderbyFirstSort, "firstsort", "lastsort")

        Dim dt As System.Data.DataTable = brataNo.SQLiteClass.ExecuteSQL(SQLString, mcnnSQLite, errMsg)
        ' A query error is thrown instead of returning an empty table, so callers never get a
        ' partial list without knowing.
        If errMsg <> String.Empty Then
            Throw New Exception(errMsg)
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Returns the upper-cased first character only if it is in A–Z. For example "bob" gives "B",
    ''' while "3com" or "" gives "~".
    ''' </summary>
    Private Function GetFirstChar(ByVal s As String) As String
        If String.IsNullOrEmpty(s) Then Return "~"
        Dim str As String = s.Substring(0, 1).ToUpper()
        Dim ch As Char = str.ToCharArray()(0)
        If (ch >= "A" AndAlso ch <= "Z") Then
            Return str
        Else
            Return "~"
        End If
    End Function

    Private Sub txt_Search_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Search.TextChanged
        ' FindItemWithText matches items whose text begins with the search text. The fallback
        ' below runs only when nothing matches that way.
        Dim listItem As ListViewItem = Me.lvwList.FindItemWithText(Me.txt_Search.Text)
        Me.lvwList.SelectedItems.Clear()
        If listItem Is Nothing Then
            For Each obj As Object In lvwList.Items
                ' Spaces are removed and the name is passed through MakeSpellCode before the
                ' lower-case prefix test, so the typed text is compared with that code as well as
                ' the plain name.
                Dim s As String = brataNo.SpellClass.MakeSpellCode(CType(obj, ListViewItem).Text.Replace(" ", ""), brataNo.SpellOptions.All).ToLower
                If s.StartsWith(Me.txt_Search.Text.ToLower) Then
                    listItem = CType(obj, ListViewItem)
                    Exit For
                End If
            Next
        End If
        If Not listItem Is Nothing Then
            listItem.Selected = True
            listItem.EnsureVisible()
        End If
    End Sub
#End Region

#Region "btn Func"

    Private Sub btn_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_add.Click
        For Each listItem As ListViewItem In lvwList.SelectedItems
            ' Clones are added, so the chosen list holds its own items, and removing one leaves
            ' the contact list unchanged.
            lvwSelect.Items.Add(listItem.Clone)
        Next

    End Sub

    Private Sub btn_remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_remove.Click
        For Each listItem As ListViewItem In lvwSelect.SelectedItems
            listItem.Remove()
        Next
    End Sub

    Private Sub lvwList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwList.DoubleClick
        Me.btn_add_Click(Me.btn_add, New System.EventArgs)
    End Sub

    Private Sub lvwSelect_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwSelect.DoubleClick
        Me.btn_remove_Click(Me.btn_remove, New System.EventArgs)
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        mstrNumbers = ""
        For Each listItem As ListViewItem In lvwSelect.Items
            ' Joins sub-item 1, the number, with a trailing comma that the Trim below removes. For
            ' example "111" and "222" give "111,222,", then "111,222"; an empty list gives "".
            mstrNumbers += listItem.SubItems(1).Text & ","
        Next
        mstrNumbers = NumberFormat(mstrNumbers.Trim(","c))
        ' Setting DialogResult tells the caller to read Numbers; Cancel leaves Numbers as it was
        ' before the form opened.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub PhoneNumberChooseForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The connection is closed only if it was opened, so closing after a failed
        ' CreateConnection does nothing here.
        If Not mcnnSQLite Is Nothing AndAlso mcnnSQLite.State = ConnectionState.Open Then
            mcnnSQLite.Close()
            mcnnSQLite.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Holds the display name and number of one query row; LoadList keeps it beside the contact's
    ''' ROWID in a KeyValuePair.
    ''' </summary>
    Private Structure PairObject
        Public Name As String
        Public Number As String
        Public Sub New(ByVal name As String, ByVal num As String)
            Me.Name = name
            Me.Number = num
        End Sub
    End Structure
#End Region

End Class
