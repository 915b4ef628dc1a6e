Imports System.Xml
Imports TSSFL.Utility

Public Class Main

	Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
		If Not startPath Like "*Debug" Then On Error Resume Next
		UpgradeSettings()
		' Only the first start finds no output mode, which InitSettings sets.
		If My.Settings.output_mode.Length < 1 Then InitSettings()
		LoadLang()
		' A stored key is verified again at every start.
		If My.Settings.key.Length > 0 Then General.VerifyLicense(My.Settings.key, "WEBO", licCompany, licUser, licenseType, licensedPCs, licExpire)
		DisplayLicense(Me)
		LoadLangText()

		For Each d As String In IO.Directory.GetLogicalDrives()
			tv.Nodes.Add(d, d)
		Next
	End Sub

	Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
		If Not startPath Like "*Debug" Then On Error Resume Next
		' The window is painted before the check, which shows only the news label.
		Refresh()
		CheckLatestVer(True)
	End Sub

	''' <summary>
	''' Loads the language file of My.Settings.lang, English when none is set, into xeL.
	''' </summary>
	Sub LoadLang()
		If Not startPath Like "*Debug" Then On Error Resume Next
		Dim xd As New XmlDocument
		xd.Load(IO.Path.Combine(startPath, "lang", If(My.Settings.lang = "", "en", My.Settings.lang) & ".xml"))
		xeL = xd.DocumentElement
	End Sub

	Public Sub LoadLangText()
		If Not startPath Like "*Debug" Then On Error Resume Next
		' AccessibleDescription is the text key of each menu item, and the Tag of each column.
		For Each tsmi As ToolStripMenuItem In ms.Items
			tsmi.Text = LangText(tsmi.AccessibleDescription)
			For Each item As ToolStripItem In tsmi.DropDownItems
				item.Text = LangText(item.AccessibleDescription)
			Next
		Next
		For Each ch As ColumnHeader In tlvSource.Columns
			ch.Text = LangText(ch.Tag)
		Next
		chPath.Text = LangText(chPath.Tag)
		lCurrentPath.Text = LangText("curr_path") & lCurrentPath.Tag
	End Sub

	Public Sub tv_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tv.AfterSelect
		If Not startPath Like "*Debug" Then On Error Resume Next
		' Subfolders are filled once. The module clears a node's children to have them filled again.
		If e.Node.Nodes.Count = 0 Then
			For Each d As String In IO.Directory.GetDirectories(e.Node.Name)
				e.Node.Nodes.Add(d, IO.Path.GetFileName(d))
			Next
		End If
		LoadSource(e.Node.Name)
	End Sub

	Private Sub TargetList_Click(sender As Object, e As EventArgs) Handles tsmiAdd.Click, tsmiRemove.Click
		If Not startPath Like "*Debug" Then On Error Resume Next
		If sender Is tsmiAdd Then
			' Source items are added by full path, once.
			For Each lvi As ListViewItem In tlvSource.SelectedItems
				If tlvTarget.Items.Count = 0 OrElse tlvTarget.FindItemWithText(lvi.Tag, False, 0, False) Is Nothing Then tlvTarget.Items.Add(lvi.Tag)
			Next
		Else
			For Each lvi As ListViewItem In tlvTarget.SelectedItems.Cast(Of ListViewItem).ToList()
				lvi.Remove()
			Next
		End If
	End Sub

	''' <summary>
	''' The batch operations take the whole target list joined by "|", and do nothing on an empty list.
	''' </summary>
	Private Sub Operations_Click(sender As Object, e As EventArgs) Handles tsmiRename.Click, tsmiDelete.Click, tsmiRecycle.Click, tsmiCopy.Click, tsmiMove.Click
		If Not startPath Like "*Debug" Then On Error Resume Next
		If tlvTarget.Items.Count < 1 Then Exit Sub
		Dim res As String = String.Join("|", tlvTarget.Items.Cast(Of ListViewItem).Select(Function(lvi) lvi.Text))

		Select Case DirectCast(sender, ToolStripItem).Name
			Case "tsmiRename" : RenameResources(res)
			Case "tsmiDelete" : DeleteResources(res, True)
			Case "tsmiRecycle" : DeleteResources(res, False)
			Case "tsmiCopy" : CopyResources(res)
			Case "tsmiMove" : MoveResources(res)
		End Select
	End Sub

	Private Sub Menu_Click(sender As Object, e As EventArgs) Handles tsmiOutput.Click, tsmiProperties.Click, tsmiUpdate.Click, tsmiKey.Click, tsmiBuy.Click, tsmiAbout.Click, tsmiEnglish.Click, tsmiGerman.Click
		If Not startPath Like "*Debug" Then On Error Resume Next
		Select Case DirectCast(sender, ToolStripItem).Name
			Case "tsmiOutput" : Outputter.ShowDialog()
			Case "tsmiProperties" : Pro.ShowDialog()
			Case "tsmiUpdate" : CheckLatestVer()
			Case "tsmiKey" : InputKey()
			Case "tsmiAbout" : About.ShowDialog()
			Case "tsmiBuy"
				Select Case My.Settings.lang
					Case "sc" : OpenRes(My.Settings.u_order_sc)
					Case "tc" : OpenRes(My.Settings.u_order_tc)
					Case Else : OpenRes(My.Settings.u_order)
				End Select
			Case Else
				' The language is kept for the next start.
				My.Settings.lang = If(sender Is tsmiGerman, "de", "en")
				My.Settings.Save()
				LoadLang()
				ReloadInterfacesWithLang()
		End Select
	End Sub

End Class
