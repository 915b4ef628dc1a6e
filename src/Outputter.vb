''' <summary>
''' A settings form for writing output: it loads the saved output options from My.Settings into its
''' controls, and it writes every option back and saves whenever any listed control changes. Each
''' control change rewrites all the settings from the controls. The _loading flag stops that
''' write-back while Me_Load fills the controls. The chosen fields and unit are stored as letter
''' codes, and precision applies only to the fixed units. OK runs OutputChecker, then
''' OutputResources, with WaitPrompt and AfterPrompt around it. Reset writes defaults and reruns
''' Me_Load. Language text and theme colours come from LangText and theme.
''' </summary>
Public Class Outputter
	''' <summary>
	''' Every control change saves all control values, so without this flag, setting tbFile first
	''' during load would save the other controls' not-yet-loaded values over the stored settings
	''' before they are read.
	''' </summary>
	Private _loading As Boolean = True

	Public Sub New()
		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.

	End Sub

	Private Sub Buttons_MouseEnter(sender As Object, e As System.EventArgs) Handles lCancel.MouseEnter, lReset.MouseEnter, lOK.MouseEnter
		' Unless startPath ends in "Debug", On Error Resume Next lets each runtime error skip to
		' the next statement. On debug paths errors are raised. Every handler here starts this
		' way.
		If Not startPath Like "*Debug" Then On Error Resume Next
		DirectCast(sender, Control).BackColor = theme.Item("banner")
	End Sub

	Private Sub Buttons_MouseLeave(sender As Object, e As System.EventArgs) Handles lCancel.MouseLeave, lReset.MouseLeave, lOK.MouseLeave
		If Not startPath Like "*Debug" Then On Error Resume Next
		' Nothing is Color.Empty, so the label goes back to inheriting its parent's background.
		DirectCast(sender, Control).BackColor = Nothing
	End Sub

	Private Sub lCancel_Click(sender As Object, e As System.EventArgs) Handles lCancel.Click
		If Not startPath Like "*Debug" Then On Error Resume Next
		Close()
	End Sub

	Private Sub lOK_Click(sender As Object, e As System.EventArgs) Handles lOK.Click
		If Not startPath Like "*Debug" Then On Error Resume Next
		' The OK label sends its click to bOK, so both go through the "bOK" branch of
		' Buttons_Click.
		Me.bOK.PerformClick()
	End Sub

	Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
		If Not startPath Like "*Debug" Then On Error Resume Next

		'load language text
		LoadLangText()

		' This is set again because lReset also calls Me_Load, after _loading has been cleared.
		_loading = True

		With My.Settings
			tbFile.Text = .output_file
			' Any stored mode other than "S", including an empty one, selects Custom.
			If .output_mode = "S" Then rbStandard.Checked = True Else rbCustom.Checked = True
			cbHeader.Checked = .output_header
			' The fields setting is a letter string checked by substring. For example, "FS" checks
			' only full path and size.
			cbName.Checked = .output_fields.Contains("N")
			cbPath.Checked = .output_fields.Contains("P")
			cbFPath.Checked = .output_fields.Contains("F")
			cbSize.Checked = .output_fields.Contains("S")
			cbType.Checked = .output_fields.Contains("T")
			cbCreated.Checked = .output_fields.Contains("C")
			cbModified.Checked = .output_fields.Contains("M")
			' An unknown unit letter leaves every unit radio as it was.
			Select Case .output_unit
				Case "S" : rbSmart.Checked = True
				Case "B" : rbBytes.Checked = True
				Case "K" : rbKB.Checked = True
				Case "M" : rbMB.Checked = True
				Case "G" : rbGB.Checked = True
				Case "T" : rbTB.Checked = True
			End Select
			nudPrecision.Value = .output_precision
		End With

		_loading = False

		SetTheme()
	End Sub

	''' <summary>
	''' CheckedChanged fires on both check and uncheck. So leaving Bytes or Smart in Custom enables precision
	''' again, and this one case covers both Standard and Custom.
	''' </summary>
	Private Sub rbStandard_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbStandard.CheckedChanged, rbBytes.CheckedChanged, rbSmart.CheckedChanged
		If Not startPath Like "*Debug" Then On Error Resume Next
		Select Case DirectCast(sender, Control).Name
			Case "rbStandard"
				cbHeader.Enabled = rbCustom.Checked
				lPro.Enabled = rbCustom.Checked
				cbName.Enabled = rbCustom.Checked
				cbPath.Enabled = rbCustom.Checked
				cbFPath.Enabled = rbCustom.Checked
				cbSize.Enabled = rbCustom.Checked
				cbType.Enabled = rbCustom.Checked
				cbCreated.Enabled = rbCustom.Checked
				cbModified.Enabled = rbCustom.Checked
				lUnit.Enabled = rbCustom.Checked
				pUnit.Enabled = rbCustom.Checked
				' Precision is enabled only in Custom mode with a fixed unit (KB to TB), since
				' Bytes and Smart ignore it.
				lPrecision.Enabled = rbCustom.Checked AndAlso Not (rbBytes.Checked OrElse rbSmart.Checked)
				nudPrecision.Enabled = rbCustom.Checked AndAlso Not (rbBytes.Checked OrElse rbSmart.Checked)
			Case "rbBytes"
				lPrecision.Enabled = rbCustom.Checked AndAlso Not rbBytes.Checked
				nudPrecision.Enabled = rbCustom.Checked AndAlso Not rbBytes.Checked
			Case "rbSmart"
				lPrecision.Enabled = rbCustom.Checked AndAlso Not rbSmart.Checked
				nudPrecision.Enabled = rbCustom.Checked AndAlso Not rbSmart.Checked
		End Select
	End Sub

	''' <summary>
	''' Only rbStandard is listed for the mode pair, because its event fires on both check and
	''' uncheck. Moving the unit to Bytes unchecks another listed unit radio, which runs this save
	''' when the unit radios share one group.
	''' </summary>
	Private Sub SettingsChanged(sender As System.Object, e As System.EventArgs) Handles rbStandard.CheckedChanged, rbGB.CheckedChanged, rbKB.CheckedChanged, rbMB.CheckedChanged, rbSmart.CheckedChanged, rbTB.CheckedChanged, nudPrecision.ValueChanged, tbFile.TextChanged, cbType.CheckedChanged, cbSize.CheckedChanged, cbPath.CheckedChanged, cbName.CheckedChanged, cbHeader.CheckedChanged, cbFPath.CheckedChanged, cbModified.CheckedChanged, cbCreated.CheckedChanged
		If Not startPath Like "*Debug" Then On Error Resume Next
		If _loading Then Exit Sub
		With My.Settings
			.output_file = tbFile.Text.Trim
			.output_mode = IIf(rbStandard.Checked, "S", "C").ToString
			.output_header = cbHeader.Checked
			' The fields string is built in the fixed order N P F S T C M. For example, name plus
			' size gives "NS", and nothing checked gives an empty string.
			.output_fields = IIf(cbName.Checked, "N", "").ToString & IIf(cbPath.Checked, "P", "").ToString & IIf(cbFPath.Checked, "F", "").ToString & IIf(cbSize.Checked, "S", "").ToString & IIf(cbType.Checked, "T", "").ToString & IIf(cbCreated.Checked, "C", "").ToString & IIf(cbModified.Checked, "M", "").ToString
			' "T" is the fallback when none of Smart, Bytes, KB, MB or GB is checked.
			.output_unit = IIf(rbSmart.Checked, "S", IIf(rbBytes.Checked, "B", IIf(rbKB.Checked, "K", IIf(rbMB.Checked, "M", IIf(rbGB.Checked, "G", "T"))))).ToString
			.output_precision = CInt(nudPrecision.Value)
			.Save()
		End With
	End Sub

	Private Sub Buttons_Click(sender As Object, e As System.EventArgs) Handles bOK.Click, bSel.Click, lReset.Click
		If Not startPath Like "*Debug" Then On Error Resume Next
		Select Case DirectCast(sender, Control).Name
			Case "lReset"
				With My.Settings
					' Reset defaults are: a file on the Desktop, Standard mode, header on, full
					' path plus size, Smart unit and precision 1. The reload that follows
					' refreshes the controls with _loading set, so they don't save again.
					.output_file = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\WE_Output.txt"
					.output_mode = "S"
					.output_header = True
					.output_fields = "FS"
					.output_unit = "S"
					.output_precision = 1
					My.Settings.Save()
					Me_Load(Me, New System.EventArgs)
				End With
			Case "bOK"
				' A false result from OutputChecker stops the output before the progress prompt
				' appears.
				If Not OutputChecker() Then Exit Sub
				WaitPrompt(LangText("outputting"), Me, lProgress)
				OutputResources()
				AfterPrompt(Me, lProgress)
			Case "bSel"
				Dim sfd As New SaveFileDialog
				sfd.Filter = LangText("ams_filter")
				' The suggested name carries the current date as yyyyMMdd.
				sfd.FileName = "WE_Output_" & Format(Now, "yyyyMMdd")
				Dim r As DialogResult = sfd.ShowDialog
				If r = DialogResult.OK OrElse r = DialogResult.Yes Then
					' Setting the text fires SettingsChanged, which saves the chosen path.
					Me.tbFile.Text = sfd.FileName
				End If
				sfd.Dispose()
		End Select
	End Sub

	Private Sub LoadLangText()
		If Not startPath Like "*Debug" Then On Error Resume Next
		' A control's AccessibleDescription holds the language key for its text, and its
		' AccessibleName holds the key for its tooltip. Empty or missing keys are skipped. Nested
		' Panels are searched two levels deep.
		Me.Text = LangText(Me.AccessibleDescription)

		For Each ctl As Control In Me.Controls
			If ctl.AccessibleDescription IsNot Nothing Then If ctl.AccessibleDescription.Length > 0 Then ctl.Text = LangText(ctl.AccessibleDescription)
			If ctl.AccessibleName IsNot Nothing Then If ctl.AccessibleName.Length > 0 Then tt.SetToolTip(ctl, LangText(ctl.AccessibleName))
			If TypeOf ctl Is Panel Then
				For Each pctl As Control In ctl.Controls
					If pctl.AccessibleDescription IsNot Nothing Then If pctl.AccessibleDescription.Length > 0 Then pctl.Text = LangText(pctl.AccessibleDescription)
					If pctl.AccessibleName IsNot Nothing Then If pctl.AccessibleName.Length > 0 Then tt.SetToolTip(pctl, LangText(pctl.AccessibleName))
					If TypeOf pctl Is Panel Then
						For Each pctlin As Control In pctl.Controls
							If pctlin.AccessibleDescription IsNot Nothing Then If pctlin.AccessibleDescription.Length > 0 Then pctlin.Text = LangText(pctlin.AccessibleDescription)
							If pctlin.AccessibleName IsNot Nothing Then If pctlin.AccessibleName.Length > 0 Then tt.SetToolTip(pctlin, LangText(pctlin.AccessibleName))
						Next
					End If
				Next
			End If
		Next

		' Translated text can change control widths, so each control in a row is placed after the
		' one before it. For example, lFile at Left 12 with Width 40 puts tbFile at 61, and tbFile
		' stretches to 9 pixels before bSel.
		tbFile.Left = lFile.Left + lFile.Width + 9
		tbFile.Width = bSel.Left - 9 - tbFile.Left

		rbCustom.Left = rbStandard.Left + rbStandard.Width + 9

		cbPath.Left = cbName.Left + cbName.Width + 2
		cbFPath.Left = cbPath.Left + cbPath.Width + 2
		cbSize.Left = cbFPath.Left + cbFPath.Width + 2
		cbType.Left = cbSize.Left + cbSize.Width + 2
		cbCreated.Left = cbType.Left + cbType.Width + 2
		cbModified.Left = cbCreated.Left + cbCreated.Width + 2

		rbBytes.Left = rbSmart.Left + rbSmart.Width + 9
		rbKB.Left = rbBytes.Left + rbBytes.Width + 9
		rbMB.Left = rbKB.Left + rbKB.Width + 9
		rbGB.Left = rbMB.Left + rbMB.Width + 9
		rbTB.Left = rbGB.Left + rbGB.Width + 9

		nudPrecision.Left = lPrecision.Left + lPrecision.Width + 9
	End Sub

	Private Sub nudPrecision_LostFocus(sender As System.Object, e As System.EventArgs) Handles nudPrecision.LostFocus
		If Not startPath Like "*Debug" Then On Error Resume Next
		' This shows the control's current Value as its text, so edited text that didn't become
		' the value is replaced.
		nudPrecision.Text = nudPrecision.Value.ToString
	End Sub

	Private Sub SetTheme()
		If Not startPath Like "*Debug" Then On Error Resume Next
		' "main" is the form background colour. "banner" is the hover colour, also used by
		' Buttons_MouseEnter for the labels.
		Me.BackColor = theme.Item("main")
		bSel.BackColor = theme.Item("main")
		bSel.FlatAppearance.MouseOverBackColor = theme.Item("banner")
	End Sub
End Class
