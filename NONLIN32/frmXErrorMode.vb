Option Strict Off
Option Explicit On
''' <summary>
''' Dialog for choosing the X error mode. Button 0 gives mode 1 (percent of X), button 1 gives mode
''' 2 (constant), button 2 gives mode 3 (per-point entry).
''' </summary>
Friend Class frmXErrorMode
	Inherits System.Windows.Forms.Form
	'IMPORTANT NOTE:  
	' X mode here (given the programs current directions)
	'   brought up only:
	'    if ModeXSet is False and the user clicks on Start
	'      or moves cursor off of X error button on main menu.
	'
	'    It can never be brought up on entry if DataInProgram
	'     is True since in that case this code should never be run,
	'     by user when the main menu is built or by End
	'      refresh of one of the applets like the data applet
	'
	'     It can never come up if ModeX=TRUE under all conditions
	'      specified above
	
	'''''''''''DESCRIPTIONS OF X UNCERTAINTY MODES'''''''''''''
	'MODEX=1 --> If there are X uncertainties in the input file or in X analysis
	' (XANAL=TRUE) the second column of sigma values is path length fraction error
	' sigma/x.  If there are no X uncertainties the program adds a second
	' column to sigfile of sigma/x from SX values entered into the program.
	
	'MODEX=2 --> If there is only one X uncertainty entered in the file or in X
	' analysis (XANAL=TRUE), then sigma in the one x sigma column = constant
	' sigx fraction error and the second column of sigfile XFRACERR values will
	' be set by the program to that same value.  If there are none entered in
	' the input file, then the program will assume that all points have the
	' same fractional error sigx fraction error, the value obtained from the
	' user when X error mode 2 is chosen.  The column of XFRACERR values will
	' then be filled by sigx fraction error values for all points
	
	'MODEX=3 --> If there are no X uncertainties the program assumes same constant
	' sigx fraction error (see above) and fills the second column of
	' sigfile with XFRACERR values for all points.  If there are X
	' uncertainties in the file or from the X analysis, the program will assume
	' that the user is entering the X errors one at a time as XFRACERR values
	' as percent of X.  Values will be read into the second column of sigfile in the
	' order of occurrence in the datafile (or with X analysis?)
	
	'necessary routines in this module:
	' VAL for inputting constant error or each X mode values to XFRACERR column
	' of sig file], OutPutSTored2, ShowFit, XAnal, and DoIt routines or wherever
	' other routines are called from here.


    Private X() As Single
    Private Y() As Single
    Private SIGMAY() As Single
    Private SIGMAX() As Single
    Private sigfile() As Single
    Private sigfileX() As Single
    Dim XModeSetHere As Boolean
    Dim KM As Short
    Dim OldIndex As Short
	
	''' <summary>
	''' The Static old holds the one selected index across all calls and all instances of the form
	''' (the sub is Shared). irw=0 stores Index and irw=1 returns it. -2 marks that no button is chosen.
	''' </summary>
	Private Shared Sub checkbutton(ByRef Index As Short, ByRef irw As Short)
		'RADIO BUTTON HANDLER--Allows removal of large numbers of
		'  redundant code lines checking where Click is on radio button array
		'  irw=0 to write value from "Index" into textbox; irw=1 to read textbox
		'   value into "Index"
		
		
		Static old As Short
		
		If irw = 0 Then
			old = Index
		ElseIf irw = 1 Then
			Index = old
		End If
		
		
	End Sub
	
	''' <summary>
	''' Cancel restores the index captured at Load, so a button clicked and then cancelled is not
	''' kept.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Dim irw As Short
		
		irw = 0
		checkbutton(OldIndex, irw) 'put back at last setting if invoked without change
		Close()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim i As Short
		Dim s As String
		' FixedLengthString pads Value with spaces to 50 characters and cuts longer input, so the
		' text is trimmed before it is tested or parsed.
		Dim ss As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(50)
		Dim XERRORVALUE As Single
		Dim IOK As Short
		Dim ierr As Short
		Dim NPT As Short
		Dim mode As Short
		Dim Index As Short
		Dim irw As Short
		
		ierr = 0
		irw = 1
		checkbutton(Index, irw)
		' Any index other than 0, 1 or 2 (for example -2) falls to the final Else, and the form
		' stays open.
		If Index = 0 Then 'User chose mode Percent
			'XERRORVALUE will be percent of X that is average X error
			
			'This part of program (Index=0) chooses mode 1 for Xerrors
			mode = 1
