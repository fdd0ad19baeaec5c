' Stand-in for the Windows kernel32.dll routines the program declared; Windows DLLs cannot load under Mono.
Public Module kernel32
	' Fills the buffer with the machine's temp folder, ending with the folder separator and a null, as the Windows call did.
	Public Function GetTempPath(ByVal nBufferLength As Integer, ByRef lpBuffer As String) As Integer
		Dim sPath As String = System.IO.Path.GetTempPath()
		If Not sPath.EndsWith(System.IO.Path.DirectorySeparatorChar) Then sPath = sPath & System.IO.Path.DirectorySeparatorChar
		If Len(sPath) >= nBufferLength Then Return Len(sPath) + 1
		Mid(lpBuffer, 1, Len(sPath) + 1) = sPath & Chr(0)
		Return Len(sPath)
	End Function
End Module
