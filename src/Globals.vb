Imports System.Xml

Module Globals

	' The folder the program runs from. Errors are raised only when it ends in "Debug".
	Public startPath As String = Application.StartupPath
	' The root element of the loaded language file. Its child element named by a key holds the
	' text in its "text" attribute.
	Public xeL As XmlElement
	Public theme As New Dictionary(Of String, Color) From {{"main", Color.FromArgb(77, 124, 168)}, {"banner", Color.FromArgb(56, 102, 146)}}
	' Filled by General.VerifyLicense. An empty licence type is the trial.
	Public licenseType As String = String.Empty
	Public licUser As String = String.Empty
	Public licCompany As String = String.Empty
	Public licensedPCs As String = String.Empty
	Public licExpire As String = String.Empty
	Public copyright As String = "2020"
	' True while LoadSource refills the source list.
	Public loadingSource As Boolean

	''' <summary>
	''' Sets the texts of a dialog and its controls from the language file. AccessibleDescription
	''' is the text key.
	''' </summary>
	Sub LoadControlTexts(f As Form)
		If Not startPath Like "*Debug" Then On Error Resume Next
		f.Text = LangText(f.AccessibleDescription)
		For Each ctl As Control In f.Controls
			If ctl.AccessibleDescription IsNot Nothing Then ctl.Text = LangText(ctl.AccessibleDescription)
		Next
	End Sub

End Module

''' <summary>
''' Orders doubles largest first.
''' </summary>
Public Class DblDescComparer
	Implements IComparer(Of Double)

	Public Function Compare(x As Double, y As Double) As Integer Implements IComparer(Of Double).Compare
		Return y.CompareTo(x)
	End Function
End Class