ReQstinp1: 
			ss.Value = InputBox(" Please enter X error in percent:", "% Error")
			ss.Value = Trim(ss.Value)
			s = ss.Value
			s = Trim(s)
			If s = "" Then
				' Blank input or Cancel on the input box clears the button and stores -2. A second
				' OK then reports that no type is chosen.
				optErrorMode(Index).Checked = False 'If cancel hit on input box then reset to not set
				Index = -2
				
				irw = 0
				checkbutton(Index, irw)
				Exit Sub 'else reloop to input until good value or Cancel result
			End If
			trapreal(ss.Value, XERRORVALUE, ierr)
			If ierr = 1 Then
				MsgBox("Data Entry Error, Please try again")
				' The error flag is cleared before the retry so the next parse starts from 0.
				ierr = 0
				GoTo ReQstinp1
			End If
			' Zero and negative values are refused and the prompt repeats. Only valid input or
			' Cancel leaves the loop.
			If XERRORVALUE <= 0# Then
				MsgBox("Data Entry Error, X error cannot be zero or negative.  Please try again.")
				GoTo ReQstinp1 'try again until valid entry or Cancel clicked
			End If
			' The percent becomes a fraction, so 5 is stored as 0.05. The constant in mode 2 is
			' stored as typed.
			XERRORVALUE = XERRORVALUE / 100#
		ElseIf Index = 1 Then 'User chose Constant
			
			'XERRORVALUE will be the constant value of X error
			'This part of program (Index=1) chooses mode 2 for Xerrors
			mode = 2
