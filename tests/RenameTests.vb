Imports System.IO
Imports TSSFL.UIControl

''' <summary>
''' Tests the Renamer dialog on the main window's targets, the preview that computes new names, the
''' pattern check, and the templates kept in the settings. The UI tests run on an STA thread and
''' queue dialog answers with Answer before the click that opens a modal dialog. Seen then holds the
''' shown texts in order. The preview theory calls RenamePreview directly on a bare list view.
''' </summary>
Public Class RenameTests

	<Fact>
	Sub RenameRenamesOnDiskInThePreviewOrderAndTheTargetListFollows()
		RunSta(Sub()
				   Dim m As Main = StartMain()
				   Dim d As String = NewFolder("a.txt:1", "b.txt:1", "photo.JPG:1", "sub/", "sub/c.txt:1")
				   AddTargets(m, Path.Combine(d, "a.txt"), Path.Combine(d, "b.txt"), Path.Combine(d, "photo.JPG"), Path.Combine(d, "sub"), Path.Combine(d, "sub", "c.txt"))
				   Answer(New Action(Of Form)(Sub(f)
												  Dim r As Renamer = f
												  r.tbPattern.Text = "Pic_###"
												  r.nudStart.Value = 7
												  r.cbCase.SelectedIndex = 6
												  r.bOK.PerformClick()
											  End Sub))
				   m.tsmiRename.PerformClick()

				   ' Longest paths first, and of equal lengths the later one first.
				   Assert.Equal({"Pic_008.JPG", "Pic_009.TXT", "Pic_010.TXT", "Pic_011"}, Directory.GetFileSystemEntries(d).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(p) p))
				   ' Both sub\c.txt and photo.JPG are nine characters long, so the later one,
				   ' c.txt, takes 007 and photo.JPG takes 008. Next, b.txt comes before a.txt, and
				   ' sub, the shortest, gets 011, while c.txt stays inside the renamed folder.
				   Assert.True(File.Exists(Path.Combine(d, "Pic_011", "Pic_007.TXT")))
				   ' The list keeps its original item order, and each entry shows its new path,
				   ' including the child under the renamed folder.
				   Assert.Equal({"Pic_010.TXT", "Pic_009.TXT", "Pic_008.JPG", "Pic_011", Path.Combine("Pic_011", "Pic_007.TXT")}.Select(Function(p) Path.Combine(d, p)), Targets(m))
				   Assert.Empty(Seen)
			   End Sub)
	End Sub

	<Fact>
	Sub RenameCancelledRenamesNothing()
		RunSta(Sub()
				   Dim m As Main = StartMain()
				   Dim d As String = NewFolder("a.txt:1")
				   AddTargets(m, Path.Combine(d, "a.txt"))
				   Answer(New Action(Of Form)(Sub(f) Click(f, "Cancel")))
				   m.tsmiRename.PerformClick()
				   Assert.True(File.Exists(Path.Combine(d, "a.txt")))
				   Assert.Equal({Path.Combine(d, "a.txt")}, Targets(m))
			   End Sub)
	End Sub

	''' <summary>
	''' Case indexes 0 and 8 leave case alone. Index 1 capitalizes the first letter of the name and
	''' lowers the rest and the extension. Indexes 2 and 4 lower the name, and 5 and 7 raise it.
	''' Indexes 3 and 4 lower the extension, and 6 and 7 raise it. A # run pads the counter to its
	''' width, but 1234 still shows in full under ##. An asterisk keeps the old name, and .png
	''' replaces the extension.
	''' </summary>
	<Theory>
	<InlineData("Photo_###", 7, 0, "Photo_007.jpg|Photo_008.jpg|Photo_009.TXT")>
	<InlineData("##", 1234, 0, "1234.jpg|1235.jpg|1236.TXT")>
	<InlineData("*_new", 1, 0, "x_new.jpg|yY_new.jpg|Zz_new.TXT")>
	<InlineData("*.png", 1, 0, "x.png|yY.png|Zz.png")>
	<InlineData("*", 1, 1, "X.jpg|Yy.jpg|Zz.txt")>
	<InlineData("*", 1, 2, "x.jpg|yy.jpg|zz.TXT")>
	<InlineData("*", 1, 3, "x.jpg|yY.jpg|Zz.txt")>
	<InlineData("*", 1, 4, "x.jpg|yy.jpg|zz.txt")>
	<InlineData("*", 1, 5, "X.jpg|YY.jpg|ZZ.TXT")>
	<InlineData("*", 1, 6, "x.JPG|yY.JPG|Zz.TXT")>
	<InlineData("*", 1, 7, "X.JPG|YY.JPG|ZZ.TXT")>
	<InlineData("*", 1, 8, "x.jpg|yY.jpg|Zz.TXT")>
	Sub RenamePreviewFillsNumberRunsNamesExtensionsAndCase(pattern As String, start As Integer, caseIndex As Integer, expected As String)
		Dim tlv As New TListView
		For Each n As String In {"x.jpg", "yY.jpg", "Zz.TXT"}
			tlv.Items.Add(n).SubItems.Add(n)
		Next
		RenamePreview(pattern, start, GetCaseCodeByIndex(caseIndex), tlv)
		Assert.Equal(expected, String.Join("|", tlv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text)))
	End Sub

	<Fact>
	Sub CheckPatternCleansThePatternWithAMessage()
		RunSta(Sub()
				   StartMain()
				   Dim tb As New TextBox
				   Answer("OK", "OK", "OK")
				   ' Each pair holds an entered pattern and its cleaned form. ok_# passes without
				   ' a message, so three OK answers are enough.
				   For Each c In {({"Pic:|a", "Pica"}), ({"##########", "#########"}), ({".txt", "txt"}), ({"ok_#", "ok_#"})}
					   tb.Text = c(0)
					   CheckPattern(tb)
					   Assert.Equal(c(1), tb.Text)
				   Next
				   Assert.Equal({"A file name cannot contain \ / : ? "" | < >. They have been removed.", "A number can have at most nine digits.", "A pattern cannot start with a dot. The dot has been removed."}, Seen)
			   End Sub)
	End Sub

	<Fact>
	Sub TemplatesAreRefusedForBadOrTakenNamesAndKeptAfterARestart()
		RunSta(Sub()
				   Dim m As Main = StartMain()
				   Dim r As Renamer = My.Forms.Renamer
				   r.Show()
				   Assert.Equal({"New name", "Add SN"}, r.cbTemplates.Items.Cast(Of String))
				   r.cbTemplates.SelectedIndex = 1
				   Assert.Equal({"*_##", "1", "0"}, {r.tbPattern.Text, r.nudStart.Value.ToString, r.cbCase.SelectedIndex.ToString})

				   r.tbPattern.Text = "Doc_#"
				   r.nudStart.Value = 3
				   r.cbCase.SelectedIndex = 7
				   ' The answers alternate between a name for the prompt and OK for each refusal.
				   ' add sn is refused as taken even though its case differs from Add SN, and Mine
				   ' is accepted.
				   Answer("a|b", "OK", "x:y", "OK", "add sn", "OK", "Mine")
				   r.bSaveTemp.PerformClick()
				   Assert.Equal({"Enter the template name:", "A template name cannot contain ""|"".", "Enter the template name:", "A template name cannot contain "":"".", "Enter the template name:", "A template of that name exists already.", "Enter the template name:"}, Seen)

				   ' Renaming to its own name changes nothing.
				   Answer("MINE")
				   r.bRenameTemp.PerformClick()
				   Assert.Equal("|New name:NewName_##:1:NO|Add SN:*_##:1:NO|Mine:Doc_#:3:UPPER_ALL|", My.Settings.temps)
				   Answer("Yours")
				   r.bRenameTemp.PerformClick()

				   ' Reloading the saved settings and building a new default form shows that the
				   ' rename to Yours and the saved values persist.
				   My.Settings.Reload()
				   r.Dispose()
				   r = My.Forms.Renamer
				   r.cbTemplates.SelectedIndex = 2
				   Assert.Equal({"Yours", "Doc_#", "3", "7"}, {r.cbTemplates.Text, r.tbPattern.Text, r.nudStart.Value.ToString, r.cbCase.SelectedIndex.ToString})
			   End Sub)
	End Sub

End Class
