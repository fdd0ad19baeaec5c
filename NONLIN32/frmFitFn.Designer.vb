<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmFitFn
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
	Public WithEvents _chkPrm_4 As System.Windows.Forms.CheckBox
	Public WithEvents _txtPrm_4 As System.Windows.Forms.TextBox
	Public WithEvents _lblPrm_4 As System.Windows.Forms.Label
	Public WithEvents _fraPrm_4 As System.Windows.Forms.GroupBox
	Public WithEvents _chkPrm_3 As System.Windows.Forms.CheckBox
	Public WithEvents _txtPrm_3 As System.Windows.Forms.TextBox
	Public WithEvents _lblPrm_3 As System.Windows.Forms.Label
	Public WithEvents _fraPrm_3 As System.Windows.Forms.GroupBox
	Public WithEvents _chkPrm_2 As System.Windows.Forms.CheckBox
	Public WithEvents _txtPrm_2 As System.Windows.Forms.TextBox
	Public WithEvents _lblPrm_2 As System.Windows.Forms.Label
	Public WithEvents _fraPrm_2 As System.Windows.Forms.GroupBox
	Public WithEvents _chkPrm_1 As System.Windows.Forms.CheckBox
	Public WithEvents _txtPrm_1 As System.Windows.Forms.TextBox
	Public WithEvents _lblPrm_1 As System.Windows.Forms.Label
	Public WithEvents _fraPrm_1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdContinue As System.Windows.Forms.Button
	Public WithEvents _chkPrm_0 As System.Windows.Forms.CheckBox
	Public WithEvents _txtPrm_0 As System.Windows.Forms.TextBox
	Public WithEvents _lblPrm_0 As System.Windows.Forms.Label
	Public WithEvents _fraPrm_0 As System.Windows.Forms.GroupBox
	Public WithEvents _optFitFunc_10 As System.Windows.Forms.RadioButton
	Public WithEvents _optFitFunc_9 As System.Windows.Forms.RadioButton
	Public WithEvents _optFitFunc_8 As System.Windows.Forms.RadioButton
	Public WithEvents _optFitFunc_7 As System.Windows.Forms.RadioButton
	Public WithEvents _optFitFunc_6 As System.Windows.Forms.RadioButton
	Public WithEvents _optFitFunc_5 As System.Windows.Forms.RadioButton
	Public WithEvents _optFitFunc_4 As System.Windows.Forms.RadioButton
	Public WithEvents _optFitFunc_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optFitFunc_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optFitFunc_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optFitFunc_0 As System.Windows.Forms.RadioButton
	Public WithEvents lblSpecFunc As System.Windows.Forms.Label
	Public WithEvents imgLinear As System.Windows.Forms.PictureBox
	Public WithEvents imgPower As System.Windows.Forms.PictureBox
	Public WithEvents imgExp As System.Windows.Forms.PictureBox
	Public WithEvents imgExp1 As System.Windows.Forms.PictureBox
	Public WithEvents imgExp2 As System.Windows.Forms.PictureBox
	Public WithEvents imgRealZ As System.Windows.Forms.PictureBox
	Public WithEvents imgESR As System.Windows.Forms.PictureBox
	Public WithEvents Image2 As System.Windows.Forms.PictureBox
	Public WithEvents imgImag As System.Windows.Forms.PictureBox
	Public WithEvents imgExp3 As System.Windows.Forms.PictureBox
	Public WithEvents imgInvXY As System.Windows.Forms.PictureBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents chkPrm As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents fraPrm As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
	Public WithEvents lblPrm As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents optFitFunc As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents txtPrm As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFitFn))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._fraPrm_4 = New System.Windows.Forms.GroupBox
        Me._chkPrm_4 = New System.Windows.Forms.CheckBox
        Me._txtPrm_4 = New System.Windows.Forms.TextBox
        Me._lblPrm_4 = New System.Windows.Forms.Label
        Me._fraPrm_3 = New System.Windows.Forms.GroupBox
        Me._chkPrm_3 = New System.Windows.Forms.CheckBox
        Me._txtPrm_3 = New System.Windows.Forms.TextBox
        Me._lblPrm_3 = New System.Windows.Forms.Label
        Me._fraPrm_2 = New System.Windows.Forms.GroupBox
        Me._chkPrm_2 = New System.Windows.Forms.CheckBox
        Me._txtPrm_2 = New System.Windows.Forms.TextBox
        Me._lblPrm_2 = New System.Windows.Forms.Label
        Me._fraPrm_1 = New System.Windows.Forms.GroupBox
        Me._chkPrm_1 = New System.Windows.Forms.CheckBox
        Me._txtPrm_1 = New System.Windows.Forms.TextBox
        Me._lblPrm_1 = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdContinue = New System.Windows.Forms.Button
        Me._fraPrm_0 = New System.Windows.Forms.GroupBox
        Me._chkPrm_0 = New System.Windows.Forms.CheckBox
        Me._txtPrm_0 = New System.Windows.Forms.TextBox
        Me._lblPrm_0 = New System.Windows.Forms.Label
        Me._optFitFunc_10 = New System.Windows.Forms.RadioButton
        Me._optFitFunc_9 = New System.Windows.Forms.RadioButton
        Me._optFitFunc_8 = New System.Windows.Forms.RadioButton
        Me._optFitFunc_7 = New System.Windows.Forms.RadioButton
        Me._optFitFunc_6 = New System.Windows.Forms.RadioButton
        Me._optFitFunc_5 = New System.Windows.Forms.RadioButton
        Me._optFitFunc_4 = New System.Windows.Forms.RadioButton
        Me._optFitFunc_3 = New System.Windows.Forms.RadioButton
        Me._optFitFunc_2 = New System.Windows.Forms.RadioButton
        Me._optFitFunc_1 = New System.Windows.Forms.RadioButton
        Me._optFitFunc_0 = New System.Windows.Forms.RadioButton
        Me.lblSpecFunc = New System.Windows.Forms.Label
        Me.imgLinear = New System.Windows.Forms.PictureBox
        Me.imgPower = New System.Windows.Forms.PictureBox
        Me.imgExp = New System.Windows.Forms.PictureBox
        Me.imgExp1 = New System.Windows.Forms.PictureBox
        Me.imgExp2 = New System.Windows.Forms.PictureBox
        Me.imgRealZ = New System.Windows.Forms.PictureBox
        Me.imgESR = New System.Windows.Forms.PictureBox
        Me.Image2 = New System.Windows.Forms.PictureBox
        Me.imgImag = New System.Windows.Forms.PictureBox
        Me.imgExp3 = New System.Windows.Forms.PictureBox
        Me.imgInvXY = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkPrm = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.fraPrm = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.lblPrm = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.optFitFunc = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.txtPrm = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me._fraPrm_4.SuspendLayout()
        Me._fraPrm_3.SuspendLayout()
        Me._fraPrm_2.SuspendLayout()
        Me._fraPrm_1.SuspendLayout()
        Me._fraPrm_0.SuspendLayout()
        CType(Me.imgLinear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPower, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgExp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgExp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgExp2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRealZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgESR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgImag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgExp3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgInvXY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPrm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fraPrm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblPrm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optFitFunc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_fraPrm_4
        '
        Me._fraPrm_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._fraPrm_4.Controls.Add(Me._chkPrm_4)
        Me._fraPrm_4.Controls.Add(Me._txtPrm_4)
        Me._fraPrm_4.Controls.Add(Me._lblPrm_4)
        Me._fraPrm_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraPrm_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraPrm.SetIndex(Me._fraPrm_4, CType(4, Short))
        Me._fraPrm_4.Location = New System.Drawing.Point(351, 376)
        Me._fraPrm_4.Name = "_fraPrm_4"
        Me._fraPrm_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraPrm_4.Size = New System.Drawing.Size(153, 65)
        Me._fraPrm_4.TabIndex = 30
        Me._fraPrm_4.TabStop = False
        '
        '_chkPrm_4
        '
        Me._chkPrm_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._chkPrm_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkPrm_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkPrm_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkPrm_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkPrm.SetIndex(Me._chkPrm_4, CType(4, Short))
        Me._chkPrm_4.Location = New System.Drawing.Point(12, 36)
        Me._chkPrm_4.Name = "_chkPrm_4"
        Me._chkPrm_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkPrm_4.Size = New System.Drawing.Size(129, 17)
        Me._chkPrm_4.TabIndex = 10
        Me._chkPrm_4.Text = "Hold E Constant?"
        Me._chkPrm_4.UseVisualStyleBackColor = False
        '
        '_txtPrm_4
        '
        Me._txtPrm_4.AcceptsReturn = True
        Me._txtPrm_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtPrm_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtPrm_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPrm_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPrm_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrm.SetIndex(Me._txtPrm_4, CType(4, Short))
        Me._txtPrm_4.Location = New System.Drawing.Point(48, 16)
        Me._txtPrm_4.MaxLength = 0
        Me._txtPrm_4.Name = "_txtPrm_4"
        Me._txtPrm_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPrm_4.Size = New System.Drawing.Size(89, 20)
        Me._txtPrm_4.TabIndex = 5
        '
        '_lblPrm_4
        '
        Me._lblPrm_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblPrm_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPrm_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPrm_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPrm.SetIndex(Me._lblPrm_4, CType(4, Short))
        Me._lblPrm_4.Location = New System.Drawing.Point(16, 16)
        Me._lblPrm_4.Name = "_lblPrm_4"
        Me._lblPrm_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPrm_4.Size = New System.Drawing.Size(17, 17)
        Me._lblPrm_4.TabIndex = 33
        Me._lblPrm_4.Text = "E = "
        '
        '_fraPrm_3
        '
        Me._fraPrm_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._fraPrm_3.Controls.Add(Me._chkPrm_3)
        Me._fraPrm_3.Controls.Add(Me._txtPrm_3)
        Me._fraPrm_3.Controls.Add(Me._lblPrm_3)
        Me._fraPrm_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraPrm_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraPrm.SetIndex(Me._fraPrm_3, CType(3, Short))
        Me._fraPrm_3.Location = New System.Drawing.Point(351, 305)
        Me._fraPrm_3.Name = "_fraPrm_3"
        Me._fraPrm_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraPrm_3.Size = New System.Drawing.Size(153, 65)
        Me._fraPrm_3.TabIndex = 29
        Me._fraPrm_3.TabStop = False
        '
        '_chkPrm_3
        '
        Me._chkPrm_3.BackColor = System.Drawing.SystemColors.Window
        Me._chkPrm_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkPrm_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkPrm_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkPrm_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkPrm.SetIndex(Me._chkPrm_3, CType(3, Short))
        Me._chkPrm_3.Location = New System.Drawing.Point(16, 40)
        Me._chkPrm_3.Name = "_chkPrm_3"
        Me._chkPrm_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkPrm_3.Size = New System.Drawing.Size(129, 17)
        Me._chkPrm_3.TabIndex = 9
        Me._chkPrm_3.Text = "Hold D Constant?"
        Me._chkPrm_3.UseVisualStyleBackColor = False
        '
        '_txtPrm_3
        '
        Me._txtPrm_3.AcceptsReturn = True
        Me._txtPrm_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtPrm_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtPrm_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPrm_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPrm_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrm.SetIndex(Me._txtPrm_3, CType(3, Short))
        Me._txtPrm_3.Location = New System.Drawing.Point(50, 17)
        Me._txtPrm_3.MaxLength = 0
        Me._txtPrm_3.Name = "_txtPrm_3"
        Me._txtPrm_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPrm_3.Size = New System.Drawing.Size(87, 20)
        Me._txtPrm_3.TabIndex = 4
        '
        '_lblPrm_3
        '
        Me._lblPrm_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblPrm_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPrm_3.Enabled = False
        Me._lblPrm_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPrm_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPrm.SetIndex(Me._lblPrm_3, CType(3, Short))
        Me._lblPrm_3.Location = New System.Drawing.Point(16, 16)
        Me._lblPrm_3.Name = "_lblPrm_3"
        Me._lblPrm_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPrm_3.Size = New System.Drawing.Size(25, 17)
        Me._lblPrm_3.TabIndex = 32
        Me._lblPrm_3.Text = "D = "
        '
        '_fraPrm_2
        '
        Me._fraPrm_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._fraPrm_2.Controls.Add(Me._chkPrm_2)
        Me._fraPrm_2.Controls.Add(Me._txtPrm_2)
        Me._fraPrm_2.Controls.Add(Me._lblPrm_2)
        Me._fraPrm_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraPrm_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraPrm.SetIndex(Me._fraPrm_2, CType(2, Short))
        Me._fraPrm_2.Location = New System.Drawing.Point(351, 233)
        Me._fraPrm_2.Name = "_fraPrm_2"
        Me._fraPrm_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraPrm_2.Size = New System.Drawing.Size(153, 65)
        Me._fraPrm_2.TabIndex = 28
        Me._fraPrm_2.TabStop = False
        '
        '_chkPrm_2
        '
        Me._chkPrm_2.BackColor = System.Drawing.SystemColors.Window
        Me._chkPrm_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkPrm_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkPrm_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkPrm_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkPrm.SetIndex(Me._chkPrm_2, CType(2, Short))
        Me._chkPrm_2.Location = New System.Drawing.Point(17, 40)
        Me._chkPrm_2.Name = "_chkPrm_2"
        Me._chkPrm_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkPrm_2.Size = New System.Drawing.Size(129, 17)
        Me._chkPrm_2.TabIndex = 8
        Me._chkPrm_2.Text = "Hold C Constant?"
        Me._chkPrm_2.UseVisualStyleBackColor = False
        '
        '_txtPrm_2
        '
        Me._txtPrm_2.AcceptsReturn = True
        Me._txtPrm_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtPrm_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtPrm_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPrm_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPrm_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrm.SetIndex(Me._txtPrm_2, CType(2, Short))
        Me._txtPrm_2.Location = New System.Drawing.Point(40, 16)
        Me._txtPrm_2.MaxLength = 0
        Me._txtPrm_2.Name = "_txtPrm_2"
        Me._txtPrm_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPrm_2.Size = New System.Drawing.Size(97, 20)
        Me._txtPrm_2.TabIndex = 3
        '
        '_lblPrm_2
        '
        Me._lblPrm_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblPrm_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPrm_2.Enabled = False
        Me._lblPrm_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPrm_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPrm.SetIndex(Me._lblPrm_2, CType(2, Short))
        Me._lblPrm_2.Location = New System.Drawing.Point(16, 16)
        Me._lblPrm_2.Name = "_lblPrm_2"
        Me._lblPrm_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPrm_2.Size = New System.Drawing.Size(25, 17)
        Me._lblPrm_2.TabIndex = 31
        Me._lblPrm_2.Text = "C = "
        '
        '_fraPrm_1
        '
        Me._fraPrm_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._fraPrm_1.Controls.Add(Me._chkPrm_1)
        Me._fraPrm_1.Controls.Add(Me._txtPrm_1)
        Me._fraPrm_1.Controls.Add(Me._lblPrm_1)
        Me._fraPrm_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraPrm_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraPrm.SetIndex(Me._fraPrm_1, CType(1, Short))
        Me._fraPrm_1.Location = New System.Drawing.Point(351, 161)
        Me._fraPrm_1.Name = "_fraPrm_1"
        Me._fraPrm_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraPrm_1.Size = New System.Drawing.Size(153, 65)
        Me._fraPrm_1.TabIndex = 27
        Me._fraPrm_1.TabStop = False
        '
        '_chkPrm_1
        '
        Me._chkPrm_1.BackColor = System.Drawing.SystemColors.Window
        Me._chkPrm_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkPrm_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkPrm_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkPrm_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkPrm.SetIndex(Me._chkPrm_1, CType(1, Short))
        Me._chkPrm_1.Location = New System.Drawing.Point(16, 40)
        Me._chkPrm_1.Name = "_chkPrm_1"
        Me._chkPrm_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkPrm_1.Size = New System.Drawing.Size(121, 17)
        Me._chkPrm_1.TabIndex = 7
        Me._chkPrm_1.Text = "Hold B Constant?"
        Me._chkPrm_1.UseVisualStyleBackColor = False
        '
        '_txtPrm_1
        '
        Me._txtPrm_1.AcceptsReturn = True
        Me._txtPrm_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._txtPrm_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtPrm_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPrm_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPrm_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrm.SetIndex(Me._txtPrm_1, CType(1, Short))
        Me._txtPrm_1.Location = New System.Drawing.Point(40, 16)
        Me._txtPrm_1.MaxLength = 0
        Me._txtPrm_1.Name = "_txtPrm_1"
        Me._txtPrm_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPrm_1.Size = New System.Drawing.Size(97, 20)
        Me._txtPrm_1.TabIndex = 2
        '
        '_lblPrm_1
        '
        Me._lblPrm_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblPrm_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPrm_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPrm_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPrm.SetIndex(Me._lblPrm_1, CType(1, Short))
        Me._lblPrm_1.Location = New System.Drawing.Point(16, 16)
        Me._lblPrm_1.Name = "_lblPrm_1"
        Me._lblPrm_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPrm_1.Size = New System.Drawing.Size(25, 17)
        Me._lblPrm_1.TabIndex = 26
        Me._lblPrm_1.Text = "B = "
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(134, 426)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(73, 33)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "C&ancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdContinue
        '
        Me.cmdContinue.BackColor = System.Drawing.SystemColors.Control
        Me.cmdContinue.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdContinue.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdContinue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdContinue.Location = New System.Drawing.Point(29, 426)
        Me.cmdContinue.Name = "cmdContinue"
        Me.cmdContinue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdContinue.Size = New System.Drawing.Size(73, 33)
        Me.cmdContinue.TabIndex = 11
        Me.cmdContinue.Text = "&Continue"
        Me.cmdContinue.UseVisualStyleBackColor = False
        '
        '_fraPrm_0
        '
        Me._fraPrm_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._fraPrm_0.Controls.Add(Me._chkPrm_0)
        Me._fraPrm_0.Controls.Add(Me._txtPrm_0)
        Me._fraPrm_0.Controls.Add(Me._lblPrm_0)
        Me._fraPrm_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._fraPrm_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.fraPrm.SetIndex(Me._fraPrm_0, CType(0, Short))
        Me._fraPrm_0.Location = New System.Drawing.Point(351, 89)
        Me._fraPrm_0.Name = "_fraPrm_0"
        Me._fraPrm_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._fraPrm_0.Size = New System.Drawing.Size(153, 65)
        Me._fraPrm_0.TabIndex = 24
        Me._fraPrm_0.TabStop = False
        '
        '_chkPrm_0
        '
        Me._chkPrm_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._chkPrm_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkPrm_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkPrm_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkPrm_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkPrm.SetIndex(Me._chkPrm_0, CType(0, Short))
        Me._chkPrm_0.Location = New System.Drawing.Point(16, 40)
        Me._chkPrm_0.Name = "_chkPrm_0"
        Me._chkPrm_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkPrm_0.Size = New System.Drawing.Size(137, 17)
        Me._chkPrm_0.TabIndex = 6
        Me._chkPrm_0.Text = "Hold A Constant?"
        Me._chkPrm_0.UseVisualStyleBackColor = False
        '
        '_txtPrm_0
        '
        Me._txtPrm_0.AcceptsReturn = True
        Me._txtPrm_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._txtPrm_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtPrm_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPrm_0.Font = New System.Drawing.Font("Arial", 7.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPrm_0.ForeColor = System.Drawing.Color.Black
        Me.txtPrm.SetIndex(Me._txtPrm_0, CType(0, Short))
        Me._txtPrm_0.Location = New System.Drawing.Point(40, 15)
        Me._txtPrm_0.MaxLength = 0
        Me._txtPrm_0.Name = "_txtPrm_0"
        Me._txtPrm_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPrm_0.Size = New System.Drawing.Size(97, 19)
        Me._txtPrm_0.TabIndex = 1
        '
        '_lblPrm_0
        '
        Me._lblPrm_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._lblPrm_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblPrm_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblPrm_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblPrm.SetIndex(Me._lblPrm_0, CType(0, Short))
        Me._lblPrm_0.Location = New System.Drawing.Point(16, 16)
        Me._lblPrm_0.Name = "_lblPrm_0"
        Me._lblPrm_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblPrm_0.Size = New System.Drawing.Size(25, 17)
        Me._lblPrm_0.TabIndex = 25
        Me._lblPrm_0.Text = "A = "
        '
        '_optFitFunc_10
        '
        Me._optFitFunc_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._optFitFunc_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._optFitFunc_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optFitFunc_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optFitFunc.SetIndex(Me._optFitFunc_10, CType(10, Short))
        Me._optFitFunc_10.Location = New System.Drawing.Point(14, 393)
        Me._optFitFunc_10.Name = "_optFitFunc_10"
        Me._optFitFunc_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optFitFunc_10.Size = New System.Drawing.Size(97, 17)
        Me._optFitFunc_10.TabIndex = 23
        Me._optFitFunc_10.TabStop = True
        Me._optFitFunc_10.Text = "&User Defined"
        Me._optFitFunc_10.UseVisualStyleBackColor = False
        '
        '_optFitFunc_9
        '
        Me._optFitFunc_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._optFitFunc_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._optFitFunc_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optFitFunc_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optFitFunc.SetIndex(Me._optFitFunc_9, CType(9, Short))
        Me._optFitFunc_9.Location = New System.Drawing.Point(14, 340)
        Me._optFitFunc_9.Name = "_optFitFunc_9"
        Me._optFitFunc_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optFitFunc_9.Size = New System.Drawing.Size(57, 21)
        Me._optFitFunc_9.TabIndex = 22
        Me._optFitFunc_9.TabStop = True
        Me._optFitFunc_9.Text = "&Imag Z"
        Me._optFitFunc_9.UseVisualStyleBackColor = False
        '
        '_optFitFunc_8
        '
        Me._optFitFunc_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._optFitFunc_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._optFitFunc_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optFitFunc_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optFitFunc.SetIndex(Me._optFitFunc_8, CType(8, Short))
        Me._optFitFunc_8.Location = New System.Drawing.Point(14, 292)
        Me._optFitFunc_8.Name = "_optFitFunc_8"
        Me._optFitFunc_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optFitFunc_8.Size = New System.Drawing.Size(65, 21)
        Me._optFitFunc_8.TabIndex = 21
        Me._optFitFunc_8.TabStop = True
        Me._optFitFunc_8.Text = "&Real Z"
        Me._optFitFunc_8.UseVisualStyleBackColor = False
        '
        '_optFitFunc_7
        '
        Me._optFitFunc_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._optFitFunc_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._optFitFunc_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optFitFunc_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optFitFunc.SetIndex(Me._optFitFunc_7, CType(7, Short))
        Me._optFitFunc_7.Location = New System.Drawing.Point(14, 255)
        Me._optFitFunc_7.Name = "_optFitFunc_7"
        Me._optFitFunc_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optFitFunc_7.Size = New System.Drawing.Size(105, 17)
        Me._optFitFunc_7.TabIndex = 20
        Me._optFitFunc_7.TabStop = True
        Me._optFitFunc_7.Text = "&Special (ESR):"
        Me._optFitFunc_7.UseVisualStyleBackColor = False
        '
        '_optFitFunc_6
        '
        Me._optFitFunc_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._optFitFunc_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._optFitFunc_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optFitFunc_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optFitFunc.SetIndex(Me._optFitFunc_6, CType(6, Short))
        Me._optFitFunc_6.Location = New System.Drawing.Point(14, 229)
        Me._optFitFunc_6.Name = "_optFitFunc_6"
        Me._optFitFunc_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optFitFunc_6.Size = New System.Drawing.Size(113, 19)
        Me._optFitFunc_6.TabIndex = 19
        Me._optFitFunc_6.TabStop = True
        Me._optFitFunc_6.Text = "I&nverse X and Y"
        Me._optFitFunc_6.UseVisualStyleBackColor = False
        '
        '_optFitFunc_5
        '
        Me._optFitFunc_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._optFitFunc_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._optFitFunc_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optFitFunc_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optFitFunc.SetIndex(Me._optFitFunc_5, CType(5, Short))
        Me._optFitFunc_5.Location = New System.Drawing.Point(14, 203)
        Me._optFitFunc_5.Name = "_optFitFunc_5"
        Me._optFitFunc_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optFitFunc_5.Size = New System.Drawing.Size(112, 17)
        Me._optFitFunc_5.TabIndex = 18
        Me._optFitFunc_5.TabStop = True
        Me._optFitFunc_5.Text = "Exponential #&3"
        Me._optFitFunc_5.UseVisualStyleBackColor = False
        '
        '_optFitFunc_4
        '
        Me._optFitFunc_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._optFitFunc_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._optFitFunc_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optFitFunc_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optFitFunc.SetIndex(Me._optFitFunc_4, CType(4, Short))
        Me._optFitFunc_4.Location = New System.Drawing.Point(14, 179)
        Me._optFitFunc_4.Name = "_optFitFunc_4"
        Me._optFitFunc_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optFitFunc_4.Size = New System.Drawing.Size(109, 17)
        Me._optFitFunc_4.TabIndex = 17
        Me._optFitFunc_4.TabStop = True
        Me._optFitFunc_4.Text = "Exponential #&2"
        Me._optFitFunc_4.UseVisualStyleBackColor = False
        '
        '_optFitFunc_3
        '
        Me._optFitFunc_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._optFitFunc_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optFitFunc_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optFitFunc_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optFitFunc.SetIndex(Me._optFitFunc_3, CType(3, Short))
        Me._optFitFunc_3.Location = New System.Drawing.Point(14, 155)
        Me._optFitFunc_3.Name = "_optFitFunc_3"
        Me._optFitFunc_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optFitFunc_3.Size = New System.Drawing.Size(109, 17)
        Me._optFitFunc_3.TabIndex = 16
        Me._optFitFunc_3.TabStop = True
        Me._optFitFunc_3.Text = "Exponential #&1"
        Me._optFitFunc_3.UseVisualStyleBackColor = False
        '
        '_optFitFunc_2
        '
        Me._optFitFunc_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._optFitFunc_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optFitFunc_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optFitFunc_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optFitFunc.SetIndex(Me._optFitFunc_2, CType(2, Short))
        Me._optFitFunc_2.Location = New System.Drawing.Point(14, 131)
        Me._optFitFunc_2.Name = "_optFitFunc_2"
        Me._optFitFunc_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optFitFunc_2.Size = New System.Drawing.Size(105, 17)
        Me._optFitFunc_2.TabIndex = 15
        Me._optFitFunc_2.TabStop = True
        Me._optFitFunc_2.Text = "&Exponential:"
        Me._optFitFunc_2.UseVisualStyleBackColor = False
        '
        '_optFitFunc_1
        '
        Me._optFitFunc_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._optFitFunc_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optFitFunc_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optFitFunc_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optFitFunc.SetIndex(Me._optFitFunc_1, CType(1, Short))
        Me._optFitFunc_1.Location = New System.Drawing.Point(14, 107)
        Me._optFitFunc_1.Name = "_optFitFunc_1"
        Me._optFitFunc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optFitFunc_1.Size = New System.Drawing.Size(105, 17)
        Me._optFitFunc_1.TabIndex = 14
        Me._optFitFunc_1.TabStop = True
        Me._optFitFunc_1.Text = "&Power:"
        Me._optFitFunc_1.UseVisualStyleBackColor = False
        '
        '_optFitFunc_0
        '
        Me._optFitFunc_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._optFitFunc_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optFitFunc_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optFitFunc_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optFitFunc.SetIndex(Me._optFitFunc_0, CType(0, Short))
        Me._optFitFunc_0.Location = New System.Drawing.Point(14, 80)
        Me._optFitFunc_0.Name = "_optFitFunc_0"
        Me._optFitFunc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optFitFunc_0.Size = New System.Drawing.Size(65, 16)
        Me._optFitFunc_0.TabIndex = 0
        Me._optFitFunc_0.TabStop = True
        Me._optFitFunc_0.Text = "&Linear"
        Me._optFitFunc_0.UseVisualStyleBackColor = False
        '
        'lblSpecFunc
        '
        Me.lblSpecFunc.AutoSize = True
        Me.lblSpecFunc.BackColor = System.Drawing.Color.White
        Me.lblSpecFunc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSpecFunc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecFunc.ForeColor = System.Drawing.Color.Red
        Me.lblSpecFunc.Location = New System.Drawing.Point(114, 400)
        Me.lblSpecFunc.Name = "lblSpecFunc"
        Me.lblSpecFunc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSpecFunc.Size = New System.Drawing.Size(231, 14)
        Me.lblSpecFunc.TabIndex = 34
        Me.lblSpecFunc.Text = "Push Continue to set up user-defined  function"
        Me.lblSpecFunc.Visible = False
        '
        'imgLinear
        '
        Me.imgLinear.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgLinear.Image = CType(resources.GetObject("imgLinear.Image"), System.Drawing.Image)
        Me.imgLinear.Location = New System.Drawing.Point(134, 80)
        Me.imgLinear.Name = "imgLinear"
        Me.imgLinear.Size = New System.Drawing.Size(65, 23)
        Me.imgLinear.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgLinear.TabIndex = 35
        Me.imgLinear.TabStop = False
        '
        'imgPower
        '
        Me.imgPower.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgPower.Image = CType(resources.GetObject("imgPower.Image"), System.Drawing.Image)
        Me.imgPower.Location = New System.Drawing.Point(134, 107)
        Me.imgPower.Name = "imgPower"
        Me.imgPower.Size = New System.Drawing.Size(57, 23)
        Me.imgPower.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgPower.TabIndex = 36
        Me.imgPower.TabStop = False
        '
        'imgExp
        '
        Me.imgExp.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgExp.Image = CType(resources.GetObject("imgExp.Image"), System.Drawing.Image)
        Me.imgExp.Location = New System.Drawing.Point(134, 131)
        Me.imgExp.Name = "imgExp"
        Me.imgExp.Size = New System.Drawing.Size(61, 23)
        Me.imgExp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgExp.TabIndex = 37
        Me.imgExp.TabStop = False
        '
        'imgExp1
        '
        Me.imgExp1.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgExp1.Image = CType(resources.GetObject("imgExp1.Image"), System.Drawing.Image)
        Me.imgExp1.Location = New System.Drawing.Point(134, 155)
        Me.imgExp1.Name = "imgExp1"
        Me.imgExp1.Size = New System.Drawing.Size(88, 23)
        Me.imgExp1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgExp1.TabIndex = 38
        Me.imgExp1.TabStop = False
        '
        'imgExp2
        '
        Me.imgExp2.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgExp2.Image = CType(resources.GetObject("imgExp2.Image"), System.Drawing.Image)
        Me.imgExp2.Location = New System.Drawing.Point(134, 179)
        Me.imgExp2.Name = "imgExp2"
        Me.imgExp2.Size = New System.Drawing.Size(116, 23)
        Me.imgExp2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgExp2.TabIndex = 39
        Me.imgExp2.TabStop = False
        '
        'imgRealZ
        '
        Me.imgRealZ.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRealZ.Image = CType(resources.GetObject("imgRealZ.Image"), System.Drawing.Image)
        Me.imgRealZ.Location = New System.Drawing.Point(86, 284)
        Me.imgRealZ.Name = "imgRealZ"
        Me.imgRealZ.Size = New System.Drawing.Size(228, 45)
        Me.imgRealZ.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgRealZ.TabIndex = 40
        Me.imgRealZ.TabStop = False
        '
        'imgESR
        '
        Me.imgESR.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgESR.Image = CType(resources.GetObject("imgESR.Image"), System.Drawing.Image)
        Me.imgESR.Location = New System.Drawing.Point(134, 251)
        Me.imgESR.Name = "imgESR"
        Me.imgESR.Size = New System.Drawing.Size(143, 28)
        Me.imgESR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgESR.TabIndex = 41
        Me.imgESR.TabStop = False
        '
        'Image2
        '
        Me.Image2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image2.Enabled = False
        Me.Image2.Location = New System.Drawing.Point(134, 380)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(135, 17)
        Me.Image2.TabIndex = 42
        Me.Image2.TabStop = False
        Me.Image2.Visible = False
        '
        'imgImag
        '
        Me.imgImag.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgImag.Image = CType(resources.GetObject("imgImag.Image"), System.Drawing.Image)
        Me.imgImag.Location = New System.Drawing.Point(70, 340)
        Me.imgImag.Name = "imgImag"
        Me.imgImag.Size = New System.Drawing.Size(263, 45)
        Me.imgImag.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgImag.TabIndex = 43
        Me.imgImag.TabStop = False
        '
        'imgExp3
        '
        Me.imgExp3.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgExp3.Image = CType(resources.GetObject("imgExp3.Image"), System.Drawing.Image)
        Me.imgExp3.Location = New System.Drawing.Point(134, 203)
        Me.imgExp3.Name = "imgExp3"
        Me.imgExp3.Size = New System.Drawing.Size(81, 23)
        Me.imgExp3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgExp3.TabIndex = 44
        Me.imgExp3.TabStop = False
        '
        'imgInvXY
        '
        Me.imgInvXY.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgInvXY.Image = CType(resources.GetObject("imgInvXY.Image"), System.Drawing.Image)
        Me.imgInvXY.Location = New System.Drawing.Point(133, 229)
        Me.imgInvXY.Name = "imgInvXY"
        Me.imgInvXY.Size = New System.Drawing.Size(92, 23)
        Me.imgInvXY.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgInvXY.TabIndex = 45
        Me.imgInvXY.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(493, 68)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'frmFitFn
        '
        Me.AcceptButton = Me.cmdContinue
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(514, 471)
        Me.ControlBox = False
        Me.Controls.Add(Me._fraPrm_4)
        Me.Controls.Add(Me._fraPrm_3)
        Me.Controls.Add(Me._fraPrm_2)
        Me.Controls.Add(Me._fraPrm_1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdContinue)
        Me.Controls.Add(Me._fraPrm_0)
        Me.Controls.Add(Me._optFitFunc_10)
        Me.Controls.Add(Me._optFitFunc_9)
        Me.Controls.Add(Me._optFitFunc_8)
        Me.Controls.Add(Me._optFitFunc_7)
        Me.Controls.Add(Me._optFitFunc_6)
        Me.Controls.Add(Me._optFitFunc_5)
        Me.Controls.Add(Me._optFitFunc_4)
        Me.Controls.Add(Me._optFitFunc_3)
        Me.Controls.Add(Me._optFitFunc_2)
        Me.Controls.Add(Me._optFitFunc_1)
        Me.Controls.Add(Me._optFitFunc_0)
        Me.Controls.Add(Me.lblSpecFunc)
        Me.Controls.Add(Me.imgLinear)
        Me.Controls.Add(Me.imgPower)
        Me.Controls.Add(Me.imgExp)
        Me.Controls.Add(Me.imgExp1)
        Me.Controls.Add(Me.imgExp2)
        Me.Controls.Add(Me.imgRealZ)
        Me.Controls.Add(Me.imgESR)
        Me.Controls.Add(Me.Image2)
        Me.Controls.Add(Me.imgImag)
        Me.Controls.Add(Me.imgExp3)
        Me.Controls.Add(Me.imgInvXY)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Location = New System.Drawing.Point(54, 26)
        Me.MinimizeBox = False
        Me.Name = "frmFitFn"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Choose Fitting Function"
        Me._fraPrm_4.ResumeLayout(False)
        Me._fraPrm_4.PerformLayout()
        Me._fraPrm_3.ResumeLayout(False)
        Me._fraPrm_3.PerformLayout()
        Me._fraPrm_2.ResumeLayout(False)
        Me._fraPrm_2.PerformLayout()
        Me._fraPrm_1.ResumeLayout(False)
        Me._fraPrm_1.PerformLayout()
        Me._fraPrm_0.ResumeLayout(False)
        Me._fraPrm_0.PerformLayout()
        CType(Me.imgLinear, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPower, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgExp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgExp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgExp2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRealZ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgESR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgImag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgExp3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgInvXY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPrm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fraPrm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblPrm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optFitFunc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
