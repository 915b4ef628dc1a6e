Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test on its own STA thread, where the program's forms get new default instances, and
''' answers the dialogs that the program opens there, one answer each, in order.
''' </summary>
Module Ui
	' The texts of the message and input boxes answered, in order.
	Public Seen As New List(Of String)
	Private answers As New Queue(Of Object)
	Private ReadOnly handled As New HashSet(Of Form)

	Sub RunSta(body As Action)
		Dim err As Exception = Nothing
		Dim t As New Thread(Sub()
								Try
									Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
									AddHandler timer.Tick, AddressOf Tick
									timer.Start()
									body()
									timer.Dispose()
								Catch ex As Exception
									err = ex
								End Try
							End Sub)
		t.CurrentCulture = New Globalization.CultureInfo("en-US")
		t.SetApartmentState(ApartmentState.STA)
		t.IsBackground = True
		t.Start()
		If Not t.Join(60000) Then Throw New TimeoutException("Dialogs seen: " & String.Join(" / ", Seen))
		If err IsNot Nothing Then Throw New Exception(err.ToString())
	End Sub

	''' <summary>
	''' A message box is answered by the text of a button. An input box takes the text to enter,
	''' Nothing to cancel. A folder dialog takes the path, "" to cancel. Any other dialog takes an
	''' Action(Of Form).
	''' </summary>
	Sub Answer(ParamArray texts() As Object)
		answers = New Queue(Of Object)(texts)
		Seen.Clear()
	End Sub

	''' <summary>
	''' Starts the program's main window as the program does, with fresh settings and English.
	''' </summary>
	Function StartMain() As Main
		' The test host runs from elsewhere; the program's files are copied beside the tests.
		startPath = AppDomain.CurrentDomain.BaseDirectory
		Answer()
		' No settings saved, as at the first start (Mono's Reset keeps the saved ones).
		For Each d As String In IO.Directory.GetDirectories(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData))
			For Each s As String In IO.Directory.GetDirectories(d, "App.Tests_*")
				IO.Directory.Delete(s, True)
			Next
		Next
		My.Settings.Reload()
		My.Settings.u_ver = "http://127.0.0.1:9/"
		Dim m As Main = My.Forms.Main
		m.Show()
		Application.DoEvents()
		Return m
	End Function

	''' <summary>
	''' A new folder holding the given files ("name:size") and folders ("name/").
	''' </summary>
	Function NewFolder(ParamArray items() As String) As String
		Dim d As String = IO.Path.Combine(IO.Path.GetTempPath(), "webo-" & Guid.NewGuid().ToString("N"))
		IO.Directory.CreateDirectory(d)
		For Each item As String In items
			If item.EndsWith("/") Then
				IO.Directory.CreateDirectory(IO.Path.Combine(d, item))
			Else
				IO.File.WriteAllBytes(IO.Path.Combine(d, item.Split(":"c)(0)), New Byte(CInt(item.Split(":"c)(1)) - 1) {})
			End If
		Next
		Return d
	End Function

	Sub AddTargets(m As Main, ParamArray paths() As String)
		For Each p As String In paths
			m.tlvTarget.Items.Add(p)
		Next
	End Sub

	Function Targets(m As Main) As String()
		Return m.tlvTarget.Items.Cast(Of ListViewItem).Select(Function(lvi) lvi.Text).ToArray()
	End Function

	Sub Click(f As Form, text As String)
		f.Controls.OfType(Of Button).First(Function(b) b.Text = text).PerformClick()
	End Sub

	Private Function Field(o As Object, name As String) As Object
		Dim t As Type = o.GetType()
		Do Until t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic) IsNot Nothing
			t = t.BaseType
		Loop
		Return t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(o)
	End Function

	Private Sub Tick(sender As Object, e As EventArgs)
		handled.RemoveWhere(Function(x) Not x.Visible)
		Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible AndAlso x.Modal AndAlso Not handled.Contains(x))
		If f Is Nothing Then Exit Sub
		handled.Add(f)
		If answers.Count = 0 Then
			Seen.Add("unexpected " & f.Text)
			f.Close()
			Exit Sub
		End If
		Dim a As Object = answers.Dequeue()
		Select Case f.GetType().Name
			Case "MessageBoxForm"
				Seen.Add(Field(f, "msgbox_text"))
				Click(f, a)
			Case "DialogForm"
				If a = "" Then
					Click(f, "Cancel")
				Else
					Field(f, "owner").SelectedPath = a
					Click(f, "OK")
				End If
			Case "Form"
				Seen.Add(f.Controls.OfType(Of Label).First().Text)
				If a Is Nothing Then
					Click(f, "Cancel")
				Else
					f.Controls.OfType(Of TextBox).First().Text = a
					Click(f, "OK")
				End If
			Case Else
				' Run after this tick, so that the dialogs it opens are answered too.
				f.BeginInvoke(a, f)
		End Select

	End Sub

End Module
