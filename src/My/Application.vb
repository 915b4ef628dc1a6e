Namespace My

	Partial Friend Class MyApplication

		''' <summary>
		''' Main's default instance is the main form that Renamer updates.
		''' </summary>
		Protected Overrides Sub OnCreateMainForm()
			Me.MainForm = Global.Main
		End Sub

	End Class

End Namespace
