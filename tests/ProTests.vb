Imports System.IO

''' <summary>
''' Drives the properties dialog from the main window's menu against real files and checks the
''' results on disk. ChangeWithPro queues an action that fills the dialog and clicks OK, then an OK
''' for the message box that follows. Only after that does it click the menu, because the answers
''' must already be waiting when the modal dialog opens. The tests cover a deleted target listed
''' among existing ones, and unticked options.
''' </summary>
Public Class ProTests

	Private Shared Sub ChangeWithPro(m As Main, readOnlyChecked As Boolean, datesChecked As Boolean)
		Answer(New Action(Of Form)(Sub(f)
									   Dim p As Pro = f
									   p.cbReadonly.Checked = readOnlyChecked
									   p.cbCDC.Checked = datesChecked
									   p.dtpDCD.Value = New Date(2020, 1, 2)
									   p.dtpDCT.Value = New Date(2000, 5, 5, 3, 4, 5)
									   p.cbCDM.Checked = datesChecked
									   p.dtpDMD.Value = New Date(2021, 6, 7)
									   ' The asserted write time takes the day from dtpDMD and the
									   ' hour, minute and second from this picker, so the day set
									   ' here is not used.
									   p.dtpDMT.Value = New Date(2000, 5, 5, 8, 9, 10)
									   p.bOK.PerformClick()
								   End Sub), "OK")
		m.tsmiProperties.PerformClick()
	End Sub

	<Fact>
	Sub ProSetsTheDatesAndAttributesOfEveryItemThatExists()
		RunSta(Sub()
				   Dim m As Main = StartMain()
				   Dim d As String = NewFolder("a.txt:1", "b.txt:1", "sub/", "lost.txt:1")
				   AddTargets(m, Path.Combine(d, "a.txt"), Path.Combine(d, "b.txt"), Path.Combine(d, "sub"), Path.Combine(d, "lost.txt"))
				   File.Delete(Path.Combine(d, "lost.txt"))
				   ' Mono keeps no creation time of its own on this file system, so only the modified time is read back.
				   ChangeWithPro(m, True, True)
				   ' The deleted lost.txt adds no second message.
				   Assert.Equal({"The properties have been changed."}, Seen)
				   For Each p As String In {"a.txt", "b.txt", "sub"}.Select(Function(n) Path.Combine(d, n))
					   Assert.Equal(New Date(2021, 6, 7, 8, 9, 10), File.GetLastWriteTime(p))
					   Assert.True(File.GetAttributes(p).HasFlag(FileAttributes.ReadOnly))
				   Next
				   Assert.False(File.Exists(Path.Combine(d, "lost.txt")))
			   End Sub)
	End Sub

	<Fact>
	Sub ProClearsAnUncheckedAttributeAndKeepsUncheckedDates()
		RunSta(Sub()
				   Dim m As Main = StartMain()
				   Dim d As String = NewFolder("a.txt:1")
				   Dim p As String = Path.Combine(d, "a.txt")
				   AddTargets(m, p)
				   File.SetAttributes(p, FileAttributes.ReadOnly)
				   Dim written As Date = File.GetLastWriteTime(p)
				   ChangeWithPro(m, False, False)
				   Assert.False(File.GetAttributes(p).HasFlag(FileAttributes.ReadOnly))
				   Assert.Equal(written, File.GetLastWriteTime(p))
			   End Sub)
	End Sub

End Class
