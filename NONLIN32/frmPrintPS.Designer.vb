<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPrintPS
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
	Public CDlgPrint As System.Windows.Forms.PrintDialog
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdChoosePr As System.Windows.Forms.Button
	Public WithEvents cboPr As System.Windows.Forms.ComboBox
	Public WithEvents lblInfo4 As System.Windows.Forms.Label
	Public WithEvents lblInfo3 As System.Windows.Forms.Label
	Public WithEvents lblInfo2 As System.Windows.Forms.Label
	Public WithEvents lblInfo1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPrintPS))
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.CDlgPrint = New System.Windows.Forms.PrintDialog
		Me.CDlgPrint.PrinterSettings = New System.Drawing.Printing.PrinterSettings
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdChoosePr = New System.Windows.Forms.Button
		Me.cboPr = New System.Windows.Forms.ComboBox
		Me.lblInfo4 = New System.Windows.Forms.Label
		Me.lblInfo3 = New System.Windows.Forms.Label
		Me.lblInfo2 = New System.Windows.Forms.Label
		Me.lblInfo1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.ToolTip1.Active = True
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Print graph to PostScript Printer"
		Me.ClientSize = New System.Drawing.Size(465, 249)
		Me.Location = New System.Drawing.Point(93, 95)
		Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
		Me.ControlBox = True
		Me.Enabled = True
		Me.KeyPreview = False
		Me.MaximizeBox = True
		Me.MinimizeBox = True
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = True
		Me.HelpButton = False
		Me.WindowState = System.Windows.Forms.FormWindowState.Normal
		Me.Name = "frmPrintPS"
		Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.CancelButton = Me.cmdCancel
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.Size = New System.Drawing.Size(57, 25)
		Me.cmdCancel.Location = New System.Drawing.Point(232, 80)
		Me.cmdCancel.TabIndex = 8
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.CausesValidation = True
		Me.cmdCancel.Enabled = True
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.TabStop = True
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdOK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdOK.Text = "OK"
		Me.AcceptButton = Me.cmdOK
		Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.Size = New System.Drawing.Size(57, 25)
		Me.cmdOK.Location = New System.Drawing.Point(152, 80)
		Me.cmdOK.TabIndex = 1
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.CausesValidation = True
		Me.cmdOK.Enabled = True
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.TabStop = True
		Me.cmdOK.Name = "cmdOK"
		Me.cmdChoosePr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdChoosePr.Text = "Browse Printers"
		Me.cmdChoosePr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdChoosePr.Size = New System.Drawing.Size(113, 25)
		Me.cmdChoosePr.Location = New System.Drawing.Point(320, 80)
		Me.cmdChoosePr.TabIndex = 3
		Me.cmdChoosePr.BackColor = System.Drawing.SystemColors.Control
		Me.cmdChoosePr.CausesValidation = True
		Me.cmdChoosePr.Enabled = True
		Me.cmdChoosePr.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdChoosePr.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdChoosePr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdChoosePr.TabStop = True
		Me.cmdChoosePr.Name = "cmdChoosePr"
		Me.cboPr.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboPr.Size = New System.Drawing.Size(249, 20)
		Me.cboPr.Location = New System.Drawing.Point(112, 48)
		Me.cboPr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboPr.TabIndex = 2
		Me.cboPr.BackColor = System.Drawing.SystemColors.Window
		Me.cboPr.CausesValidation = True
		Me.cboPr.Enabled = True
		Me.cboPr.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboPr.IntegralHeight = True
		Me.cboPr.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboPr.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboPr.Sorted = False
		Me.cboPr.TabStop = True
		Me.cboPr.Visible = True
		Me.cboPr.Name = "cboPr"
		Me.lblInfo4.Text = "Label1"
		Me.lblInfo4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfo4.Size = New System.Drawing.Size(441, 45)
		Me.lblInfo4.Location = New System.Drawing.Point(8, 120)
		Me.lblInfo4.TabIndex = 7
		Me.lblInfo4.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.lblInfo4.BackColor = System.Drawing.SystemColors.Control
		Me.lblInfo4.Enabled = True
		Me.lblInfo4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfo4.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfo4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfo4.UseMnemonic = True
		Me.lblInfo4.Visible = True
		Me.lblInfo4.AutoSize = True
		Me.lblInfo4.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblInfo4.Name = "lblInfo4"
		Me.lblInfo3.BackColor = System.Drawing.Color.White
		Me.lblInfo3.Text = "Label1"
		Me.lblInfo3.Size = New System.Drawing.Size(249, 17)
		Me.lblInfo3.Location = New System.Drawing.Point(200, 16)
		Me.lblInfo3.TabIndex = 6
		Me.lblInfo3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfo3.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.lblInfo3.Enabled = True
		Me.lblInfo3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfo3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfo3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfo3.UseMnemonic = True
		Me.lblInfo3.Visible = True
		Me.lblInfo3.AutoSize = False
		Me.lblInfo3.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblInfo3.Name = "lblInfo3"
		Me.lblInfo2.BackColor = System.Drawing.Color.White
		Me.lblInfo2.Text = "Label1"
		Me.lblInfo2.ForeColor = System.Drawing.Color.Red
		Me.lblInfo2.Size = New System.Drawing.Size(72, 17)
		Me.lblInfo2.Location = New System.Drawing.Point(128, 16)
		Me.lblInfo2.TabIndex = 5
		Me.lblInfo2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfo2.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.lblInfo2.Enabled = True
		Me.lblInfo2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfo2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfo2.UseMnemonic = True
		Me.lblInfo2.Visible = True
		Me.lblInfo2.AutoSize = False
		Me.lblInfo2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblInfo2.Name = "lblInfo2"
		Me.lblInfo1.BackColor = System.Drawing.Color.White
		Me.lblInfo1.Text = "Label1"
		Me.lblInfo1.Size = New System.Drawing.Size(118, 17)
		Me.lblInfo1.Location = New System.Drawing.Point(16, 16)
		Me.lblInfo1.TabIndex = 4
		Me.lblInfo1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfo1.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.lblInfo1.Enabled = True
		Me.lblInfo1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfo1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfo1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfo1.UseMnemonic = True
		Me.lblInfo1.Visible = True
		Me.lblInfo1.AutoSize = False
		Me.lblInfo1.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblInfo1.Name = "lblInfo1"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label2.Text = "Printer:"
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Size = New System.Drawing.Size(53, 21)
		Me.Label2.Location = New System.Drawing.Point(48, 48)
		Me.Label2.TabIndex = 0
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Enabled = True
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.UseMnemonic = True
		Me.Label2.Visible = True
		Me.Label2.AutoSize = False
		Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.Label2.Name = "Label2"
		Me.Controls.Add(cmdCancel)
		Me.Controls.Add(cmdOK)
		Me.Controls.Add(cmdChoosePr)
		Me.Controls.Add(cboPr)
		Me.Controls.Add(lblInfo4)
		Me.Controls.Add(lblInfo3)
		Me.Controls.Add(lblInfo2)
		Me.Controls.Add(lblInfo1)
		Me.Controls.Add(Label2)
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