ReQstinp2: 
			ss.Value = InputBox(" Please enter constant X error:", "Constant Error")
			ss.Value = Trim(ss.Value)
			s = ss.Value
			s = Trim(s)
			If s = "" Then
				optErrorMode(Index).Checked = False 'If cancel hit on input box then reset to not set
				Index = -2
				
				irw = 0
				checkbutton(Index, irw)
				Exit Sub 'else reloop to input until good value or Cancel result
			End If
			trapreal(ss.Value, XERRORVALUE, ierr)
			If ierr = 1 Then
				MsgBox("Data Entry Error, Please try again")
				ierr = 0
				GoTo ReQstinp2
			End If
			If XERRORVALUE <= 0# Then
				MsgBox("Data Entry Error, X error cannot be zero or negative.  Please try again.")
				
				GoTo ReQstinp2 'try again until valid entry or Cancel clicked
			End If
		ElseIf Index = 2 Then 'User chose Individual entry
			
			'This part of program (Index=2) chooses mode 3 for Xerrors
			mode = 3
		Else 'None of the three choices was made, so send back message to user
			
			MsgBox("Data Entry Error--You haven't chosen an error type yet.  Please try again.")
			Exit Sub 'Do not close menu until something chosen.
		End If
		
		'so when this line is executed next time DataInProgram=True
		
		XModeSetHere = True
		' In mode 3 no value is read, so XERRORVALUE is still its default of 0 when stored.
		irw = iput
		store_modeX(mode, XERRORVALUE, irw, XModeSetHere) 'mode flag and XERRORVALUES are stored in files
		''''''''''''DESCRIPTIONS OF X UNCERTAINTY MODES'''''''''''''
		'''This code moved from Sub Dat bassically so if the mode pulldown
		'is used refreshing the sigX column as is done in that routine when
		'The DoFitRdo stuff was entered for the program to redo the analysis
		'keyes off of the X errors
		
		'MODEX=1 --> If there are X uncertainties in the input file or in X analysis
		' (XANAL=TRUE) the second column of sigma values is path length fraction error
		' sigma/x.  If there are no X uncertainties the program adds a second
		' column to sigfile of sigma/x from SX values entered into the program.
		
		'MODEX=2 --> If there is only one X uncertainty entered in the file or in X
		' analysis (XANAL=TRUE), then sigma in the one x sigma column = constant
		' sigx fraction error and the second column of sigfile XFRACERR values will
		' be set by the program to that same value.  If there are none entered in
		' the input file, then the program will assume that all points have the
		' same fractional error sigx fraction error, the value obtained from the
		' user when X error mode 2 is chosen.  The column of XFRACERR values will
		' then be filled by sigx fraction error values for all points
		
		'MODEX=3 --> If there are no X uncertainties the program assumes same constant
		' sigx fraction error (see above) and fills the second column of
		' sigfile with XFRACERR values for all points.  If there are X
		' uncertainties in the file or from the X analysis, the program will assume
		' that the user is entering the X errors one at a time as XFRACERR values
		' as percent of X.  Values will be read into the second column of sigfile in the
		' order of occurrence in the datafile (or with X analysis?)
		
		LSLIN.ModeXSet = True
		If DataInProgram Then
			irw = iget
			store_npts(NPT, irw)
			irw = iget
			' KM must be fetched before SIGMAX is sized with it.
			store_KM(KM, irw)
			ReDim SIGMAX(KM)
			irw = iget
			store_xysig(X, Y, SIGMAY, KM, irw)
			If mode = 3 Then
				If UserXerrInProgram Then
					'***New--7/9/96--Rfits don't know whether user is having
					' program calculate or has entered a value, so
					' whatever value is there is put back--if the user
					' entered a new value it is in sigfilex() array,
					' else the old values are there
					'store the user value for Xerr
					irw = iget
					store_sigfileX(sigfileX, KM, irw)
					'fill in sigX array again
					For i = 1 To NPT
						' Elements from 1 to NPT are copied and element 0 is not used. NPT must
						' not exceed KM.
						SIGMAX(i) = sigfileX(i)
					Next i
					irw = iput
					store_sigX(SIGMAX, KM, irw)
					MsgBox("Please check your X Errors on the Data Screen")
					
				Else
					MsgBox("You will need to enter your X Errors on the Data Screen")
				End If
			Else
				'Some sort of constant X error whether calculated or input
				' directly.  Note array SIGMAX was refreshed above.
				irw = 1
				'Get the fractional X error needed in SIG--of course it will
				' overwrite the XERRORVALUE in Subs Val1 and Val2, but
				' the other info, mode and XERRROVALUE were set up above
				' and set in their corresponding resource FORTRAN PAS files.
				Call SIG(NPT, XERRORVALUE, irw, mode, X, SIGMAX, KM, IOK)
				' SIGMAX is written back after SIG has filled it from the mode and value.
				irw = iput
				store_sigX(SIGMAX, KM, irw)
			End If
		End If
		' This is cleared on every accepted choice, whether data is loaded or not.
		LSLIN.FitDone = 0
		Close() 'unload form--success!
		
	End Sub
	
	
	
	Private Sub frmXErrorMode_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
		
	End Sub
	
	''' <summary>
	''' This runs on every close, both after OK and after Cancel.
	''' </summary>
	Private Sub frmXErrorMode_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Dim hwnd As Integer
        Dim ison As Short
        hwnd = Me.Handle.ToInt32
        ison = WinHelp(hwnd, "dummy", HELP_QUIT, 0)

    End Sub
	
	Private Sub optErrorMode_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optErrorMode.CheckedChanged
        ' CheckedChanged fires for the button being cleared as well as the one being set, so only
        ' the checked one is recorded.
        If eventSender.Checked Then
            Dim index As Short = optErrorMode.GetIndex(eventSender)
            Dim irw As Short
            irw = 0
            checkbutton(index, irw)
        End If
    End Sub

    Private Sub frmXErrorMode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mode As Short
        Dim Index As Short
        Dim irw As Short
        Dim XERRORVALUE As Single

        'See DoIt routine for description of setting of all these flags
        If ModeXSet Then
            'backreference program to point to the mode setting that generated the X error
            'This is either from this calculation (if XanalX) or from the reading in from
            'the input file.
            irw = iget
            store_modeX(mode, XERRORVALUE, irw, XModeSetHere)
            If XModeSetHere Then 'These are flags set here and passed to X SIG and XANAL 
                'as well that tell where the ModeX choice was set.
                irw = 1
                checkbutton(Index, irw)
                ' Setting Checked raises CheckedChanged, which stores the same index again.
                optErrorMode(Index).Checked = True

                'If error mode was from reading in file then XModeSetHere=FALSE and
                ' set the user to the XmodeX used to analyze X (either XAnalX or user)
            Else
                ' Mode 1 to 3 maps to button 0 to 2, so mode 2 selects button 1. The stored mode
                ' must be in that range or the array lookup fails.
                Index = mode - 1
                optErrorMode(Index).Checked = True
                irw = 0
                checkbutton(Index, irw)
            End If
            '
        Else
            'Change from FORTRAN: 1/21/98...Just let the program start again on the X mode if the ModeXSet flag
            'isn't set to TRUE yet.
            irw = 0
            ' No mode is set yet, so the dialog opens with no stored choice.
            Index = -2
            checkbutton(Index, irw)
        End If
        ' This keeps the starting index so Cancel can put it back.
        OldIndex = Index

    End Sub
End Class
