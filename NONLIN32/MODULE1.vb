' Gets the temporary folder path by letting GetTempPath fill a space-padded buffer, then trimming
' it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module Module1
	
	
	Function GetTempDir() As String
		Const BUFSIZE As Integer = 256
		Dim sTemp As String
		Dim ln As Integer
		
		sTemp = Space(BUFSIZE)
		
		ln = GetTempPath(BUFSIZE, sTemp)
		
		GetTempDir = Left(sTemp, BUFSIZE - 1)
		' Keeps only the text before the first null character that ends the returned path.
		GetTempDir = Left(GetTempDir, InStr(GetTempDir, Chr(0)) - 1)
	End Function
	
	
End Module
