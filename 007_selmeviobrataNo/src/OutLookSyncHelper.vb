''' <summary>
''' Reads Outlook contacts into ContactDTO objects and writes ContactDTO objects back as Outlook
''' contacts, using late-bound COM calls on the Outlook application. The constructor opens the MAPI
''' namespace and keeps the default contacts folder, which is the root for both reading and saving.
''' Reading walks that folder and every subfolder depth-first. Each contact item becomes a person
''' record plus labelled property and address entries, and oLabelToiLabel normalises the labels.
''' Saving maps each DTO's group name to a folder, creating it if missing, and looks for contacts
''' with the same name. It asks the caller through OnDataConflict how to handle each match, copies
''' the DTO into the chosen item, and reports progress through OnProgress.
''' </summary>
Public Class OutLookSyncHelper


	''' <summary>
	''' The Outlook application object. All access goes through Object, so member names are resolved
	''' at run time, and a misspelt one fails only when that line runs.
	''' </summary>
	Private mOutlookApp As Object = Nothing
	Private outlookNamespace As Object = Nothing
	''' <summary>
	''' Despite the plural name, this holds the single default contacts folder. Reading and saving
	''' both start from it, and new group folders are created directly under it.
	''' </summary>
	Private contactFolders As Object = Nothing

	Public Sub New()
		' The Nothing checks below stop construction with an exception, so no other method ever
		' runs with these fields unset.
		mOutlookApp = CreateObject("Outlook.Application")
		If mOutlookApp IsNot Nothing Then
			outlookNamespace = mOutlookApp.GetNamespace("mapi")
		Else
			Throw New NullReferenceException("不能创建Outlook对象.")
		End If

		If outlookNamespace IsNot Nothing Then
			contactFolders = outlookNamespace.GetDefaultFolder(OlDefaultFolders.olFolderContacts)
		Else
			Throw New NullReferenceException("不能创建outlookNamespace对象.")
		End If

	End Sub


	''' <summary>
	''' Returns a new list on each call. A contacts tree with no contact items gives an empty list,
	''' not Nothing.
	''' </summary>
	Public Function LoadOutlookContacts() As List(Of ContactDTO)
		Dim dtolist As New List(Of ContactDTO)
		LoadFolders(contactFolders, dtolist)
		Return dtolist
	End Function

	''' <summary>
	''' This overload is chosen when the second argument is a List(Of ContactDTO); the other
	''' LoadFolders collects folder objects instead. A folder's own items are read before its
	''' subfolders, so contacts come out in depth-first pre-order.
	''' </summary>
	Private Sub LoadFolders(ByVal folder As Object, ByVal dtolist As List(Of ContactDTO))
		If folder IsNot Nothing Then
			LoadContact(folder, dtolist)
			If folder.Folders.Count > 0 Then
				' Outlook collections are 1-based, so the loop runs from 1 to Count inclusive.
				For j As Integer = 1 To folder.Folders.Count
					LoadFolders(folder.Folders(j), dtolist)
				Next
			End If
		End If
	End Sub

	''' <summary>
	''' Appends one ContactDTO per contact item in this folder only; LoadFolders handles the
	''' subfolders. ConvertToDTO repeats this mapping for a single item, so a change here must be
	''' made there too, or conflict views will differ from loaded data.
	''' </summary>
	Private Sub LoadContact(ByVal folder As Object, ByVal dtoList As List(Of ContactDTO))

		If folder.Items.Count = 0 Then
			Return
		End If
		For c As Integer = 1 To folder.Items.Count
			' Created before the class test, so for a skipped item it is simply discarded.
			Dim con As New ContactDTO

			Dim oItem As Object = folder.Items(c)
			' Only contacts (Outlook's class 40) are read; a distribution list has none of their fields.
			If oItem.[Class] <> 40 Then Continue For

			Dim cp As New PersonDTO
			' The folder name becomes the group name, which SaveOutlookContacts uses to pick or
			' create the target folder. For contacts in the root, this is the root's own name,
			' which GetFolder matches back to the root.
			cp.GroupName = folder.Name
			cp.LastName = oItem.LastName
			cp.MiddleName = oItem.MiddleName
			cp.FirstName = oItem.FirstName
			cp.NickName = oItem.NickName
			cp.Suffix = oItem.Suffix
			cp.Prefix = oItem.Title
			cp.Organization = oItem.CompanyName
			cp.Department = oItem.Department
			cp.JobTitle = oItem.JobTitle
			cp.Note = oItem.Body
			' Outlook reports an unset date as 1 January 4501, and the birthday is then left unset.
			' The anniversary check below works the same way.
			If oItem.Birthday <> #1/1/4501# Then
				cp.Birthday = oItem.Birthday
			End If
			cp.CreationTime = oItem.CreationTime
			cp.LastModificationTime = oItem.LastModificationTime
			con.Person = cp

			'Property
			'12
			If oItem.Anniversary <> #1/1/4501# Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 12
				pp.LabelText = Me.oLabelToiLabel("Anniversary")
				' Stored as text in the current culture's date format. SaveOutlookContacts parses
				' it back with Convert.ToDateTime, so both sides must run under compatible
				' cultures.
				pp.Value = oItem.Anniversary.ToString
				con.PropertyList.Add(pp)
			End If


			'3
			If Not String.IsNullOrEmpty(oItem.AssistantTelephoneNumber) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 3
				pp.LabelText = Me.oLabelToiLabel("AssistantTelephoneNumber")
				pp.Value = oItem.AssistantTelephoneNumber
				con.PropertyList.Add(pp)
			End If
			If Not String.IsNullOrEmpty(oItem.BusinessFaxNumber) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 3
				pp.LabelText = Me.oLabelToiLabel("BusinessFaxNumber")
				pp.Value = oItem.BusinessFaxNumber
				con.PropertyList.Add(pp)
			End If

			' Business2 is added before BusinessTelephoneNumber, and both get the Work label. On
			' save, both are written to BusinessTelephoneNumber in list order, so that field ends
			' up holding the BusinessTelephoneNumber value.
			If Not String.IsNullOrEmpty(oItem.Business2TelephoneNumber) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 3
				pp.LabelText = Me.oLabelToiLabel("Business2TelephoneNumber")
				pp.Value = oItem.Business2TelephoneNumber
				con.PropertyList.Add(pp)
			End If


			If Not String.IsNullOrEmpty(oItem.BusinessTelephoneNumber) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 3
				pp.LabelText = Me.oLabelToiLabel("BusinessTelephoneNumber")
				pp.Value = oItem.BusinessTelephoneNumber
				con.PropertyList.Add(pp)
			End If

			If Not String.IsNullOrEmpty(oItem.CallbackTelephoneNumber) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 3
				pp.LabelText = Me.oLabelToiLabel("CallbackTelephoneNumber")
				pp.Value = oItem.CallbackTelephoneNumber
				con.PropertyList.Add(pp)
			End If
			If Not String.IsNullOrEmpty(oItem.CarTelephoneNumber) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 3
				pp.LabelText = Me.oLabelToiLabel("CarTelephoneNumber")
				pp.Value = oItem.CarTelephoneNumber
				con.PropertyList.Add(pp)
			End If
			' Home2 shares the Home label with HomeTelephoneNumber and is added first. On save,
			' HomeTelephoneNumber therefore ends up holding the HomeTelephoneNumber value.
			If Not String.IsNullOrEmpty(oItem.Home2TelephoneNumber) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 3
				pp.LabelText = Me.oLabelToiLabel("Home2TelephoneNumber")
				pp.Value = oItem.Home2TelephoneNumber
				con.PropertyList.Add(pp)
			End If
			If Not String.IsNullOrEmpty(oItem.HomeFaxNumber) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 3
				pp.LabelText = Me.oLabelToiLabel("HomeFaxNumber")
				pp.Value = oItem.HomeFaxNumber
				con.PropertyList.Add(pp)
			End If
			If Not String.IsNullOrEmpty(oItem.HomeTelephoneNumber) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 3
				pp.LabelText = Me.oLabelToiLabel("HomeTelephoneNumber")
				pp.Value = oItem.HomeTelephoneNumber
				con.PropertyList.Add(pp)
			End If
			If Not String.IsNullOrEmpty(oItem.ISDNNumber) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 3
				pp.LabelText = Me.oLabelToiLabel("ISDNNumber")
				pp.Value = oItem.ISDNNumber
				con.PropertyList.Add(pp)
			End If
			If Not String.IsNullOrEmpty(oItem.MobileTelephoneNumber) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 3
				pp.LabelText = Me.oLabelToiLabel("MobileTelephoneNumber")
				pp.Value = oItem.MobileTelephoneNumber
				con.PropertyList.Add(pp)
			End If

			If Not String.IsNullOrEmpty(oItem.OtherFaxNumber) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 3
				pp.LabelText = Me.oLabelToiLabel("OtherFaxNumber")
				pp.Value = oItem.OtherFaxNumber
				con.PropertyList.Add(pp)
			End If

			If Not String.IsNullOrEmpty(oItem.PagerNumber) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 3
				pp.LabelText = Me.oLabelToiLabel("PagerNumber")
				pp.Value = oItem.PagerNumber
				con.PropertyList.Add(pp)
			End If

			If Not String.IsNullOrEmpty(oItem.PrimaryTelephoneNumber) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 3
				pp.LabelText = Me.oLabelToiLabel("PrimaryTelephoneNumber")
				pp.Value = oItem.PrimaryTelephoneNumber
				con.PropertyList.Add(pp)
			End If
			If Not String.IsNullOrEmpty(oItem.RadioTelephoneNumber) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 3
				pp.LabelText = Me.oLabelToiLabel("RadioTelephoneNumber")
				pp.Value = oItem.RadioTelephoneNumber
				con.PropertyList.Add(pp)
			End If

			If Not String.IsNullOrEmpty(oItem.TelexNumber) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 3
				pp.LabelText = Me.oLabelToiLabel("TelexNumber")
				pp.Value = oItem.TelexNumber
				con.PropertyList.Add(pp)
			End If
			If Not String.IsNullOrEmpty(oItem.TTYTDDTelephoneNumber) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 3
				pp.LabelText = Me.oLabelToiLabel("TTYTDDTelephoneNumber")
				pp.Value = oItem.TTYTDDTelephoneNumber
				con.PropertyList.Add(pp)
			End If
			'4
			If Not String.IsNullOrEmpty(oItem.Email1Address) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 4
				' The trailing space in the key is removed by Trim in oLabelToiLabel, so the key
				' still matches Email1Address and yields the Main label.
				pp.LabelText = Me.oLabelToiLabel("Email1Address ")
				pp.Value = oItem.Email1Address
				con.PropertyList.Add(pp)
			End If
			If Not String.IsNullOrEmpty(oItem.Email2Address) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 4
				' Email2 and Email3 both get the Other label, and on save an Other email goes to
				' Email3Address. A loaded Email2Address therefore comes back as Email3Address, and
				' when both exist the Email3 value, added later, is the one left there.
				pp.LabelText = Me.oLabelToiLabel("Email2Address ")
				pp.Value = oItem.Email2Address
				con.PropertyList.Add(pp)
			End If
			If Not String.IsNullOrEmpty(oItem.Email3Address) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 4
				pp.LabelText = Me.oLabelToiLabel("Email3Address ")
				pp.Value = oItem.Email3Address
				con.PropertyList.Add(pp)
			End If

			'netWork
			'22
			If Not String.IsNullOrEmpty(oItem.InternetFreeBusyAddress) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 22
				pp.LabelText = Me.oLabelToiLabel("InternetFreeBusyAddress ")
				pp.Value = oItem.InternetFreeBusyAddress
				con.PropertyList.Add(pp)
			End If

			If Not String.IsNullOrEmpty(oItem.BusinessHomePage) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 22
				pp.LabelText = Me.oLabelToiLabel("BusinessHomePage ")
				pp.Value = oItem.BusinessHomePage
				con.PropertyList.Add(pp)
			End If

			' WebPage is taken only when BusinessHomePage is empty, and both get the HomePage
			' label. So at most one HomePage entry is produced, and on save it fills both web
			' fields.
			If Not String.IsNullOrEmpty(oItem.WebPage) Then
				If String.IsNullOrEmpty(oItem.BusinessHomePage) Then
					Dim pp As New PropertyDTO
					pp.NdProperty = 22
					pp.LabelText = Me.oLabelToiLabel("WebPage ")
					pp.Value = oItem.WebPage
					con.PropertyList.Add(pp)
				End If
			End If

			' The nested checks skip the block only when all five parts are empty. If any one is
			' set, for example only the city, an address is added with the other parts as Outlook
			' returns them.
			If String.IsNullOrEmpty(oItem.BusinessAddressCity) Then
				If String.IsNullOrEmpty(oItem.BusinessAddressCountry) Then
					If String.IsNullOrEmpty(oItem.BusinessAddressPostalCode) Then
						If String.IsNullOrEmpty(oItem.BusinessAddressState) Then
							If String.IsNullOrEmpty(oItem.BusinessAddressStreet) Then
								GoTo jNext
							End If
						End If
					End If
				End If
			End If
			Dim p As New AddressDTO
			p.NdProperty = 5
			p.LabelText = Me.oLabelToiLabel("Business")
			p.City = oItem.BusinessAddressCity
			p.Country = oItem.BusinessAddressCountry
			p.Zip = oItem.BusinessAddressPostalCode
			p.State = oItem.BusinessAddressState
			p.Street = oItem.BusinessAddressStreet
			con.AddressList.Add(p)
