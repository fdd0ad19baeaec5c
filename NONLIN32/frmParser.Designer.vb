<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParser
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        AddHandler cmdSaveEq.Click, AddressOf cmdSaveEq_Click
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
    Public WithEvents chkMapRoot As System.Windows.Forms.CheckBox
    Public WithEvents cmdSaveEq As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdEqFile As System.Windows.Forms.Button
    Public WithEvents optNumDeriv As System.Windows.Forms.RadioButton
    Public WithEvents optAnalyDeriv As System.Windows.Forms.RadioButton
    Public WithEvents frmDerivType As System.Windows.Forms.GroupBox
    Public WithEvents cmdContinue As System.Windows.Forms.Button
    Public WithEvents _chkPrm_9 As System.Windows.Forms.CheckBox
    Public WithEvents _chkPrm_8 As System.Windows.Forms.CheckBox
    Public WithEvents _chkPrm_7 As System.Windows.Forms.CheckBox
    Public WithEvents _chkPrm_6 As System.Windows.Forms.CheckBox
    Public WithEvents _chkPrm_5 As System.Windows.Forms.CheckBox
    Public WithEvents _chkPrm_4 As System.Windows.Forms.CheckBox
    Public WithEvents _chkPrm_3 As System.Windows.Forms.CheckBox
    Public WithEvents _chkPrm_2 As System.Windows.Forms.CheckBox
    Public WithEvents _chkPrm_1 As System.Windows.Forms.CheckBox
    Public WithEvents _chkPrm_0 As System.Windows.Forms.CheckBox
    Public WithEvents cmdClear As System.Windows.Forms.Button
    Public WithEvents txtNterms As System.Windows.Forms.TextBox
    Public WithEvents cmdParseVal As System.Windows.Forms.Button
    Public WithEvents txtZVar As System.Windows.Forms.TextBox
    Public WithEvents _txtParamVal_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtParamVal_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtParamVal_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtParamVal_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtParamVal_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtParamVal_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtParamVal_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtParamVal_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtParamVal_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtParamVal_0 As System.Windows.Forms.TextBox
    Public WithEvents txtEquation As System.Windows.Forms.TextBox
    Public CMDialog1Open As System.Windows.Forms.OpenFileDialog
    Public CMDialog1Save As System.Windows.Forms.SaveFileDialog
    Public WithEvents lblNameZ As System.Windows.Forms.Label
    Public WithEvents _lblParam_10 As System.Windows.Forms.Label
    Public WithEvents lblConstParm As System.Windows.Forms.Label
    Public WithEvents lblNterms As System.Windows.Forms.Label
    Public WithEvents lblParseVal As System.Windows.Forms.Label
    Public WithEvents lblZVar As System.Windows.Forms.Label
    Public WithEvents _lblParam_9 As System.Windows.Forms.Label
    Public WithEvents _lblParam_8 As System.Windows.Forms.Label
    Public WithEvents _lblParam_7 As System.Windows.Forms.Label
    Public WithEvents _lblParam_6 As System.Windows.Forms.Label
    Public WithEvents _lblParam_5 As System.Windows.Forms.Label
    Public WithEvents _lblParam_4 As System.Windows.Forms.Label
    Public WithEvents _lblParam_3 As System.Windows.Forms.Label
    Public WithEvents _lblParam_2 As System.Windows.Forms.Label
    Public WithEvents _lblParam_1 As System.Windows.Forms.Label
    Public WithEvents _lblParam_0 As System.Windows.Forms.Label
    Public WithEvents chkPrm As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents lblParam As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents txtParamVal As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.chkMapRoot = New System.Windows.Forms.CheckBox()
        Me.cmdSaveEq = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdEqFile = New System.Windows.Forms.Button()
        Me.frmDerivType = New System.Windows.Forms.GroupBox()
        Me.optNumDeriv = New System.Windows.Forms.RadioButton()
        Me.optAnalyDeriv = New System.Windows.Forms.RadioButton()
        Me.cmdContinue = New System.Windows.Forms.Button()
        Me._chkPrm_9 = New System.Windows.Forms.CheckBox()
        Me._chkPrm_8 = New System.Windows.Forms.CheckBox()
        Me._chkPrm_7 = New System.Windows.Forms.CheckBox()
        Me._chkPrm_6 = New System.Windows.Forms.CheckBox()
        Me._chkPrm_5 = New System.Windows.Forms.CheckBox()
        Me._chkPrm_4 = New System.Windows.Forms.CheckBox()
        Me._chkPrm_3 = New System.Windows.Forms.CheckBox()
        Me._chkPrm_2 = New System.Windows.Forms.CheckBox()
        Me._chkPrm_1 = New System.Windows.Forms.CheckBox()
        Me._chkPrm_0 = New System.Windows.Forms.CheckBox()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.txtNterms = New System.Windows.Forms.TextBox()
        Me.cmdParseVal = New System.Windows.Forms.Button()
        Me.txtZVar = New System.Windows.Forms.TextBox()
        Me._txtParamVal_9 = New System.Windows.Forms.TextBox()
        Me._txtParamVal_8 = New System.Windows.Forms.TextBox()
        Me._txtParamVal_7 = New System.Windows.Forms.TextBox()
        Me._txtParamVal_6 = New System.Windows.Forms.TextBox()
        Me._txtParamVal_5 = New System.Windows.Forms.TextBox()
        Me._txtParamVal_4 = New System.Windows.Forms.TextBox()
        Me._txtParamVal_3 = New System.Windows.Forms.TextBox()
        Me._txtParamVal_2 = New System.Windows.Forms.TextBox()
        Me._txtParamVal_1 = New System.Windows.Forms.TextBox()
        Me._txtParamVal_0 = New System.Windows.Forms.TextBox()
        Me.txtEquation = New System.Windows.Forms.TextBox()
        Me.CMDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.CMDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.lblNameZ = New System.Windows.Forms.Label()
        Me._lblParam_10 = New System.Windows.Forms.Label()
        Me.lblConstParm = New System.Windows.Forms.Label()
        Me.lblNterms = New System.Windows.Forms.Label()
        Me.lblParseVal = New System.Windows.Forms.Label()
        Me.lblZVar = New System.Windows.Forms.Label()
        Me._lblParam_9 = New System.Windows.Forms.Label()
        Me._lblParam_8 = New System.Windows.Forms.Label()
        Me._lblParam_7 = New System.Windows.Forms.Label()
        Me._lblParam_6 = New System.Windows.Forms.Label()
        Me._lblParam_5 = New System.Windows.Forms.Label()
        Me._lblParam_4 = New System.Windows.Forms.Label()
        Me._lblParam_3 = New System.Windows.Forms.Label()
        Me._lblParam_2 = New System.Windows.Forms.Label()
        Me._lblParam_1 = New System.Windows.Forms.Label()
        Me._lblParam_0 = New System.Windows.Forms.Label()
        Me.chkPrm = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.lblParam = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.txtParamVal = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.frmDerivType.SuspendLayout()
        CType(Me.chkPrm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblParam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtParamVal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkMapRoot
        '
        Me.chkMapRoot.BackColor = System.Drawing.Color.White
        Me.chkMapRoot.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMapRoot.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMapRoot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMapRoot.Location = New System.Drawing.Point(60, 343)
        Me.chkMapRoot.Name = "chkMapRoot"
        Me.chkMapRoot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMapRoot.Size = New System.Drawing.Size(189, 16)
        Me.chkMapRoot.TabIndex = 48
        Me.chkMapRoot.Text = "Map imaginary SQRT to zero"
        Me.chkMapRoot.UseVisualStyleBackColor = False
        '
        'cmdSaveEq
        '
        Me.cmdSaveEq.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveEq.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveEq.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSaveEq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveEq.Location = New System.Drawing.Point(147, 63)
        Me.cmdSaveEq.Name = "cmdSaveEq"
        Me.cmdSaveEq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveEq.Size = New System.Drawing.Size(97, 25)
        Me.cmdSaveEq.TabIndex = 47
        Me.cmdSaveEq.Text = "&Save Eq File"
        Me.cmdSaveEq.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(426, 296)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(65, 33)
        Me.cmdCancel.TabIndex = 13
        Me.cmdCancel.Text = "C&ancel"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdEqFile
        '
        Me.cmdEqFile.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEqFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEqFile.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEqFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEqFile.Location = New System.Drawing.Point(147, 23)
        Me.cmdEqFile.Name = "cmdEqFile"
        Me.cmdEqFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEqFile.Size = New System.Drawing.Size(97, 25)
        Me.cmdEqFile.TabIndex = 45
        Me.cmdEqFile.Text = "&Open Eq File"
        Me.cmdEqFile.UseVisualStyleBackColor = False
        '
        'frmDerivType
        '
        Me.frmDerivType.BackColor = System.Drawing.Color.White
        Me.frmDerivType.Controls.Add(Me.optNumDeriv)
        Me.frmDerivType.Controls.Add(Me.optAnalyDeriv)
        Me.frmDerivType.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmDerivType.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmDerivType.Location = New System.Drawing.Point(24, 15)
        Me.frmDerivType.Name = "frmDerivType"
        Me.frmDerivType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmDerivType.Size = New System.Drawing.Size(113, 73)
        Me.frmDerivType.TabIndex = 42
        Me.frmDerivType.TabStop = False
        Me.frmDerivType.Text = "Derivative Type"
        '
        'optNumDeriv
        '
        Me.optNumDeriv.BackColor = System.Drawing.Color.White
        Me.optNumDeriv.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNumDeriv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNumDeriv.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optNumDeriv.Location = New System.Drawing.Point(16, 40)
        Me.optNumDeriv.Name = "optNumDeriv"
        Me.optNumDeriv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNumDeriv.Size = New System.Drawing.Size(89, 17)
        Me.optNumDeriv.TabIndex = 44
        Me.optNumDeriv.TabStop = True
        Me.optNumDeriv.Text = "numerical"
        Me.optNumDeriv.UseVisualStyleBackColor = False
        '
        'optAnalyDeriv
        '
        Me.optAnalyDeriv.BackColor = System.Drawing.Color.White
        Me.optAnalyDeriv.Checked = True
        Me.optAnalyDeriv.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAnalyDeriv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAnalyDeriv.ForeColor = System.Drawing.SystemColors.WindowText
        Me.optAnalyDeriv.Location = New System.Drawing.Point(16, 16)
        Me.optAnalyDeriv.Name = "optAnalyDeriv"
        Me.optAnalyDeriv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAnalyDeriv.Size = New System.Drawing.Size(89, 17)
        Me.optAnalyDeriv.TabIndex = 43
        Me.optAnalyDeriv.TabStop = True
        Me.optAnalyDeriv.Text = "analytic "
        Me.optAnalyDeriv.UseVisualStyleBackColor = False
        '
        'cmdContinue
        '
        Me.cmdContinue.BackColor = System.Drawing.SystemColors.Control
        Me.cmdContinue.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdContinue.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdContinue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdContinue.Location = New System.Drawing.Point(329, 298)
        Me.cmdContinue.Name = "cmdContinue"
        Me.cmdContinue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdContinue.Size = New System.Drawing.Size(65, 33)
        Me.cmdContinue.TabIndex = 0
        Me.cmdContinue.Text = "&Continue"
        Me.cmdContinue.UseVisualStyleBackColor = False
        '
        '_chkPrm_9
        '
        Me._chkPrm_9.BackColor = System.Drawing.SystemColors.Window
        Me._chkPrm_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkPrm_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkPrm_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkPrm_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkPrm.SetIndex(Me._chkPrm_9, CType(9, Short))
        Me._chkPrm_9.Location = New System.Drawing.Point(440, 256)
        Me._chkPrm_9.Name = "_chkPrm_9"
        Me._chkPrm_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkPrm_9.Size = New System.Drawing.Size(17, 17)
        Me._chkPrm_9.TabIndex = 23
        Me._chkPrm_9.UseVisualStyleBackColor = False
        '
        '_chkPrm_8
        '
        Me._chkPrm_8.BackColor = System.Drawing.SystemColors.Window
        Me._chkPrm_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkPrm_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkPrm_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkPrm_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkPrm.SetIndex(Me._chkPrm_8, CType(8, Short))
        Me._chkPrm_8.Location = New System.Drawing.Point(440, 224)
        Me._chkPrm_8.Name = "_chkPrm_8"
        Me._chkPrm_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkPrm_8.Size = New System.Drawing.Size(17, 17)
        Me._chkPrm_8.TabIndex = 22
        Me._chkPrm_8.UseVisualStyleBackColor = False
        '
        '_chkPrm_7
        '
        Me._chkPrm_7.BackColor = System.Drawing.SystemColors.Window
        Me._chkPrm_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkPrm_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkPrm_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkPrm_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkPrm.SetIndex(Me._chkPrm_7, CType(7, Short))
        Me._chkPrm_7.Location = New System.Drawing.Point(440, 192)
        Me._chkPrm_7.Name = "_chkPrm_7"
        Me._chkPrm_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkPrm_7.Size = New System.Drawing.Size(17, 17)
        Me._chkPrm_7.TabIndex = 21
        Me._chkPrm_7.UseVisualStyleBackColor = False
        '
        '_chkPrm_6
        '
        Me._chkPrm_6.BackColor = System.Drawing.SystemColors.Window
        Me._chkPrm_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkPrm_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkPrm_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkPrm_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkPrm.SetIndex(Me._chkPrm_6, CType(6, Short))
        Me._chkPrm_6.Location = New System.Drawing.Point(440, 160)
        Me._chkPrm_6.Name = "_chkPrm_6"
        Me._chkPrm_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkPrm_6.Size = New System.Drawing.Size(17, 17)
        Me._chkPrm_6.TabIndex = 20
        Me._chkPrm_6.UseVisualStyleBackColor = False
        '
        '_chkPrm_5
        '
        Me._chkPrm_5.BackColor = System.Drawing.SystemColors.Window
        Me._chkPrm_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkPrm_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkPrm_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkPrm_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkPrm.SetIndex(Me._chkPrm_5, CType(5, Short))
        Me._chkPrm_5.Location = New System.Drawing.Point(440, 128)
        Me._chkPrm_5.Name = "_chkPrm_5"
        Me._chkPrm_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkPrm_5.Size = New System.Drawing.Size(17, 17)
        Me._chkPrm_5.TabIndex = 19
        Me._chkPrm_5.UseVisualStyleBackColor = False
        '
        '_chkPrm_4
        '
        Me._chkPrm_4.BackColor = System.Drawing.SystemColors.Window
        Me._chkPrm_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkPrm_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkPrm_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkPrm_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkPrm.SetIndex(Me._chkPrm_4, CType(4, Short))
        Me._chkPrm_4.Location = New System.Drawing.Point(304, 256)
        Me._chkPrm_4.Name = "_chkPrm_4"
        Me._chkPrm_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkPrm_4.Size = New System.Drawing.Size(17, 17)
        Me._chkPrm_4.TabIndex = 18
        Me._chkPrm_4.UseVisualStyleBackColor = False
        '
        '_chkPrm_3
        '
        Me._chkPrm_3.BackColor = System.Drawing.SystemColors.Window
        Me._chkPrm_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkPrm_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkPrm_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkPrm_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkPrm.SetIndex(Me._chkPrm_3, CType(3, Short))
        Me._chkPrm_3.Location = New System.Drawing.Point(304, 224)
        Me._chkPrm_3.Name = "_chkPrm_3"
        Me._chkPrm_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkPrm_3.Size = New System.Drawing.Size(17, 17)
        Me._chkPrm_3.TabIndex = 17
        Me._chkPrm_3.UseVisualStyleBackColor = False
        '
        '_chkPrm_2
        '
        Me._chkPrm_2.BackColor = System.Drawing.SystemColors.Window
        Me._chkPrm_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkPrm_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkPrm_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkPrm_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkPrm.SetIndex(Me._chkPrm_2, CType(2, Short))
        Me._chkPrm_2.Location = New System.Drawing.Point(304, 192)
        Me._chkPrm_2.Name = "_chkPrm_2"
        Me._chkPrm_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkPrm_2.Size = New System.Drawing.Size(17, 17)
        Me._chkPrm_2.TabIndex = 16
        Me._chkPrm_2.UseVisualStyleBackColor = False
        '
        '_chkPrm_1
        '
        Me._chkPrm_1.BackColor = System.Drawing.SystemColors.Window
        Me._chkPrm_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkPrm_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkPrm_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkPrm_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkPrm.SetIndex(Me._chkPrm_1, CType(1, Short))
        Me._chkPrm_1.Location = New System.Drawing.Point(304, 160)
        Me._chkPrm_1.Name = "_chkPrm_1"
        Me._chkPrm_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkPrm_1.Size = New System.Drawing.Size(17, 17)
        Me._chkPrm_1.TabIndex = 15
        Me._chkPrm_1.UseVisualStyleBackColor = False
        '
        '_chkPrm_0
        '
        Me._chkPrm_0.BackColor = System.Drawing.SystemColors.Window
        Me._chkPrm_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkPrm_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkPrm_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkPrm_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkPrm.SetIndex(Me._chkPrm_0, CType(0, Short))
        Me._chkPrm_0.Location = New System.Drawing.Point(304, 128)
        Me._chkPrm_0.Name = "_chkPrm_0"
        Me._chkPrm_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkPrm_0.Size = New System.Drawing.Size(17, 17)
        Me._chkPrm_0.TabIndex = 14
        Me._chkPrm_0.UseVisualStyleBackColor = False
        '
        'cmdClear
        '
        Me.cmdClear.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClear.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClear.Location = New System.Drawing.Point(78, 240)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClear.Size = New System.Drawing.Size(59, 37)
        Me.cmdClear.TabIndex = 39
        Me.cmdClear.Text = "C&lear"
        Me.cmdClear.UseVisualStyleBackColor = False
        '
        'txtNterms
        '
        Me.txtNterms.AcceptsReturn = True
        Me.txtNterms.BackColor = System.Drawing.SystemColors.Window
        Me.txtNterms.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNterms.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNterms.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNterms.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNterms.Location = New System.Drawing.Point(400, 91)
        Me.txtNterms.MaxLength = 0
        Me.txtNterms.Name = "txtNterms"
        Me.txtNterms.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNterms.Size = New System.Drawing.Size(57, 20)
        Me.txtNterms.TabIndex = 11
        '
        'cmdParseVal
        '
        Me.cmdParseVal.BackColor = System.Drawing.SystemColors.Control
        Me.cmdParseVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdParseVal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdParseVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdParseVal.Location = New System.Drawing.Point(6, 240)
        Me.cmdParseVal.Name = "cmdParseVal"
        Me.cmdParseVal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdParseVal.Size = New System.Drawing.Size(66, 37)
        Me.cmdParseVal.TabIndex = 36
        Me.cmdParseVal.Text = "&Test Equation"
        Me.cmdParseVal.UseVisualStyleBackColor = False
        '
        'txtZVar
        '
        Me.txtZVar.AcceptsReturn = True
        Me.txtZVar.BackColor = System.Drawing.SystemColors.Window
        Me.txtZVar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtZVar.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZVar.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZVar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZVar.Location = New System.Drawing.Point(152, 288)
        Me.txtZVar.MaxLength = 0
        Me.txtZVar.Name = "txtZVar"
        Me.txtZVar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZVar.Size = New System.Drawing.Size(57, 20)
        Me.txtZVar.TabIndex = 35
        '
        '_txtParamVal_9
        '
        Me._txtParamVal_9.AcceptsReturn = True
        Me._txtParamVal_9.BackColor = System.Drawing.SystemColors.Window
        Me._txtParamVal_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtParamVal_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtParamVal_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtParamVal_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParamVal.SetIndex(Me._txtParamVal_9, CType(9, Short))
        Me._txtParamVal_9.Location = New System.Drawing.Point(464, 256)
        Me._txtParamVal_9.MaxLength = 0
        Me._txtParamVal_9.Name = "_txtParamVal_9"
        Me._txtParamVal_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtParamVal_9.Size = New System.Drawing.Size(57, 20)
        Me._txtParamVal_9.TabIndex = 10
        '
        '_txtParamVal_8
        '
        Me._txtParamVal_8.AcceptsReturn = True
        Me._txtParamVal_8.BackColor = System.Drawing.SystemColors.Window
        Me._txtParamVal_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtParamVal_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtParamVal_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtParamVal_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParamVal.SetIndex(Me._txtParamVal_8, CType(8, Short))
        Me._txtParamVal_8.Location = New System.Drawing.Point(464, 224)
        Me._txtParamVal_8.MaxLength = 0
        Me._txtParamVal_8.Name = "_txtParamVal_8"
        Me._txtParamVal_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtParamVal_8.Size = New System.Drawing.Size(57, 20)
        Me._txtParamVal_8.TabIndex = 9
        '
        '_txtParamVal_7
        '
        Me._txtParamVal_7.AcceptsReturn = True
        Me._txtParamVal_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtParamVal_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtParamVal_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtParamVal_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtParamVal_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParamVal.SetIndex(Me._txtParamVal_7, CType(7, Short))
        Me._txtParamVal_7.Location = New System.Drawing.Point(464, 192)
        Me._txtParamVal_7.MaxLength = 0
        Me._txtParamVal_7.Name = "_txtParamVal_7"
        Me._txtParamVal_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtParamVal_7.Size = New System.Drawing.Size(57, 20)
        Me._txtParamVal_7.TabIndex = 8
        '
        '_txtParamVal_6
        '
        Me._txtParamVal_6.AcceptsReturn = True
        Me._txtParamVal_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtParamVal_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtParamVal_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtParamVal_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtParamVal_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParamVal.SetIndex(Me._txtParamVal_6, CType(6, Short))
        Me._txtParamVal_6.Location = New System.Drawing.Point(464, 160)
        Me._txtParamVal_6.MaxLength = 0
        Me._txtParamVal_6.Name = "_txtParamVal_6"
        Me._txtParamVal_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtParamVal_6.Size = New System.Drawing.Size(57, 20)
        Me._txtParamVal_6.TabIndex = 7
        '
        '_txtParamVal_5
        '
        Me._txtParamVal_5.AcceptsReturn = True
        Me._txtParamVal_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtParamVal_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtParamVal_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtParamVal_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtParamVal_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParamVal.SetIndex(Me._txtParamVal_5, CType(5, Short))
        Me._txtParamVal_5.Location = New System.Drawing.Point(464, 128)
        Me._txtParamVal_5.MaxLength = 0
        Me._txtParamVal_5.Name = "_txtParamVal_5"
        Me._txtParamVal_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtParamVal_5.Size = New System.Drawing.Size(57, 20)
        Me._txtParamVal_5.TabIndex = 6
        '
        '_txtParamVal_4
        '
        Me._txtParamVal_4.AcceptsReturn = True
        Me._txtParamVal_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtParamVal_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtParamVal_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtParamVal_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtParamVal_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParamVal.SetIndex(Me._txtParamVal_4, CType(4, Short))
        Me._txtParamVal_4.Location = New System.Drawing.Point(328, 256)
        Me._txtParamVal_4.MaxLength = 0
        Me._txtParamVal_4.Name = "_txtParamVal_4"
        Me._txtParamVal_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtParamVal_4.Size = New System.Drawing.Size(57, 20)
        Me._txtParamVal_4.TabIndex = 5
        '
        '_txtParamVal_3
        '
        Me._txtParamVal_3.AcceptsReturn = True
        Me._txtParamVal_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtParamVal_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtParamVal_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtParamVal_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtParamVal_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParamVal.SetIndex(Me._txtParamVal_3, CType(3, Short))
        Me._txtParamVal_3.Location = New System.Drawing.Point(328, 224)
        Me._txtParamVal_3.MaxLength = 0
        Me._txtParamVal_3.Name = "_txtParamVal_3"
        Me._txtParamVal_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtParamVal_3.Size = New System.Drawing.Size(57, 20)
        Me._txtParamVal_3.TabIndex = 4
        '
        '_txtParamVal_2
        '
        Me._txtParamVal_2.AcceptsReturn = True
        Me._txtParamVal_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtParamVal_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtParamVal_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtParamVal_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtParamVal_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParamVal.SetIndex(Me._txtParamVal_2, CType(2, Short))
        Me._txtParamVal_2.Location = New System.Drawing.Point(328, 192)
        Me._txtParamVal_2.MaxLength = 0
        Me._txtParamVal_2.Name = "_txtParamVal_2"
        Me._txtParamVal_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtParamVal_2.Size = New System.Drawing.Size(57, 20)
        Me._txtParamVal_2.TabIndex = 3
        '
        '_txtParamVal_1
        '
        Me._txtParamVal_1.AcceptsReturn = True
        Me._txtParamVal_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtParamVal_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtParamVal_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtParamVal_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtParamVal_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParamVal.SetIndex(Me._txtParamVal_1, CType(1, Short))
        Me._txtParamVal_1.Location = New System.Drawing.Point(328, 160)
        Me._txtParamVal_1.MaxLength = 0
        Me._txtParamVal_1.Name = "_txtParamVal_1"
        Me._txtParamVal_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtParamVal_1.Size = New System.Drawing.Size(57, 20)
        Me._txtParamVal_1.TabIndex = 2
        '
        '_txtParamVal_0
        '
        Me._txtParamVal_0.AcceptsReturn = True
        Me._txtParamVal_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtParamVal_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtParamVal_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtParamVal_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtParamVal_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParamVal.SetIndex(Me._txtParamVal_0, CType(0, Short))
        Me._txtParamVal_0.Location = New System.Drawing.Point(328, 128)
        Me._txtParamVal_0.MaxLength = 0
        Me._txtParamVal_0.Name = "_txtParamVal_0"
        Me._txtParamVal_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtParamVal_0.Size = New System.Drawing.Size(57, 20)
        Me._txtParamVal_0.TabIndex = 1
        '
        'txtEquation
        '
        Me.txtEquation.AcceptsReturn = True
        Me.txtEquation.BackColor = System.Drawing.SystemColors.Window
        Me.txtEquation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEquation.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEquation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEquation.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEquation.Location = New System.Drawing.Point(24, 136)
        Me.txtEquation.MaxLength = 0
        Me.txtEquation.Multiline = True
        Me.txtEquation.Name = "txtEquation"
        Me.txtEquation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEquation.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtEquation.Size = New System.Drawing.Size(225, 89)
        Me.txtEquation.TabIndex = 11
        Me.txtEquation.WordWrap = False
        '
        'lblNameZ
        '
        Me.lblNameZ.BackColor = System.Drawing.Color.White
        Me.lblNameZ.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNameZ.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNameZ.ForeColor = System.Drawing.Color.Blue
        Me.lblNameZ.Location = New System.Drawing.Point(57, 93)
        Me.lblNameZ.Name = "lblNameZ"
        Me.lblNameZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNameZ.Size = New System.Drawing.Size(137, 35)
        Me.lblNameZ.TabIndex = 46
        Me.lblNameZ.Text = "Independent variable must be named Z"
        '
        '_lblParam_10
        '
        Me._lblParam_10.BackColor = System.Drawing.Color.White
        Me._lblParam_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParam_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblParam_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblParam.SetIndex(Me._lblParam_10, CType(10, Short))
        Me._lblParam_10.Location = New System.Drawing.Point(304, 16)
        Me._lblParam_10.Name = "_lblParam_10"
        Me._lblParam_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParam_10.Size = New System.Drawing.Size(177, 25)
        Me._lblParam_10.TabIndex = 41
        Me._lblParam_10.Text = "Enter parameter estimates and number of parameters in boxes"
        '
        'lblConstParm
        '
        Me.lblConstParm.BackColor = System.Drawing.Color.White
        Me.lblConstParm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConstParm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConstParm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblConstParm.Location = New System.Drawing.Point(272, 48)
        Me.lblConstParm.Name = "lblConstParm"
        Me.lblConstParm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConstParm.Size = New System.Drawing.Size(257, 17)
        Me.lblConstParm.TabIndex = 40
        Me.lblConstParm.Text = "Check small box to hold parameter constant"
        '
        'lblNterms
        '
        Me.lblNterms.AutoSize = True
        Me.lblNterms.BackColor = System.Drawing.SystemColors.Window
        Me.lblNterms.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNterms.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNterms.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNterms.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNterms.Location = New System.Drawing.Point(304, 72)
        Me.lblNterms.Name = "lblNterms"
        Me.lblNterms.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNterms.Size = New System.Drawing.Size(196, 16)
        Me.lblNterms.TabIndex = 38
        Me.lblNterms.Text = "number of parameters in function"
        Me.lblNterms.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblParseVal
        '
        Me.lblParseVal.BackColor = System.Drawing.SystemColors.Window
        Me.lblParseVal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblParseVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblParseVal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblParseVal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblParseVal.Location = New System.Drawing.Point(147, 241)
        Me.lblParseVal.Name = "lblParseVal"
        Me.lblParseVal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblParseVal.Size = New System.Drawing.Size(113, 33)
        Me.lblParseVal.TabIndex = 37
        '
        'lblZVar
        '
        Me.lblZVar.BackColor = System.Drawing.SystemColors.Window
        Me.lblZVar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblZVar.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblZVar.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZVar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblZVar.Location = New System.Drawing.Point(32, 288)
        Me.lblZVar.Name = "lblZVar"
        Me.lblZVar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblZVar.Size = New System.Drawing.Size(105, 49)
        Me.lblZVar.TabIndex = 34
        Me.lblZVar.Text = "test value for independent variable Z"
        Me.lblZVar.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblParam_9
        '
        Me._lblParam_9.BackColor = System.Drawing.SystemColors.Window
        Me._lblParam_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblParam_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParam_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblParam_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblParam.SetIndex(Me._lblParam_9, CType(9, Short))
        Me._lblParam_9.Location = New System.Drawing.Point(408, 256)
        Me._lblParam_9.Name = "_lblParam_9"
        Me._lblParam_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParam_9.Size = New System.Drawing.Size(25, 17)
        Me._lblParam_9.TabIndex = 33
        Me._lblParam_9.Text = "a10"
        Me._lblParam_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblParam_8
        '
        Me._lblParam_8.BackColor = System.Drawing.SystemColors.Window
        Me._lblParam_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblParam_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParam_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblParam_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblParam.SetIndex(Me._lblParam_8, CType(8, Short))
        Me._lblParam_8.Location = New System.Drawing.Point(408, 224)
        Me._lblParam_8.Name = "_lblParam_8"
        Me._lblParam_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParam_8.Size = New System.Drawing.Size(25, 17)
        Me._lblParam_8.TabIndex = 32
        Me._lblParam_8.Text = "a9"
        Me._lblParam_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblParam_7
        '
        Me._lblParam_7.BackColor = System.Drawing.SystemColors.Window
        Me._lblParam_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblParam_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParam_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblParam_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblParam.SetIndex(Me._lblParam_7, CType(7, Short))
        Me._lblParam_7.Location = New System.Drawing.Point(408, 192)
        Me._lblParam_7.Name = "_lblParam_7"
        Me._lblParam_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParam_7.Size = New System.Drawing.Size(25, 17)
        Me._lblParam_7.TabIndex = 31
        Me._lblParam_7.Text = "a8"
        Me._lblParam_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblParam_6
        '
        Me._lblParam_6.BackColor = System.Drawing.SystemColors.Window
        Me._lblParam_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblParam_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParam_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblParam_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblParam.SetIndex(Me._lblParam_6, CType(6, Short))
        Me._lblParam_6.Location = New System.Drawing.Point(408, 160)
        Me._lblParam_6.Name = "_lblParam_6"
        Me._lblParam_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParam_6.Size = New System.Drawing.Size(25, 17)
        Me._lblParam_6.TabIndex = 30
        Me._lblParam_6.Text = "a7"
        Me._lblParam_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblParam_5
        '
        Me._lblParam_5.BackColor = System.Drawing.SystemColors.Window
        Me._lblParam_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblParam_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParam_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblParam_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblParam.SetIndex(Me._lblParam_5, CType(5, Short))
        Me._lblParam_5.Location = New System.Drawing.Point(408, 128)
        Me._lblParam_5.Name = "_lblParam_5"
        Me._lblParam_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParam_5.Size = New System.Drawing.Size(25, 17)
        Me._lblParam_5.TabIndex = 29
        Me._lblParam_5.Text = "a6"
        Me._lblParam_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblParam_4
        '
        Me._lblParam_4.BackColor = System.Drawing.SystemColors.Window
        Me._lblParam_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblParam_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParam_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblParam_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblParam.SetIndex(Me._lblParam_4, CType(4, Short))
        Me._lblParam_4.Location = New System.Drawing.Point(272, 256)
        Me._lblParam_4.Name = "_lblParam_4"
        Me._lblParam_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParam_4.Size = New System.Drawing.Size(25, 17)
        Me._lblParam_4.TabIndex = 28
        Me._lblParam_4.Text = "a5"
        Me._lblParam_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblParam_3
        '
        Me._lblParam_3.BackColor = System.Drawing.SystemColors.Window
        Me._lblParam_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblParam_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParam_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblParam_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblParam.SetIndex(Me._lblParam_3, CType(3, Short))
        Me._lblParam_3.Location = New System.Drawing.Point(272, 224)
        Me._lblParam_3.Name = "_lblParam_3"
        Me._lblParam_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParam_3.Size = New System.Drawing.Size(25, 17)
        Me._lblParam_3.TabIndex = 27
        Me._lblParam_3.Text = "a4"
        Me._lblParam_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblParam_2
        '
        Me._lblParam_2.BackColor = System.Drawing.SystemColors.Window
        Me._lblParam_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblParam_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParam_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblParam_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblParam.SetIndex(Me._lblParam_2, CType(2, Short))
        Me._lblParam_2.Location = New System.Drawing.Point(272, 192)
        Me._lblParam_2.Name = "_lblParam_2"
        Me._lblParam_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParam_2.Size = New System.Drawing.Size(25, 17)
        Me._lblParam_2.TabIndex = 26
        Me._lblParam_2.Text = "a3"
        Me._lblParam_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblParam_1
        '
        Me._lblParam_1.BackColor = System.Drawing.SystemColors.Window
        Me._lblParam_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblParam_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParam_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblParam_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblParam.SetIndex(Me._lblParam_1, CType(1, Short))
        Me._lblParam_1.Location = New System.Drawing.Point(272, 160)
        Me._lblParam_1.Name = "_lblParam_1"
        Me._lblParam_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParam_1.Size = New System.Drawing.Size(25, 17)
        Me._lblParam_1.TabIndex = 25
        Me._lblParam_1.Text = "a2"
        Me._lblParam_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblParam_0
        '
        Me._lblParam_0.BackColor = System.Drawing.SystemColors.Window
        Me._lblParam_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblParam_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblParam_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblParam_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblParam.SetIndex(Me._lblParam_0, CType(0, Short))
        Me._lblParam_0.Location = New System.Drawing.Point(272, 128)
        Me._lblParam_0.Name = "_lblParam_0"
        Me._lblParam_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblParam_0.Size = New System.Drawing.Size(25, 17)
        Me._lblParam_0.TabIndex = 24
        Me._lblParam_0.Text = "a1"
        Me._lblParam_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmParser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(546, 371)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkMapRoot)
        Me.Controls.Add(Me.cmdSaveEq)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdEqFile)
        Me.Controls.Add(Me.frmDerivType)
        Me.Controls.Add(Me.cmdContinue)
        Me.Controls.Add(Me._chkPrm_9)
        Me.Controls.Add(Me._chkPrm_8)
        Me.Controls.Add(Me._chkPrm_7)
        Me.Controls.Add(Me._chkPrm_6)
        Me.Controls.Add(Me._chkPrm_5)
        Me.Controls.Add(Me._chkPrm_4)
        Me.Controls.Add(Me._chkPrm_3)
        Me.Controls.Add(Me._chkPrm_2)
        Me.Controls.Add(Me._chkPrm_1)
        Me.Controls.Add(Me._chkPrm_0)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.txtNterms)
        Me.Controls.Add(Me.cmdParseVal)
        Me.Controls.Add(Me.txtZVar)
        Me.Controls.Add(Me._txtParamVal_9)
        Me.Controls.Add(Me._txtParamVal_8)
        Me.Controls.Add(Me._txtParamVal_7)
        Me.Controls.Add(Me._txtParamVal_6)
        Me.Controls.Add(Me._txtParamVal_5)
        Me.Controls.Add(Me._txtParamVal_4)
        Me.Controls.Add(Me._txtParamVal_3)
        Me.Controls.Add(Me._txtParamVal_2)
        Me.Controls.Add(Me._txtParamVal_1)
        Me.Controls.Add(Me._txtParamVal_0)
        Me.Controls.Add(Me.txtEquation)
        Me.Controls.Add(Me.lblNameZ)
        Me.Controls.Add(Me._lblParam_10)
        Me.Controls.Add(Me.lblConstParm)
        Me.Controls.Add(Me.lblNterms)
        Me.Controls.Add(Me.lblParseVal)
        Me.Controls.Add(Me.lblZVar)
        Me.Controls.Add(Me._lblParam_9)
        Me.Controls.Add(Me._lblParam_8)
        Me.Controls.Add(Me._lblParam_7)
        Me.Controls.Add(Me._lblParam_6)
        Me.Controls.Add(Me._lblParam_5)
        Me.Controls.Add(Me._lblParam_4)
        Me.Controls.Add(Me._lblParam_3)
        Me.Controls.Add(Me._lblParam_2)
        Me.Controls.Add(Me._lblParam_1)
        Me.Controls.Add(Me._lblParam_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Location = New System.Drawing.Point(84, 78)
        Me.MinimizeBox = False
        Me.Name = "frmParser"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Set up User Function"
        Me.frmDerivType.ResumeLayout(False)
        CType(Me.chkPrm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblParam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtParamVal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
