''' <summary>
''' A dialog whose OK runs ChangeProperties and closes it, outside Debug even after an error.
''' </summary>
Public Class Pro

	Sub New()
		InitializeComponent()
		LoadControlTexts(Me)
	End Sub

	Private Sub bOK_Click(sender As Object, e As EventArgs) Handles bOK.Click
		If Not startPath Like "*Debug" Then On Error Resume Next
		ChangeProperties()
		Close()
	End Sub

End Class
