Imports System.IO

Public Class OutputTests

	Private Shared Function ListWithLostItem(m As Main) As String
		' big.bin is 1572864 bytes, exactly 1.5 MB, which gives the unit checks below exact
		' numbers.
		Dim d As String = NewFolder("big.bin:1572864", "small.txt:10", "folder/", "lost.txt:1")
		AddTargets(m, Path.Combine(d, "big.bin"), Path.Combine(d, "small.txt"), Path.Combine(d, "folder"), Path.Combine(d, "lost.txt"))
		' lost.txt is deleted after it was listed, so its row reports Not found.
		File.Delete(Path.Combine(d, "lost.txt"))
		Return d
	End Function

	<Fact>
	Sub OutputWritesTheChosenFieldsAndKeepsTheSettings()
		RunSta(Sub()
				   Dim m As Main = StartMain()
				   Dim d As String = ListWithLostItem(m)
				   ' The callback fills in the Outputter dialog and presses OK, and the No that
				   ' follows declines viewing the result.
				   Answer(New Action(Of Form)(Sub(f)
												  Dim o As Outputter = f
												  o.tbFile.Text = Path.Combine(d, "out.csv")
												  o.rbCustom.Checked = True
												  For Each cb In {o.cbPath, o.cbFPath, o.cbCreated, o.cbModified}
													  cb.Checked = False
												  Next
												  For Each cb In {o.cbHeader, o.cbName, o.cbSize, o.cbType}
													  cb.Checked = True
												  Next
												  o.rbMB.Checked = True
												  o.nudPrecision.Value = 2
												  o.bOK.PerformClick()
												  o.Close()
											  End Sub), "No")
				   m.tsmiOutput.PerformClick()
				   ' The .csv output is quoted and comma-separated. At two places, small.txt's 10
				   ' bytes and the empty folder both round to 0 MB.
				   Assert.Equal({"""Name"",""Size"",""Type""", """big.bin"",""1.5 MB"",""BIN File""", """small.txt"",""0 MB"",""TXT File""", """folder"",""0 MB"",""File folder""", """lost.txt"",""0 MB"",""Not found"""}, File.ReadAllLines(Path.Combine(d, "out.csv")))
				   Assert.Equal({"The output is done. View it now?"}, Seen)
				   ' Every edit was saved.
				   Assert.Equal({Path.Combine(d, "out.csv"), "C", "NST", "M", "2"}, {My.Settings.output_file, My.Settings.output_mode, My.Settings.output_fields, My.Settings.output_unit, My.Settings.output_precision.ToString})
			   End Sub)
	End Sub

	<Fact>
	Sub OutputCheckerRefusesNoFileAMissingFolderAndNoField()
		RunSta(Sub()
				   StartMain()
				   Dim o As Outputter = My.Forms.Outputter
				   ' Each refusal shows one message, which is acknowledged with OK.
				   Answer("OK", "OK", "OK")
				   o.tbFile.Text = ""
				   Assert.False(OutputChecker())
				   o.tbFile.Text = "/no/such/folder/out.txt"
				   ' A path inside a missing folder is refused, and the message names that folder.
				   Assert.False(OutputChecker())
				   o.tbFile.Text = Path.Combine(NewFolder(), "out.txt")
				   o.rbCustom.Checked = True
				   For Each cb In {o.cbName, o.cbPath, o.cbFPath, o.cbSize, o.cbType, o.cbCreated, o.cbModified}
					   cb.Checked = False
				   Next
				   ' Custom mode with every property box unchecked is refused, since the header
				   ' box is not a property; checking one box makes it pass.
				   Assert.False(OutputChecker())
				   Assert.Equal({"Please choose an output file.", "The folder does not exist:" & vbCrLf & "/no/such/folder", "Please check at least one property."}, Seen)
				   o.cbType.Checked = True
				   Assert.True(OutputChecker())
			   End Sub)
	End Sub

	<Fact>
	Sub OutputTakesItsSeparatorByExtensionAndItsSizeUnit()
		RunSta(Sub()
				   Dim m As Main = StartMain()
				   Dim d As String = ListWithLostItem(m)
				   Dim o As Outputter = My.Forms.Outputter
				   o.rbCustom.Checked = True
				   o.cbHeader.Checked = False
				   o.cbFPath.Checked = False
				   o.cbName.Checked = True
				   o.cbType.Checked = False

				   ' The replies in order are No to viewing the .txt, the separator the .tsv asks
				   ' for, and then No to each later view.
				   Answer("No", "{tab}", "No", "No", "No")
				   o.tbFile.Text = Path.Combine(d, "out.txt")
				   o.rbKB.Checked = True
				   o.nudPrecision.Value = 1
				   OutputResources()
				   ' 1572864 bytes is 1536 KB, and the .txt is written tab-separated without
				   ' asking for a separator.
				   Assert.Equal("big.bin" & vbTab & "1,536 KB", File.ReadAllLines(Path.Combine(d, "out.txt"))(0))
				   o.tbFile.Text = Path.Combine(d, "out.tsv")
				   o.rbBytes.Checked = True
				   OutputResources()
				   Assert.Equal("Enter the separator ({Tab} for a tab):", Seen(1))
				   ' At one place, 1,572,864 bytes keeps its thousands separators and 10 bytes
				   ' stays plain.
				   Assert.Equal({"big.bin" & vbTab & "1,572,864 bytes", "small.txt" & vbTab & "10 bytes"}, File.ReadAllLines(Path.Combine(d, "out.tsv")).Take(2))
				   ' Excel (the stand-in) saves as .xlsx.
				   o.tbFile.Text = Path.Combine(d, "out.xls")
				   o.rbGB.Checked = True
				   o.nudPrecision.Value = 4
				   OutputResources()
				   ' 1572864 / 1024³ is 0.00146484375 GB, which rounds to 0.0015 at four places.
				   Assert.Equal("big.bin" & vbTab & "0.0015 GB", File.ReadAllLines(Path.Combine(d, "out.xlsx"))(0))
				   o.tbFile.Text = Path.Combine(d, "out.csv")
				   o.rbTB.Checked = True
				   o.nudPrecision.Value = 9
				   OutputResources()
				   ' 1572864 / 1024⁴ is about 0.0000014305 TB, which gives 0.000001431 at nine
				   ' places.
				   Assert.Equal("""big.bin"",""0.000001431 TB""", File.ReadAllLines(Path.Combine(d, "out.csv"))(0))

				   ' Standard mode writes the full paths.
				   o.rbStandard.Checked = True
				   o.tbFile.Text = Path.Combine(d, "out.txt")
				   Answer("No")
				   OutputResources()
				   ' Standard mode writes one full path per line in list order, whatever fields
				   ' are chosen.
				   Assert.Equal(Targets(m), File.ReadAllLines(Path.Combine(d, "out.txt")))
			   End Sub)
	End Sub

End Class
