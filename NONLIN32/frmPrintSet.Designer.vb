<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPrintSet
#Region "Windows Form Designer generated code "
<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
	MyBase.New()
	IsInitializing = True
	'This call is required by the Windows Form Designer.
	InitializeComponent()
	IsInitializing = False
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
Public WithEvents txtNumCopies As System.Windows.Forms.TextBox
Public WithEvents vsbNumCopies As System.Windows.Forms.VScrollBar
Public WithEvents lblNumCopies As System.Windows.Forms.Label
Public WithEvents fraCopies As System.Windows.Forms.GroupBox
Public WithEvents txtTo As System.Windows.Forms.TextBox
Public WithEvents txtFrom As System.Windows.Forms.TextBox
Public WithEvents lblTo As System.Windows.Forms.Label
Public WithEvents lblFrom As System.Windows.Forms.Label
Public WithEvents fraPrintRange As System.Windows.Forms.GroupBox
Public WithEvents cmdPrintSetUp As System.Windows.Forms.Button
Public WithEvents lblPrinterName As System.Windows.Forms.Label
Public WithEvents lblName As System.Windows.Forms.Label
Public WithEvents fraPrinter As System.Windows.Forms.GroupBox
'NOTE: The following procedure is required by the Windows Form Designer
'It can be modified using the Windows Form Designer.
'Do not modify it using the code editor.
<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.fraCopies = New System.Windows.Forms.GroupBox
        Me.txtNumCopies = New System.Windows.Forms.TextBox
        Me.vsbNumCopies = New System.Windows.Forms.VScrollBar
        Me.lblNumCopies = New System.Windows.Forms.Label
        Me.fraPrintRange = New System.Windows.Forms.GroupBox
        Me.optPrintRange1 = New System.Windows.Forms.RadioButton
        Me.optPrintRange0 = New System.Windows.Forms.RadioButton
        Me.txtTo = New System.Windows.Forms.TextBox
        Me.txtFrom = New System.Windows.Forms.TextBox
        Me.lblTo = New System.Windows.Forms.Label
        Me.lblFrom = New System.Windows.Forms.Label
        Me.fraPrinter = New System.Windows.Forms.GroupBox
        Me.cmdPrintSetUp = New System.Windows.Forms.Button
        Me.lblPrinterName = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.fraCopies.SuspendLayout()
        Me.fraPrintRange.SuspendLayout()
        Me.fraPrinter.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(304, 56)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(65, 33)
        Me.cmdCancel.TabIndex = 14
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(304, 16)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(65, 33)
        Me.cmdOK.TabIndex = 13
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'fraCopies
        '
        Me.fraCopies.BackColor = System.Drawing.SystemColors.Control
        Me.fraCopies.Controls.Add(Me.txtNumCopies)
        Me.fraCopies.Controls.Add(Me.vsbNumCopies)
        Me.fraCopies.Controls.Add(Me.lblNumCopies)
        Me.fraCopies.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCopies.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCopies.Location = New System.Drawing.Point(232, 120)
        Me.fraCopies.Name = "fraCopies"
        Me.fraCopies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCopies.Size = New System.Drawing.Size(129, 113)
        Me.fraCopies.TabIndex = 5
        Me.fraCopies.TabStop = False
        Me.fraCopies.Text = "Copies"
        '
        'txtNumCopies
        '
        Me.txtNumCopies.AcceptsReturn = True
        Me.txtNumCopies.BackColor = System.Drawing.SystemColors.Window
        Me.txtNumCopies.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNumCopies.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumCopies.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNumCopies.Location = New System.Drawing.Point(48, 48)
        Me.txtNumCopies.MaxLength = 0
        Me.txtNumCopies.Name = "txtNumCopies"
        Me.txtNumCopies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNumCopies.Size = New System.Drawing.Size(23, 20)
        Me.txtNumCopies.TabIndex = 16
        Me.txtNumCopies.Text = "1"
        '
        'vsbNumCopies
        '
        Me.vsbNumCopies.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsbNumCopies.LargeChange = 1
        Me.vsbNumCopies.Location = New System.Drawing.Point(72, 48)
        Me.vsbNumCopies.Maximum = 10
        Me.vsbNumCopies.Minimum = 1
        Me.vsbNumCopies.Name = "vsbNumCopies"
        Me.vsbNumCopies.Size = New System.Drawing.Size(21, 35)
        Me.vsbNumCopies.TabIndex = 15
        Me.vsbNumCopies.TabStop = True
        Me.vsbNumCopies.Value = 1
        '
        'lblNumCopies
        '
        Me.lblNumCopies.BackColor = System.Drawing.SystemColors.Control
        Me.lblNumCopies.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumCopies.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumCopies.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumCopies.Location = New System.Drawing.Point(16, 24)
        Me.lblNumCopies.Name = "lblNumCopies"
        Me.lblNumCopies.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNumCopies.Size = New System.Drawing.Size(107, 17)
        Me.lblNumCopies.TabIndex = 8
        Me.lblNumCopies.Text = "Number of Copies:"
        '
        'fraPrintRange
        '
        Me.fraPrintRange.BackColor = System.Drawing.SystemColors.Control
        Me.fraPrintRange.Controls.Add(Me.optPrintRange1)
        Me.fraPrintRange.Controls.Add(Me.optPrintRange0)
        Me.fraPrintRange.Controls.Add(Me.txtTo)
        Me.fraPrintRange.Controls.Add(Me.txtFrom)
        Me.fraPrintRange.Controls.Add(Me.lblTo)
        Me.fraPrintRange.Controls.Add(Me.lblFrom)
        Me.fraPrintRange.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPrintRange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPrintRange.Location = New System.Drawing.Point(8, 120)
        Me.fraPrintRange.Name = "fraPrintRange"
        Me.fraPrintRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPrintRange.Size = New System.Drawing.Size(201, 113)
        Me.fraPrintRange.TabIndex = 4
        Me.fraPrintRange.TabStop = False
        Me.fraPrintRange.Text = "Print Range"
        '
        'optPrintRange1
        '
        Me.optPrintRange1.AutoSize = True
        Me.optPrintRange1.Location = New System.Drawing.Point(27, 48)
        Me.optPrintRange1.Name = "optPrintRange1"
        Me.optPrintRange1.Size = New System.Drawing.Size(55, 18)
        Me.optPrintRange1.TabIndex = 14
        Me.optPrintRange1.TabStop = True
        Me.optPrintRange1.Text = "Pages"
        Me.optPrintRange1.UseVisualStyleBackColor = True
        '
        'optPrintRange0
        '
        Me.optPrintRange0.AutoSize = True
        Me.optPrintRange0.Location = New System.Drawing.Point(27, 20)
        Me.optPrintRange0.Name = "optPrintRange0"
        Me.optPrintRange0.Size = New System.Drawing.Size(89, 18)
        Me.optPrintRange0.TabIndex = 13
        Me.optPrintRange0.TabStop = True
        Me.optPrintRange0.Text = "RadioButton1"
        Me.optPrintRange0.UseVisualStyleBackColor = True
        '
        'txtTo
        '
        Me.txtTo.AcceptsReturn = True
        Me.txtTo.BackColor = System.Drawing.SystemColors.Window
        Me.txtTo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTo.Location = New System.Drawing.Point(124, 80)
        Me.txtTo.MaxLength = 0
        Me.txtTo.Name = "txtTo"
        Me.txtTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTo.Size = New System.Drawing.Size(41, 20)
        Me.txtTo.TabIndex = 12
        Me.txtTo.Text = "Text1"
        '
        'txtFrom
        '
        Me.txtFrom.AcceptsReturn = True
        Me.txtFrom.BackColor = System.Drawing.SystemColors.Window
        Me.txtFrom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFrom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFrom.Location = New System.Drawing.Point(56, 80)
        Me.txtFrom.MaxLength = 0
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFrom.Size = New System.Drawing.Size(41, 20)
        Me.txtFrom.TabIndex = 10
        Me.txtFrom.Text = "Text1"
        '
        'lblTo
        '
        Me.lblTo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTo.Location = New System.Drawing.Point(104, 80)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTo.Size = New System.Drawing.Size(28, 17)
        Me.lblTo.TabIndex = 11
        Me.lblTo.Text = "To"
        '
        'lblFrom
        '
        Me.lblFrom.BackColor = System.Drawing.SystemColors.Control
        Me.lblFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFrom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFrom.Location = New System.Drawing.Point(24, 80)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFrom.Size = New System.Drawing.Size(33, 17)
        Me.lblFrom.TabIndex = 9
        Me.lblFrom.Text = "From:"
        '
        'fraPrinter
        '
        Me.fraPrinter.BackColor = System.Drawing.SystemColors.Control
        Me.fraPrinter.Controls.Add(Me.cmdPrintSetUp)
        Me.fraPrinter.Controls.Add(Me.lblPrinterName)
        Me.fraPrinter.Controls.Add(Me.lblName)
        Me.fraPrinter.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPrinter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPrinter.Location = New System.Drawing.Point(8, 8)
        Me.fraPrinter.Name = "fraPrinter"
        Me.fraPrinter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPrinter.Size = New System.Drawing.Size(281, 97)
        Me.fraPrinter.TabIndex = 0
        Me.fraPrinter.TabStop = False
        Me.fraPrinter.Text = "Printer"
        '
        'cmdPrintSetUp
        '
        Me.cmdPrintSetUp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrintSetUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrintSetUp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrintSetUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrintSetUp.Location = New System.Drawing.Point(176, 48)
        Me.cmdPrintSetUp.Name = "cmdPrintSetUp"
        Me.cmdPrintSetUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrintSetUp.Size = New System.Drawing.Size(97, 41)
        Me.cmdPrintSetUp.TabIndex = 2
        Me.cmdPrintSetUp.Text = "Printer Setup"
        Me.cmdPrintSetUp.UseVisualStyleBackColor = False
        '
        'lblPrinterName
        '
        Me.lblPrinterName.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrinterName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPrinterName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrinterName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPrinterName.Location = New System.Drawing.Point(72, 24)
        Me.lblPrinterName.Name = "lblPrinterName"
        Me.lblPrinterName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPrinterName.Size = New System.Drawing.Size(193, 17)
        Me.lblPrinterName.TabIndex = 3
        Me.lblPrinterName.Text = "Printer Name goes here"
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.SystemColors.Control
        Me.lblName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblName.Location = New System.Drawing.Point(16, 24)
        Me.lblName.Name = "lblName"
        Me.lblName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblName.Size = New System.Drawing.Size(41, 17)
        Me.lblName.TabIndex = 1
        Me.lblName.Text = "Name:"
        '
        'frmPrintSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(374, 241)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.fraCopies)
        Me.Controls.Add(Me.fraPrintRange)
        Me.Controls.Add(Me.fraPrinter)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(242, 93)
        Me.Name = "frmPrintSet"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Print Fit Report"
        Me.fraCopies.ResumeLayout(False)
        Me.fraCopies.PerformLayout()
        Me.fraPrintRange.ResumeLayout(False)
        Me.fraPrintRange.PerformLayout()
        Me.fraPrinter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents optPrintRange1 As System.Windows.Forms.RadioButton
    Friend WithEvents optPrintRange0 As System.Windows.Forms.RadioButton
#End Region
End Class
