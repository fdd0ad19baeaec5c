Imports VB = Microsoft.VisualBasic
''' <summary>
''' Holds a text file as lines in szData(1) to szData(lLines); Load never fills element 0. Errors
''' are not raised: each call sets ErrorNum (0 on success, otherwise vbObjectError plus one of the
''' codes below) and ErrorMsg.
''' </summary>
Friend Class TextFile
  Public BlockSize As Integer
  Public ErrorNum As Integer
  Public ErrorMsg As String

  Private Const ERROR_BAD_FILENAME As Short = 1
  Private Const ERROR_NO_DATA As Short = 2
  Private Const ERROR_NO_FILE_SPECIFIED As Short = 3
  Private Const ERROR_FILE_WRITE As Short = 4
  Private Const ERROR_CREATE_NEW As Short = 5
  Private Const Error_File_Other As Short = 6


  Private szData() As String
  Private lLines As Integer
  ' ProcessData's continuation flags, kept from one block to the next of the same Load.
  Private lI As Boolean
  Private lProc As Boolean

  Public Sub CreateNew(ByRef lLineCount As Integer)
    ErrorNum = 0
    ErrorMsg = ""
    On Error Resume Next
    ReDim szData(lLineCount)
    If Err.Number Then
      ErrorNum = vbObjectError + ERROR_CREATE_NEW
      ErrorMsg = ErrorToString()
      Exit Sub
    End If
    lLines = lLineCount
  End Sub
  Default Public Property MyLine(ByVal lIndex As Integer) As String
    Get
      'UPGRADE_WARNING: Couldn't resolve default property of object szData(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
      On Error Resume Next
      ' An out-of-range index is skipped by Resume Next, so the getter returns Nothing instead of
      ' throwing.
      MyLine = szData(lIndex)
    End Get
    Set(ByVal Value As String)
      ' One trailing LF and then one trailing CR are removed, so "ab" & vbCrLf is stored as "ab".
      ' The setter has no error trap, so a bad index throws.
      If Right(Value, 1) = vbLf Then Value = Left(Value, Len(Value) - 1)
      If Right(Value, 1) = vbCr Then Value = Left(Value, Len(Value) - 1)
      szData(lIndex) = Value
    End Set
  End Property
  ''' <summary>
  ''' The setter ignores its value; only CreateNew and Load change the count.
  ''' </summary>
  Public Property Lines() As Integer
    Get
      Lines = lLines
    End Get
    Set(ByVal Value As Integer)

    End Set
  End Property
  Public Sub Load(ByVal szFileName As String)
    ErrorNum = 0
    ErrorMsg = ""
    On Error GoTo FileOpenError
    Dim lFileLength As Integer
    Dim I As Integer
    Dim J As Integer
    Dim lFileHandle As Integer

    ' A Binary open creates a missing file, so a missing name is reported before the open.
    If Not System.IO.File.Exists(szFileName) Then
      ErrorNum = vbObjectError + ERROR_BAD_FILENAME
      ErrorMsg = "File Does Not Exist"
      Exit Sub
    End If
    lFileHandle = FreeFile()
    FileOpen(lFileHandle, szFileName, OpenMode.Binary, OpenAccess.Default, OpenShare.LockRead)

    lFileLength = LOF(lFileHandle)

    ' A zero-length file is reported as missing. The previous lines are kept because Erase comes
    ' after this check.
    If lFileLength = 0 Then
      FileClose(lFileHandle) 'Close the already Locked File
      ErrorNum = vbObjectError + ERROR_BAD_FILENAME
      ErrorMsg = "File Does Not Exist"
      Exit Sub
    End If
    Erase szData
    lLines = 0
    lI = False : lProc = False
    If BlockSize = 0 Then
      BlockSize = 32768
    ElseIf BlockSize > 65535 Then
      BlockSize = 65535
    End If
    Dim szBuffer As String
    ' Whole blocks, then a remainder: 70000 bytes with BlockSize 32768 gives I = 2 and J = 4464.
    I = lFileLength \ BlockSize

    J = lFileLength Mod BlockSize
    For lFileLength = 1 To I
      ' FileGet reads as many characters as the string already holds, so the buffer is sized with
      ' Space before each read.
      szBuffer = Space(BlockSize)
      FileGet(lFileHandle, szBuffer)
      ProcessData(szBuffer)
    Next lFileLength
    If J <> 0 Then
      szBuffer = Space(J)
      FileGet(lFileHandle, szBuffer)
      ProcessData(szBuffer)
    End If
    FileClose(lFileHandle)
    Exit Sub

