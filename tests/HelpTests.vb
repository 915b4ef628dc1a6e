Imports System.Net

Public Class HelpTests

	''' <summary>
	''' Serves each reply once on 127.0.0.1 and points u_ver at it.
	''' </summary>
	Private Shared Function Serve(ParamArray replies() As String) As HttpListener
		' Random.Next excludes its upper bound, so the port falls between 20000 and 59999.
		Dim port As Integer = New Random().Next(20000, 60000)
		Dim l As New HttpListener
		l.Prefixes.Add("http://127.0.0.1:" & port & "/")
		l.Start()
		My.Settings.u_ver = "http://127.0.0.1:" & port & "/ver.txt"
		' Each request takes the next reply in order; this task answers no request beyond the last
		' reply.
		Threading.Tasks.Task.Run(Sub()
									 For Each reply As String In replies
										 Dim c As HttpListenerContext = l.GetContext()
										 Dim b() As Byte = Text.Encoding.UTF8.GetBytes(reply)
										 c.Response.OutputStream.Write(b, 0, b.Length)
										 c.Response.Close()
									 Next
								 End Sub)
		Return l
	End Function

	<Fact>
	Sub UpdateCheckShowsNewsForANewerVersionAndTellsTheRestByMenu()
		RunSta(Sub()
				   Dim m As Main = StartMain()
				   ' The direct check takes 2.1 and the three menu checks take 2.0, an empty reply
				   ' and 2.1.
				   Using Serve("2.1", "2.0", "", "2.1")
					   ' With True, a newer version only shows the news label; 2.1 is above the
					   ' 2.0 that About reports.
					   CheckLatestVer(True)
					   Assert.True(m.lNews.Visible)
					   Assert.Equal("New version available: v2.1", m.lNews.Text)
					   ' OK closes the latest-version notice and the connection notice, and Cancel
					   ' declines downloading 2.1.
					   Answer("OK", "OK", "Cancel")
					   m.tsmiUpdate.PerformClick()
					   m.tsmiUpdate.PerformClick()
					   m.tsmiUpdate.PerformClick()
					   ' 2.0 equals the running version and counts as the latest, while an empty
					   ' reply is reported as a connection failure.
					   Assert.Equal({"You have the latest version.", "Cannot connect to the server." & vbCrLf & vbCrLf & "Please check your internet connection and proxy settings.", "A new version is available. Download it now?"}, Seen)
				   End Using
				   ' A stopped server cannot be reached.
				   Answer("OK")
				   m.tsmiUpdate.PerformClick()
				   Assert.StartsWith("Cannot connect", Seen.Single())
			   End Sub)
	End Sub

	<Fact>
	Sub EnteredKeyIsRefusedAndTheTrialStays()
		RunSta(Sub()
				   Dim m As Main = StartMain()
				   ' After a wrong key the prompt comes back, and the final Nothing reply ends it.
				   Answer("ABCD-1234", "OK", Nothing)
				   m.tsmiKey.PerformClick()
				   Assert.Equal({"Enter your licence key:", "The key is wrong.", "Enter your licence key:"}, Seen)
				   ' The stub's VerifyLicense always returns ERR_KEY, so the licence type, the
				   ' stored key and the trial label all stay unchanged.
				   Assert.Equal("", licenseType)
				   Assert.Equal("", My.Settings.key)
				   Assert.Equal("Trial version", m.lLicType.Text)
			   End Sub)
	End Sub

	<Fact>
	Sub BuyHandsTheOrderAddressToExplorer()
		' An explorer of the test's own, first on PATH, writes what it was handed.
		Dim dir As String = NewFolder()
		Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
		Try
			' The script writes to a .tmp file and then renames it, so the polling below never
			' reads a half-written file.
			IO.File.WriteAllText(IO.Path.Combine(dir, "explorer"), "#!/bin/sh" & vbLf & "printf '%s' ""$*"" > ""$0.tmp"" && mv ""$0.tmp"" ""$0.args""" & vbLf)
			' Without the execute bit, the script could not be started as explorer.
			Diagnostics.Process.Start("chmod", "+x """ & IO.Path.Combine(dir, "explorer") & """").WaitForExit()
			Environment.SetEnvironmentVariable("PATH", dir & IO.Path.PathSeparator & oldPath)
			Dim order As String = Nothing
			RunSta(Sub()
					   Dim m As Main = StartMain()
					   order = My.Settings.u_order
					   m.tsmiBuy.PerformClick()
				   End Sub)
			Dim args As String = IO.Path.Combine(dir, "explorer.args")
			' The script may finish after the click returns, so the test polls every 100 ms for up
			' to ten seconds.
			Dim until As Date = Now.AddSeconds(10)
			Do Until IO.File.Exists(args) OrElse Now > until
				Threading.Thread.Sleep(100)
			Loop
			' With the language neither sc nor tc, the English order address is the one handed
			' over, and it arrives as the only argument.
			Assert.Equal(order, IO.File.ReadAllText(args))
		Finally
			' PATH is restored and the folder is removed even when an assertion fails.
			Environment.SetEnvironmentVariable("PATH", oldPath)
			IO.Directory.Delete(dir, True)
		End Try
	End Sub

	<Fact>
	Sub AboutShowsTheVersionAndTheTrialTexts()
		RunSta(Sub()
				   Dim m As Main = StartMain()
				   Dim texts() As String = Nothing
				   Answer(New Action(Of Form)(Sub(f)
												  Dim a As About = f
												  ' The texts are read while the modal dialog is open,
												  ' and closing it lets PerformClick return.
												  texts = {a.Text, a.lVer.Text, a.lLicensed.Text, a.lCUName.Text, a.lLicenseType.Text}
												  a.Close()
											  End Sub))
				   m.tsmiAbout.PerformClick()
				   Assert.Equal({"About WinExt® Batch Operator", "Version 2.0 (Build 012)", "Trial version", "Please buy a licence to keep using this product.", "Trial version"}, texts)
			   End Sub)
	End Sub

End Class
