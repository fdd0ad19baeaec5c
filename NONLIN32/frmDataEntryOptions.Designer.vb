<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDataEntryOptions
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents optDataFrKeyboard As System.Windows.Forms.RadioButton
	Public WithEvents optDataFrFile As System.Windows.Forms.RadioButton
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdOK = New System.Windows.Forms.Button
        Me.optDataFrKeyboard = New System.Windows.Forms.RadioButton
        Me.optDataFrFile = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(88, 112)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(49, 33)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'optDataFrKeyboard
        '
        Me.optDataFrKeyboard.BackColor = System.Drawing.SystemColors.Window
        Me.optDataFrKeyboard.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDataFrKeyboard.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDataFrKeyboard.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optDataFrKeyboard.Location = New System.Drawing.Point(24, 48)
        Me.optDataFrKeyboard.Name = "optDataFrKeyboard"
        Me.optDataFrKeyboard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDataFrKeyboard.Size = New System.Drawing.Size(169, 25)
        Me.optDataFrKeyboard.TabIndex = 1
        Me.optDataFrKeyboard.TabStop = True
        Me.optDataFrKeyboard.Text = "Enter data from keyboard"
        Me.optDataFrKeyboard.UseVisualStyleBackColor = False
        '
        'optDataFrFile
        '
        Me.optDataFrFile.BackColor = System.Drawing.SystemColors.Window
        Me.optDataFrFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDataFrFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDataFrFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optDataFrFile.Location = New System.Drawing.Point(24, 16)
        Me.optDataFrFile.Name = "optDataFrFile"
        Me.optDataFrFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDataFrFile.Size = New System.Drawing.Size(161, 25)
        Me.optDataFrFile.TabIndex = 0
        Me.optDataFrFile.TabStop = True
        Me.optDataFrFile.Text = "Enter data from disk file"
        Me.optDataFrFile.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(32, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(177, 25)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Click on OK or hit Enter key to continue"
        '
        'frmDataEntryOptions
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(240, 150)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.optDataFrKeyboard)
        Me.Controls.Add(Me.optDataFrFile)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Location = New System.Drawing.Point(246, 102)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDataEntryOptions"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Data Entry Options"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
