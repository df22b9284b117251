Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices


Imports GAMSFileReaderNET
Imports MProbe.ResourceManagement


''
' THE frmPointsWorkshop FORM ACTS AS THE WORKSHOP WHERE A USER BUILDS A SERIES OF
' WORKSHOP POINTS TO RUN MESS ON.

' THE FORM CAN BE USED FOR TWO DISTINCT PURPOSES, EITHER

' EDITING A SERIES OF WORKSHOP POINTS OR RUNNING MESS ON ONE OF THE POINTS.

''
Partial Friend Class frmPointsWorkshop
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

	Dim pntTable As DataTable
	Dim EdPntTable As DataTable
	Dim lastRow As Integer
    Dim AutoSelect As Boolean = False
	Dim lastValue As Double
    Private Shared m_vb6FormDefInstance As frmPointsWorkshop
    ''' <summary>
    ''' Read by the constructor so that an instance built on behalf of the default accessor records
    ''' itself as the default.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
	Public Sub New()
		MyBase.New()
        ' Only the first instance can become the shared default; later instances never replace it.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                ' While m_InitializingDefInstance is set, the instance being built becomes the
                ' default whatever the entry point is.
                m_vb6FormDefInstance = Me
            Else
                ' EntryPoint is Nothing when the executing assembly has no entry point; the
                ' exception is swallowed and no default instance is recorded.
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        ' This instance becomes the default only when this form is the startup
                        ' type.
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()
		
		'Added to correct the frmPointsWorkshop for trusted grid control
		initDataGrid()
		' Both grid setups run after InitializeComponent, which creates the controls.
		initEditDataGrid()
		
		'Added to correct the parent form to frmMain (MDI form)
		Me.MdiParent = frmMain.DefInstance
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' When Disposing is False the call comes from finalization, so the component list is left
		' alone.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base dispose runs on both paths, whatever the value of Disposing.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdShowOnly As System.Windows.Forms.Button
    Public WithEvents cboShowOnly As System.Windows.Forms.ComboBox
    Public WithEvents cmdFindVar As System.Windows.Forms.Button
    Public WithEvents cmdTrace As System.Windows.Forms.Button
    Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents fraCommon As System.Windows.Forms.GroupBox
    Public WithEvents cboTitleSub As System.Windows.Forms.ComboBox
    Public WithEvents cboConstraintsDistances As System.Windows.Forms.ComboBox
    Public WithEvents cmdViewFuncEvalErrsObjs As System.Windows.Forms.Button
    Public WithEvents cmdViewFuncEvalErrsCons As System.Windows.Forms.Button
    Public WithEvents lblNINF As System.Windows.Forms.Label
	Public WithEvents lblNINFTitle As System.Windows.Forms.Label
    Public WithEvents lblFuncEvalErrsCons As System.Windows.Forms.Label
    Public WithEvents lblFuncEvalErrsObjs As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents lblSINFtitle As System.Windows.Forms.Label
	Public WithEvents lblSelObjVal As System.Windows.Forms.Label
	Public WithEvents lblSINF As System.Windows.Forms.Label
	Public WithEvents fraPointInfo As System.Windows.Forms.GroupBox
    Public WithEvents cboTitle As System.Windows.Forms.ComboBox
    Public WithEvents txtPointDescription As System.Windows.Forms.TextBox
    Public WithEvents cmdSort As System.Windows.Forms.Button
    Public WithEvents cboSortType As System.Windows.Forms.ComboBox
    Public WithEvents cmdEdit As System.Windows.Forms.Button
    Public WithEvents cmdAction As System.Windows.Forms.Button
    Public WithEvents cboPointAction As System.Windows.Forms.ComboBox
    Public WithEvents chkShowOrigBndInfo As System.Windows.Forms.CheckBox
    Public WithEvents chkShowTempBndInfo As System.Windows.Forms.CheckBox
    Friend WithEvents fgrdPoint As MProbe.ColumnSelectionDataGrid
#End Region 

	Dim SavedCurWPoint As WPoint 'Holds a pt named "Saved" in frmPointSelection. String
	Dim NumUserDefinedPts As Integer 'Holds the number of points the user defines
	Dim CurWPointArray As Short 'Shows the current datatype of arraypoint bsing edited.
	Dim CurWPointArrayElement As Integer 'The current element of the WPoint array being edited
	
	
	''' <summary>
	''' Values for CurWPointArray, which is also a Short, naming which WPoint array is being edited.
	''' </summary>
	Const c_WPArrayGeneral As Short = 0
	Const c_WPArrayBestFound As Short = 1
	Const c_WPArrayBestFoundFeas As Short = 2
	Const c_WPArrayUserDefined As Short = 3
	
	
	'Titles recognized by frmPointsWorkshop and their related constants.
    Const c_PTitleLwrOrgBnds As Short = 0
    Const c_PTitleMidOrgBnds As Short = 1
    Const c_PTitleUprOrgBnds As Short = 2
    Const c_PTitleLwrTmpBnds As Short = 3
    Const c_PTitleMidTmpBnds As Short = 4
    Const c_PTitleUprTmpBnds As Short = 5
    Const c_PTitleProfilerA As Short = 6
    Const c_PTitleProfilerB As Short = 7
    ''' <summary>
    ''' Both this and c_PTitleTopGeneralPoint equal 8, so a test against either one matches the
    ''' point closest to feasibility, and titles 0 through 8 form the general group.
    ''' </summary>
    Const c_PTitlePtClosestToFeas As Short = 8
    Const c_PTitleTopGeneralPoint As Short = 8
    ''' <summary>
    ''' Titles from 9 upward refer to the best-found, user-defined and new points rather than
    ''' general ones.
    ''' </summary>
    Const c_PTitleBestFoundPtCurObj As Short = 9
    Const c_PTitleBestFoundFeasPtCurObj As Short = 10
    Const c_PTitleUserDefinedPt As Short = 11
    Const c_PTitleMakeNewPt As Short = 12
	
	'The array that stores the function evaluation errors for constraints and objectives
	Dim FuncEvalErrsCons() As Integer
	Dim FuncEvalErrsObjs() As Integer
	
End Class
