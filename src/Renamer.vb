Public Class Renamer

	Sub New()
		If Not startPath Like "*Debug" Then On Error Resume Next
		InitializeComponent()
		LoadControlTexts(Me)
		chOld.Text = LangText(chOld.Tag)
		chNew.Text = LangText(chNew.Tag)
		' In the order GetCaseCodeByIndex reads.
		For i As Integer = 0 To 7
			cbCase.Items.Add(LangText("case" & i))
		Next
		cbCase.SelectedIndex = 0

		For Each t As String In My.Settings.temps.Split({"|"c}, StringSplitOptions.RemoveEmptyEntries)
			cbTemplates.Items.Add(t.Split(":"c)(0))
		Next
		If cbTemplates.Items.Count > 0 Then cbTemplates.SelectedIndex = 0
	End Sub

	''' <summary>
	''' Each template is kept in My.Settings.temps as "|name:pattern:start:case|". Choosing one
	''' fills the pattern, the start number and the case option.
	''' </summary>
	Private Sub cbTemplates_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTemplates.SelectedIndexChanged
		If Not startPath Like "*Debug" Then On Error Resume Next
		For Each t As String In My.Settings.temps.Split("|"c)
			Dim fields() As String = t.Split(":"c)
			If fields(0) = cbTemplates.Text Then
				tbPattern.Text = fields(1)
				nudStart.Value = CInt(fields(2))
				For i As Integer = 0 To 7
					If GetCaseCodeByIndex(i) = fields(3) Then cbCase.SelectedIndex = i
				Next
				Exit For
			End If
		Next
	End Sub

	Private Sub tbPattern_TextChanged(sender As Object, e As EventArgs) Handles tbPattern.TextChanged
		If Not startPath Like "*Debug" Then On Error Resume Next
		CheckPattern(tbPattern)
		Preview(sender, e)
	End Sub

	' RenameResources fills the preview before it shows the dialog, so each showing previews again.
	Private Sub Preview(sender As Object, e As EventArgs) Handles nudStart.ValueChanged, cbCase.SelectedIndexChanged, Me.VisibleChanged
		If Not startPath Like "*Debug" Then On Error Resume Next
		RenamePreview(tbPattern.Text, nudStart.Value, GetCaseCodeByIndex(cbCase.SelectedIndex), tlvPreview)
	End Sub

	Private Sub Templates_Click(sender As Object, e As EventArgs) Handles bSaveTemp.Click, bRenameTemp.Click
		If Not startPath Like "*Debug" Then On Error Resume Next
		Dim tempName As String
		If sender Is bSaveTemp Then
			tempName = InputTemplateName("", "N")
			If tempName.Length < 1 Then Exit Sub
			My.Settings.temps = My.Settings.temps.TrimEnd("|"c) & "|" & tempName & ":" & tbPattern.Text & ":" & nudStart.Value & ":" & GetCaseCodeByIndex(cbCase.SelectedIndex) & "|"
			cbTemplates.SelectedIndex = cbTemplates.Items.Add(tempName)
		Else
			If cbTemplates.SelectedIndex < 0 Then Exit Sub
			tempName = InputTemplateName(cbTemplates.Text, "R")
			If tempName.Length < 1 Then Exit Sub
			My.Settings.temps = My.Settings.temps.Replace("|" & cbTemplates.Text & ":", "|" & tempName & ":")
			cbTemplates.Items(cbTemplates.SelectedIndex) = tempName
		End If
		My.Settings.Save()
	End Sub

	''' <summary>
	''' Renames on disk in the preview's order, longest paths first, so a folder's contents are
	''' renamed before the folder. The target list follows, paths beneath a renamed folder too.
	''' </summary>
	Private Sub bOK_Click(sender As Object, e As EventArgs) Handles bOK.Click
		For Each lvi As ListViewItem In tlvPreview.Items
			Dim oldPath As String = lvi.Tag
			Dim newPath As String = IO.Path.Combine(IO.Path.GetDirectoryName(oldPath), lvi.SubItems(1).Text)
			Try
				If FileIO.FileSystem.FileExists(oldPath) Then
					FileIO.FileSystem.RenameFile(oldPath, lvi.SubItems(1).Text)
				Else
					FileIO.FileSystem.RenameDirectory(oldPath, lvi.SubItems(1).Text)
				End If
			Catch ex As Exception
				Continue For
			End Try

			For Each t As ListViewItem In Main.tlvTarget.Items
				If t.Text = oldPath Then
					t.Text = newPath
				ElseIf t.Text.StartsWith(oldPath & IO.Path.DirectorySeparatorChar) Then
					t.Text = newPath & t.Text.Substring(oldPath.Length)
				End If
			Next
		Next
		Close()
	End Sub

End Class
