Partial Class frmHistogram
#Region "Windows Form Designer generated code "
    Inherits System.Windows.Forms.Form
    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.MdiParent = frmMain.DefInstance()
    End Sub
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents chartHistogram As AxMSChart20Lib.AxMSChart
    Public WithEvents CmdHelp As System.Windows.Forms.Button
    Public WithEvents boNumMathErrs As System.Windows.Forms.TextBox
    Public WithEvents boNum As System.Windows.Forms.TextBox
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents boStdDev As System.Windows.Forms.TextBox
    Public WithEvents boAvg As System.Windows.Forms.TextBox
    Public WithEvents boMin As System.Windows.Forms.TextBox
    Public WithEvents boMax As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmHistogram))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.chartHistogram = New AxMSChart20Lib.AxMSChart
        Me.CmdHelp = New System.Windows.Forms.Button
        Me.boNumMathErrs = New System.Windows.Forms.TextBox
        Me.boNum = New System.Windows.Forms.TextBox
        Me.cmdClose = New System.Windows.Forms.Button
        Me.boStdDev = New System.Windows.Forms.TextBox
        Me.boAvg = New System.Windows.Forms.TextBox
        Me.boMin = New System.Windows.Forms.TextBox
        Me.boMax = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.chartHistogram, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chartHistogram
        '
        Me.chartHistogram.DataSource = Nothing
        Me.chartHistogram.Location = New System.Drawing.Point(8, 8)
        Me.chartHistogram.Name = "chartHistogram"
        Me.chartHistogram.OcxState = CType(resources.GetObject("chartHistogram.OcxState"), System.Windows.Forms.AxHost.State)
        Me.chartHistogram.Size = New System.Drawing.Size(561, 353)
        Me.chartHistogram.TabIndex = 14
        '
        'CmdHelp
        '
        Me.CmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.CmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdHelp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdHelp.Location = New System.Drawing.Point(512, 368)
        Me.CmdHelp.Name = "CmdHelp"
        Me.CmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdHelp.Size = New System.Drawing.Size(49, 25)
        Me.CmdHelp.TabIndex = 1
        Me.CmdHelp.Text = "Help"
        '
        'boNumMathErrs
        '
        Me.boNumMathErrs.AcceptsReturn = True
        Me.boNumMathErrs.AutoSize = False
        Me.boNumMathErrs.BackColor = System.Drawing.SystemColors.Window
        Me.boNumMathErrs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.boNumMathErrs.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.boNumMathErrs.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.boNumMathErrs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.boNumMathErrs.Location = New System.Drawing.Point(408, 392)
        Me.boNumMathErrs.MaxLength = 0
        Me.boNumMathErrs.Name = "boNumMathErrs"
        Me.boNumMathErrs.ReadOnly = True
        Me.boNumMathErrs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.boNumMathErrs.Size = New System.Drawing.Size(73, 19)
        Me.boNumMathErrs.TabIndex = 12
        Me.boNumMathErrs.Text = ""
        '
        'boNum
        '
        Me.boNum.AcceptsReturn = True
        Me.boNum.AutoSize = False
        Me.boNum.BackColor = System.Drawing.SystemColors.Window
        Me.boNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.boNum.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.boNum.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.boNum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.boNum.Location = New System.Drawing.Point(328, 392)
        Me.boNum.MaxLength = 0
        Me.boNum.Name = "boNum"
        Me.boNum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.boNum.Size = New System.Drawing.Size(73, 19)
        Me.boNum.TabIndex = 10
        Me.boNum.Text = ""
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(512, 400)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(49, 25)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.Text = "Close"
        '
        'boStdDev
        '
        Me.boStdDev.AcceptsReturn = True
        Me.boStdDev.AutoSize = False
        Me.boStdDev.BackColor = System.Drawing.SystemColors.Window
        Me.boStdDev.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.boStdDev.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.boStdDev.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.boStdDev.ForeColor = System.Drawing.SystemColors.WindowText
        Me.boStdDev.Location = New System.Drawing.Point(248, 392)
        Me.boStdDev.MaxLength = 0
        Me.boStdDev.Name = "boStdDev"
        Me.boStdDev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.boStdDev.Size = New System.Drawing.Size(73, 19)
        Me.boStdDev.TabIndex = 5
        Me.boStdDev.Text = ""
        '
        'boAvg
        '
        Me.boAvg.AcceptsReturn = True
        Me.boAvg.AutoSize = False
        Me.boAvg.BackColor = System.Drawing.SystemColors.Window
        Me.boAvg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.boAvg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.boAvg.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.boAvg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.boAvg.Location = New System.Drawing.Point(88, 392)
        Me.boAvg.MaxLength = 0
        Me.boAvg.Name = "boAvg"
        Me.boAvg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.boAvg.Size = New System.Drawing.Size(73, 19)
        Me.boAvg.TabIndex = 4
        Me.boAvg.Text = ""
        '
        'boMin
        '
        Me.boMin.AcceptsReturn = True
        Me.boMin.AutoSize = False
        Me.boMin.BackColor = System.Drawing.SystemColors.Window
        Me.boMin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.boMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.boMin.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.boMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.boMin.Location = New System.Drawing.Point(8, 392)
        Me.boMin.MaxLength = 0
        Me.boMin.Name = "boMin"
        Me.boMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.boMin.Size = New System.Drawing.Size(73, 19)
        Me.boMin.TabIndex = 3
        Me.boMin.Text = ""
        '
        'boMax
        '
        Me.boMax.AcceptsReturn = True
        Me.boMax.AutoSize = False
        Me.boMax.BackColor = System.Drawing.SystemColors.Window
        Me.boMax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.boMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.boMax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.boMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.boMax.Location = New System.Drawing.Point(168, 392)
        Me.boMax.MaxLength = 0
        Me.boMax.Name = "boMax"
        Me.boMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.boMax.Size = New System.Drawing.Size(73, 19)
        Me.boMax.TabIndex = 2
        Me.boMax.Text = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(408, 376)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "No. math errors"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(328, 376)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(66, 16)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "No. of points"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(248, 376)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(68, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Std deviation"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(104, 376)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(45, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Average"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 376)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(49, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Minimum"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(184, 376)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(52, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Maximum"
        '
        'frmHistogram
        '
        Me.AcceptButton = Me.cmdClose
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Menu
        Me.ClientSize = New System.Drawing.Size(574, 429)
        Me.Controls.Add(Me.chartHistogram)
        Me.Controls.Add(Me.CmdHelp)
        Me.Controls.Add(Me.boNumMathErrs)
        Me.Controls.Add(Me.boNum)
        Me.Controls.Add(Me.boStdDev)
        Me.Controls.Add(Me.boAvg)
        Me.Controls.Add(Me.boMin)
        Me.Controls.Add(Me.boMax)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdClose)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(50, 38)
        Me.MaximizeBox = False
        Me.Name = "frmHistogram"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Form1"
        CType(Me.chartHistogram, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