FileOpenError:
    FileClose(lFileHandle)
    Dim A As String
    A = "Error Number " & Str(Err.Number) & " " & Err.Description & vbCrLf & vbCrLf
    A = A & "The file cannot be opened.  One possible cause is" & vbCrLf
    A = A & " that the file is already open in another program."
    ErrorNum = vbObjectError + Error_File_Other
    ErrorMsg = A
  End Sub
  ''' <summary>
  ''' Splits at CR, CRLF or a bare LF and appends one line per break, growing szData by one slot
  ''' each time. CR is searched first, so while a CR remains, an earlier bare LF stays inside the
  ''' line: "a" &amp; vbLf &amp; "b" &amp; vbCr gives one line. Text after the last break becomes a
  ''' line of its own, which the next block of the same Load continues, and a buffer ending on a
  ''' break adds no empty line.
  ''' </summary>
  Public Sub ProcessData(ByRef szBuffer As String)
    Dim iLFPos As Short
    Dim I As Integer
    Do
      I = InStr(szBuffer, vbCr)
      If I Then
        If lProc = False Then
          lLines = lLines + 1
          'UPGRADE_WARNING: Couldn't resolve default property of object szData(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
          ReDim Preserve szData(lLines)

        End If
        If lI Then
          'new fix 8/98
          iLFPos = InStr(szBuffer, vbLf)
          If iLFPos = 1 Then
            szData(lLines) = Mid(szBuffer, 2, I - 2)
          Else
            szData(lLines) = Left(szBuffer, I - 1)
          End If
          ' can lf be the first? ---------------------------------------
          'new fix 8/98
          lI = False
        ElseIf lProc = True Then
          szData(lLines) = szData(lLines) & Left(szBuffer, I - 1)
          lProc = False
        Else
          szData(lLines) = Left(szBuffer, I - 1)
        End If
        If Mid(szBuffer, I + 1, 1) = vbLf Then
          szBuffer = Mid(szBuffer, I + 2)
        ElseIf Mid(szBuffer, I + 1, 1) = "" Then
          lI = True
          szBuffer = Mid(szBuffer, I + 1)
        Else
          szBuffer = Mid(szBuffer, I + 1)
        End If
      Else
        I = InStr(szBuffer, vbLf)
        If I Then
          If lProc = False Then
            lLines = lLines + 1
            'UPGRADE_WARNING: Couldn't resolve default property of object szData(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ReDim Preserve szData(lLines)
          End If
          szData(lLines) = szData(lLines) & Left(szBuffer, I - 1)
          lProc = False
          szBuffer = Mid(szBuffer, I + 1)
        Else
          If Len(szBuffer) Then
            lLines = lLines + 1
            'UPGRADE_WARNING: Couldn't resolve default property of object szData(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ReDim Preserve szData(lLines)

            szData(lLines) = szBuffer
            lProc = True
          End If
          Exit Sub
        End If
      End If
    Loop

  End Sub
  Public Sub Save(ByVal szFileName As String)
    Dim lFileHandle As Integer
    Dim I As Integer
    Dim J As Integer
    Dim szBuffer As String
    On Error GoTo FileOpenError
    ' Empty content is checked before the file name, and neither check touches the disk.
    If lLines = 0 Then
      ErrorNum = vbObjectError + ERROR_NO_DATA
      ErrorMsg = "Save: There is nothing to save"
      Exit Sub
    End If
    If Len(szFileName) = 0 Then
      ErrorNum = vbObjectError + ERROR_NO_FILE_SPECIFIED
      ErrorMsg = "Save: No File Specified"
      Exit Sub
    End If
    ErrorNum = 0
    ErrorMsg = ""
    lFileHandle = FreeFile()
    ' The old file is deleted first because a Binary open writes over it from the start without
    ' truncating, which would leave old bytes past the new end.
    If System.IO.File.Exists(szFileName) Then System.IO.File.Delete(szFileName)
    FileOpen(lFileHandle, szFileName, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
    If BlockSize = 0 Then
      BlockSize = 32768
    ElseIf BlockSize > 65535 Then
      BlockSize = 65535
    End If
    J = I \ BlockSize
    ' Every line, including the last, ends with CRLF. The buffer is written once it reaches
    ' BlockSize, so one write can exceed BlockSize by up to one line.
    For I = 1 To lLines
      'UPGRADE_WARNING: Couldn't resolve default property of object szData(I). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
      szBuffer = szBuffer & szData(I) & vbCrLf
      If Len(szBuffer) >= BlockSize Then
        FilePut(lFileHandle, szBuffer):  szBuffer = ""
      End If
    Next I
    If Len(szBuffer) Then
      FilePut(lFileHandle, szBuffer)
    End If
    FileClose(lFileHandle)
    Exit Sub

FileOpenError:
    FileClose(lFileHandle)
    Dim A As String
    A = "Error Number " & Str(Err.Number) & " " & Err.Description & vbCrLf & vbCrLf
    A = A & "The file cannot be saved with name " & vbCrLf & szFileName & "." & vbCrLf
    A = A & "One possible cause is that the file" & vbCrLf
    A = A & "is already open in another program."

    ErrorNum = vbObjectError + ERROR_FILE_WRITE
    ErrorMsg = A
  End Sub
  Private Sub Class_Initialize_Renamed()
    BlockSize = 32768
  End Sub
  ''' <summary>
  ''' BlockSize starts at 32768; Load and Save also fall back to 32768 when it is 0 and cap it at
  ''' 65535.
  ''' </summary>
  Public Sub New()
    MyBase.New()
    Class_Initialize_Renamed()
  End Sub
End Class
