' Asks whether data comes from a file or the keyboard: each option button's CheckedChanged handler
' records the choice in the shared DataFromFile and DataFromKeyboard flags, and OK closes the form
' only once a choice exists.
Imports System
Imports Microsoft.VisualBasic.Compatibility


Friend Class frmDataEntryOptions
    Inherits System.Windows.Forms.Form
	
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click


        ' With neither button checked, both flags keep whatever values they held before.
        If optDataFrFile.Checked = False And optDataFrKeyboard.Checked = False Then
            MsgBox("Must check an option box to continue")
            Exit Sub
        End If
        ' Clearing the buttons lets the next showing start unchecked; the resulting CheckedChanged
        ' events leave the flags alone because the handlers act only when Checked is True.
        optDataFrFile.Checked = False
        optDataFrKeyboard.Checked = False
        Me.Close()
    End Sub


    Private Sub frmDataEntryOptions_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub optDatafrFile_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDataFrFile.CheckedChanged
        
        ' Acts only for the button being checked, so each click sets exactly one flag true and the
        ' other zero.
        If eventSender.Checked Then


            DataFromFile = True
            DataFromKeyboard = 0

        End If
    End Sub

    Private Sub optDataFrKeyboard_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDataFrKeyboard.CheckedChanged
        
        If eventSender.Checked Then


            DataFromFile = 0
            DataFromKeyboard = True

        End If
    End Sub
End Class
