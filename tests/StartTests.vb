Public Class StartTests

	<Fact>
	Sub StartOpensTheMainWindowInEnglishWithTheTrialLicence()
		RunSta(Sub()
				   Dim m As Main = StartMain()
				   Assert.Equal("S", My.Settings.output_mode)
				   Assert.Equal(My.Settings.preset_renamers, My.Settings.temps)
				   Assert.True(My.Settings.upgraded)
				   Assert.Equal("Trial version", m.lLicType.Text)
				   Assert.Equal("Operations", m.tsmiOperations.Text)
				   Assert.Equal("Target list", m.chPath.Text)
				   Assert.Equal(IO.Directory.GetLogicalDrives().Length, m.tv.Nodes.Count)
				   ' The background check found no server and stays silent.
				   Assert.False(m.lNews.Visible)
				   m.Close()
			   End Sub)
	End Sub

End Class
