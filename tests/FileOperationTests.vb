Imports System.IO

Public Class FileOperationTests

	''' <summary>
	''' Two files and a folder holding a file, all in the target list, and the folder in the tree.
	''' </summary>
	Private Shared Function TwoFilesAndAFolder(m As Main) As String
		' As the copy test's byte counts show, the number after a colon is the file's size, and a
		' trailing slash makes a folder.
		Dim d As String = NewFolder("a.txt:1", "b.txt:2", "sub/", "sub/c.txt:3")
		' Selecting the node fills in its subfolders, so the delete test can see the sub node
		' disappear.
		m.tv.SelectedNode = m.tv.Nodes.Add(d, d)
		AddTargets(m, Path.Combine(d, "a.txt"), Path.Combine(d, "b.txt"), Path.Combine(d, "sub"))
		Return d
	End Function

	<Fact>
	Sub DeleteAskedNoKeepsAllAndAskedYesRemovesFromDiskListAndTree()
		RunSta(Sub()
				   Dim m As Main = StartMain()
				   Dim d As String = TwoFilesAndAFolder(m)
				   Answer("No")
				   m.tsmiDelete.PerformClick()
				   ' One confirmation covers the whole list, and declining it leaves all three
				   ' targets and all three entries on disk.
				   Assert.Equal({"Delete the target list permanently?"}, Seen)
				   Assert.Equal(3, Targets(m).Length)
				   Assert.Equal(3, Directory.GetFileSystemEntries(d).Length)

				   Answer("Yes")
				   m.tsmiDelete.PerformClick()
				   ' Deleting the sub folder takes its file with it, so d ends up empty.
				   Assert.Empty(Directory.GetFileSystemEntries(d))
				   Assert.Empty(Targets(m))
				   Assert.Empty(m.tv.Nodes.Find(Path.Combine(d, "sub"), True))
			   End Sub)
	End Sub

	<Fact>
	Sub SendToRecycleBinAskedYesRemovesTheItems()
		RunSta(Sub()
				   Dim m As Main = StartMain()
				   Dim d As String = TwoFilesAndAFolder(m)
				   Answer("Yes")
				   m.tsmiRecycle.PerformClick()
				   Assert.Equal({"Send the target list to the recycle bin?"}, Seen)
				   Assert.Empty(Directory.GetFileSystemEntries(d))
				   Assert.Empty(Targets(m))
			   End Sub)
	End Sub

	<Fact>
	Sub CopyToAnotherFolderCopiesAllAndCancelCopiesNothing()
		RunSta(Sub()
				   Dim m As Main = StartMain()
				   TwoFilesAndAFolder(m)
				   Dim dest As String = NewFolder()
				   Answer("")
				   ' An empty answer to the destination prompt cancels, and nothing is copied.
				   m.tsmiCopy.PerformClick()
				   Assert.Empty(Directory.GetFileSystemEntries(dest))
				   Answer(dest)
				   m.tsmiCopy.PerformClick()
				   Assert.Equal(2, File.ReadAllBytes(Path.Combine(dest, "b.txt")).Length)
				   Assert.Equal(3, File.ReadAllBytes(Path.Combine(dest, "sub", "c.txt")).Length)
				   ' Unlike delete and move, copying leaves the target list as it was.
				   Assert.Equal(3, Targets(m).Length)
			   End Sub)
	End Sub

	<Fact>
	Sub CopyToTheirOwnFolderMakesNumberedCopies()
		RunSta(Sub()
				   Dim m As Main = StartMain()
				   Dim d As String = TwoFilesAndAFolder(m)
				   Answer(d)
				   m.tsmiCopy.PerformClick()
				   Answer(d)
				   m.tsmiCopy.PerformClick()
				   ' Copies made in the items' own folder are numbered: the first run gives Copy 0
				   ' and the second gives Copy 1, folders included.
				   Assert.True(File.Exists(Path.Combine(d, "WEBO Copy 0 - a.txt")))
				   Assert.True(File.Exists(Path.Combine(d, "WEBO Copy 1 - a.txt")))
				   Assert.True(File.Exists(Path.Combine(d, "WEBO Copy 1 - sub", "c.txt")))
			   End Sub)
	End Sub

	<Fact>
	Sub MoveToAnotherFolderMovesAllAndToTheirOwnFolderRefuses()
		RunSta(Sub()
				   Dim m As Main = StartMain()
				   Dim d As String = TwoFilesAndAFolder(m)
				   Answer(d, "OK")
				   m.tsmiMove.PerformClick()
				   ' Only one refusal is shown, naming a.txt, and the list keeps all three items.
				   Assert.Equal({"The destination is the folder the item is already in." & vbCr & Path.Combine(d, "a.txt") & " -> " & d}, Seen)
				   Assert.Equal(3, Targets(m).Length)

				   Dim dest As String = NewFolder()
				   Answer(dest)
				   m.tsmiMove.PerformClick()
				   Assert.Empty(Directory.GetFileSystemEntries(d))
				   Assert.True(File.Exists(Path.Combine(dest, "sub", "c.txt")))
				   Assert.Empty(Targets(m))
			   End Sub)
	End Sub

End Class