jNext:
			If String.IsNullOrEmpty(oItem.HomeAddressCity) Then
				If String.IsNullOrEmpty(oItem.HomeAddressCountry) Then
					If String.IsNullOrEmpty(oItem.HomeAddressPostalCode) Then
						If String.IsNullOrEmpty(oItem.HomeAddressState) Then
							If String.IsNullOrEmpty(oItem.HomeAddressStreet) Then
								GoTo jMyNext
							End If
						End If
					End If
				End If
			End If
			Dim pHome As New AddressDTO
			pHome.NdProperty = 5
			pHome.LabelText = Me.oLabelToiLabel("Home")
			pHome.City = oItem.HomeAddressCity
			pHome.Country = oItem.HomeAddressCountry
			pHome.Zip = oItem.HomeAddressPostalCode
			pHome.State = oItem.HomeAddressState
			pHome.Street = oItem.HomeAddressStreet
			con.AddressList.Add(pHome)
jMyNext:
			If String.IsNullOrEmpty(oItem.OtherAddressCity) Then
				If String.IsNullOrEmpty(oItem.OtherAddressCountry) Then
					If String.IsNullOrEmpty(oItem.OtherAddressPostalCode) Then
						If String.IsNullOrEmpty(oItem.OtherAddressState) Then
							If String.IsNullOrEmpty(oItem.OtherAddressStreet) Then
								GoTo jMyNextMyNext
							End If
						End If
					End If
				End If
			End If
			Dim pOther As New AddressDTO
			pOther.NdProperty = 5
			pOther.LabelText = Me.oLabelToiLabel("Other")
			pOther.City = oItem.OtherAddressCity
			pOther.Country = oItem.OtherAddressCountry
			pOther.Zip = oItem.OtherAddressPostalCode
			pOther.State = oItem.OtherAddressState
			pOther.Street = oItem.OtherAddressStreet
			con.AddressList.Add(pOther)
