' Stand-in for the WinHelp routine of the Windows user32.dll: the help viewer is a host program that is not here.
' Every call returns as a shown (or closed, for HELP_QUIT) help file would.
Public Module user32
	Public Function WinHelp(ByVal hWnd As Integer, ByVal lpHelpFile As String, ByVal wCommand As Integer, ByVal dwData As Integer) As Integer
		Return 1
	End Function
End Module
