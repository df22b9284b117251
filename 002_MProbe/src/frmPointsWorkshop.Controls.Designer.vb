Partial Class frmPointsWorkshop
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraCommon = New System.Windows.Forms.GroupBox
        Me.cboShowOnly = New System.Windows.Forms.ComboBox
        Me.cmdFindVar = New System.Windows.Forms.Button
        Me.cmdTrace = New System.Windows.Forms.Button
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdShowOnly = New System.Windows.Forms.Button
        Me.cboTitleSub = New System.Windows.Forms.ComboBox
        Me.fraPointInfo = New System.Windows.Forms.GroupBox
        Me.cboConstraintsDistances = New System.Windows.Forms.ComboBox
        Me.cmdViewFuncEvalErrsObjs = New System.Windows.Forms.Button
        Me.cmdViewFuncEvalErrsCons = New System.Windows.Forms.Button
        Me.lblNINF = New System.Windows.Forms.Label
        Me.lblNINFTitle = New System.Windows.Forms.Label
        Me.lblFuncEvalErrsCons = New System.Windows.Forms.Label
        Me.lblFuncEvalErrsObjs = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblSINFtitle = New System.Windows.Forms.Label
        Me.lblSelObjVal = New System.Windows.Forms.Label
        Me.lblSINF = New System.Windows.Forms.Label
        Me.cboTitle = New System.Windows.Forms.ComboBox
        Me.txtPointDescription = New System.Windows.Forms.TextBox
        Me.fraPointModeInfo = New System.Windows.Forms.GroupBox
        Me.fgrdPoint = New MProbe.ColumnSelectionDataGrid
        Me.cmdSort = New System.Windows.Forms.Button
        Me.cboSortType = New System.Windows.Forms.ComboBox
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cmdAction = New System.Windows.Forms.Button
        Me.cboPointAction = New System.Windows.Forms.ComboBox
        Me.chkShowOrigBndInfo = New System.Windows.Forms.CheckBox
        Me.chkShowTempBndInfo = New System.Windows.Forms.CheckBox
        Me.lblPointNotYetDefined = New System.Windows.Forms.Label
        Me.fraPointModeEdit = New System.Windows.Forms.GroupBox
        Me.fgrdEditPoint = New MProbe.ColumnSelectionDataGrid
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cboSortTypeEdit = New System.Windows.Forms.ComboBox
        Me.cmdSortEdit = New System.Windows.Forms.Button
        Me.cmdUpdateInfoFrame = New System.Windows.Forms.Button
        Me.txtEditPointDescription = New System.Windows.Forms.TextBox
        Me.txtEditPointName = New System.Windows.Forms.TextBox
        Me.cmdDone = New System.Windows.Forms.Button
        Me.cmdReadPtFromFile = New System.Windows.Forms.Button
        Me.cmdUndo = New System.Windows.Forms.Button
        Me.cmdWritePointToFile = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblNumPoints = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblPointTitle = New System.Windows.Forms.Label
        Me.fraCommon.SuspendLayout()
        Me.fraPointInfo.SuspendLayout()
        Me.fraPointModeInfo.SuspendLayout()
        CType(Me.fgrdPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraPointModeEdit.SuspendLayout()
        CType(Me.fgrdEditPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout() 
        '
        'fraCommon
        '
        Me.fraCommon.BackColor = System.Drawing.SystemColors.Control
        Me.fraCommon.Controls.Add(Me.cboShowOnly)
        Me.fraCommon.Controls.Add(Me.cmdFindVar)
        Me.fraCommon.Controls.Add(Me.cmdTrace)
        Me.fraCommon.Controls.Add(Me.cmdHelp)
        Me.fraCommon.Controls.Add(Me.cmdExit)
        Me.fraCommon.Controls.Add(Me.cmdShowOnly)
        Me.fraCommon.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraCommon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraCommon.Location = New System.Drawing.Point(552, 368)
        Me.fraCommon.Name = "fraCommon"
        Me.fraCommon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraCommon.Size = New System.Drawing.Size(230, 80)
        Me.fraCommon.TabIndex = 33
        Me.fraCommon.TabStop = False
        '
        'cboShowOnly
        '
        Me.cboShowOnly.BackColor = System.Drawing.SystemColors.Window
        Me.cboShowOnly.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboShowOnly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboShowOnly.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboShowOnly.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboShowOnly.Location = New System.Drawing.Point(96, 12)
        Me.cboShowOnly.Name = "cboShowOnly"
        Me.cboShowOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboShowOnly.Size = New System.Drawing.Size(129, 22)
        Me.cboShowOnly.TabIndex = 50
        '
        'cmdFindVar
        '
        Me.cmdFindVar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFindVar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFindVar.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFindVar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFindVar.Location = New System.Drawing.Point(8, 44)
        Me.cmdFindVar.Name = "cmdFindVar"
        Me.cmdFindVar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFindVar.Size = New System.Drawing.Size(80, 25)
        Me.cmdFindVar.TabIndex = 9
        Me.cmdFindVar.Text = "Find Variable"
        '
        'cmdTrace
        '
        Me.cmdTrace.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTrace.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTrace.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTrace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTrace.Location = New System.Drawing.Point(92, 44)
        Me.cmdTrace.Name = "cmdTrace"
        Me.cmdTrace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTrace.Size = New System.Drawing.Size(41, 25)
        Me.cmdTrace.TabIndex = 10
        Me.cmdTrace.Text = "Trace"
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(137, 44)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(41, 25)
        Me.cmdHelp.TabIndex = 12
        Me.cmdHelp.Text = "Help"
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(182, 44)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(41, 25)
        Me.cmdExit.TabIndex = 11
        Me.cmdExit.Text = "Exit"
        '
        'cmdShowOnly
        '
        Me.cmdShowOnly.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShowOnly.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShowOnly.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowOnly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShowOnly.Location = New System.Drawing.Point(8, 9)
        Me.cmdShowOnly.Name = "cmdShowOnly"
        Me.cmdShowOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShowOnly.Size = New System.Drawing.Size(80, 25)
        Me.cmdShowOnly.TabIndex = 51
        Me.cmdShowOnly.Text = "Show only >"
        '
        'cboTitleSub
        '
        Me.cboTitleSub.BackColor = System.Drawing.SystemColors.Window
        Me.cboTitleSub.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTitleSub.Enabled = False
        Me.cboTitleSub.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTitleSub.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTitleSub.Location = New System.Drawing.Point(16, 48)
        Me.cboTitleSub.Name = "cboTitleSub"
        Me.cboTitleSub.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTitleSub.Size = New System.Drawing.Size(353, 22)
        Me.cboTitleSub.TabIndex = 1
        Me.cboTitleSub.Text = "select user-defined point"
        '
        'fraPointInfo
        '
        Me.fraPointInfo.BackColor = System.Drawing.SystemColors.Control
        Me.fraPointInfo.Controls.Add(Me.cboConstraintsDistances)
        Me.fraPointInfo.Controls.Add(Me.cmdViewFuncEvalErrsObjs)
        Me.fraPointInfo.Controls.Add(Me.cmdViewFuncEvalErrsCons)
        Me.fraPointInfo.Controls.Add(Me.lblNINF)
        Me.fraPointInfo.Controls.Add(Me.lblNINFTitle)
        Me.fraPointInfo.Controls.Add(Me.lblFuncEvalErrsCons)
        Me.fraPointInfo.Controls.Add(Me.lblFuncEvalErrsObjs)
        Me.fraPointInfo.Controls.Add(Me.Label6)
        Me.fraPointInfo.Controls.Add(Me.Label4)
        Me.fraPointInfo.Controls.Add(Me.Label5)
        Me.fraPointInfo.Controls.Add(Me.Label9)
        Me.fraPointInfo.Controls.Add(Me.lblSINFtitle)
        Me.fraPointInfo.Controls.Add(Me.lblSelObjVal)
        Me.fraPointInfo.Controls.Add(Me.lblSINF)
        Me.fraPointInfo.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPointInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPointInfo.Location = New System.Drawing.Point(463, 4)
        Me.fraPointInfo.Name = "fraPointInfo"
        Me.fraPointInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPointInfo.Size = New System.Drawing.Size(329, 141)
        Me.fraPointInfo.TabIndex = 19
        Me.fraPointInfo.TabStop = False
        Me.fraPointInfo.Text = "Information for this Point"
        '
        'cboConstraintsDistances
        '
        Me.cboConstraintsDistances.BackColor = System.Drawing.SystemColors.Window
        Me.cboConstraintsDistances.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboConstraintsDistances.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboConstraintsDistances.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboConstraintsDistances.Location = New System.Drawing.Point(108, 36)
        Me.cboConstraintsDistances.Name = "cboConstraintsDistances"
        Me.cboConstraintsDistances.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboConstraintsDistances.Size = New System.Drawing.Size(213, 22)
        Me.cboConstraintsDistances.TabIndex = 8
        '
        'cmdViewFuncEvalErrsObjs
        '
        Me.cmdViewFuncEvalErrsObjs.BackColor = System.Drawing.SystemColors.Control
        Me.cmdViewFuncEvalErrsObjs.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdViewFuncEvalErrsObjs.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdViewFuncEvalErrsObjs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdViewFuncEvalErrsObjs.Location = New System.Drawing.Point(8, 118)
        Me.cmdViewFuncEvalErrsObjs.Name = "cmdViewFuncEvalErrsObjs"
        Me.cmdViewFuncEvalErrsObjs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdViewFuncEvalErrsObjs.Size = New System.Drawing.Size(40, 17)
        Me.cmdViewFuncEvalErrsObjs.TabIndex = 15
        Me.cmdViewFuncEvalErrsObjs.Text = "view"
        '
        'cmdViewFuncEvalErrsCons
        '
        Me.cmdViewFuncEvalErrsCons.BackColor = System.Drawing.SystemColors.Control
        Me.cmdViewFuncEvalErrsCons.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdViewFuncEvalErrsCons.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdViewFuncEvalErrsCons.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdViewFuncEvalErrsCons.Location = New System.Drawing.Point(8, 98)
        Me.cmdViewFuncEvalErrsCons.Name = "cmdViewFuncEvalErrsCons"
        Me.cmdViewFuncEvalErrsCons.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdViewFuncEvalErrsCons.Size = New System.Drawing.Size(40, 17)
        Me.cmdViewFuncEvalErrsCons.TabIndex = 14
        Me.cmdViewFuncEvalErrsCons.Text = "view"
        '
        'lblNINF
        '
        Me.lblNINF.AutoSize = True
        Me.lblNINF.BackColor = System.Drawing.SystemColors.Control
        Me.lblNINF.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNINF.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNINF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNINF.Location = New System.Drawing.Point(208, 80)
        Me.lblNINF.Name = "lblNINF"
        Me.lblNINF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNINF.Size = New System.Drawing.Size(40, 16)
        Me.lblNINF.TabIndex = 30
        Me.lblNINF.Text = "the ninf"
        Me.lblNINF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNINFTitle
        '
        Me.lblNINFTitle.AutoSize = True
        Me.lblNINFTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblNINFTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNINFTitle.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNINFTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNINFTitle.Location = New System.Drawing.Point(8, 80)
        Me.lblNINFTitle.Name = "lblNINFTitle"
        Me.lblNINFTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNINFTitle.Size = New System.Drawing.Size(33, 16)
        Me.lblNINFTitle.TabIndex = 29
        Me.lblNINFTitle.Text = "NINF:"
        '
        'lblFuncEvalErrsCons
        '
        Me.lblFuncEvalErrsCons.AutoSize = True
        Me.lblFuncEvalErrsCons.BackColor = System.Drawing.SystemColors.Control
        Me.lblFuncEvalErrsCons.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFuncEvalErrsCons.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFuncEvalErrsCons.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFuncEvalErrsCons.Location = New System.Drawing.Point(208, 96)
        Me.lblFuncEvalErrsCons.Name = "lblFuncEvalErrsCons"
        Me.lblFuncEvalErrsCons.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFuncEvalErrsCons.Size = New System.Drawing.Size(57, 16)
        Me.lblFuncEvalErrsCons.TabIndex = 28
        Me.lblFuncEvalErrsCons.Text = "num errors"
        Me.lblFuncEvalErrsCons.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFuncEvalErrsObjs
        '
        Me.lblFuncEvalErrsObjs.AutoSize = True
        Me.lblFuncEvalErrsObjs.BackColor = System.Drawing.SystemColors.Control
        Me.lblFuncEvalErrsObjs.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFuncEvalErrsObjs.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFuncEvalErrsObjs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFuncEvalErrsObjs.Location = New System.Drawing.Point(208, 120)
        Me.lblFuncEvalErrsObjs.Name = "lblFuncEvalErrsObjs"
        Me.lblFuncEvalErrsObjs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFuncEvalErrsObjs.Size = New System.Drawing.Size(57, 16)
        Me.lblFuncEvalErrsObjs.TabIndex = 27
        Me.lblFuncEvalErrsObjs.Text = "num errors"
        Me.lblFuncEvalErrsObjs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(48, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(143, 16)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Objective Evaluation Errors: "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(48, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(148, 16)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Constraint Evaluation Errors: "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(98, 16)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Distance from Con."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(141, 16)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Sel. Obj. Value at this Point:"
        '
        'lblSINFtitle
        '
        Me.lblSINFtitle.AutoSize = True
        Me.lblSINFtitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblSINFtitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSINFtitle.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSINFtitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSINFtitle.Location = New System.Drawing.Point(8, 60)
        Me.lblSINFtitle.Name = "lblSINFtitle"
        Me.lblSINFtitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSINFtitle.Size = New System.Drawing.Size(32, 16)
        Me.lblSINFtitle.TabIndex = 22
        Me.lblSINFtitle.Text = "SINF:"
        '
        'lblSelObjVal
        '
        Me.lblSelObjVal.AutoSize = True
        Me.lblSelObjVal.BackColor = System.Drawing.SystemColors.Control
        Me.lblSelObjVal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSelObjVal.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelObjVal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSelObjVal.Location = New System.Drawing.Point(219, 20)
        Me.lblSelObjVal.Name = "lblSelObjVal"
        Me.lblSelObjVal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSelObjVal.Size = New System.Drawing.Size(105, 16)
        Me.lblSelObjVal.TabIndex = 21
        Me.lblSelObjVal.Text = "the object LHS value"
        Me.lblSelObjVal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSINF
        '
        Me.lblSINF.AutoSize = True
        Me.lblSINF.BackColor = System.Drawing.SystemColors.Control
        Me.lblSINF.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSINF.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSINF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSINF.Location = New System.Drawing.Point(208, 64)
        Me.lblSINF.Name = "lblSINF"
        Me.lblSINF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSINF.Size = New System.Drawing.Size(39, 16)
        Me.lblSINF.TabIndex = 20
        Me.lblSINF.Text = "the sinf"
        Me.lblSINF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboTitle
        '
        Me.cboTitle.BackColor = System.Drawing.SystemColors.Window
        Me.cboTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTitle.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTitle.Location = New System.Drawing.Point(8, 24)
        Me.cboTitle.Name = "cboTitle"
        Me.cboTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTitle.Size = New System.Drawing.Size(361, 22)
        Me.cboTitle.TabIndex = 0
        Me.cboTitle.Text = "cboTitle"
        '
        'txtPointDescription
        '
        Me.txtPointDescription.AcceptsReturn = True
        Me.txtPointDescription.AutoSize = False
        Me.txtPointDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtPointDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPointDescription.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPointDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPointDescription.Location = New System.Drawing.Point(8, 92)
        Me.txtPointDescription.MaxLength = 0
        Me.txtPointDescription.Multiline = True
        Me.txtPointDescription.Name = "txtPointDescription"
        Me.txtPointDescription.ReadOnly = True
        Me.txtPointDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPointDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPointDescription.Size = New System.Drawing.Size(361, 49)
        Me.txtPointDescription.TabIndex = 2
        Me.txtPointDescription.Text = "point description"
        '
        'fraPointModeInfo
        '
        Me.fraPointModeInfo.BackColor = System.Drawing.SystemColors.Control
        Me.fraPointModeInfo.Controls.Add(Me.fgrdPoint)
        Me.fraPointModeInfo.Controls.Add(Me.cmdSort)
        Me.fraPointModeInfo.Controls.Add(Me.cboSortType)
        Me.fraPointModeInfo.Controls.Add(Me.cmdEdit)
        Me.fraPointModeInfo.Controls.Add(Me.cmdAction)
        Me.fraPointModeInfo.Controls.Add(Me.cboPointAction)
        Me.fraPointModeInfo.Controls.Add(Me.chkShowOrigBndInfo)
        Me.fraPointModeInfo.Controls.Add(Me.chkShowTempBndInfo)
        Me.fraPointModeInfo.Controls.Add(Me.lblPointNotYetDefined)
        Me.fraPointModeInfo.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPointModeInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPointModeInfo.Location = New System.Drawing.Point(4, 144)
        Me.fraPointModeInfo.Name = "fraPointModeInfo"
        Me.fraPointModeInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPointModeInfo.Size = New System.Drawing.Size(788, 312)
        Me.fraPointModeInfo.TabIndex = 31
        Me.fraPointModeInfo.TabStop = False
        Me.fraPointModeInfo.Text = "Point Info Mode"
        '
        'fgrdPoint
        '
        Me.fgrdPoint.AllowSorting = False
        Me.fgrdPoint.CaptionVisible = False
        Me.fgrdPoint.DataMember = ""
        Me.fgrdPoint.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.fgrdPoint.Location = New System.Drawing.Point(8, 16)
        Me.fgrdPoint.Name = "fgrdPoint"
        Me.fgrdPoint.ParentRowsVisible = False
        Me.fgrdPoint.PreferredRowHeight = 12
        Me.fgrdPoint.ReadOnly = True
        Me.fgrdPoint.RowHeadersVisible = False
        Me.fgrdPoint.RowHeaderWidth = 12
        Me.fgrdPoint.Size = New System.Drawing.Size(776, 208)
        Me.fgrdPoint.TabIndex = 48
        '
        'cmdSort
        '
        Me.cmdSort.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSort.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSort.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSort.Location = New System.Drawing.Point(8, 228)
        Me.cmdSort.Name = "cmdSort"
        Me.cmdSort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSort.Size = New System.Drawing.Size(152, 29)
        Me.cmdSort.TabIndex = 47
        Me.cmdSort.Text = "Sort on selected column(s) >"
        '
        'cboSortType
        '
        Me.cboSortType.BackColor = System.Drawing.SystemColors.Window
        Me.cboSortType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSortType.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSortType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSortType.Items.AddRange(New Object() {"ascending", "descending"})
        Me.cboSortType.Location = New System.Drawing.Point(164, 232)
        Me.cboSortType.Name = "cboSortType"
        Me.cboSortType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSortType.Size = New System.Drawing.Size(89, 22)
        Me.cboSortType.TabIndex = 46
        Me.cboSortType.Text = "Combo1"
        '
        'cmdEdit
        '
        Me.cmdEdit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEdit.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEdit.Location = New System.Drawing.Point(400, 272)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEdit.Size = New System.Drawing.Size(133, 29)
        Me.cmdEdit.TabIndex = 7
        Me.cmdEdit.Text = "Edit this Point"
        '
        'cmdAction
        '
        Me.cmdAction.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAction.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAction.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAction.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAction.Location = New System.Drawing.Point(8, 272)
        Me.cmdAction.Name = "cmdAction"
        Me.cmdAction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAction.Size = New System.Drawing.Size(104, 29)
        Me.cmdAction.TabIndex = 3
        Me.cmdAction.Text = "Perform Action >"
        Me.cmdAction.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPointAction
        '
        Me.cboPointAction.BackColor = System.Drawing.SystemColors.Window
        Me.cboPointAction.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPointAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPointAction.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPointAction.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPointAction.Location = New System.Drawing.Point(120, 280)
        Me.cboPointAction.Name = "cboPointAction"
        Me.cboPointAction.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPointAction.Size = New System.Drawing.Size(257, 22)
        Me.cboPointAction.TabIndex = 4
        '
        'chkShowOrigBndInfo
        '
        Me.chkShowOrigBndInfo.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowOrigBndInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowOrigBndInfo.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowOrigBndInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowOrigBndInfo.Location = New System.Drawing.Point(416, 236)
        Me.chkShowOrigBndInfo.Name = "chkShowOrigBndInfo"
        Me.chkShowOrigBndInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowOrigBndInfo.Size = New System.Drawing.Size(125, 17)
        Me.chkShowOrigBndInfo.TabIndex = 6
        Me.chkShowOrigBndInfo.Text = "Show Orig Bnd Info"
        '
        'chkShowTempBndInfo
        '
        Me.chkShowTempBndInfo.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowTempBndInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowTempBndInfo.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkShowTempBndInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowTempBndInfo.Location = New System.Drawing.Point(276, 236)
        Me.chkShowTempBndInfo.Name = "chkShowTempBndInfo"
        Me.chkShowTempBndInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowTempBndInfo.Size = New System.Drawing.Size(132, 17)
        Me.chkShowTempBndInfo.TabIndex = 5
        Me.chkShowTempBndInfo.Text = "Show Temp Bnd Info"
        '
        'lblPointNotYetDefined
        '
        Me.lblPointNotYetDefined.BackColor = System.Drawing.SystemColors.Control
        Me.lblPointNotYetDefined.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPointNotYetDefined.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPointNotYetDefined.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPointNotYetDefined.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPointNotYetDefined.Location = New System.Drawing.Point(176, 84)
        Me.lblPointNotYetDefined.Name = "lblPointNotYetDefined"
        Me.lblPointNotYetDefined.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPointNotYetDefined.Size = New System.Drawing.Size(344, 92)
        Me.lblPointNotYetDefined.TabIndex = 45
        Me.lblPointNotYetDefined.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'fraPointModeEdit
        '
        Me.fraPointModeEdit.BackColor = System.Drawing.SystemColors.Control
        Me.fraPointModeEdit.Controls.Add(Me.fgrdEditPoint)
        Me.fraPointModeEdit.Controls.Add(Me.cmdDelete)
        Me.fraPointModeEdit.Controls.Add(Me.cboSortTypeEdit)
        Me.fraPointModeEdit.Controls.Add(Me.cmdSortEdit)
        Me.fraPointModeEdit.Controls.Add(Me.cmdUpdateInfoFrame)
        Me.fraPointModeEdit.Controls.Add(Me.txtEditPointDescription)
        Me.fraPointModeEdit.Controls.Add(Me.txtEditPointName)
        Me.fraPointModeEdit.Controls.Add(Me.cmdDone)
        Me.fraPointModeEdit.Controls.Add(Me.cmdReadPtFromFile)
        Me.fraPointModeEdit.Controls.Add(Me.cmdUndo)
        Me.fraPointModeEdit.Controls.Add(Me.cmdWritePointToFile)
        Me.fraPointModeEdit.Controls.Add(Me.Label7)
        Me.fraPointModeEdit.Controls.Add(Me.Label8)
        Me.fraPointModeEdit.Controls.Add(Me.Label3)
        Me.fraPointModeEdit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPointModeEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraPointModeEdit.Location = New System.Drawing.Point(7, 144)
        Me.fraPointModeEdit.Name = "fraPointModeEdit"
        Me.fraPointModeEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPointModeEdit.Size = New System.Drawing.Size(785, 312)
        Me.fraPointModeEdit.TabIndex = 32
        Me.fraPointModeEdit.TabStop = False
        Me.fraPointModeEdit.Text = "Point Edit Mode"
        Me.fraPointModeEdit.Visible = False
        '
        'fgrdEditPoint
        '
        Me.fgrdEditPoint.AllowSorting = False
        Me.fgrdEditPoint.CaptionVisible = False
        Me.fgrdEditPoint.DataMember = ""
        Me.fgrdEditPoint.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fgrdEditPoint.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.fgrdEditPoint.Location = New System.Drawing.Point(248, 40)
        Me.fgrdEditPoint.Name = "fgrdEditPoint"
        Me.fgrdEditPoint.PreferredRowHeight = 12
        Me.fgrdEditPoint.RowHeaderWidth = 12
        Me.fgrdEditPoint.Size = New System.Drawing.Size(288, 264)
        Me.fgrdEditPoint.TabIndex = 53
        Me.fgrdEditPoint.Visible = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(584, 122)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(152, 29)
        Me.cmdDelete.TabIndex = 52
        Me.cmdDelete.Text = "Delete"
        '
        'cboSortTypeEdit
        '
        Me.cboSortTypeEdit.BackColor = System.Drawing.SystemColors.Window
        Me.cboSortTypeEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSortTypeEdit.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSortTypeEdit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSortTypeEdit.Items.AddRange(New Object() {"ascending", "descending"})
        Me.cboSortTypeEdit.Location = New System.Drawing.Point(120, 280)
        Me.cboSortTypeEdit.Name = "cboSortTypeEdit"
        Me.cboSortTypeEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSortTypeEdit.Size = New System.Drawing.Size(112, 22)
        Me.cboSortTypeEdit.TabIndex = 49
        '
        'cmdSortEdit
        '
        Me.cmdSortEdit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSortEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSortEdit.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSortEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSortEdit.Location = New System.Drawing.Point(8, 272)
        Me.cmdSortEdit.Name = "cmdSortEdit"
        Me.cmdSortEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSortEdit.Size = New System.Drawing.Size(96, 32)
        Me.cmdSortEdit.TabIndex = 48
        Me.cmdSortEdit.Text = "Sort on selected column(s) >"
        '
        'cmdUpdateInfoFrame
        '
        Me.cmdUpdateInfoFrame.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUpdateInfoFrame.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUpdateInfoFrame.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdateInfoFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUpdateInfoFrame.Location = New System.Drawing.Point(584, 84)
        Me.cmdUpdateInfoFrame.Name = "cmdUpdateInfoFrame"
        Me.cmdUpdateInfoFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUpdateInfoFrame.Size = New System.Drawing.Size(152, 33)
        Me.cmdUpdateInfoFrame.TabIndex = 44
        Me.cmdUpdateInfoFrame.Text = "Update Information Frame"
        '
        'txtEditPointDescription
        '
        Me.txtEditPointDescription.AcceptsReturn = True
        Me.txtEditPointDescription.AutoSize = False
        Me.txtEditPointDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtEditPointDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEditPointDescription.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEditPointDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEditPointDescription.Location = New System.Drawing.Point(8, 112)
        Me.txtEditPointDescription.MaxLength = 0
        Me.txtEditPointDescription.Multiline = True
        Me.txtEditPointDescription.Name = "txtEditPointDescription"
        Me.txtEditPointDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEditPointDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEditPointDescription.Size = New System.Drawing.Size(232, 73)
        Me.txtEditPointDescription.TabIndex = 39
        Me.txtEditPointDescription.Text = "txtDescription"
        '
        'txtEditPointName
        '
        Me.txtEditPointName.AcceptsReturn = True
        Me.txtEditPointName.AutoSize = False
        Me.txtEditPointName.BackColor = System.Drawing.SystemColors.Window
        Me.txtEditPointName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEditPointName.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEditPointName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEditPointName.Location = New System.Drawing.Point(8, 40)
        Me.txtEditPointName.MaxLength = 0
        Me.txtEditPointName.Name = "txtEditPointName"
        Me.txtEditPointName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEditPointName.Size = New System.Drawing.Size(232, 19)
        Me.txtEditPointName.TabIndex = 38
        Me.txtEditPointName.Text = "txtName"
        '
        'cmdDone
        '
        Me.cmdDone.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDone.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDone.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDone.Location = New System.Drawing.Point(584, 190)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDone.Size = New System.Drawing.Size(152, 29)
        Me.cmdDone.TabIndex = 37
        Me.cmdDone.Text = "Exit Edit Mode"
        '
        'cmdReadPtFromFile
        '
        Me.cmdReadPtFromFile.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReadPtFromFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReadPtFromFile.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReadPtFromFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReadPtFromFile.Location = New System.Drawing.Point(584, 16)
        Me.cmdReadPtFromFile.Name = "cmdReadPtFromFile"
        Me.cmdReadPtFromFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReadPtFromFile.Size = New System.Drawing.Size(152, 29)
        Me.cmdReadPtFromFile.TabIndex = 36
        Me.cmdReadPtFromFile.Text = "Read Point From File"
        '
        'cmdUndo
        '
        Me.cmdUndo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUndo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUndo.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUndo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUndo.Location = New System.Drawing.Point(584, 156)
        Me.cmdUndo.Name = "cmdUndo"
        Me.cmdUndo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUndo.Size = New System.Drawing.Size(152, 29)
        Me.cmdUndo.TabIndex = 35
        Me.cmdUndo.Text = "Undo Changes"
        '
        'cmdWritePointToFile
        '
        Me.cmdWritePointToFile.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWritePointToFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWritePointToFile.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdWritePointToFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWritePointToFile.Location = New System.Drawing.Point(584, 50)
        Me.cmdWritePointToFile.Name = "cmdWritePointToFile"
        Me.cmdWritePointToFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWritePointToFile.Size = New System.Drawing.Size(152, 29)
        Me.cmdWritePointToFile.TabIndex = 34
        Me.cmdWritePointToFile.Text = "Write Point To File"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(33, 16)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Name"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(248, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(295, 16)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "Coordinates:  (press 'Enter' or double-click to change value)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(59, 16)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "Description"
        '
        'lblNumPoints
        '
        Me.lblNumPoints.AutoSize = True
        Me.lblNumPoints.BackColor = System.Drawing.SystemColors.Control
        Me.lblNumPoints.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumPoints.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumPoints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumPoints.Location = New System.Drawing.Point(262, 4)
        Me.lblNumPoints.Name = "lblNumPoints"
        Me.lblNumPoints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNumPoints.Size = New System.Drawing.Size(115, 16)
        Me.lblNumPoints.TabIndex = 18
        Me.lblNumPoints.Text = "0 valid points available"
        Me.lblNumPoints.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescription
        '
        Me.lblDescription.BackColor = System.Drawing.SystemColors.Control
        Me.lblDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDescription.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDescription.Location = New System.Drawing.Point(8, 76)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDescription.Size = New System.Drawing.Size(73, 17)
        Me.lblDescription.TabIndex = 17
        Me.lblDescription.Text = "Description:"
        '
        'lblPointTitle
        '
        Me.lblPointTitle.AutoSize = True
        Me.lblPointTitle.BackColor = System.Drawing.SystemColors.Control
        Me.lblPointTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPointTitle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPointTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPointTitle.Location = New System.Drawing.Point(8, 8)
        Me.lblPointTitle.Name = "lblPointTitle"
        Me.lblPointTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPointTitle.Size = New System.Drawing.Size(63, 16)
        Me.lblPointTitle.TabIndex = 16
        Me.lblPointTitle.Text = "Point Title:"
        '
        'frmPointsWorkshop
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(800, 460)
        Me.Controls.Add(Me.fraCommon)
        Me.Controls.Add(Me.cboTitleSub)
        Me.Controls.Add(Me.fraPointInfo)
        Me.Controls.Add(Me.cboTitle)
        Me.Controls.Add(Me.txtPointDescription)
        Me.Controls.Add(Me.lblNumPoints)
        Me.Controls.Add(Me.lblPointTitle)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.fraPointModeInfo)
        Me.Controls.Add(Me.fraPointModeEdit)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "frmPointsWorkshop"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Points Workshop"
        Me.fraCommon.ResumeLayout(False)
        Me.fraPointInfo.ResumeLayout(False)
        Me.fraPointModeInfo.ResumeLayout(False)
        CType(Me.fgrdPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraPointModeEdit.ResumeLayout(False)
        CType(Me.fgrdEditPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
