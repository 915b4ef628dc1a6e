' Stand-in for the Windows Script Host runtime library (IWshRuntimeLibrary), which this machine
' lacks: the members the program calls, doing their work over System.IO.
Namespace IWshRuntimeLibrary

	Public Enum DriveTypeConst
		UnknownType = 0
		Removable = 1
		Fixed = 2
		Remote = 3
		CDRom = 4
		RamDisk = 5
	End Enum

	Public Class FileSystemObject
		Public Function GetFile(path As String) As File
			Return New File(New IO.FileInfo(path))
		End Function

		Public Function GetFolder(path As String) As Folder
			Return New Folder(New IO.DirectoryInfo(path))
		End Function
	End Class

	Public Class Drive
		Public ReadOnly DriveType As DriveTypeConst

		Sub New(path As String)
			' The drive is the mount whose root is the longest start of the path.
			Dim found As IO.DriveInfo = Nothing
			For Each d As IO.DriveInfo In IO.DriveInfo.GetDrives()
				Dim root As String = d.Name.TrimEnd("/"c, "\"c) & IO.Path.DirectorySeparatorChar
				If (path & IO.Path.DirectorySeparatorChar).StartsWith(root) AndAlso (found Is Nothing OrElse d.Name.Length > found.Name.Length) Then found = d
			Next
			If found Is Nothing Then Exit Sub
			Select Case found.DriveType
				Case IO.DriveType.Removable : DriveType = DriveTypeConst.Removable
				Case IO.DriveType.Fixed : DriveType = DriveTypeConst.Fixed
				Case IO.DriveType.Network : DriveType = DriveTypeConst.Remote
				Case IO.DriveType.CDRom : DriveType = DriveTypeConst.CDRom
				Case IO.DriveType.Ram : DriveType = DriveTypeConst.RamDisk
			End Select
		End Sub
	End Class

	Public MustInherit Class Resource
		Public ReadOnly Name, Path As String
		Public ReadOnly DateCreated, DateLastModified As Date

		Protected Sub New(info As IO.FileSystemInfo)
			Name = info.Name
			Path = info.FullName
			DateCreated = info.CreationTime
			DateLastModified = info.LastWriteTime
		End Sub

		Public ReadOnly Property Drive As Drive
			Get
				Return New Drive(Path)
			End Get
		End Property
	End Class

	Public Class File
		Inherits Resource
		Public ReadOnly Size As Long
		Public ReadOnly Type As String

		Sub New(info As IO.FileInfo)
			MyBase.New(info)
			Size = info.Length
			' Named after the extension, as Windows names a type that no program registered.
			Type = If(info.Extension.Length > 1, info.Extension.Substring(1).ToUpper & " File", "File")
		End Sub
	End Class

	Public Class Folder
		Inherits Resource
		Public ReadOnly Type As String = "File folder"
		Private ReadOnly info As IO.DirectoryInfo

		Sub New(info As IO.DirectoryInfo)
			MyBase.New(info)
			Me.info = info
		End Sub

		' The total of the files beneath the folder.
		Public ReadOnly Property Size As Long
			Get
				Return info.EnumerateFiles("*", IO.SearchOption.AllDirectories).Sum(Function(f) f.Length)
			End Get
		End Property

		Public ReadOnly Property Files As IEnumerable(Of File)
			Get
				Return info.GetFiles().Select(Function(f) New File(f))
			End Get
		End Property

		Public ReadOnly Property SubFolders As IEnumerable(Of Folder)
			Get
				Return info.GetDirectories().Select(Function(d) New Folder(d))
			End Get
		End Property
	End Class

End Namespace
