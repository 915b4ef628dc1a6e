''' <summary>
''' Choosing German from the menu saves "de", relabels the open main window and the dialogs opened
''' later, and still holds after a settings reload. Choosing English switches back, and each check
''' reads a visible text in the chosen language.
''' </summary>
Public Class LanguageTests

	<Fact>
	Sub ChosenLanguageReloadsTheWindowsAndIsKept()
		RunSta(Sub()
				   Dim m As Main = StartMain()
				   Dim title As String = Nothing
				   m.tsmiGerman.PerformClick()
				   Assert.Equal("de", My.Settings.lang)
				   Assert.Equal("Vorgänge", m.tsmiOperations.Text)
				   Assert.Equal("Testversion", m.lLicType.Text)
				   Answer(New Action(Of Form)(Sub(f)
												  title = f.Text
												  f.Close()
											  End Sub))
				   m.tsmiOutput.PerformClick()
				   Assert.Equal("Zielliste ausgeben", title)
				   My.Settings.Reload()
				   Assert.Equal("de", My.Settings.lang)

				   m.tsmiEnglish.PerformClick()
				   Assert.Equal("Operations", m.tsmiOperations.Text)
				   Assert.Equal("en", My.Settings.lang)
			   End Sub)
	End Sub

End Class
