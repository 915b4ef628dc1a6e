Namespace My

	Partial Friend NotInheritable Class MySettings

		''' <summary>
		''' Mono writes a setting that still holds its default value as empty, so that the addresses
		''' and templates would be lost at the next start. Each value is set again before saving.
		''' </summary>
		Public Overrides Sub Save()
			If Type.GetType("Mono.Runtime") IsNot Nothing Then
				For Each v As Global.System.Configuration.SettingsPropertyValue In PropertyValues
					v.PropertyValue = v.PropertyValue
				Next
			End If
			MyBase.Save()
		End Sub

	End Class

End Namespace
