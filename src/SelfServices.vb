' Helpers for a file-management program's main window and dialogs: language text lookup, wait
' prompts, settings upgrade and reset, update checks, license display, size formatting, folder
' listing, batch-rename preview, list export, attribute and date changes, and delete, copy and
' move. Most routines read and write the shared forms (Main, Renamer, Outputter, Pro, About) and
' globals such as startPath, licenseType and loadingSource. Selections arrive as one string of
' paths joined by "|", and each file operation ends by calling Main.tv_AfterSelect so the views
' show the new disk state. WaitPrompt and AfterPrompt are meant to be called as a pair around slow
' work.
Imports System.Net
Imports TSSFL.Utility
Imports TSSFL.UIControl

Module SelfServices
	
	''' <summary>
	''' Looks up the entry in xeL by its lower-cased key and returns the "text" attribute; when no
	''' element matches, the key itself is returned, so a missing translation shows its raw key
	''' instead of failing.
	''' </summary>
	Function LangText(entry As String) As String
		' This guard recurs in most routines: unless startPath ends in "Debug", On Error Resume
		' Next is switched on and runtime errors in the rest of the routine are skipped silently;
		' under a Debug path they are raised normally.
		If Not startPath Like "*Debug" Then
			On Error Resume Next
		End If
		Return If(xeL(entry.ToLower) IsNot Nothing, xeL(entry.ToLower).GetAttribute("text"), entry)
	End Function
	
	''' <summary>
	''' Disables the form, shows the wait cursor and puts the label in the middle of the form;
	''' AfterPrompt undoes each of these steps.
	''' </summary>
	Sub WaitPrompt(prompt As String, ByRef f As Form, ByRef l As Label)
		If Not startPath Like "*Debug" Then
			On Error Resume Next
		End If
		
		Cursor.Current = Cursors.WaitCursor
		f.Enabled = False
		l.Visible = True
		l.Text = prompt
		' Centers the label in the client area, e.g. an 800x600 client area and a 200x30 label
		' give the location (300, 285).
		l.Location = New Point((f.ClientSize.Width - l.Width) / 2, (f.ClientSize.Height - l.Height) / 2)
		l.BringToFront()
		' Forces a repaint now, because the slow work that follows keeps the message loop from
		' painting the label.
		f.Refresh()
		
	End Sub
	
	''' <summary>
	''' Undoes WaitPrompt: restores the cursor, hides the label and re-enables the form.
	''' </summary>
	Sub AfterPrompt(ByRef f As Form, ByRef l As Label)
		If Not startPath Like "*Debug" Then
			On Error Resume Next
		End If
		
		Cursor.Current = Cursors.Default
		l.Visible = False
		f.Enabled = True
		
	End Sub
	
	Sub UpgradeSettings()
		If Not startPath Like "*Debug" Then
			On Error Resume Next
		End If
		
		' The upgraded flag starts out False in a freshly installed settings file, so Upgrade
		' copies the previous version's values only once; setting the flag and saving stops it
		' from running again.
		If Not My.Settings.upgraded Then
			My.Settings.Upgrade()
			My.Settings.upgraded = True
			My.Settings.Save()
		End If
		
	End Sub
	
	''' <summary>
	''' Resets the template list and every output option to fixed defaults and saves them at once.
	''' </summary>
	Sub InitSettings()
		If Not startPath Like "*Debug" Then
			On Error Resume Next
		End If
		
		With My.Settings
			' The working template list is replaced by the preset list.
			.temps = My.Settings.preset_renamers
			
			' Output file
			.output_file = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\WEBO_Output.txt"
			.output_mode = "S"
			.output_header = True
			.output_fields = "FS"
			.output_unit = "S"
			.output_precision = 1
			
			.Save()
		End With
		
	End Sub
	
	''' <summary>
	''' Downloads the latest version string from My.Settings.u_ver. When bground is True it only
	''' shows or hides Main.lNews and never shows a dialog; when False, every outcome is reported in
	''' a message box.
	''' </summary>
	Sub CheckLatestVer(Optional ByVal bground As Boolean=False)
		Dim latestVer As String = String.Empty
		Dim client As New WebClient
		Dim canNotMsg As String = LangText("cannot_connect") & vbCrLf & vbCrLf & LangText("set_proxy")
		
		' The news label is hidden first, so it stays hidden unless a newer version is found.
		If bground Then _
			Main.lNews.Visible = False
		
		Try
			latestVer = client.DownloadString(My.Settings.u_ver)
			
			' Only replies of 3 to 9 characters count as a version; anything else, such as an
			' error page, is treated like a failed connection.
			If latestVer.Length > 2 AndAlso latestVer.Length < 10 Then
				' Any accepted reply other than exactly "2.0" counts as newer, e.g. "2.1" or "1.9"
				' both lead to the new-version path.
				If Not latestVer = "2.0" Then
					If bground Then
						Main.lNews.Text = LangText("new_ver") & "v" & latestVer
						Main.lNews.Visible = True
					Else
						If MsgBox(LangText("new_ver_found"), MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.MsgBoxSetForeground) = MsgBoxResult.Ok Then
							' On OK, both update resources are opened and the application then
							' closes.
							OpenRes(My.Settings.u_updates)
							OpenRes(My.Settings.u_installer)
							Application.Exit()
						End If
					End If
				Else
					If bground = False Then
						MsgBox(LangText("no_new_ver"), MsgBoxStyle.Information)
					End If
				End If
			Else
				If bground = False Then
						MsgBox(canNotMsg, MsgBoxStyle.Exclamation)
				End If
			End If
		Catch ex As Exception
			' Download errors land here and, like a reply of the wrong length, produce the proxy
			' hint only in foreground mode.
			If bground = False Then
				MsgBox(canNotMsg, MsgBoxStyle.Exclamation)
			End If
		End Try
		
	End Sub
	
	Sub ReloadInterfacesWithLang()
		If Not startPath Like "*Debug" Then
			On Error Resume Next
		End If
		
		' Each secondary form is disposed and its reference cleared, so it is not reused with the
		' old language text; the main form reloads its text in place and the license label is
		' redrawn in the new language.
		Renamer.Dispose() : Renamer = Nothing
		Outputter.Dispose() : Outputter = Nothing
		Pro.Dispose() : Pro = Nothing
		About.Dispose() : About = Nothing
		Main.LoadLangText()
		DisplayLicense(Main)
		
	End Sub
	
	''' <summary>
	''' Turns the licenseType code into language text; the Main form gets the text in lLicType, and
	''' any other form name sends it to About.lLicenseType.
	''' </summary>
	Sub DisplayLicense(ByRef inter As Form)
		If Not startPath Like "*Debug" Then
			On Error Resume Next
		End If
		Dim licString As String = String.Empty
		
		Select Case licenseType
			Case "SG"	' Single License
				licString = LangText("single_license")
			Case "PS"	' Personal License
				licString = LangText("personal_license")
			Case "HM"	' Home Office License
				licString = LangText("home_license")
			Case "TM"	' Team License
				' Team and enterprise texts have "XXXX" replaced by the PC count with thousands
				' separators, e.g. licensedPCs 1500 gives "1,500".
				licString = LangText("team_license_cust").Replace("XXXX", Format(CInt(licensedPCs), "#,0"))
			Case "EP"	' Enterprise License
				licString = LangText("enter_license_cust").Replace("XXXX", Format(CInt(licensedPCs), "#,0"))
			Case Else	' Trial
				licString = LangText("trial_version")
		End Select
		
		' The About label gets the text with line feeds turned into spaces, so it stays on one
		' line.
		If inter.Name = "Main" Then
			' Main License Type
			Main.lLicType.Text = licString
		Else
			' About License
			About.lLicenseType.Text = licString.Replace(vbLf, " ")
		End If
		
	End Sub
	
	''' <summary>
	''' Picks the largest binary unit the size reaches and formats it with fewer decimals for
	''' smaller units: 5,000,000 bytes gives 4.768... and so "4.8 MB", and 1536 bytes gives "2 KB"
	''' because KB shows no decimals.
	''' </summary>
	Function IntelligentSize(ByVal originalSize As Long) As String
		If Not startPath Like "*Debug" Then
			On Error Resume Next
		End If
		Dim sizeString As String = String.Empty
		
		Select Case originalSize
			Case Is >= 1024L * 1024L * 1024L * 1024L 'TB
				sizeString = Format(originalSize / 1024 / 1024 / 1024 / 1024, "#,0.###") & " TB"
			Case Is >= 1024L * 1024L * 1024L 'GB
				sizeString = Format(originalSize / 1024 / 1024 / 1024, "#,0.##") & " GB"
			Case Is >= 1024L * 1024L 'MB
				sizeString = Format(originalSize / 1024 / 1024, "#,0.#") & " MB"
			Case Is >= 1024L
				sizeString = Format(originalSize / 1024, "#,0") & " KB"
			' Exactly one byte takes the singular language text; zero and negative sizes fall to
			' the plural case below.
			Case Is = 1L
				sizeString = Format(originalSize, "#,0") & LangText("byte")
			Case Else
				sizeString = Format(originalSize, "#,0") & LangText("bytes")
		End Select
		
		Return sizeString
	End Function
	
	''' <summary>
	''' Checks each "|"-separated path that exists as a file or folder; at the first one on a CD-ROM
	''' drive it warns with that path and returns True. Paths that do not exist are skipped, and
	''' False means none was on a CD-ROM.
	''' </summary>
	Function HasROMResources(ByVal res As String) As Boolean
		If Not startPath Like "*Debug" Then
			On Error Resume Next
		End If
		Dim aFile As IWshRuntimeLibrary.File
		Dim aFolder As IWshRuntimeLibrary.Folder
		Dim romdir As String = String.Empty
		
		For Each s As String In res.Split("|")
			If FileIO.FileSystem.FileExists(s) Then
				aFile = New IWshRuntimeLibrary.FileSystemObject().GetFile(s)
				
				'Drive types can be:
				' DriveTypeUnknown = 0
				' DriveTypeRemovable = 1
				' DriveTypeFixed = 2
				' DriveTypeRemote = 3
				' DriveTypeCDRom = 4
				' DriveTypeRamDisk = 5
				If aFile.Drive.DriveType = IWshRuntimeLibrary.DriveTypeConst.CDRom Then
					romdir = s
					Exit For
				End If
			End If
			
			If FileIO.FileSystem.DirectoryExists(s) Then
				aFolder = New IWshRuntimeLibrary.FileSystemObject().GetFolder(s)
				If aFolder.Drive.DriveType = IWshRuntimeLibrary.DriveTypeConst.CDRom Then
					romdir = s
					Exit For
				End If
			End If
		Next
		
		' romdir is filled only by the loop's Exit For branches, so a non-empty value means a
		' CD-ROM path was found.
		If romdir.Length > 0 Then
			MsgBox(LangText("rom") & vbCrLf & romdir, MsgBoxStyle.Exclamation)
			Return True
		End If
		
		Return False
	End Function
	
	''' <summary>
	''' Fills Main.tlvSource with the files and then the subfolders of the given path; the path is
	''' also stored in lCurrentPath.Tag for later use.
	''' </summary>
	Sub LoadSource(ByVal path As String)
		If Not startPath Like "*Debug" Then
			On Error Resume Next
		End If
		' loadingSource stays True for the whole load and is reset on both exits of this routine.
		loadingSource = True
		
		' The list is emptied even when the path does not exist, so a missing folder shows an
		' empty list.
		Main.tlvSource.Items.Clear()
		If Not FileIO.FileSystem.DirectoryExists(path) Then
			loadingSource = False
			Exit Sub
		End If
		
		Main.lCurrentPath.Text = LangText("curr_path") & path
		Main.lCurrentPath.Tag = path
		
		Dim item As ListViewItem
		Dim aFolder As IWshRuntimeLibrary.Folder = New IWshRuntimeLibrary.FileSystemObject().GetFolder(path)
		Dim fileicon As Icon
		' The current sort order and sorter are saved so they can be put back after filling.
		Dim lvwOrder As SortOrder = Main.tlvSource.Sorting
		Dim lvwSort As IComparer = Main.tlvSource.ListViewItemSorter
		With Main.tlvSource
			Main.ilSource.Images.Clear()
			' Image 0 is always the folder icon; subfolders use it, and each file icon is appended
			' after it.
			Main.ilSource.Images.Add(My.Resources.folder16_2)
			' The sorter is removed during filling because a ListView with an item sorter re-sorts
			' on every insert; restoring it at the end sorts once.
			.ListViewItemSorter = Nothing
			
			' Add files
			For Each aFile As IWshRuntimeLibrary.File In aFolder.Files
				item = .Items.Add(aFile.Name)
				item.SubItems.Add(IntelligentSize(aFile.Size))
				item.SubItems.Add(aFile.Type)
				item.SubItems.Add(aFile.DateLastModified.ToString)
				item.SubItems.Add(aFile.DateCreated.ToString)
				item.Tag = aFile.Path
				
				' Set the icon
				fileicon = TFile.GetSmallIcon(aFile.Path)
				If fileicon IsNot Nothing Then
					Main.ilSource.Images.Add(fileicon)
					' The new icon is the last image in the list, so its index is Count - 1; files
					' with no icon keep the default image index.
					item.ImageIndex = Main.ilSource.Images.Count - 1
				End If
			Next
			
			'Add folders
			For Each aSubFolder As IWshRuntimeLibrary.Folder In aFolder.SubFolders
				item = .Items.Add(aSubFolder.Name)
				item.SubItems.Add("")
				item.SubItems.Add(aSubFolder.Type)
				item.SubItems.Add(aSubFolder.DateLastModified.ToString)
				item.SubItems.Add(aSubFolder.DateCreated.ToString)
				item.Tag = aSubFolder.Path
				item.ImageIndex = 0
			Next
			
			.Sorting = lvwOrder
			.ListViewItemSorter = lvwSort
		End With
		
		loadingSource = False
	End Sub
	
	''' <summary>
	''' Unless any selected path is on a CD-ROM, fills the Renamer preview with the selected paths,
	''' ordered by a key built from each path's length, and shows the Renamer dialog; the main view
	''' is refreshed in every case.
	''' </summary>
	Sub RenameResources(ByVal res As String)
		If Not startPath Like "*Debug" Then
			On Error Resume Next
		End If
		
		With Main
			If Not HasROMResources(res) Then
				' Sort descending (.NET 2.0)
				Dim tempdic As New Dictionary(Of Double, String)
				
				' The key is the path length, and equal lengths get a fraction so the dictionary
				' keys stay unique.
				For Each init As String In res.Split("|")
					If tempdic.ContainsKey(init.Length) Then
						For v As Integer = 1 To 10000
							' Three paths of length 5 get keys 5, 5.1 and 5.2. Because v = 10
							' yields "5.10", which Val reads as 5.1, that key is found taken and
							' the loop moves on to 5.11.
							Dim key As Double = Val(init.Length & "." & v)
							If Not tempdic.ContainsKey(key) Then
								tempdic.Add(key, init)
								Exit For
							End If
						Next
					Else
						tempdic.Add(init.Length, init)
					End If
				Next
				
				' The SortedDictionary orders the entries by key through DblDescComparer, and the
				' preview rows follow that order.
				Dim tempSort As New SortedDictionary(Of Double, String)(tempdic, New DblDescComparer)
				Dim itemString As String = String.Empty
				Dim itemX As ListViewItem
				Renamer.tlvPreview.Items.Clear()
				
				Dim kv As KeyValuePair(Of Double, String)
				For Each kv In tempSort
					itemString = kv.Value.Substring(kv.Value.LastIndexOf("\") + 1)
					itemX = Renamer.tlvPreview.Items.Add(itemString)
					' Column 1 starts as the current name and is later rewritten by RenamePreview;
					' the Tag keeps the full path.
					itemX.SubItems.Add(itemString)
					itemX.Tag = kv.Value
				Next
				
				Renamer.ShowDialog()
			End If
			
			.tv_AfterSelect(Main, New TreeViewEventArgs(.tv.SelectedNode))
		End With
	End Sub
	
	''' <summary>
	''' Prompts until the name is usable. It returns the trimmed name, or "" when the input is empty
	''' or cancelled, or when action "R" would rename the current template to the same name in any
	''' letter case.
	''' </summary>
	Function InputTemplateName(ByVal defaultName As String, ByVal action As String) As String
		If Not startPath Like "*Debug" Then
			On Error Resume Next
		End If
		Dim tempName As String = String.Empty
		
		Do
			tempName = InputBox(LangText("input_tmp_name"), , defaultName).Trim
			
			' Names holding "|" or ":" are refused, and the prompt repeats with the same default.
			If tempName.Length >= 1 Then
				If tempName.Contains("|") Then
					MsgBox(LangText("tmp_name"), MsgBoxStyle.Information)
				Else If tempName.Contains(":") Then
					MsgBox(LangText("tmp_name1"), MsgBoxStyle.Information)
				Else
					If tempName.ToLower = Renamer.cbTemplates.Text.ToLower AndAlso action = "R" Then
						tempName = ""
						Exit Do
					Else If Renamer.cbTemplates.FindStringExact(tempName) > -1 Then
						MsgBox(LangText("temp_exist"), MsgBoxStyle.Information)
					Else
						Exit Do
					End If
				End If
			Else
				Exit Do
			End If
		Loop
		
		Return tempName
	End Function
	
	''' <summary>
	''' Maps a case-option index 0 to 7 to the code RenamePreview expects; any other index gives "",
	''' which RenamePreview treats like "NO" because no case matches.
	''' </summary>
	Function GetCaseCodeByIndex(ByVal idx As Integer) As String
		If Not startPath Like "*Debug" Then
			On Error Resume Next
		End If
		Dim code As String = String.Empty
		
		Select Case idx
			Case 0
				code = "NO"
			Case 1
				code = "FIRST"
			Case 2
				code = "LOWER_NAME"
			Case 3
				code = "LOWER_EXT"
			Case 4
				code = "LOWER_ALL"
			Case 5
				code = "UPPER_NAME"
			Case 6
				code = "UPPER_EXT"
			Case 7
				code = "UPPER_ALL"
		End Select
		
		Return code
	End Function
	
	''' <summary>
	''' Writes a proposed new name into column 1 of each row. The numbering uses start plus the
	''' row's position, so rows are numbered in list order.
	''' </summary>
	Sub RenamePreview(ByVal pattern As String, ByVal start As Integer, ByVal caseOpt As String, ByRef tlv As TListView)
		Dim addI As Integer
		If Not startPath Like "*Debug" Then
			On Error Resume Next
		End If
		Dim newRoot As String = String.Empty
		Dim newExt As String = String.Empty
		
		For Each itemEach As ListViewItem In tlv.Items
			newRoot = IO.Path.GetFileNameWithoutExtension(itemEach.Text)
			
			' "*" is replaced by the original name without its extension.
			newRoot = pattern.Trim.Replace("*", newRoot)
			' Runs of "#" are replaced longest first, so a run of three is not eaten by the
			' single-"#" rule: pattern "Photo_###" with start 7 gives "Photo_009" for the third
			' row. Nine is the longest run handled, the same cap CheckPattern enforces.
			newRoot = newRoot.Replace("#########", Format(start + addI, "000000000"))
			newRoot = newRoot.Replace("########", Format(start + addI, "00000000"))
			newRoot = newRoot.Replace("#######", Format(start + addI, "0000000"))
			newRoot = newRoot.Replace("######", Format(start + addI, "000000"))
			newRoot = newRoot.Replace("#####", Format(start + addI, "00000"))
			newRoot = newRoot.Replace("####", Format(start + addI, "0000"))
			newRoot = newRoot.Replace("###", Format(start + addI, "000"))
			newRoot = newRoot.Replace("##", Format(start + addI, "00"))
			newRoot = newRoot.Replace("#", Format(start + addI, "0"))
			
			' If the finished pattern has its own extension, such as "*.bak", that extension is
			' used; otherwise the original one is kept, so "IMG.JPG" with "*_##" and start 1 gives
			' "IMG_01.JPG".
			newExt = IO.Path.GetExtension(newRoot)
			newRoot = IO.Path.GetFileNameWithoutExtension(newRoot)
			
			If newExt.Length < 1 Then _
				newExt = IO.Path.GetExtension(itemEach.Text)
			
			Select Case caseOpt
				
				Case "NO"
					Exit Select
				Case "FIRST"
					' "FIRST" capitalizes only the first character and lower-cases the rest and
					' the extension, e.g. "IMG_01.JPG" becomes "Img_01.jpg".
					newRoot = newRoot.Substring(0, 1).ToUpper & newRoot.Substring(1).ToLower
					newExt = newExt.ToLower
				Case "LOWER_NAME"
					newRoot = newRoot.ToLower
				Case "LOWER_EXT"
					newExt = newExt.ToLower
				Case "LOWER_ALL"
					newRoot = newRoot.ToLower
					newExt = newExt.ToLower
				Case "UPPER_NAME"
					newRoot = newRoot.ToUpper
				Case "UPPER_EXT"
					newExt = newExt.ToUpper
				Case "UPPER_ALL"
					newRoot = newRoot.ToUpper
					newExt = newExt.ToUpper
			End Select
			
			itemEach.SubItems(1).Text = newRoot & newExt
			addI += 1
		Next
	End Sub
	
	''' <summary>
	''' Cleans the rename pattern in the text box, with a message for each change: characters not
	''' allowed in file names are removed, a run of ten "#" is cut to nine, and a leading "." is
	''' dropped.
	''' </summary>
	Sub CheckPattern(ByRef tbPattern As TextBox)
		If Not startPath Like "*Debug" Then
			On Error Resume Next
		End If
		Dim pat As String = tbPattern.Text.Trim
		If pat.Contains("\") OrElse _
			pat.Contains("/") OrElse _
			pat.Contains(":") OrElse _
			pat.Contains("?") OrElse _
			pat.Contains("""") OrElse _
			tbPattern.Text.Contains("|") OrElse _
			pat.Contains("<") OrElse _
			pat.Contains(">") Then
			
			MsgBox(LangText("invalid_char"), MsgBoxStyle.Information)
			tbPattern.Text = pat.Replace("\", "").Replace("/", "").Replace(":", "").Replace("?", "").Replace("""", "").Replace("|", "").Replace("<", "").Replace(">", "")
			pat = tbPattern.Text
		End If
		
		' RenamePreview handles runs of at most nine "#".
		If pat.Contains("##########") Then
			MsgBox(LangText("sn_len"), MsgBoxStyle.Information)
			tbPattern.Text = pat.Replace("##########", "#########")
			pat = tbPattern.Text
		End If
		
		If pat.Length > 0 Then
			' A pattern that starts with "." would hold only an extension, so the dot is removed.
			If pat.Substring(0, 1) = "." Then
				MsgBox(LangText("only_extension"), MsgBoxStyle.Information)
				tbPattern.Text = pat.Substring(1)
			End If
		End If
	End Sub
	
	''' <summary>
	''' Returns True only when an output file is named, its folder exists, and either standard mode
	''' is chosen or at least one field is ticked; otherwise it shows the reason and returns False.
	''' OutputResources relies on these checks.
	''' </summary>
	Function OutputChecker() As Boolean
		If Not startPath Like "*Debug" Then
			On Error Resume Next
		End If
		
		With Outputter
			If .tbFile.Text.Length < 1 Then
				MsgBox(LangText("output_file"), MsgBoxStyle.Information)
			Else If Not FileIO.FileSystem.DirectoryExists(IO.Path.GetDirectoryName(.tbFile.Text)) Then
				MsgBox(LangText("path_no_exist1") & vbCrLf & IO.Path.GetDirectoryName(.tbFile.Text), MsgBoxStyle.Information)
			Else
				If .rbCustom.Checked Then
					If .cbName.Checked = False AndAlso _
						.cbPath.Checked = False AndAlso _
						.cbFPath.Checked = False AndAlso _
						.cbSize.Checked = False AndAlso _
						.cbType.Checked = False AndAlso _
						.cbCreated.Checked = False AndAlso _
						.cbModified.Checked = False Then
						MsgBox(LangText("sel_property"), MsgBoxStyle.Information)
					Else
						Return True
					End If
				Else
					Return True
				End If
			End If
		End With
		
		Return False
	End Function
	
	''' <summary>
	''' Writes the Main.tlvTarget paths to the output file: an Excel workbook for .xls and .xlsx,
	''' otherwise a UTF-8 text file. Standard mode writes only the paths; custom mode writes the
	''' ticked fields in a fixed order (name, folder, full path, size, type, created, modified),
	''' with an optional header row.
	''' </summary>
	Sub OutputResources()
		' Unlike the other routines, errors are skipped here whatever startPath is.
		On Error Resume Next
		
		Dim xlApp As Object, xlSheet As Object
		Dim fPath As String = String.Empty
		Dim lineCnt As Integer
		Dim fSize As Long
		Dim fSizeStr As String = String.Empty
		Dim fType As String = String.Empty
		Dim fCrea As String = String.Empty
		Dim fModi As String = String.Empty
		
		With Outputter
			fPath = .tbFile.Text
			' Any existing output file is deleted first; if it is still there afterwards, such as
			' when it is locked, the output goes to a "new-copy-" file in the same folder.
			Kill(fPath)
			
			If FileIO.FileSystem.FileExists(fPath) Then
				Dim f1 As New IO.FileInfo(fPath)
				Dim f2 As String = f1.DirectoryName & "\new-copy-" & f1.Name
				MsgBox(LangText("in_use3") & vbCrLf & f2, MsgBoxStyle.Information)
				fPath = f2
			End If
			
			If Right(fPath, 4).ToLower = ".xls" OrElse Right(fPath, 5).ToLower = ".xlsx" Then
				xlApp = CreateObject("Excel.Application")
				
				If xlApp Is Nothing Then
					MsgBox(LangText("excel"), MsgBoxStyle.Exclamation)
					Exit Sub
				End If
				
				xlApp.Workbooks.Add()
				xlSheet = xlApp.Worksheets(1)
				
				' The whole sheet is set to text format so that paths, sizes and dates are stored
				' as typed, not turned into numbers or dates.
				xlSheet.Cells.Select()
				xlApp.Selection.NumberFormatLocal = "@" 'Text
				
				If .rbStandard.Checked Then
					lineCnt = 1
					For Each lvi As ListViewItem In Main.tlvTarget.Items
						xlSheet.Cells(lineCnt, 1) = lvi.SubItems(0).Text
						lineCnt += 1
					Next
				Else
					'Write the header
					If .cbHeader.Checked Then
						lineCnt = 1
						If .cbName.Checked Then
							xlSheet.Cells(1, lineCnt) = LangText("name")
							lineCnt += 1
						End If
						If .cbPath.Checked Then
							xlSheet.Cells(1, lineCnt) = LangText("path")
							lineCnt += 1
						End If
						If .cbFPath.Checked Then
							xlSheet.Cells(1, lineCnt) = LangText("fullpath")
							lineCnt += 1
						End If
						If .cbSize.Checked Then
							xlSheet.Cells(1, lineCnt) = LangText("size")
							lineCnt += 1
						End If
						If .cbType.Checked Then
							xlSheet.Cells(1, lineCnt) = LangText("type")
							lineCnt += 1
						End If
						If .cbCreated.Checked Then
							xlSheet.Cells(1, lineCnt) = LangText("crea_date")
							lineCnt += 1
						End If
						If .cbModified.Checked Then
							xlSheet.Cells(1, lineCnt) = LangText("modi_date")
						End If
					End If
					
					' Data rows start below the header row when there is one.
					If .cbHeader.Checked Then
						lineCnt = 2
					Else
						lineCnt = 1
					End If
					
					For Each lvi As ListViewItem In Main.tlvTarget.Items
						Dim c As Integer = 1
						' The field values are refreshed for every row whose field is ticked, so
						' values from the previous row are never written; a path that no longer
						' exists gets size 0 and the "lost" text.
						If FileIO.FileSystem.FileExists(lvi.Text) Then
							Dim f As IWshRuntimeLibrary.File = New IWshRuntimeLibrary.FileSystemObject().GetFile(lvi.Text)
							If .cbSize.Checked Then
								fSize = f.Size
							End If
							If .cbType.Checked Then
								fType = f.Type
							End If
							If .cbCreated.Checked Then
								fCrea = f.DateCreated.ToString
							End If
							If .cbModified.Checked Then
								fModi = f.DateLastModified.ToString
							End If
						Else If FileIO.FileSystem.DirectoryExists(lvi.Text) Then
							Dim f As IWshRuntimeLibrary.Folder = New IWshRuntimeLibrary.FileSystemObject().GetFolder(lvi.Text)
							If .cbSize.Checked Then
								fSize = f.Size
							End If
							If .cbType.Checked Then
								fType = f.Type
							End If
							If .cbCreated.Checked Then
								fCrea = f.DateCreated.ToString
							End If
							If .cbModified.Checked Then
								fModi = f.DateLastModified.ToString
							End If
						Else
							If .cbSize.Checked Then
								fSize = 0
							End If
							If .cbType.Checked Then
								fType = LangText("lost_res")
							End If
							If .cbCreated.Checked Then
								fCrea = LangText("lost_res")
							End If
							If .cbModified.Checked Then
								fModi = LangText("lost_res")
							End If
						End If
						
						' Column c moves right only past ticked fields, so the columns stay packed
						' in the fixed field order.
						If .cbName.Checked Then
							xlSheet.Cells(lineCnt, c) = IO.Path.GetFileName(lvi.Text)
							c += 1
						End If
						If .cbPath.Checked Then
							xlSheet.Cells(lineCnt, c) = IO.Path.GetDirectoryName(lvi.Text)
							c += 1
						End If
						If .cbFPath.Checked Then
							xlSheet.Cells(lineCnt, c) = lvi.Text
							c += 1
						End If
						If .cbSize.Checked Then
							fSizeStr = GetSizeString(fSize)
							xlSheet.Cells(lineCnt, c) = fSizeStr
							c += 1
						End If
						If .cbType.Checked Then
							xlSheet.Cells(lineCnt, c) = fType
							c += 1
						End If
						If .cbCreated.Checked Then
							xlSheet.Cells(lineCnt, c) = fCrea
							c += 1
						End If
						If .cbModified.Checked Then
							xlSheet.Cells(lineCnt, c) = fModi
						End If
						
						lineCnt += 1
					Next
				End If
				
				xlApp.Cells.Font.Name = "Verdana"
				xlApp.Cells.Font.Size = 12
				
				If .rbStandard.Checked Then
					xlSheet.Columns("A").EntireColumn.AutoFit()
				Else
					Dim cCnt As Integer = 7
					If Not .cbName.Checked Then cCnt -= 1
					If Not .cbPath.Checked Then cCnt -= 1
					If Not .cbFPath.Checked Then cCnt -= 1
					If Not .cbSize.Checked Then cCnt -= 1
					If Not .cbType.Checked Then cCnt -= 1
					If Not .cbCreated.Checked Then cCnt -= 1
					If Not .cbModified.Checked Then cCnt -= 1
					
					' cCnt counts the ticked fields and Chr(64 + cCnt) gives the last column
					' letter, e.g. three fields give "A:C".
					xlSheet.Columns("A:" & Chr(64 + cCnt)).EntireColumn.AutoFit()
				End If
				
				' For Excel 12 and later the name is made to end in ".xlsx"; for older versions a
				' ".xlsx" name loses its last character, e.g. "out.xlsx" becomes "out.xls".
				If CDec(xlApp.Version) >= 12 Then 'Microsoft Excel 2007
					If Right(fPath, 5).ToLower <> ".xlsx" Then
						fPath = fPath & "x"
					End If
				Else 'Microsoft Excel
					If Right(fPath, 4).ToLower <> ".xls" Then
						fPath = Left(fPath, fPath.Length - 1)
					End If
				End If
				xlApp.ActiveWorkbook.SaveAs(fPath)
				xlApp.Quit()
			Else 'Generate a txt, csv or tsv file
				Dim sw As New IO.StreamWriter(fPath, False, System.Text.Encoding.UTF8)
				If .rbStandard.Checked Then
					For Each lvi As ListViewItem In Main.tlvTarget.Items
						sw.WriteLine(lvi.Text)
					Next
				Else
					Dim s As String = String.Empty
					Dim outputSeparator As String = String.Empty
					
					' ".txt" uses a tab, ".csv" uses a comma and wraps each value in quotes, and
					' any other extension asks for a separator until one is given, where "{Tab}"
					' in any letter case means a tab.
					If Right(fPath, 4).ToLower = ".txt" Then
						outputSeparator = ControlChars.Tab
					Else If Right(fPath, 4).ToLower = ".csv" Then
						outputSeparator = ","
					Else
						Do Until outputSeparator.Length > 0
							outputSeparator = InputBox(LangText("separator_common"), , "{Tab}")
						Loop
						
						If outputSeparator.ToLower = "{tab}" Then
							outputSeparator = ControlChars.Tab
						End If
					End If
					
					If .cbHeader.Checked Then
						If .cbName.Checked Then
							s = s & IIf(outputSeparator = ",", """" & LangText("name") & """", LangText("name")) & outputSeparator
						End If
						If .cbPath.Checked Then
							s = s & IIf(outputSeparator = ",", """" & LangText("path") & """", LangText("path")) & outputSeparator
						End If
						If .cbFPath.Checked Then
							s = s & IIf(outputSeparator = ",", """" & LangText("fullpath") & """", LangText("fullpath")) & outputSeparator
						End If
						If .cbSize.Checked Then
							s = s & IIf(outputSeparator = ",", """" & LangText("size") & """", LangText("size")) & outputSeparator
						End If
						If .cbType.Checked Then
							s = s & IIf(outputSeparator = ",", """" & LangText("type") & """", LangText("type")) & outputSeparator
						End If
						If .cbCreated.Checked Then
							s = s & IIf(outputSeparator = ",", """" & LangText("crea_date") & """", LangText("crea_date")) & outputSeparator
						End If
						If .cbModified.Checked Then
							s = s & IIf(outputSeparator = ",", """" & LangText("modi_date") & """", LangText("modi_date")) & outputSeparator
						End If
						' Each field adds a trailing separator, and the last one is cut off here;
						' this needs at least one ticked field, which OutputChecker ensures.
						s = s.Substring(0, s.Length - outputSeparator.Length)
						sw.WriteLine(s)
					End If
					
					For Each lvi As ListViewItem In Main.tlvTarget.Items
						s = String.Empty
						If FileIO.FileSystem.FileExists(lvi.Text) Then
							Dim f As IWshRuntimeLibrary.File = New IWshRuntimeLibrary.FileSystemObject().GetFile(lvi.Text)
							If .cbSize.Checked Then
								fSize = f.Size
							End If
							If .cbType.Checked Then
								fType = f.Type
							End If
							If .cbCreated.Checked Then
								fCrea = f.DateCreated.ToString
							End If
							If .cbModified.Checked Then
								fModi = f.DateLastModified.ToString
							End If
						Else If FileIO.FileSystem.DirectoryExists(lvi.Text) Then
							Dim f As IWshRuntimeLibrary.Folder = New IWshRuntimeLibrary.FileSystemObject().GetFolder(lvi.Text)
							If .cbSize.Checked Then
								fSize = f.Size
							End If
							If .cbType.Checked Then
								fType = f.Type
							End If
							If .cbCreated.Checked Then
								fCrea = f.DateCreated.ToString
							End If
							If .cbModified.Checked Then
								fModi = f.DateLastModified.ToString
							End If
						Else
							If .cbSize.Checked Then
								fSize = 0
							End If
							If .cbType.Checked Then
								fType = LangText("lost_res")
							End If
							If .cbCreated.Checked Then
								fCrea = LangText("lost_res")
							End If
							If .cbModified.Checked Then
								fModi = LangText("lost_res")
							End If
						End If
						
						If .cbName.Checked Then
							s = s & IIf(outputSeparator = ",", """" & IO.Path.GetFileName(lvi.Text) & """", IO.Path.GetFileName(lvi.Text)) & outputSeparator
						End If
						If .cbPath.Checked Then
							s = s & IIf(outputSeparator = ",", """" & IO.Path.GetDirectoryName(lvi.Text) & """", IO.Path.GetDirectoryName(lvi.Text)) & outputSeparator
						End If
						If .cbFPath.Checked Then
							s = s & IIf(outputSeparator = ",", """" & lvi.Text & """", lvi.Text) & outputSeparator
						End If
						If .cbSize.Checked Then
							fSizeStr = GetSizeString(fSize)
							s = s & IIf(outputSeparator = ",", """" & fSizeStr & """", fSizeStr) & outputSeparator
						End If
						If .cbType.Checked Then
							s = s & IIf(outputSeparator = ",", """" & fType & """", fType) & outputSeparator
						End If
						If .cbCreated.Checked Then
							s = s & IIf(outputSeparator = ",", """" & fCrea & """", fCrea) & outputSeparator
						End If
						If .cbModified.Checked Then
							s = s & IIf(outputSeparator = ",", """" & fModi & """", fModi) & outputSeparator
						End If
						
						s = s.Substring(0, s.Length - outputSeparator.Length)
						sw.WriteLine(s)
					Next
				End If
				
				sw.Close()
			End If
			
			' On Yes the written file (which may be the renamed copy) is opened.
			If MsgBox(LangText("view_res"), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
				TFile.ExecFileFolder(fPath)
			End If
		End With
	End Sub
	
	''' <summary>
	''' Formats a size for output using the unit chosen on Outputter, with nudPrecision decimals at
	''' most: precision 2 in KB mode uses "#,0.##", so 1536 bytes gives "1.5 KB".
	''' </summary>
	Private Function GetSizeString(ByVal size As Long) As String
		If Not startPath Like "*Debug" Then
			On Error Resume Next
		End If
		Dim sizeString As String = String.Empty
		
		With Outputter
			Select Case True
				
				Case .rbSmart.Checked
					sizeString = IntelligentSize(size)
				Case .rbBytes.Checked
					' In bytes mode only sizes above one take the plural text, so both 0 and 1 use
					' the singular.
					If size > 1L Then
						sizeString = Format(size, "#,0") & LangText("bytes")
					Else
						sizeString = Format(size, "#,0") & LangText("byte")
					End If
				Case .rbKB.Checked
					sizeString = Format(size / 1024, "#,0." & StrDup(Convert.ToInt32(.nudPrecision.Value), "#")) & " KB"
				Case .rbMB.Checked
					sizeString = Format(size / 1024 / 1024, "#,0." & StrDup(Convert.ToInt32(.nudPrecision.Value), "#")) & " MB"
				Case .rbGB.Checked
					sizeString = Format(size / 1024 / 1024 / 1024, "#,0." & StrDup(Convert.ToInt32(.nudPrecision.Value), "#")) & " GB"
				Case .rbTB.Checked
					sizeString = Format(size / 1024 / 1024 / 1024 / 1024, "#,0." & StrDup(Convert.ToInt32(.nudPrecision.Value), "#")) & " TB"
			End Select
		End With
		
		Return sizeString
	End Function
	
	''' <summary>
	''' Applies the Pro form's attribute and date choices to every path in Main.tlvTarget, then
	''' refreshes the view and reports success.
	''' </summary>
	Sub ChangeProperties()
		If Not startPath Like "*Debug" Then
			On Error Resume Next
		End If
		Dim fin As IO.FileInfo
		Dim din As IO.DirectoryInfo
		
		With Pro
			For Each lvi As ListViewItem In Main.tlvTarget.Items
				' Both are cleared per row, so only the matching file or folder object is set for
				' the current path.
				fin = Nothing : din = Nothing
				
				If FileIO.FileSystem.FileExists(lvi.Text) Then
					fin = New IO.FileInfo(lvi.Text)
				Else If FileIO.FileSystem.DirectoryExists(lvi.Text) Then
					din = New IO.DirectoryInfo(lvi.Text)
				Else
					' Paths that no longer exist are skipped.
					Continue For
				End If
				
				If .cbHidden.Checked Then
					If fin IsNot Nothing Then fin.Attributes = fin.Attributes Or IO.FileAttributes.Hidden
					If din IsNot Nothing Then din.Attributes = din.Attributes Or IO.FileAttributes.Hidden
				Else
					If fin IsNot Nothing Then fin.Attributes = fin.Attributes And Not IO.FileAttributes.Hidden
					If din IsNot Nothing Then din.Attributes = din.Attributes And Not IO.FileAttributes.Hidden
				End If
				If .cbArchive.Checked Then
					If fin IsNot Nothing Then fin.Attributes = fin.Attributes Or IO.FileAttributes.Archive
					If din IsNot Nothing Then din.Attributes = din.Attributes Or IO.FileAttributes.Archive
				Else
					If fin IsNot Nothing Then fin.Attributes = fin.Attributes And Not IO.FileAttributes.Archive
					If din IsNot Nothing Then din.Attributes = din.Attributes And Not IO.FileAttributes.Archive
				End If
				' Read-only is cleared here and set again after the dates, because the times of a
				' read-only file cannot be written.
				If fin IsNot Nothing Then fin.Attributes = fin.Attributes And Not IO.FileAttributes.ReadOnly
				If din IsNot Nothing Then din.Attributes = din.Attributes And Not IO.FileAttributes.ReadOnly
				If .cbSys.Checked Then
					If fin IsNot Nothing Then fin.Attributes = fin.Attributes Or IO.FileAttributes.System
					If din IsNot Nothing Then din.Attributes = din.Attributes Or IO.FileAttributes.System
				Else
					If fin IsNot Nothing Then fin.Attributes = fin.Attributes And Not IO.FileAttributes.System
					If din IsNot Nothing Then din.Attributes = din.Attributes And Not IO.FileAttributes.System
				End If
				
				' Each date is built from the date picker's day and the time picker's clock time,
				' down to whole seconds.
				If .cbCDC.Checked Then
					If fin IsNot Nothing Then _
						fin.CreationTime = New Date(.dtpDCD.Value.Year, .dtpDCD.Value.Month, .dtpDCD.Value.Day, .dtpDCT.Value.Hour, .dtpDCT.Value.Minute, .dtpDCT.Value.Second)
					If din IsNot Nothing Then _
						din.CreationTime = New Date(.dtpDCD.Value.Year, .dtpDCD.Value.Month, .dtpDCD.Value.Day, .dtpDCT.Value.Hour, .dtpDCT.Value.Minute, .dtpDCT.Value.Second)
				End If
				If .cbCDM.Checked Then
					If fin IsNot Nothing Then _
						fin.LastWriteTime = New Date(.dtpDMD.Value.Year, .dtpDMD.Value.Month, .dtpDMD.Value.Day, .dtpDMT.Value.Hour, .dtpDMT.Value.Minute, .dtpDMT.Value.Second)
					If din IsNot Nothing Then _
						din.LastWriteTime = New Date(.dtpDMD.Value.Year, .dtpDMD.Value.Month, .dtpDMD.Value.Day, .dtpDMT.Value.Hour, .dtpDMT.Value.Minute, .dtpDMT.Value.Second)
				End If
				' Read-only was cleared above, so leaving it unticked leaves the item writable.
				If .cbReadonly.Checked Then
					If fin IsNot Nothing Then fin.Attributes = fin.Attributes Or IO.FileAttributes.ReadOnly
					If din IsNot Nothing Then din.Attributes = din.Attributes Or IO.FileAttributes.ReadOnly
				End If
			Next
			
			Main.tv_AfterSelect(Main, New TreeViewEventArgs(Main.tv.SelectedNode))
			MsgBox(LangText("cp_succ"), MsgBoxStyle.Information)
		End With
	End Sub
	
	''' <summary>
	''' Deletes each selected path, to the Recycle Bin or permanently, after one confirmation, then
	''' updates the list and tree from what is still on disk. Nothing is deleted if any path is on a
	''' CD-ROM.
	''' </summary>
	Sub DeleteResources(ByVal res As String, ByVal permanently As Boolean)
		With Main
			If HasROMResources(res) Then
				GoTo Finish
			End If
			
			' AndAlso binds tighter than OrElse, so only the prompt for the chosen mode is shown,
			' and any answer but Yes cancels.
			If permanently AndAlso MsgBox(LangText("del_res"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes _
				OrElse Not permanently AndAlso MsgBox(LangText("rb_res"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel) <> MsgBoxResult.Yes Then
				
				GoTo Finish
			End If
			
			.tlvTarget.BeginUpdate()
			
			Dim isF As Boolean, tvn() As TreeNode
			For Each s As String In res.Split("|")
				' Whether the path is a file must be known before deletion, since afterwards it no
				' longer exists.
				isF = FileIO.FileSystem.FileExists(s)
				tvn = .tv.Nodes.Find(s, True)
				
				' A failure on one path is ignored so the rest are still processed; what happened
				' is read back from the disk below.
				Try
					If isF Then
						If permanently Then
							FileIO.FileSystem.DeleteFile(s, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
						Else
							FileIO.FileSystem.DeleteFile(s, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
						End If
					Else
						If permanently Then
							FileIO.FileSystem.DeleteDirectory(s, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
						Else
							FileIO.FileSystem.DeleteDirectory(s, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
						End If
					End If
				Catch ex As Exception
				End Try
				
				Dim fDel As ListViewItem
				If .tlvTarget.Items.Count > 0 Then
					fDel = .tlvTarget.FindItemWithText(s, False, 0, False)
				End If
				
				If isF Then
					If Not FileIO.FileSystem.FileExists(s) Then
						If fDel IsNot Nothing Then _
							.tlvTarget.Items.Remove(fDel)
					End If
				Else If FileIO.FileSystem.DirectoryExists(s) Then
					' A folder that still exists after deletion has its children cleared and
					' reloaded so they show its current contents.
					If tvn.Length > 0 Then
						tvn(0).Nodes.Clear()
						.tv_AfterSelect(Main, New TreeViewEventArgs(tvn(0)))
					End If
				Else
					' A folder that is gone loses its tree node and its list row.
					If tvn.Length > 0 Then _
						tvn(0).Remove()
					If fDel IsNot Nothing Then _
						.tlvTarget.Items.Remove(fDel)
				End If
				
			Next
			
			.tlvTarget.EndUpdate()
			
' Every path, cancelled or not, ends here so the view matches the selected node.
Finish:
			.tv_AfterSelect(Main, New TreeViewEventArgs(.tv.SelectedNode))
		End With
	End Sub
	
	''' <summary>
	''' Copies each selected path into a folder the user picks. Copying into the item's own folder
	''' uses the first free numbered name between 0 and 1000; copying a folder into itself or its
	''' own subfolder stops the whole operation.
	''' </summary>
	Sub CopyResources(ByVal res As String)
		With Main
			Dim fbd As New FolderBrowserDialog
			fbd.Description = LangText("copy_res")
			fbd.ShowDialog()
			
			' Cancelling the dialog leaves SelectedPath empty, which ends the routine.
			If fbd.SelectedPath.Length < 1 Then
				GoTo Finish
			End If
			
			Dim resArray = res.Split("|")
			
			For Each s As String In resArray
				' The target counts as inside a selected folder when it starts with that folder's
				' path plus "\", compared without regard to case.
				If fbd.SelectedPath.ToLower Like s.ToLower & "\*" Then _
					MsgBox(LangText("cannot_copy") & vbCrLf & s & " -> " & fbd.SelectedPath, MsgBoxStyle.Exclamation) : GoTo Finish
			Next
			
			For Each s As String In resArray
				Try
					If FileIO.FileSystem.FileExists(s) Then
						Dim fi As New IO.FileInfo(s)
						If fbd.SelectedPath.ToLower = fi.DirectoryName.ToLower Then
							For i As Integer = 0 To 1000
								' e.g. if the first numbered copy name already exists, number 1 is
								' tried next, and so on.
								If Not FileIO.FileSystem.FileExists(fbd.SelectedPath & "\WEBO Copy " & i & " - " & fi.Name) Then
									FileIO.FileSystem.CopyFile(s, fbd.SelectedPath & "\WEBO Copy " & i & " - " & fi.Name, FileIO.UIOption.AllDialogs)
									Exit For
								End If
							Next
						Else
							FileIO.FileSystem.CopyFile(s, fbd.SelectedPath & "\" & fi.Name, FileIO.UIOption.AllDialogs)
						End If
					Else
						Dim fi As New IO.DirectoryInfo(s)
						If fbd.SelectedPath.ToLower = fi.Parent.FullName.ToLower Then
							For i As Integer = 0 To 1000
								If Not FileIO.FileSystem.DirectoryExists(fbd.SelectedPath & "\WEBO Copy " & i & " - " & fi.Name) Then
									FileIO.FileSystem.CopyDirectory(s, fbd.SelectedPath & "\WEBO Copy " & i & " - " & fi.Name, FileIO.UIOption.AllDialogs)
									Exit For
								End If
							Next
						Else
							FileIO.FileSystem.CopyDirectory(s, fbd.SelectedPath & "\" & fi.Name, FileIO.UIOption.AllDialogs)
						End If
					End If
				Catch ex As Exception
				End Try
			Next
			
			' Expand the treenode if the target is not a ROM
			If New IWshRuntimeLibrary.FileSystemObject().GetFolder(fbd.SelectedPath).Drive.DriveType <> IWshRuntimeLibrary.DriveTypeConst.CDRom Then
				' The destination's tree node, if shown, is reloaded so the new items appear; this
				' is skipped when the destination is on a CD-ROM.
				Dim tvn() As TreeNode = .tv.Nodes.Find(fbd.SelectedPath, True)
				If tvn.Length > 0 Then
					tvn(0).Nodes.Clear()
					.tv_AfterSelect(Main, New TreeViewEventArgs(tvn(0)))
				End If
			End If
			
Finish:
			.tv_AfterSelect(Main, New TreeViewEventArgs(.tv.SelectedNode))
		End With
	End Sub
	
	''' <summary>
	''' Moves each selected path into a folder the user picks and updates the list and tree the same
	''' way DeleteResources does. It does nothing if any selected path is on a CD-ROM, and it stops
	''' if a folder would move into itself or an item into its own parent.
	''' </summary>
	Sub MoveResources(ByVal res As String)
		With Main
			If HasROMResources(res) Then
				GoTo Finish
			End If
			
			Dim fbd As New FolderBrowserDialog
			fbd.Description = LangText("move_res")
			fbd.ShowDialog()
			
			If fbd.SelectedPath.Length < 1 Then
				GoTo Finish
			End If
			
			Dim resArray = res.Split("|")
			
			For Each s As String In resArray
				If fbd.SelectedPath.ToLower Like s.ToLower & "\*" Then _
					MsgBox(LangText("cannot_move") & vbCr & s & " -> " & fbd.SelectedPath, MsgBoxStyle.Exclamation) : GoTo Finish
			Next
			
			.tlvTarget.BeginUpdate()
			
			Dim isF As Boolean, tvn() As TreeNode
			For Each s As String In resArray
				isF = FileIO.FileSystem.FileExists(s)
				tvn = .tv.Nodes.Find(s, True)
				
				Try
					If isF Then
						Dim fi As New IO.FileInfo(s)
						If fbd.SelectedPath.ToLower = fi.DirectoryName.ToLower Then
							MsgBox(LangText("cannot_move2") & vbCr & s & " -> " & fbd.SelectedPath, MsgBoxStyle.Information)
							' EndUpdate is called before the jump because the EndUpdate after the
							' loop lies past this exit.
							.tlvTarget.EndUpdate()
							GoTo Finish
						End If
						
						FileIO.FileSystem.MoveFile(s, fbd.SelectedPath & "\" & fi.Name, FileIO.UIOption.AllDialogs)
					Else
						Dim fi As New IO.DirectoryInfo(s)
						If fbd.SelectedPath.ToLower = fi.Parent.FullName.ToLower Then
							MsgBox(LangText("cannot_move2") & vbCr & s & " -> " & fbd.SelectedPath, MsgBoxStyle.Information)
							.tlvTarget.EndUpdate()
							GoTo Finish
						End If
						
						FileIO.FileSystem.MoveDirectory(s, fbd.SelectedPath & "\" & fi.Name, FileIO.UIOption.AllDialogs)
					End If
				Catch ex As Exception
				End Try
				
				Dim fMove As ListViewItem
				If .tlvTarget.Items.Count > 0 Then
					fMove = .tlvTarget.FindItemWithText(s, False, 0, False)
				End If
				
				' A file that is gone from its old path was moved, so its row is removed; folders
				' are handled like deleted ones.
				If isF Then
					If Not FileIO.FileSystem.FileExists(s) Then
						If fMove IsNot Nothing Then _
							.tlvTarget.Items.Remove(fMove)
					End If
				Else If FileIO.FileSystem.DirectoryExists(s) Then
					If tvn.Length > 0 Then
						tvn(0).Nodes.Clear()
						.tv_AfterSelect(Main, New TreeViewEventArgs(tvn(0)))
					End If
				Else
					If tvn.Length > 0 Then _
						tvn(0).Remove()
					If fMove IsNot Nothing Then _
						.tlvTarget.Items.Remove(fMove)
				End If
				
			Next
			
			.tlvTarget.EndUpdate()
			
			' Expand the treenode if the target is not a ROM
			If New IWshRuntimeLibrary.FileSystemObject().GetFolder(fbd.SelectedPath).Drive.DriveType <> IWshRuntimeLibrary.DriveTypeConst.CDRom Then
				tvn = .tv.Nodes.Find(fbd.SelectedPath, True)
				If tvn.Length > 0 Then
					tvn(0).Nodes.Clear()
					.tv_AfterSelect(Main, New TreeViewEventArgs(tvn(0)))
				End If
			End If
			
Finish:
			' Both early exits and normal completion refresh the selected node's view here.
			.tv_AfterSelect(Main, New TreeViewEventArgs(.tv.SelectedNode))
		End With
	End Sub
	
	''' <summary>
	''' Asks for a license key and checks it. Only a wrong key prompts again; an empty entry, a
	''' connection error, an expired key, used-up PCs, an unknown error or success all end the loop.
	''' </summary>
	Sub InputKey()
		If Not startPath Like "*Debug" Then
			On Error Resume Next
		End If
		
		Do
			Dim myKey As String = InputBox(LangText("input_key_prompt")).Trim
			
			If myKey.Length < 1 Then
				Exit Sub
			End If
			
			WaitPrompt(LangText("verifying"), Main, Main.lProgress)
			Dim vl As String = General.VerifyLicense(myKey, "WEBO", licCompany, licUser, licenseType, licensedPCs, licExpire)
			AfterPrompt(Main, Main.lProgress)
			' The license label is refreshed right after the check, so it shows the license
			' globals as they stand after the call.
			DisplayLicense(Main)
			
			' A non-empty result is an error code; an empty result means the key was accepted.
			If vl.Length > 0 Then
				Select Case vl
					Case "ERR_KEY"
						MsgBox(LangText("error_key"), MsgBoxStyle.Exclamation)
					Case "ERR_CONN"
						MsgBox(LangText("internet_err"), MsgBoxStyle.Exclamation)
						Exit Do
					Case "ERR_TIME"
						' Yes means the user chose to buy.
						If MsgBox(LangText("lic_expi") & vbCrLf & vbCrLf & LangText("renew_lic"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
							Main.tsmiBuy.PerformClick()
						End If
						Exit Sub
					Case "ERR_PCS"
						If MsgBox(LangText("used_up_pcs"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel) = MsgBoxResult.Yes Then
							Main.tsmiBuy.PerformClick()
						End If
						Exit Sub
					Case Else
						Exit Sub
				End Select
			Else
				' The license globals are joined with "|!", encoded as Base64 of their UTF-8 bytes
				' and appended to the support address to form u_show_help.
				Dim licData As String = licCompany & "|!" & licUser & "|!" & licenseType & "|!" & licensedPCs & "|!" & licExpire
				My.Settings.u_show_help = My.Settings.u_support & "/" & Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(licData))
				My.Settings.key = myKey
				My.Settings.Save()
				MsgBox(LangText("congratulation"), MsgBoxStyle.Information)
				Exit Do
			End If
		Loop
	End Sub
	
	''' <summary>
	''' Opens a path or address through Explorer. Any double quotes in it are removed and the whole
	''' value is wrapped in quotes, so spaces stay part of one argument.
	''' </summary>
	Sub OpenRes(ByVal uri As String)
		If Not startPath Like "*Debug" Then
			On Error Resume Next
		End If
		Shell("explorer """ & Replace(uri, """", "") & """", vbNormalFocus)
	End Sub
	
End Module
