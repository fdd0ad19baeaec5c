' Stand-in for the Scripting runtime's FileSystemObject (GetFolder, Folder.SubFolders, Folder.Name),
' answered from System.IO.
Imports System.IO
Namespace Scripting
	Public Class FileSystemObject
		Public Function GetFolder(ByVal FolderPath As String) As Folder
			If Not Directory.Exists(FolderPath) Then Throw New DirectoryNotFoundException("Path not found: " & FolderPath)
			Return New Folder(New DirectoryInfo(FolderPath))
		End Function
	End Class

	Public Class Folder
		Private ReadOnly Info As DirectoryInfo
		Friend Sub New(ByVal d As DirectoryInfo)
			Info = d
		End Sub
		Public ReadOnly Property Name() As String
			Get
				Return Info.Name
			End Get
		End Property
		Public ReadOnly Property SubFolders() As Folders
			Get
				Return New Folders(Info)
			End Get
		End Property
	End Class

	' The subfolders of a folder, in name order.
	Public Class Folders
		Implements IEnumerable
		''' <summary>
		''' This stub offers only enumeration, while the Scripting runtime's Folders collection also
		''' has Count, Item and Add.
		''' </summary>
		Private ReadOnly List As New List(Of Folder)
		Friend Sub New(ByVal d As DirectoryInfo)
			For Each s As DirectoryInfo In d.GetDirectories().OrderBy(Function(x) x.Name, StringComparer.OrdinalIgnoreCase)
				List.Add(New Folder(s))
			Next
		End Sub
		Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
			Return List.GetEnumerator()
		End Function
	End Class
End Namespace
