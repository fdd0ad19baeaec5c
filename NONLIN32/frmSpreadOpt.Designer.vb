<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSpreadOpt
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
	Public WithEvents _optCol4_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optCol4_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optCol4_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optCol4_0 As System.Windows.Forms.RadioButton
	Public WithEvents fraCol4 As System.Windows.Forms.GroupBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents txtCols As System.Windows.Forms.TextBox
	Public WithEvents _optCol3_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optCol3_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optCol3_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optCol3_0 As System.Windows.Forms.RadioButton
	Public WithEvents fraCol3 As System.Windows.Forms.GroupBox
	Public WithEvents _optCol2_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optCol2_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optCol2_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optCol2_0 As System.Windows.Forms.RadioButton
	Public WithEvents fraCol2 As System.Windows.Forms.GroupBox
	Public WithEvents _optCol1_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optCol1_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optCol1_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optCol1_0 As System.Windows.Forms.RadioButton
	Public WithEvents fraCol1 As System.Windows.Forms.GroupBox
	Public WithEvents optCol1 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optCol2 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optCol3 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optCol4 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.fraCol4 = New System.Windows.Forms.GroupBox
		Me._optCol4_3 = New System.Windows.Forms.RadioButton
		Me._optCol4_2 = New System.Windows.Forms.RadioButton
		Me._optCol4_1 = New System.Windows.Forms.RadioButton
		Me._optCol4_0 = New System.Windows.Forms.RadioButton
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.txtCols = New System.Windows.Forms.TextBox
		Me.fraCol3 = New System.Windows.Forms.GroupBox
		Me._optCol3_3 = New System.Windows.Forms.RadioButton
		Me._optCol3_2 = New System.Windows.Forms.RadioButton
		Me._optCol3_1 = New System.Windows.Forms.RadioButton
		Me._optCol3_0 = New System.Windows.Forms.RadioButton
		Me.fraCol2 = New System.Windows.Forms.GroupBox
		Me._optCol2_3 = New System.Windows.Forms.RadioButton
		Me._optCol2_2 = New System.Windows.Forms.RadioButton
		Me._optCol2_1 = New System.Windows.Forms.RadioButton
		Me._optCol2_0 = New System.Windows.Forms.RadioButton
		Me.fraCol1 = New System.Windows.Forms.GroupBox
		Me._optCol1_3 = New System.Windows.Forms.RadioButton
		Me._optCol1_2 = New System.Windows.Forms.RadioButton
		Me._optCol1_1 = New System.Windows.Forms.RadioButton
		Me._optCol1_0 = New System.Windows.Forms.RadioButton
		Me.optCol1 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.optCol2 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.optCol3 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.optCol4 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
		Me.fraCol4.SuspendLayout()
		Me.fraCol3.SuspendLayout()
		Me.fraCol2.SuspendLayout()
		Me.fraCol1.SuspendLayout()
		CType(Me.optCol1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optCol2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optCol3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.optCol4, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.fraCol4.BackColor = System.Drawing.SystemColors.Control
		Me.fraCol4.Controls.Add(_optCol4_3)
		Me.fraCol4.Controls.Add(_optCol4_2)
		Me.fraCol4.Controls.Add(_optCol4_1)
		Me.fraCol4.Controls.Add(_optCol4_0)
		Me.fraCol4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraCol4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraCol4.Location = New System.Drawing.Point(104, 282)
		Me.fraCol4.Name = "fraCol4"
		Me.fraCol4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraCol4.Size = New System.Drawing.Size(97, 89)
		Me.fraCol4.TabIndex = 18
		Me.fraCol4.TabStop = False
		Me.fraCol4.Text = "Column 4"
		Me._optCol4_3.BackColor = System.Drawing.SystemColors.Control
		Me._optCol4_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optCol4_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optCol4_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCol4.SetIndex(Me._optCol4_3, CType(3, Short))
		Me._optCol4_3.Location = New System.Drawing.Point(8, 32)
		Me._optCol4_3.Name = "_optCol4_3"
		Me._optCol4_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optCol4_3.Size = New System.Drawing.Size(81, 17)
		Me._optCol4_3.TabIndex = 22
		Me._optCol4_3.TabStop = True
		Me._optCol4_3.Text = "X Error Data"
		Me._optCol4_3.UseVisualStyleBackColor = False
		Me._optCol4_2.BackColor = System.Drawing.SystemColors.Control
		Me._optCol4_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optCol4_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optCol4_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCol4.SetIndex(Me._optCol4_2, CType(2, Short))
		Me._optCol4_2.Location = New System.Drawing.Point(8, 64)
		Me._optCol4_2.Name = "_optCol4_2"
		Me._optCol4_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optCol4_2.Size = New System.Drawing.Size(81, 17)
		Me._optCol4_2.TabIndex = 21
		Me._optCol4_2.TabStop = True
		Me._optCol4_2.Text = "Y Error Data"
		Me._optCol4_2.UseVisualStyleBackColor = False
		Me._optCol4_1.BackColor = System.Drawing.SystemColors.Control
		Me._optCol4_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optCol4_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optCol4_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCol4.SetIndex(Me._optCol4_1, CType(1, Short))
		Me._optCol4_1.Location = New System.Drawing.Point(8, 48)
		Me._optCol4_1.Name = "_optCol4_1"
		Me._optCol4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optCol4_1.Size = New System.Drawing.Size(81, 17)
		Me._optCol4_1.TabIndex = 20
		Me._optCol4_1.TabStop = True
		Me._optCol4_1.Text = "Y Data"
		Me._optCol4_1.UseVisualStyleBackColor = False
		Me._optCol4_0.BackColor = System.Drawing.SystemColors.Control
		Me._optCol4_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optCol4_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optCol4_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCol4.SetIndex(Me._optCol4_0, CType(0, Short))
		Me._optCol4_0.Location = New System.Drawing.Point(8, 16)
		Me._optCol4_0.Name = "_optCol4_0"
		Me._optCol4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optCol4_0.Size = New System.Drawing.Size(81, 17)
		Me._optCol4_0.TabIndex = 19
		Me._optCol4_0.TabStop = True
		Me._optCol4_0.Text = "X Data"
		Me._optCol4_0.UseVisualStyleBackColor = False
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(24, 312)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(49, 25)
		Me.cmdCancel.TabIndex = 14
		Me.cmdCancel.Text = "&Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Arrow
		Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(24, 272)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(49, 25)
		Me.cmdOK.TabIndex = 1
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		Me.txtCols.AcceptsReturn = True
		Me.txtCols.BackColor = System.Drawing.Color.White
		Me.txtCols.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtCols.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCols.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCols.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCols.Location = New System.Drawing.Point(4, 12)
		Me.txtCols.MaxLength = 0
		Me.txtCols.Multiline = True
		Me.txtCols.Name = "txtCols"
		Me.txtCols.ReadOnly = True
		Me.txtCols.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCols.Size = New System.Drawing.Size(96, 180)
		Me.txtCols.TabIndex = 13
		Me.txtCols.Text = "Text1"
		Me.fraCol3.BackColor = System.Drawing.SystemColors.Control
		Me.fraCol3.Controls.Add(_optCol3_3)
		Me.fraCol3.Controls.Add(_optCol3_2)
		Me.fraCol3.Controls.Add(_optCol3_1)
		Me.fraCol3.Controls.Add(_optCol3_0)
		Me.fraCol3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraCol3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraCol3.Location = New System.Drawing.Point(104, 187)
		Me.fraCol3.Name = "fraCol3"
		Me.fraCol3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraCol3.Size = New System.Drawing.Size(97, 89)
		Me.fraCol3.TabIndex = 6
		Me.fraCol3.TabStop = False
		Me.fraCol3.Text = "Column 3"
		Me._optCol3_3.BackColor = System.Drawing.SystemColors.Control
		Me._optCol3_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optCol3_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optCol3_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCol3.SetIndex(Me._optCol3_3, CType(3, Short))
		Me._optCol3_3.Location = New System.Drawing.Point(8, 32)
		Me._optCol3_3.Name = "_optCol3_3"
		Me._optCol3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optCol3_3.Size = New System.Drawing.Size(81, 17)
		Me._optCol3_3.TabIndex = 17
		Me._optCol3_3.TabStop = True
		Me._optCol3_3.Text = " X Error Data"
		Me._optCol3_3.UseVisualStyleBackColor = False
		Me._optCol3_2.BackColor = System.Drawing.SystemColors.Control
		Me._optCol3_2.Checked = True
		Me._optCol3_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optCol3_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optCol3_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCol3.SetIndex(Me._optCol3_2, CType(2, Short))
		Me._optCol3_2.Location = New System.Drawing.Point(8, 64)
		Me._optCol3_2.Name = "_optCol3_2"
		Me._optCol3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optCol3_2.Size = New System.Drawing.Size(86, 17)
		Me._optCol3_2.TabIndex = 12
		Me._optCol3_2.TabStop = True
		Me._optCol3_2.Text = " Y Error Data"
		Me._optCol3_2.UseVisualStyleBackColor = False
		Me._optCol3_1.BackColor = System.Drawing.SystemColors.Control
		Me._optCol3_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optCol3_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optCol3_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCol3.SetIndex(Me._optCol3_1, CType(1, Short))
		Me._optCol3_1.Location = New System.Drawing.Point(8, 48)
		Me._optCol3_1.Name = "_optCol3_1"
		Me._optCol3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optCol3_1.Size = New System.Drawing.Size(81, 17)
		Me._optCol3_1.TabIndex = 11
		Me._optCol3_1.TabStop = True
		Me._optCol3_1.Text = " Y Data"
		Me._optCol3_1.UseVisualStyleBackColor = False
		Me._optCol3_0.BackColor = System.Drawing.SystemColors.Control
		Me._optCol3_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optCol3_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optCol3_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCol3.SetIndex(Me._optCol3_0, CType(0, Short))
		Me._optCol3_0.Location = New System.Drawing.Point(8, 16)
		Me._optCol3_0.Name = "_optCol3_0"
		Me._optCol3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optCol3_0.Size = New System.Drawing.Size(81, 17)
		Me._optCol3_0.TabIndex = 10
		Me._optCol3_0.TabStop = True
		Me._optCol3_0.Text = " X Data"
		Me._optCol3_0.UseVisualStyleBackColor = False
		Me.fraCol2.BackColor = System.Drawing.SystemColors.Control
		Me.fraCol2.Controls.Add(_optCol2_3)
		Me.fraCol2.Controls.Add(_optCol2_2)
		Me.fraCol2.Controls.Add(_optCol2_1)
		Me.fraCol2.Controls.Add(_optCol2_0)
		Me.fraCol2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraCol2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraCol2.Location = New System.Drawing.Point(104, 99)
		Me.fraCol2.Name = "fraCol2"
		Me.fraCol2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraCol2.Size = New System.Drawing.Size(97, 89)
		Me.fraCol2.TabIndex = 5
		Me.fraCol2.TabStop = False
		Me.fraCol2.Text = "Column 2"
		Me._optCol2_3.BackColor = System.Drawing.SystemColors.Control
		Me._optCol2_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optCol2_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optCol2_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCol2.SetIndex(Me._optCol2_3, CType(3, Short))
		Me._optCol2_3.Location = New System.Drawing.Point(8, 32)
		Me._optCol2_3.Name = "_optCol2_3"
		Me._optCol2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optCol2_3.Size = New System.Drawing.Size(81, 17)
		Me._optCol2_3.TabIndex = 16
		Me._optCol2_3.TabStop = True
		Me._optCol2_3.Text = " X Error Data"
		Me._optCol2_3.UseVisualStyleBackColor = False
		Me._optCol2_2.BackColor = System.Drawing.SystemColors.Control
		Me._optCol2_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optCol2_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optCol2_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCol2.SetIndex(Me._optCol2_2, CType(2, Short))
		Me._optCol2_2.Location = New System.Drawing.Point(8, 64)
		Me._optCol2_2.Name = "_optCol2_2"
		Me._optCol2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optCol2_2.Size = New System.Drawing.Size(81, 17)
		Me._optCol2_2.TabIndex = 9
		Me._optCol2_2.TabStop = True
		Me._optCol2_2.Text = " Y Error Data"
		Me._optCol2_2.UseVisualStyleBackColor = False
		Me._optCol2_1.BackColor = System.Drawing.SystemColors.Control
		Me._optCol2_1.Checked = True
		Me._optCol2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optCol2_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optCol2_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCol2.SetIndex(Me._optCol2_1, CType(1, Short))
		Me._optCol2_1.Location = New System.Drawing.Point(8, 48)
		Me._optCol2_1.Name = "_optCol2_1"
		Me._optCol2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optCol2_1.Size = New System.Drawing.Size(81, 17)
		Me._optCol2_1.TabIndex = 8
		Me._optCol2_1.TabStop = True
		Me._optCol2_1.Text = " Y Data"
		Me._optCol2_1.UseVisualStyleBackColor = False
		Me._optCol2_0.BackColor = System.Drawing.SystemColors.Control
		Me._optCol2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optCol2_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optCol2_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCol2.SetIndex(Me._optCol2_0, CType(0, Short))
		Me._optCol2_0.Location = New System.Drawing.Point(8, 16)
		Me._optCol2_0.Name = "_optCol2_0"
		Me._optCol2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optCol2_0.Size = New System.Drawing.Size(81, 17)
		Me._optCol2_0.TabIndex = 7
		Me._optCol2_0.TabStop = True
		Me._optCol2_0.Text = " X Data"
		Me._optCol2_0.UseVisualStyleBackColor = False
		Me.fraCol1.BackColor = System.Drawing.SystemColors.Control
		Me.fraCol1.Controls.Add(_optCol1_3)
		Me.fraCol1.Controls.Add(_optCol1_2)
		Me.fraCol1.Controls.Add(_optCol1_1)
		Me.fraCol1.Controls.Add(_optCol1_0)
		Me.fraCol1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraCol1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraCol1.Location = New System.Drawing.Point(104, 4)
		Me.fraCol1.Name = "fraCol1"
		Me.fraCol1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraCol1.Size = New System.Drawing.Size(97, 89)
		Me.fraCol1.TabIndex = 0
		Me.fraCol1.TabStop = False
		Me.fraCol1.Text = "Column 1"
		Me._optCol1_3.BackColor = System.Drawing.SystemColors.Control
		Me._optCol1_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._optCol1_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optCol1_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCol1.SetIndex(Me._optCol1_3, CType(3, Short))
		Me._optCol1_3.Location = New System.Drawing.Point(8, 32)
		Me._optCol1_3.Name = "_optCol1_3"
		Me._optCol1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optCol1_3.Size = New System.Drawing.Size(81, 17)
		Me._optCol1_3.TabIndex = 15
		Me._optCol1_3.TabStop = True
		Me._optCol1_3.Text = " X Error Data"
		Me._optCol1_3.UseVisualStyleBackColor = False
		Me._optCol1_2.BackColor = System.Drawing.SystemColors.Control
		Me._optCol1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._optCol1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optCol1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCol1.SetIndex(Me._optCol1_2, CType(2, Short))
		Me._optCol1_2.Location = New System.Drawing.Point(8, 64)
		Me._optCol1_2.Name = "_optCol1_2"
		Me._optCol1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optCol1_2.Size = New System.Drawing.Size(81, 17)
		Me._optCol1_2.TabIndex = 4
		Me._optCol1_2.TabStop = True
		Me._optCol1_2.Text = " Y Error Data"
		Me._optCol1_2.UseVisualStyleBackColor = False
		Me._optCol1_1.BackColor = System.Drawing.SystemColors.Control
		Me._optCol1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._optCol1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optCol1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCol1.SetIndex(Me._optCol1_1, CType(1, Short))
		Me._optCol1_1.Location = New System.Drawing.Point(8, 48)
		Me._optCol1_1.Name = "_optCol1_1"
		Me._optCol1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optCol1_1.Size = New System.Drawing.Size(81, 17)
		Me._optCol1_1.TabIndex = 3
		Me._optCol1_1.TabStop = True
		Me._optCol1_1.Text = " Y Data"
		Me._optCol1_1.UseVisualStyleBackColor = False
		Me._optCol1_0.BackColor = System.Drawing.SystemColors.Control
		Me._optCol1_0.Checked = True
		Me._optCol1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._optCol1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._optCol1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCol1.SetIndex(Me._optCol1_0, CType(0, Short))
		Me._optCol1_0.Location = New System.Drawing.Point(8, 17)
		Me._optCol1_0.Name = "_optCol1_0"
		Me._optCol1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._optCol1_0.Size = New System.Drawing.Size(81, 17)
		Me._optCol1_0.TabIndex = 2
		Me._optCol1_0.TabStop = True
		Me._optCol1_0.Text = " X Data"
		Me._optCol1_0.UseVisualStyleBackColor = False
		Me.AcceptButton = Me.cmdOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(203, 374)
		Me.ControlBox = False
		Me.Controls.Add(fraCol4)
		Me.Controls.Add(cmdCancel)
		Me.Controls.Add(cmdOK)
		Me.Controls.Add(txtCols)
		Me.Controls.Add(fraCol3)
		Me.Controls.Add(fraCol2)
		Me.Controls.Add(fraCol1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(407, 70)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSpreadOpt"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Spreadsheet Data Options"
		Me.fraCol4.ResumeLayout(False)
		Me.fraCol3.ResumeLayout(False)
		Me.fraCol2.ResumeLayout(False)
		Me.fraCol1.ResumeLayout(False)
		CType(Me.optCol1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optCol2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optCol3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.optCol4, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
