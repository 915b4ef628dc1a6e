' Stand-in for the TSSFL.Utility and TSSFL.UIControl libraries, which can't be had here: the
' members the program calls.
Namespace TSSFL.Utility

	Public Class General
		Public Shared Function InStrings(value As String, list As String()) As Boolean
			Return Array.IndexOf(list, value) > -1
		End Function

		' Licence-server stand-in: there is no server to ask, so every key is refused as wrong and
		' the licence fields stay as they are.
		Public Shared Function VerifyLicense(key As String, product As String, ByRef company As String, ByRef user As String, ByRef type As String, ByRef pcs As String, ByRef expire As String) As String
			Return "ERR_KEY"
		End Function
	End Class

	Public Class TFile
		' The icon the system associates with the file, or Nothing where it has none.
		Public Shared Function GetSmallIcon(path As String) As Icon
			Try
				Return Icon.ExtractAssociatedIcon(path)
			Catch ex As Exception
				Return Nothing
			End Try
		End Function

		' Opens the file or folder with the file manager ("explorer" on the PATH).
		Public Shared Sub ExecFileFolder(path As String)
			Shell("explorer """ & path & """", AppWinStyle.NormalFocus)
		End Sub
	End Class

End Namespace

Namespace TSSFL.UIControl

	Public Class TListView
		Inherits ListView
	End Class

End Namespace
