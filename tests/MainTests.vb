Imports System.IO

Public Class MainTests

	<Fact>
	Sub StartOpensTheMainWindowInEnglishWithTheTrialLicence()
		RunSta(Sub()
				   Dim m As Main = StartMain()
				   ' The first start found no output mode, so InitSettings ran and left mode S.
				   Assert.Equal("S", My.Settings.output_mode)
				   ' Reload rereads the stored settings, so the checks below prove the defaults
				   ' were saved and not only held in memory.
				   My.Settings.Reload()
				   ' There are two default templates, each written as name:pattern:start:case
				   ' between bars, the form Renamer reads.
				   Assert.Equal("|New name:NewName_##:1:NO|Add SN:*_##:1:NO|", My.Settings.temps)
				   Assert.Equal("https://www.vendor.example/webo/order.htm?source=ui", My.Settings.u_order)
				   Assert.True(My.Settings.upgraded)
				   Assert.Equal("Trial version", m.lLicType.Text)
				   Assert.Equal("Operations", m.tsmiOperations.Text)
				   Assert.Equal("Target list", m.chPath.Text)
				   ' There is one root node per logical drive, in GetLogicalDrives order.
				   Assert.Equal(Directory.GetLogicalDrives(), m.tv.Nodes.Cast(Of TreeNode).Select(Function(n) n.Name).ToArray())
				   ' The background check found no server and stays silent.
				   Assert.False(m.lNews.Visible)
				   Assert.Empty(Seen)
			   End Sub)
	End Sub

	<Fact>
	Sub BrowseListsTheFolderAndFillsItsSubfolders()
		RunSta(Sub()
				   Dim m As Main = StartMain()
				   Dim d As String = NewFolder("big.bin:1536", "small.txt:3", "sub/")
				   Dim node As TreeNode = m.tv.Nodes.Add(d, d)
				   m.tv.SelectedNode = node
				   Dim rows = m.tlvSource.Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.Text)
				   ' The 1536 bytes of big.bin are 1.5 KB, yet the list shows 2 KB, while
				   ' IntelligentSize keeps the .5 for MB.
				   Assert.Equal({"2 KB", "BIN File"}, {rows("big.bin").SubItems(1).Text, rows("big.bin").SubItems(2).Text})
				   Assert.Equal("3 bytes", rows("small.txt").SubItems(1).Text)
				   ' Folders get an empty size column and the type File folder.
				   Assert.Equal({"", "File folder"}, {rows("sub").SubItems(1).Text, rows("sub").SubItems(2).Text})
				   Assert.Equal(File.GetLastWriteTime(Path.Combine(d, "small.txt")).ToString, rows("small.txt").SubItems(3).Text)
				   ' A row's Tag holds the full path, which is what the add button copies into the
				   ' target list.
				   Assert.Equal(Path.Combine(d, "sub"), rows("sub").Tag)
				   Assert.Equal("Current path: " & d, m.lCurrentPath.Text)
				   ' Selecting a node adds its subfolders as children keyed by their full path.
				   Assert.Equal(Path.Combine(d, "sub"), node.Nodes.Cast(Of TreeNode).Single().Name)

				   ' A folder deleted after the tree was filled lists nothing.
				   Directory.Delete(Path.Combine(d, "sub"))
				   m.tv.SelectedNode = node.Nodes(0)
				   Assert.Empty(m.tlvSource.Items)
			   End Sub)
	End Sub

	<Fact>
	Sub TargetListAddsSelectedSourceItemsOnceAndRemovesSelectedOnes()
		RunSta(Sub()
				   Dim m As Main = StartMain()
				   Dim d As String = NewFolder("a.txt:1", "b.txt:1", "c.txt:1")
				   m.tv.SelectedNode = m.tv.Nodes.Add(d, d)
				   For Each lvi As ListViewItem In m.tlvSource.Items
					   lvi.Selected = lvi.Text <> "c.txt"
				   Next
				   m.tsmiAdd.PerformClick()
				   ' The second add finds both paths already listed and adds nothing.
				   m.tsmiAdd.PerformClick()
				   ' Sorting keeps the check independent of the order in which items were added.
				   Assert.Equal({Path.Combine(d, "a.txt"), Path.Combine(d, "b.txt")}, Targets(m).OrderBy(Function(s) s))

				   Dim kept As String = m.tlvTarget.Items(1).Text
				   m.tlvTarget.Items(0).Selected = True
				   m.tsmiRemove.PerformClick()
				   Assert.Equal({kept}, Targets(m))
			   End Sub)
	End Sub

	<Fact>
	Sub IntelligentSizeTakesPowersOf1024AndTheSingularOnlyForOne()
		RunSta(Sub()
				   StartMain()
				   Assert.Equal("0 bytes", IntelligentSize(0))
				   Assert.Equal("1 byte", IntelligentSize(1))
				   ' 1023 stays in bytes, with a thousands separator, and 1024 is the first KB.
				   Assert.Equal("1,023 bytes", IntelligentSize(1023))
				   Assert.Equal("1 KB", IntelligentSize(1024))
				   ' 1,048,575 bytes is 1023.999 KB, which rounds to 1,024 KB and is not raised to
				   ' MB.
				   Assert.Equal("1,024 KB", IntelligentSize(1024L * 1024 - 1))
				   ' 1572864 is 1.5 × 1024 × 1024.
				   Assert.Equal("1.5 MB", IntelligentSize(1572864))
				   Assert.Equal("1.5 GB", IntelligentSize(1536L * 1024 * 1024))
				   Assert.Equal("2 TB", IntelligentSize(2L * 1024 * 1024 * 1024 * 1024))
			   End Sub)
	End Sub

	<Fact>
	Sub LangTextLooksUpTheLowercasedKeyAndFallsBackToTheKey()
		RunSta(Sub()
				   StartMain()
				   ' CANCEL finds the lowercase key, while an unknown key comes back exactly as
				   ' written.
				   Assert.Equal("Cancel", LangText("CANCEL"))
				   Assert.Equal("No_Such_Key", LangText("No_Such_Key"))
			   End Sub)
	End Sub

End Class
