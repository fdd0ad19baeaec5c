Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmXErrorMode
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
	Public WithEvents _optErrorMode_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optErrorMode_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optErrorMode_2 As System.Windows.Forms.RadioButton
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents optErrorMode As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmXErrorMode))
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._optErrorMode_0 = New System.Windows.Forms.RadioButton
		Me._optErrorMode_1 = New System.Windows.Forms.RadioButton
		Me._optErrorMode_2 = New System.Windows.Forms.RadioButton
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.optErrorMode = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(components)
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		CType(Me.optErrorMode, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.BackColor = System.Drawing.Color.White
		Me.Text = "Set Mode of Error Analysis for X Errors"
		Me.ClientSize = New System.Drawing.Size(289, 221)
		Me.Location = New System.Drawing.Point(302, 98)
		Me.ControlBox = False
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
		Me.Enabled = True
		Me.KeyPreview = False
		Me.MaximizeBox = True
		Me.MinimizeBox = True
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = True
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmXErrorMode"
		Me._optErrorMode_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._optErrorMode_0.BackColor = System.Drawing.SystemColors.Window
		Me._optErrorMode_0.Text = " X Error as percentage of X"
		Me._optErrorMode_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optErrorMode_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me._optErrorMode_0.Size = New System.Drawing.Size(193, 25)
		Me._optErrorMode_0.Location = New System.Drawing.Point(32, 40)
		Me._optErrorMode_0.TabIndex = 4
		Me._optErrorMode_0.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._optErrorMode_0.CausesValidation = True
		Me._optErrorMode_0.Enabled = True
		Me._optErrorMode_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optErrorMode_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optErrorMode_0.Appearance = System.Windows.Forms.Appearance.Normal
		Me._optErrorMode_0.TabStop = True
		Me._optErrorMode_0.Checked = False
		Me._optErrorMode_0.Visible = True
		Me._optErrorMode_0.Name = "_optErrorMode_0"
		Me._optErrorMode_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._optErrorMode_1.BackColor = System.Drawing.SystemColors.Window
		Me._optErrorMode_1.Text = " Same (constant) error for each X"
		Me._optErrorMode_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optErrorMode_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me._optErrorMode_1.Size = New System.Drawing.Size(241, 25)
		Me._optErrorMode_1.Location = New System.Drawing.Point(32, 72)
		Me._optErrorMode_1.TabIndex = 3
		Me._optErrorMode_1.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._optErrorMode_1.CausesValidation = True
		Me._optErrorMode_1.Enabled = True
		Me._optErrorMode_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optErrorMode_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optErrorMode_1.Appearance = System.Windows.Forms.Appearance.Normal
		Me._optErrorMode_1.TabStop = True
		Me._optErrorMode_1.Checked = False
		Me._optErrorMode_1.Visible = True
		Me._optErrorMode_1.Name = "_optErrorMode_1"
		Me._optErrorMode_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._optErrorMode_2.BackColor = System.Drawing.SystemColors.Window
		Me._optErrorMode_2.Text = " Enter each X error individually"
		Me._optErrorMode_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optErrorMode_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me._optErrorMode_2.Size = New System.Drawing.Size(217, 25)
		Me._optErrorMode_2.Location = New System.Drawing.Point(32, 104)
		Me._optErrorMode_2.TabIndex = 2
		Me._optErrorMode_2.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me._optErrorMode_2.CausesValidation = True
		Me._optErrorMode_2.Enabled = True
		Me._optErrorMode_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optErrorMode_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optErrorMode_2.Appearance = System.Windows.Forms.Appearance.Normal
		Me._optErrorMode_2.TabStop = True
		Me._optErrorMode_2.Checked = False
		Me._optErrorMode_2.Visible = True
		Me._optErrorMode_2.Name = "_optErrorMode_2"
		Me.cmdOK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Text = "&OK"
		Me.AcceptButton = Me.cmdOK
		Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.Size = New System.Drawing.Size(57, 33)
		Me.cmdOK.Location = New System.Drawing.Point(56, 156)
		Me.cmdOK.TabIndex = 1
		Me.cmdOK.CausesValidation = True
		Me.cmdOK.Enabled = True
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.TabStop = True
		Me.cmdOK.Name = "cmdOK"
		Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.cmdCancel.Text = "&Cancel"
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.Size = New System.Drawing.Size(57, 33)
		Me.cmdCancel.Location = New System.Drawing.Point(164, 152)
		Me.cmdCancel.TabIndex = 0
		Me.cmdCancel.CausesValidation = True
		Me.cmdCancel.Enabled = True
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.TabStop = True
		Me.cmdCancel.Name = "cmdCancel"
		Me.Label1.BackColor = System.Drawing.SystemColors.Window
		Me.Label1.Text = "Please choose X error mode; click on OK or hit Enter key to continue"
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label1.Size = New System.Drawing.Size(241, 25)
		Me.Label1.Location = New System.Drawing.Point(16, 8)
		Me.Label1.TabIndex = 5
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label1.Enabled = True
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.UseMnemonic = True
		Me.Label1.Visible = True
		Me.Label1.AutoSize = False
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label1.Name = "Label1"
		Me.Controls.Add(_optErrorMode_0)
		Me.Controls.Add(_optErrorMode_1)
		Me.Controls.Add(_optErrorMode_2)
		Me.Controls.Add(cmdOK)
		Me.Controls.Add(cmdCancel)
		Me.Controls.Add(Label1)
		Me.optErrorMode.SetIndex(_optErrorMode_0, CType(0, Short))
		Me.optErrorMode.SetIndex(_optErrorMode_1, CType(1, Short))
		Me.optErrorMode.SetIndex(_optErrorMode_2, CType(2, Short))
		CType(Me.optErrorMode, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
