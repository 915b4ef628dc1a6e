' Stand-in for Microsoft Excel's automation object, which this machine lacks. CreateObject
' ("Excel.Application") finds it by its ProgId. It keeps the cells it is given, and SaveAs writes
' them as tab-separated rows to the path.
Imports System.Runtime.InteropServices

Namespace Excel

	<ProgId("Excel.Application")>
	Public Class Application
		Public ReadOnly Version As String = "16.0"
		Public ReadOnly Workbooks As New Workbooks(Me)
		Public ActiveWorkbook As Workbook
		Public Selection As Object

		''' <summary>
		''' The index is ignored: the active workbook's single sheet is returned, where Excel picks
		''' the sheet by index.
		''' </summary>
		Public Function Worksheets(index As Integer) As Worksheet
			Return ActiveWorkbook.Sheet
		End Function

		Public ReadOnly Property Cells As Range
			Get
				Return ActiveWorkbook.Sheet.Cells
			End Get
		End Property

		Public Sub Quit()
		End Sub
	End Class

	Public Class Workbooks
		Private ReadOnly app As Application

		Sub New(app As Application)
			Me.app = app
		End Sub

		Public Function Add() As Workbook
			app.ActiveWorkbook = New Workbook(app)
			Return app.ActiveWorkbook
		End Function
	End Class

	Public Class Workbook
		Public ReadOnly Sheet As Worksheet

		Sub New(app As Application)
			Sheet = New Worksheet(app)
		End Sub

		''' <summary>
		''' Writes tab-separated text whatever the path's extension, where Excel writes a workbook
		''' file.
		''' </summary>
		Public Sub SaveAs(path As String)
			Dim rows As Integer = 0, cols As Integer = 0
			For Each k As Point In Sheet.Values.Keys
				rows = Math.Max(rows, k.Y) : cols = Math.Max(cols, k.X)
			Next
			Using sw As New IO.StreamWriter(path)
				For r As Integer = 1 To rows
					sw.WriteLine(String.Join(vbTab, Enumerable.Range(1, cols).Select(Function(c) If(Sheet.Values.ContainsKey(New Point(c, r)), Sheet.Values(New Point(c, r)), ""))))
				Next
			End Using
		End Sub
	End Class

	Public Class Worksheet
		Friend ReadOnly Values As New Dictionary(Of Point, Object)
		Friend ReadOnly App As Application
		Public ReadOnly Cells As Range

		Sub New(app As Application)
			Me.App = app
			Cells = New Range(Me)
		End Sub

		Public Function Columns(address As String) As Range
			Return New Range(Me)
		End Function
	End Class

	Public Class Range
		Private ReadOnly sheet As Worksheet
		Public NumberFormatLocal As String
		Public ReadOnly Font As New Font

		Sub New(sheet As Worksheet)
			Me.sheet = sheet
		End Sub

		Default Public Property Item(row As Integer, column As Integer) As Object
			Get
				Return sheet.Values(New Point(column, row))
			End Get
			Set(value As Object)
				sheet.Values(New Point(column, row)) = value
			End Set
		End Property

		Public Sub [Select]()
			sheet.App.Selection = Me
		End Sub

		Public ReadOnly Property EntireColumn As Range
			Get
				Return Me
			End Get
		End Property

		''' <summary>
		''' Does nothing here, while Excel resizes the columns.
		''' </summary>
		Public Sub AutoFit()
		End Sub
	End Class

	Public Class Font
		Public Name As String
		Public Size As Single
	End Class

End Namespace
