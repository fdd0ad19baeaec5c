<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmErrorMode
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
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents _optErrorMode_4 As System.Windows.Forms.RadioButton
	Public WithEvents _optErrorMode_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optErrorMode_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optErrorMode_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optErrorMode_0 As System.Windows.Forms.RadioButton
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents optErrorMode As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me._optErrorMode_4 = New System.Windows.Forms.RadioButton
		Me._optErrorMode_3 = New System.Windows.Forms.RadioButton
		Me._optErrorMode_2 = New System.Windows.Forms.RadioButton
		Me._optErrorMode_1 = New System.Windows.Forms.RadioButton
		Me._optErrorMode_0 = New System.Windows.Forms.RadioButton
		Me.Label1 = New System.Windows.Forms.Label
		Me.optErrorMode = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		CType(Me.optErrorMode, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(176, 224)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(57, 33)
		Me.cmdCancel.TabIndex = 0
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(56, 228)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(57, 33)
		Me.cmdOK.TabIndex = 5
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		Me._optErrorMode_4.BackColor = System.Drawing.SystemColors.Window
		Me._optErrorMode_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._optErrorMode_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optErrorMode_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optErrorMode.SetIndex(Me._optErrorMode_4, CType(4, Short))
		Me._optErrorMode_4.Location = New System.Drawing.Point(24, 188)
		Me._optErrorMode_4.Name = "_optErrorMode_4"
		Me._optErrorMode_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optErrorMode_4.Size = New System.Drawing.Size(297, 25)
		Me._optErrorMode_4.TabIndex = 4
		Me._optErrorMode_4.TabStop = True
		Me._optErrorMode_4.Text = " None; errors autoscaled assuming chi-sq = 1"
		Me._optErrorMode_4.UseVisualStyleBackColor = False
		Me._optErrorMode_3.BackColor = System.Drawing.SystemColors.Window
		Me._optErrorMode_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optErrorMode_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optErrorMode_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optErrorMode.SetIndex(Me._optErrorMode_3, CType(3, Short))
		Me._optErrorMode_3.Location = New System.Drawing.Point(24, 152)
		Me._optErrorMode_3.Name = "_optErrorMode_3"
		Me._optErrorMode_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optErrorMode_3.Size = New System.Drawing.Size(217, 25)
		Me._optErrorMode_3.TabIndex = 3
		Me._optErrorMode_3.TabStop = True
		Me._optErrorMode_3.Text = " Error = Square Root of Y value"
		Me._optErrorMode_3.UseVisualStyleBackColor = False
		Me._optErrorMode_2.BackColor = System.Drawing.SystemColors.Window
		Me._optErrorMode_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optErrorMode_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optErrorMode_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optErrorMode.SetIndex(Me._optErrorMode_2, CType(2, Short))
		Me._optErrorMode_2.Location = New System.Drawing.Point(24, 116)
		Me._optErrorMode_2.Name = "_optErrorMode_2"
		Me._optErrorMode_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optErrorMode_2.Size = New System.Drawing.Size(217, 25)
		Me._optErrorMode_2.TabIndex = 2
		Me._optErrorMode_2.TabStop = True
		Me._optErrorMode_2.Text = " Enter each Y error individually"
		Me._optErrorMode_2.UseVisualStyleBackColor = False
		Me._optErrorMode_1.BackColor = System.Drawing.SystemColors.Window
		Me._optErrorMode_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optErrorMode_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optErrorMode_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optErrorMode.SetIndex(Me._optErrorMode_1, CType(1, Short))
		Me._optErrorMode_1.Location = New System.Drawing.Point(24, 80)
		Me._optErrorMode_1.Name = "_optErrorMode_1"
		Me._optErrorMode_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optErrorMode_1.Size = New System.Drawing.Size(241, 25)
		Me._optErrorMode_1.TabIndex = 1
		Me._optErrorMode_1.TabStop = True
		Me._optErrorMode_1.Text = " Same (constant) error for each Y"
		Me._optErrorMode_1.UseVisualStyleBackColor = False
		Me._optErrorMode_0.BackColor = System.Drawing.SystemColors.Window
		Me._optErrorMode_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optErrorMode_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optErrorMode_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.optErrorMode.SetIndex(Me._optErrorMode_0, CType(0, Short))
		Me._optErrorMode_0.Location = New System.Drawing.Point(24, 48)
		Me._optErrorMode_0.Name = "_optErrorMode_0"
		Me._optErrorMode_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optErrorMode_0.Size = New System.Drawing.Size(193, 25)
		Me._optErrorMode_0.TabIndex = 0
		Me._optErrorMode_0.TabStop = True
		Me._optErrorMode_0.Text = " Y Error as percentage of Y"
		Me._optErrorMode_0.UseVisualStyleBackColor = False
		Me.Label1.BackColor = System.Drawing.SystemColors.Window
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label1.Location = New System.Drawing.Point(24, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(241, 25)
		Me.Label1.TabIndex = 7
		Me.Label1.Text = "Please choose Y error mode; click on OK or hit Enter key to continue"
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Window
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(318, 275)
		Me.ControlBox = False
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me._optErrorMode_4)
		Me.Controls.Add(Me._optErrorMode_3)
		Me.Controls.Add(Me._optErrorMode_2)
		Me.Controls.Add(Me._optErrorMode_1)
		Me.Controls.Add(Me._optErrorMode_0)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Location = New System.Drawing.Point(179, 73)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmErrorMode"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Set Mode of Error Analysis for Y Errors"
		CType(Me.optErrorMode, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