jMyNextMyNext:
			dtoList.Add(con)
		Next


	End Sub

	''' <summary>
	''' Maps Outlook field names, and the address kinds Business, Home and Other, to the label
	''' tokens stored in the DTOs. Several keys share a token, so the save side cannot tell them
	''' apart. Any unknown key falls to the Other token.
	''' </summary>
	Private Function oLabelToiLabel(ByVal oLabel As String) As String
		Dim iLabel As String = oLabel
		' Trim lets callers pass keys with trailing spaces, as the email and web-page calls do.
		Select Case Trim(oLabel)
			Case "HomeTelephoneNumber", "Home2TelephoneNumber"
				iLabel = "_$!<Home>!$_"
			Case "OtherTelephoneNumber"
				iLabel = "_$!<Other>!$_"
			Case "MobileTelephoneNumber"
				iLabel = "_$!<Mobile>!$_"
			Case "BusinessFaxNumber"
				iLabel = "_$!<WorkFAX>!$_"
			Case "PagerNumber"
				iLabel = "_$!<Pager>!$_"
			Case "BusinessTelephoneNumber", "Business2TelephoneNumber"
				iLabel = "_$!<Work>!$_"
			Case "HomeFaxNumber"
				iLabel = "_$!<HomeFAX>!$_"
			Case "PrimaryTelephoneNumber"
				iLabel = "_$!<Main>!$_"
			Case "Email1Address"
				iLabel = "_$!<Main>!$_"
			Case "Email2Address", "Email3Address"
				iLabel = "_$!<Other>!$_"
			Case "Anniversary"
				iLabel = "_$!<Anniversary>!$_"
			Case "WebPage", "BusinessHomePage"
				iLabel = "_$!<HomePage>!$_"
			Case "Business"
				iLabel = "_$!<Work>!$_"
			Case "Home"
				iLabel = "_$!<Home>!$_"
			Case "Other"
				iLabel = "_$!<Other>!$_"
			Case Else
				iLabel = "_$!<Other>!$_"

		End Select

		Return iLabel
	End Function

	''' <summary>
	''' Raised once per existing match while DoNotBother is False. The handler sets HandleType and
	''' may replace SrcData, and the same args object is reused for the whole save.
	''' </summary>
	Public Event OnDataConflict As EventHandler(Of DataConflictEventArgs)
	''' <summary>
	''' Raised after each contact that is actually saved, with the running count and the list total.
	''' Skipped contacts raise nothing, so the final count can stay below the total.
	''' </summary>
	Public Event OnProgress As EventHandler(Of CommonProgressEventArgs)
	''' <summary>
	''' A Nothing or empty list returns before Outlook is touched. Otherwise each DTO leads to at
	''' most one saved item, found by group folder and full name.
	''' </summary>
	Public Sub SaveOutlookContacts(ByVal dtoList As List(Of ContactDTO))

		If dtoList IsNot Nothing Then
			If dtoList.Count = 0 Then
				Return
			End If
			Dim folderList As New List(Of Object)
			' Builds a flat list of every folder in the tree, root included, through the
			' folder-collecting LoadFolders overload. Each contact's group name is looked up in
			' this list.
			LoadFolders(contactFolders, folderList)

			' One instance serves the whole call, so a DoNotBother flag or HandleType set by the
			' handler carries over to every later conflict.
			Dim conflictArgs As New DataConflictEventArgs

			Dim idx As Integer = 0
			For Each cItem As ContactDTO In dtoList

				Dim dtoPerson As PersonDTO = cItem.Person

				' Contacts without a group name go to the root contacts folder.
				Dim aFolder As Object = contactFolders
				If Not String.IsNullOrEmpty(dtoPerson.GroupName) Then
					aFolder = GetFolder(dtoPerson.GroupName, folderList)
					If aFolder Is Nothing Then
						' A missing group becomes a new contacts-type subfolder directly under the
						' root. It is added to folderList so later contacts with the same group
						' reuse it instead of creating another.
						aFolder = contactFolders.Folders.Add(dtoPerson.GroupName, OlDefaultFolders.olFolderContacts)
						folderList.Add(aFolder)
					End If
				End If
				' This call never returns Nothing. An empty list means no same-named contact
				' exists in the target folder, and the Else branch adds a new item.
				Dim itemList As List(Of Object) = GetItemIfExist(aFolder, dtoPerson.FirstName, dtoPerson.MiddleName, dtoPerson.LastName)
				Dim aItem As Object = Nothing
				If itemList IsNot Nothing AndAlso itemList.Count > 0 Then
					' Matches are tried in order. CoverOne overwrites this match, CreateNew adds a
					' fresh item instead, and SkipOne drops this match and tries the next. If
					' every match is skipped, aItem ends as Nothing and the contact is not saved.
					For Each ao As Object In itemList
						aItem = ao
						If aItem IsNot Nothing Then
							'begin manual
							' Without a raise the remembered choice applies to this contact, not the one last shown.
							conflictArgs.SrcData = cItem

							' HandleType is reset to SkipOne before each raise, so a handler that
							' sets nothing skips this match.
							If Not conflictArgs.DoNotBother Then
								conflictArgs.HandleType = ConflictHandleType.SkipOne
								conflictArgs.SrcData = cItem
								' The handler gets the incoming DTO and the existing item in the
								' same DTO shape, built by ConvertToDTO.
								conflictArgs.TagData = Me.ConvertToDTO(aItem)
								RaiseEvent OnDataConflict(Me, conflictArgs)
								Select Case conflictArgs.HandleType
									Case ConflictHandleType.CoverOne
										' dtoPerson was read before the event, so name and person
										' fields still come from the original DTO. Only the
										' property and address lists follow a SrcData the handler
										' replaced.
										cItem = conflictArgs.SrcData
										Exit For
									Case ConflictHandleType.CreateNew
										aItem = aFolder.Items.Add(OlItemType.olContactItem)
										cItem = conflictArgs.SrcData
										Exit For
									Case ConflictHandleType.SkipOne
										aItem = Nothing
										Continue For
								End Select
							Else
								' With DoNotBother set, no event is raised, and the last
								' HandleType chosen is applied to every further match.
								Select Case conflictArgs.HandleType
									Case ConflictHandleType.CoverOne
										cItem = conflictArgs.SrcData
										Exit For
									Case ConflictHandleType.CreateNew
										aItem = aFolder.Items.Add(OlItemType.olContactItem)
										cItem = conflictArgs.SrcData
										Exit For
									Case ConflictHandleType.SkipOne
										aItem = Nothing
										Continue For
								End Select
							End If
						End If
					Next
					itemList = Nothing
				Else
					aItem = aFolder.Items.Add(OlItemType.olContactItem)
				End If

				'check 
				If aItem Is Nothing Then
					Continue For
				End If

				' Names, title, company, department, job title and note are overwritten even with
				' empty values, so a covered contact loses values the DTO lacks. Birthday is
				' written only when the DTO has one.
				aItem.LastName = dtoPerson.LastName
				aItem.MiddleName = dtoPerson.MiddleName
				aItem.FirstName = dtoPerson.FirstName
				aItem.NickName = dtoPerson.NickName
				aItem.Suffix = dtoPerson.Suffix
				aItem.Title = dtoPerson.Prefix
				aItem.CompanyName = dtoPerson.Organization
				aItem.Department = dtoPerson.Department
				aItem.JobTitle = dtoPerson.JobTitle
				' Body is set here first, and later entries with unknown labels are appended to
				' it. This assignment must therefore stay before the property and address loops.
				aItem.Body = dtoPerson.Note
				If dtoPerson.Birthday IsNot Nothing Then
					aItem.Birthday = dtoPerson.Birthday.Value
				End If

				'Property
				For Each dtoProperty As PropertyDTO In cItem.PropertyList
					If dtoProperty.NdProperty = 12 Then
						'anniversary
						If dtoProperty.LabelText.ToLower = "_$!<anniversary>!$_" Then
							' Throws if the value is not a date string the current culture can
							' parse.
							aItem.Anniversary = Convert.ToDateTime(dtoProperty.Value)
						Else
							aItem.Body += ControlChars.CrLf + dtoProperty.LabelText & " : " + dtoProperty.Value
						End If
					End If
					'tel
					If dtoProperty.NdProperty = 3 Then
						Select Case dtoProperty.LabelText
							Case "_$!<Home>!$_"
								aItem.HomeTelephoneNumber = dtoProperty.Value
							Case "_$!<Other>!$_"
								aItem.OtherTelephoneNumber = dtoProperty.Value
							Case "_$!<Mobile>!$_"
								aItem.MobileTelephoneNumber = dtoProperty.Value
							Case "_$!<WorkFAX>!$_"
								aItem.BusinessFaxNumber = dtoProperty.Value
							Case "_$!<Pager>!$_"
								aItem.PagerNumber = dtoProperty.Value
							Case "_$!<Work>!$_"
								aItem.BusinessTelephoneNumber = dtoProperty.Value
							Case "_$!<HomeFAX>!$_"
								aItem.HomeFaxNumber = dtoProperty.Value
							' Main is both the primary-phone label here and the first-email label
							' below; the kind number keeps them apart.
							Case "_$!<Main>!$_"
								aItem.PrimaryTelephoneNumber = dtoProperty.Value
							Case Else
								aItem.Body += ControlChars.CrLf + dtoProperty.LabelText & " : " + dtoProperty.Value
						End Select

					End If
					'email
					If dtoProperty.NdProperty = 4 Then
						Select Case dtoProperty.LabelText
							Case "_$!<Main>!$_"
								aItem.Email1Address = dtoProperty.Value
							' oLabelToiLabel never produces Work for an email, so this case is
							' reached only by DTOs built elsewhere.
							Case "_$!<Work>!$_"
								aItem.Email2Address = dtoProperty.Value
							Case "_$!<Other>!$_"
								aItem.Email3Address = dtoProperty.Value
							Case Else
								aItem.Body += ControlChars.CrLf + dtoProperty.LabelText & " : " + dtoProperty.Value
						End Select

					End If
					'network
					If dtoProperty.NdProperty = 22 Then
						Select Case dtoProperty.LabelText
							Case "_$!<HomePage>!$_"
								aItem.WebPage = dtoProperty.Value
								' Writes the single HomePage value to both web fields.
								aItem.BusinessHomePage = dtoProperty.Value
							Case Else
								aItem.Body += ControlChars.CrLf + dtoProperty.LabelText & " : " + dtoProperty.Value
						End Select

					End If

				Next

				'Address
				For Each dtoAddress As AddressDTO In cItem.AddressList
					' Matches exactly, with case, the three tokens oLabelToiLabel gives addresses.
					' Any other label is written into the body as a tab-indented block of the five
					' parts.
					Select Case dtoAddress.LabelText
						Case "_$!<Work>!$_"
							aItem.BusinessAddressCity = dtoAddress.City
							aItem.BusinessAddressCountry = dtoAddress.Country
							aItem.BusinessAddressPostalCode = dtoAddress.Zip
							aItem.BusinessAddressState = dtoAddress.State
							aItem.BusinessAddressStreet = dtoAddress.Street
						Case "_$!<Home>!$_"
							aItem.HomeAddressCity = dtoAddress.City
							aItem.HomeAddressCountry = dtoAddress.Country
							aItem.HomeAddressPostalCode = dtoAddress.Zip
							aItem.HomeAddressState = dtoAddress.State
							aItem.HomeAddressStreet = dtoAddress.Street
						Case "_$!<Other>!$_"
							aItem.OtherAddressCity = dtoAddress.City
							aItem.OtherAddressCountry = dtoAddress.Country
							aItem.OtherAddressPostalCode = dtoAddress.Zip
							aItem.OtherAddressState = dtoAddress.State
							aItem.OtherAddressStreet = dtoAddress.Street
						Case Else
							aItem.Body += ControlChars.CrLf & dtoAddress.LabelText & " : " & vbTab & "City : " + dtoAddress.City & vbCr & "" & vbLf & "" & vbTab & "Country : " + dtoAddress.Country & vbCr & "" & vbLf & "" & vbTab & "Zip : " + dtoAddress.Zip & vbCr & "" & vbLf & "" & vbTab & "State : " + dtoAddress.State & vbCr & "" & vbLf & "" & vbTab & "Street : " + dtoAddress.Street
					End Select
				Next


				' Commits the item. Until this call, none of the assignments above are stored in
				' Outlook.
				aItem.Save()
				idx += 1
				RaiseEvent OnProgress(Me, New CommonProgressEventArgs(idx, dtoList.Count))
			Next
		End If
	End Sub

	''' <summary>
	''' This overload is chosen for a List(Of Object). It collects the folder objects themselves,
	''' parent before children, for GetFolder to search.
	''' </summary>
	Private Sub LoadFolders(ByVal folder As Object, ByVal folderList As List(Of Object))
		If folder IsNot Nothing Then
			folderList.Add(folder)
			If folder.Folders.Count > 0 Then
				For j As Integer = 1 To folder.Folders.Count
					LoadFolders(folder.Folders(j), folderList)
				Next
			End If
		End If
	End Sub

	''' <summary>
	''' Returns the first folder, in depth-first order, whose name equals the given one ignoring
	''' case. The given name is trimmed but folder names are not. Returns Nothing for an empty name,
	''' an empty list or no match.
	''' </summary>
	Private Function GetFolder(ByVal name As String, ByVal folderList As List(Of Object)) As Object
		If folderList IsNot Nothing AndAlso folderList.Count <> 0 Then
			If Not String.IsNullOrEmpty(name) Then
				For i As Integer = 0 To folderList.Count - 1
					If name.Trim.ToLower = (folderList(i).Name).ToLower Then
						Return folderList(i)
					End If
				Next
			End If
		End If
		Return Nothing
	End Function


	''' <summary>
	''' Builds the same DTO shape as LoadContact for one item, so a conflict handler sees an
	''' existing contact just as a load would produce it. The group name comes from the item's
	''' parent folder rather than a folder argument.
	''' </summary>
	Private Function ConvertToDTO(ByVal item As Object) As ContactDTO

		Dim conDTO As New ContactDTO
		Dim folderName As String = item.Parent.Name

		Dim pDto As New PersonDTO
		pDto.GroupName = folderName
		pDto.LastName = item.LastName
		pDto.MiddleName = item.MiddleName
		pDto.FirstName = item.FirstName
		pDto.NickName = item.NickName
		pDto.Suffix = item.Suffix
		pDto.Prefix = item.Title

		pDto.Organization = item.CompanyName
		pDto.Department = item.Department
		pDto.JobTitle = item.JobTitle
		pDto.Note = item.Body
		' Same unset-date rule as LoadContact: Outlook's 1 January 4501 leaves Birthday unset.
		If item.Birthday <> #1/1/4501# Then
			pDto.Birthday = item.Birthday
		End If
		pDto.CreationTime = item.CreationTime
		pDto.LastModificationTime = item.LastModificationTime
		conDTO.Person = pDto

		'Property
		'12
		If item.Anniversary <> #1/1/4501# Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 12
			pp.LabelText = Me.oLabelToiLabel("Anniversary")
			pp.Value = item.Anniversary.ToString
			conDTO.PropertyList.Add(pp)
		End If
		'3
		If Not String.IsNullOrEmpty(item.AssistantTelephoneNumber) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 3
			pp.LabelText = Me.oLabelToiLabel("AssistantTelephoneNumber")
			pp.Value = item.AssistantTelephoneNumber
			conDTO.PropertyList.Add(pp)
		End If
		If Not String.IsNullOrEmpty(item.BusinessFaxNumber) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 3
			pp.LabelText = Me.oLabelToiLabel("BusinessFaxNumber")
			pp.Value = item.BusinessFaxNumber
			conDTO.PropertyList.Add(pp)
		End If

		If Not String.IsNullOrEmpty(item.Business2TelephoneNumber) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 3
			pp.LabelText = Me.oLabelToiLabel("Business2TelephoneNumber")
			pp.Value = item.Business2TelephoneNumber
			conDTO.PropertyList.Add(pp)
		End If


		If Not String.IsNullOrEmpty(item.BusinessTelephoneNumber) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 3
			pp.LabelText = Me.oLabelToiLabel("BusinessTelephoneNumber")
			pp.Value = item.BusinessTelephoneNumber
			conDTO.PropertyList.Add(pp)
		End If

		If Not String.IsNullOrEmpty(item.CallbackTelephoneNumber) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 3
			pp.LabelText = Me.oLabelToiLabel("CallbackTelephoneNumber")
			pp.Value = item.CallbackTelephoneNumber
			conDTO.PropertyList.Add(pp)
		End If
		If Not String.IsNullOrEmpty(item.CarTelephoneNumber) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 3
			pp.LabelText = Me.oLabelToiLabel("CarTelephoneNumber")
			pp.Value = item.CarTelephoneNumber
			conDTO.PropertyList.Add(pp)
		End If
		If Not String.IsNullOrEmpty(item.Home2TelephoneNumber) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 3
			pp.LabelText = Me.oLabelToiLabel("Home2TelephoneNumber")
			pp.Value = item.Home2TelephoneNumber
			conDTO.PropertyList.Add(pp)
		End If
		If Not String.IsNullOrEmpty(item.HomeFaxNumber) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 3
			pp.LabelText = Me.oLabelToiLabel("HomeFaxNumber")
			pp.Value = item.HomeFaxNumber
			conDTO.PropertyList.Add(pp)
		End If
		If Not String.IsNullOrEmpty(item.HomeTelephoneNumber) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 3
			pp.LabelText = Me.oLabelToiLabel("HomeTelephoneNumber")
			pp.Value = item.HomeTelephoneNumber
			conDTO.PropertyList.Add(pp)
		End If
		If Not String.IsNullOrEmpty(item.ISDNNumber) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 3
			pp.LabelText = Me.oLabelToiLabel("ISDNNumber")
			pp.Value = item.ISDNNumber
			conDTO.PropertyList.Add(pp)
		End If
		If Not String.IsNullOrEmpty(item.MobileTelephoneNumber) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 3
			pp.LabelText = Me.oLabelToiLabel("MobileTelephoneNumber")
			pp.Value = item.MobileTelephoneNumber
			conDTO.PropertyList.Add(pp)
		End If

		If Not String.IsNullOrEmpty(item.OtherFaxNumber) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 3
			pp.LabelText = Me.oLabelToiLabel("OtherFaxNumber")
			pp.Value = item.OtherFaxNumber
			conDTO.PropertyList.Add(pp)
		End If

		If Not String.IsNullOrEmpty(item.PagerNumber) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 3
			pp.LabelText = Me.oLabelToiLabel("PagerNumber")
			pp.Value = item.PagerNumber
			conDTO.PropertyList.Add(pp)
		End If

		If Not String.IsNullOrEmpty(item.PrimaryTelephoneNumber) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 3
			pp.LabelText = Me.oLabelToiLabel("PrimaryTelephoneNumber")
			pp.Value = item.PrimaryTelephoneNumber
			conDTO.PropertyList.Add(pp)
		End If
		If Not String.IsNullOrEmpty(item.RadioTelephoneNumber) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 3
			pp.LabelText = Me.oLabelToiLabel("RadioTelephoneNumber")
			pp.Value = item.RadioTelephoneNumber
			conDTO.PropertyList.Add(pp)
		End If

		If Not String.IsNullOrEmpty(item.TelexNumber) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 3
			pp.LabelText = Me.oLabelToiLabel("TelexNumber")
			pp.Value = item.TelexNumber
			conDTO.PropertyList.Add(pp)
		End If
		If Not String.IsNullOrEmpty(item.TTYTDDTelephoneNumber) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 3
			pp.LabelText = Me.oLabelToiLabel("TTYTDDTelephoneNumber")
			pp.Value = item.TTYTDDTelephoneNumber
			conDTO.PropertyList.Add(pp)
		End If
		'4
		If Not String.IsNullOrEmpty(item.Email1Address) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 4
			pp.LabelText = Me.oLabelToiLabel("Email1Address ")
			pp.Value = item.Email1Address
			conDTO.PropertyList.Add(pp)
		End If
		If Not String.IsNullOrEmpty(item.Email2Address) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 4
			pp.LabelText = Me.oLabelToiLabel("Email2Address ")
			pp.Value = item.Email2Address
			conDTO.PropertyList.Add(pp)
		End If
		If Not String.IsNullOrEmpty(item.Email3Address) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 4
			pp.LabelText = Me.oLabelToiLabel("Email3Address ")
			pp.Value = item.Email3Address
			conDTO.PropertyList.Add(pp)
		End If

		'netWork
		'22
		If Not String.IsNullOrEmpty(item.InternetFreeBusyAddress) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 22
			pp.LabelText = Me.oLabelToiLabel("InternetFreeBusyAddress ")
			pp.Value = item.InternetFreeBusyAddress
			conDTO.PropertyList.Add(pp)
		End If

		If Not String.IsNullOrEmpty(item.BusinessHomePage) Then
			Dim pp As New PropertyDTO
			pp.NdProperty = 22
			pp.LabelText = Me.oLabelToiLabel("BusinessHomePage ")
			pp.Value = item.BusinessHomePage
			conDTO.PropertyList.Add(pp)
		End If

		If Not String.IsNullOrEmpty(item.WebPage) Then
			If String.IsNullOrEmpty(item.BusinessHomePage) Then
				Dim pp As New PropertyDTO
				pp.NdProperty = 22
				pp.LabelText = Me.oLabelToiLabel("WebPage ")
				pp.Value = item.WebPage
				conDTO.PropertyList.Add(pp)
			End If
		End If

		If String.IsNullOrEmpty(item.BusinessAddressCity) Then
			If String.IsNullOrEmpty(item.BusinessAddressCountry) Then
				If String.IsNullOrEmpty(item.BusinessAddressPostalCode) Then
					If String.IsNullOrEmpty(item.BusinessAddressState) Then
						If String.IsNullOrEmpty(item.BusinessAddressStreet) Then
							GoTo jNext
						End If
					End If
				End If
			End If
		End If
		Dim p As New AddressDTO
		p.NdProperty = 5
		p.LabelText = Me.oLabelToiLabel("Business")
		p.City = item.BusinessAddressCity
		p.Country = item.BusinessAddressCountry
		p.Zip = item.BusinessAddressPostalCode
		p.State = item.BusinessAddressState
		p.Street = item.BusinessAddressStreet
		conDTO.AddressList.Add(p)
jNext:
		If String.IsNullOrEmpty(item.HomeAddressCity) Then
			If String.IsNullOrEmpty(item.HomeAddressCountry) Then
				If String.IsNullOrEmpty(item.HomeAddressPostalCode) Then
					If String.IsNullOrEmpty(item.HomeAddressState) Then
						If String.IsNullOrEmpty(item.HomeAddressStreet) Then
							GoTo jMyNext
						End If
					End If
				End If
			End If
		End If
		Dim pHome As New AddressDTO
		pHome.NdProperty = 5
		pHome.LabelText = Me.oLabelToiLabel("Home")
		pHome.City = item.HomeAddressCity
		pHome.Country = item.HomeAddressCountry
		pHome.Zip = item.HomeAddressPostalCode
		pHome.State = item.HomeAddressState
		pHome.Street = item.HomeAddressStreet
		conDTO.AddressList.Add(pHome)
jMyNext:
		If String.IsNullOrEmpty(item.OtherAddressCity) Then
			If String.IsNullOrEmpty(item.OtherAddressCountry) Then
				If String.IsNullOrEmpty(item.OtherAddressPostalCode) Then
					If String.IsNullOrEmpty(item.OtherAddressState) Then
						If String.IsNullOrEmpty(item.OtherAddressStreet) Then
							GoTo jMyNextMyNext
						End If
					End If
				End If
			End If
		End If
		Dim pOther As New AddressDTO
		pOther.NdProperty = 5
		pOther.LabelText = Me.oLabelToiLabel("Other")
		pOther.City = item.OtherAddressCity
		pOther.Country = item.OtherAddressCountry
		pOther.Zip = item.OtherAddressPostalCode
		pOther.State = item.OtherAddressState
		pOther.Street = item.OtherAddressStreet
		conDTO.AddressList.Add(pOther)
jMyNextMyNext:
		Return conDTO
	End Function


	''' <summary>
	''' Collects every contact item in this folder alone, not its subfolders, whose first, middle
	''' and last names all equal the given ones ignoring case. The given names are lower-cased
	''' directly, so none of them may be Nothing.
	''' </summary>
	Private Function GetItemIfExist(ByVal folder As Object, ByVal firstName As String, ByVal middleName As String, ByVal lastName As String) As List(Of Object)
		Dim itemList As New List(Of Object)

		If folder.Items.Count > 0 Then
			For i As Integer = 1 To folder.Items.Count
				Dim item As Object = folder.Items(i)
				' Class is tested first and AndAlso short-circuits, so name properties are never
				' read from non-contact items.
				If item.[Class] = 40 AndAlso item.FirstName.ToLower = firstName.ToLower AndAlso item.MiddleName.ToLower = middleName.ToLower AndAlso item.LastName.ToLower = lastName.ToLower Then
					itemList.Add(item)
				End If
			Next
		End If
		Return itemList
	End Function

	''' <summary>
	''' Outlook's item-type numbers, passed as plain integers to the late-bound Items.Add. Only
	''' olContactItem, value 2, is used here.
	''' </summary>
	Private Enum OlItemType
		olMailItem ' 0 邮件项目。
		olAppointmentItem '1 约会项目。
		olContactItem '2 联系人项目。
		olTaskItem '3 任务项目。
		olJournalItem '4 日志项目。
		olNoteItem '5 便签项目。
		olPostItem '6 张贴到文件夹中的项目。
		olDistributionListItem '7 通讯组列表项目。
	End Enum

	''' <summary>
	''' Outlook's default-folder numbers. This class uses only olFolderContacts, both to open the
	''' root and as the type of new group folders.
	''' </summary>
	Private Enum OlDefaultFolders
		olFolderDeletedItems = 3
		olFolderOutbox = 4 'The Outbox folder. 
		olFolderSentMail = 5 'The Sent Mail folder. 
		olFolderInbox = 6 'The Inbox folder. 
		olFolderCalendar = 9 'The Calendar folder. 
		olFolderContacts = 10 'The Contacts folder. 
		olFolderJournal = 11 'The Journal folder. 
		olFolderNotes = 12 'The Notes folder. 
		olFolderTasks = 13 'The Tasks folder. 
		olFolderDrafts = 16 'The Drafts folder. 
		olPublicFoldersAllPublicFolders = 18 'The All Public Folders folder in Exchange Public Folders. 
		olFolderConflicts = 19 'The Conflicts folder (subfolder of the Sync Issues folder). Only available when in Cached Exchange Mode. 
		olFolderSyncIssues = 20 'The Sync Issues folder. Only available when in Cached Exchange Mode. 
		olFolderLocalFailures = 21 'The Local Failures folder (subfolder of the Sync Issues folder). Only available when in Cached Exchange Mode. 
		olFolderServerFailures = 22 'The Server Failures folder (subfolder of the Sync Issues folder). Only available when in Cached Exchange Mode. 
		olFolderJunk = 23 'The Junk Mail folder. 
		olFolderRssFeeds = 25 'The RSS Feeds folder. 
		olFolderToDo = 28 'The To Do Items folder. 
		olFolderManagedEmail = 29 'The top-level folder in the Managed Folders root. Managed Folders root is the base folder for all managed folders. Managed Folders root contains managed e-mail folders under top-level folder and dynamically provisioned, managed e-mail folders at the root level. 

	End Enum

End Class
