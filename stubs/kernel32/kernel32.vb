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

	' Field order of the Windows structures, kept as the program declared them.
	Public Structure PROCESS_INFORMATION
		Dim hProcess As Integer
		Dim hThread As Integer
		Dim dwProcessID As Integer
		Dim dwThreadID As Integer
	End Structure
	Public Structure STARTUPINFO
		Dim cb As Integer
		Dim lpReserved As String
		Dim lpDesktop As String
		Dim lpTitle As String
		Dim dwX As Integer
		Dim dwY As Integer
		Dim dwXSize As Integer
		Dim dwYSize As Integer
		Dim dwXCountChars As Integer
		Dim dwYCountChars As Integer
		Dim dwFillAttribute As Integer
		Dim dwFlags As Integer
		Dim wShowWindow As Short
		Dim cbReserved2 As Short
		Dim lpReserved2 As Integer
		Dim hStdInput As Integer
		Dim hStdOutput As Integer
		Dim hStdError As Integer
	End Structure

	Private ReadOnly Procs As New Dictionary(Of Integer, System.Diagnostics.Process)
	Private NextHandle As Integer = 1000

	' Runs the command line: the program is its first token (quoted, or the shortest prefix ending
	' at a blank that names a file), the rest are its arguments. Backslashes become the system's
	' separator. Both handles returned name the started process. Returns 0 if it cannot start.
	Public Function CreateProcess(ByVal lpApplicationName As Integer, ByVal lpCommandLine As String, ByVal lpProcessAttributes As Integer, ByVal lpThreadAttributes As Integer, ByVal bInheritHandles As Integer, ByVal dwCreationFlags As Integer, ByVal lpEnvironment As Integer, ByVal lpCurrentDirectory As Integer, ByRef lpStartupInfo As STARTUPINFO, ByRef lpProcessInformation As PROCESS_INFORMATION) As Integer
		Dim cmd As String = Trim(lpCommandLine)
		If System.IO.Path.DirectorySeparatorChar <> "\"c Then cmd = cmd.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
		Dim prog As String = cmd, args As String = ""
		If cmd.StartsWith("""") AndAlso cmd.IndexOf(""""c, 1) > 0 Then
			prog = cmd.Substring(1, cmd.IndexOf(""""c, 1) - 1)
			args = cmd.Substring(cmd.IndexOf(""""c, 1) + 1).Trim()
		Else
			Dim k As Integer = cmd.IndexOf(" "c)
			Do While k > 0
				If System.IO.File.Exists(cmd.Substring(0, k)) Then Exit Do
				k = cmd.IndexOf(" "c, k + 1)
			Loop
			If k > 0 Then prog = cmd.Substring(0, k) : args = cmd.Substring(k + 1).Trim()
		End If
		Try
			Dim p As System.Diagnostics.Process = System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(prog, args) With {.UseShellExecute = False})
			NextHandle += 2
			Procs(NextHandle) = p
			Procs(NextHandle + 1) = p
			lpProcessInformation.hProcess = NextHandle
			lpProcessInformation.hThread = NextHandle + 1
			lpProcessInformation.dwProcessID = p.Id
			lpProcessInformation.dwThreadID = p.Id
			Return 1
		Catch ex As Exception
			Return 0
		End Try
	End Function

	' Waits for the process behind the handle; -1 (INFINITE) waits until it ends. Returns 0 when it
	' has ended, &H102 on time-out, -1 for an unknown handle.
	Public Function WaitForSingleObject(ByVal hHandle As Integer, ByVal dwMilliseconds As Integer) As Integer
		If Not Procs.ContainsKey(hHandle) Then Return -1
		If dwMilliseconds = -1 Then
			Procs(hHandle).WaitForExit()
		ElseIf Not Procs(hHandle).WaitForExit(dwMilliseconds) Then
			Return &H102
		End If
		Return 0
	End Function

	Public Function CloseHandle(ByVal hObject As Integer) As Integer
		If Not Procs.ContainsKey(hObject) Then Return 0
		Procs.Remove(hObject)
		Return 1
	End Function

	' Fills the buffer with the machine's drive roots (mount points), each ending with the folder
	' separator and a null, with a second null after the last. Returns the length without the final
	' null, or the size needed when the buffer is too small.
	Public Function GetLogicalDriveStrings(ByVal nBufferLength As Integer, ByRef lpBuffer As String) As Integer
		Dim s As String = ""
		For Each d As System.IO.DriveInfo In System.IO.DriveInfo.GetDrives()
			Dim n As String = d.Name
			If Not n.EndsWith(System.IO.Path.DirectorySeparatorChar) Then n = n & System.IO.Path.DirectorySeparatorChar
			s = s & n & Chr(0)
		Next
		If Len(s) + 1 > nBufferLength Then Return Len(s) + 1
		Mid(lpBuffer, 1, Len(s) + 1) = s & Chr(0)
		Return Len(s)
	End Function

	' The Windows drive type codes: 0 unknown, 1 no root folder, 2 removable, 3 fixed, 4 network,
	' 5 CD, 6 RAM disk.
	Public Function GetDriveType(ByVal nDrive As String) As Integer
		Try
			If Not System.IO.Directory.Exists(nDrive) Then Return 1
			Select Case New System.IO.DriveInfo(nDrive).DriveType
				Case System.IO.DriveType.Removable : Return 2
				Case System.IO.DriveType.Fixed : Return 3
				Case System.IO.DriveType.Network : Return 4
				Case System.IO.DriveType.CDRom : Return 5
				Case System.IO.DriveType.Ram : Return 6
			End Select
		Catch ex As Exception
		End Try
		Return 0
	End Function
End Module
