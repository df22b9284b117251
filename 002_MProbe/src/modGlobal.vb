Option Strict Off
Option Explicit On

Imports AMPLReaderClassLib
Imports Microsoft.VisualBasic.Compatibility


''' <summary>
''' The arrays Varb(), Con() and Obj() are shared by all modules. Varb() is indexed from 0, as
''' SnapPoint reads Varb(0) to Varb(stats.n_var - 1).
''' </summary>
Module modGlobal

    Public StudentSizeExit As Boolean
    Public Const VersionNumber As String = "5.0"
    Public Const VersionDate As String = "November 01, 2003"
	Public Const StudentVersion As Short = 1

	'Student version size constants
	Public Const c_StudentVersionMaxConsts As Short = 100
	Public Const c_StudentVersionMaxVarbs As Short = 100
	''' <summary>
	''' A function may use at most this many variables, so StudentVersionMoreThanMaxVarbsPerFunc
	''' rejects 7 or more. DisplayOrderMessage quotes all three limits.
	''' </summary>
	Public Const c_StudentVersionMaxVarbsPerFunc As Short = 6

	'Constraint and variable type name constants
	Public Const c_Obj As Short = 0
	Public Const c_Const As Short = 1
	Public Const c_LTConst As Short = 2
	Public Const c_GTConst As Short = 3
	Public Const c_Interval As Short = 4
	Public Const c_Equality As Short = 5
	Public Const c_Real As Short = 6
	Public Const c_Int As Short = 7
	Public Const c_Bin As Short = 8
	Public Const c_Lin As Integer = 9
	Public Const c_QGennl As Integer = 10
	Public Const c_Gennl As Integer = 11
	Public Const c_Quad As Integer = 12

	Public Const c_Plinfy As Double = 1.0E+10

    ' Tolerance value
    Public Const c_MyTol As Double = 1.0E-6

	''' <summary>
	''' Maps a type, shape or status code to the label shown to the user. All code groups share one
	''' number space (0 to 52), so a single Select can tell them apart. A new code must take an
	''' unused value, because with duplicates the first matching Case wins. Codes with no Case, such
	''' as 47 to 49, return Nothing.
	''' </summary>
	Public Function StringFromConst(ByRef num As Short) As String
		'This function maps non-zero type constants into a more
		'readable string so that the user can view the data properly.
		Dim temp As String

		Select Case num
			'Constraint types - changed to type constants on Feb 24/02
			Case c_LTConst 
				temp = "Less than a constant"
			Case c_GTConst 
				temp = "Greater than a constant"
			Case c_Interval 
				temp = "Interval"
			Case c_Equality 
				temp = "Equality"
			Case c_Obj 
				temp = "Objective"
			Case c_Const 
				temp = "Constraint"
				'Variable types
			Case c_Real 
				temp = "Real"
			Case c_Int 
				temp = "Integer"
			Case c_Bin 
				temp = "Binary"
			Case c_Lin 
				temp = "Linear"
			Case c_QGennl 
				temp = "General nonlinear"
			Case c_Gennl 
				temp = "General nonlinear, not quadratic"
			Case c_Quad 
				temp = "Quadratic"
				'Algebraic shape constants
			Case c_Elin 
				temp = "Linear"
			Case c_EalmostLinBoth 
				temp = "Convex and concave, almost linear"
			Case c_EalmostLinConvex 
				temp = "Convex, almost linear"
			Case c_EalmostLinConcave 
				temp = "Concave, almost linear"
			Case c_Econv 
				temp = "Convex"
			Case c_EalmostConv 
				temp = "Almost convex"
			Case c_Econc 
				temp = "Concave"
			Case c_EalmostConc 
				temp = "Almost concave"
			Case c_Enaf 
				temp = "Not a function"
			Case c_Enotyet 
				temp = "?"
			Case c_Min 
				temp = "Minimize"
			Case c_Max 
				temp = "Maximize"
			Case c_Eboth 
				temp = "Convex and concave"
			Case c_EShapeError 
				temp = "Error"
			Case c_ETooManyMathErrs 
				temp = "Too many math errors"
				'Empirical shape constants
			Case c_RegionConvex 
				temp = "Convex"
			Case c_RegionAlmost 
				temp = "Almost convex"
			Case c_RegionNonconvex 
				temp = "Nonconvex"
			Case c_RegionNYA 
				temp = "?"
			Case c_RegionNAF 
				temp = "Not a function"
			Case c_RegionShapeErrors 
				temp = "Shape errors"
			Case c_RegionMathErrors 
				temp = "Too many math errors"
			Case c_RegionElse 
				temp = "Cannot determine"
				'Objective shape constants
			Case c_ObjGlobal 
				temp = "Global optimum possible"
			Case c_ObjLocal 
				temp = "Local optimum likely"
			Case c_ObjAlmostGlobal 
				temp = "Local, almost global"
				'Bound enclosure stuff
			Case c_Enclosure 
				temp = "Enclosure"
			Case c_EnclosureLower 
				temp = "Enclosure (lower bound)"
			Case c_EnclosureUpper 
				temp = "Enclosure (upper bound)"
				'Sampling behaviours
			Case c_Analyze 
				temp = "Analyze"
			Case c_Ignore 
				temp = "Ignore"
				'Redundancy
			Case c_Necessary 
				temp = "Necessary"
			Case c_WeaklyRedundant 
				temp = "Weakly redundant"
			Case c_Redundant 
				temp = "Redundant"
				'Bound change status
			Case c_NA 
				temp = "n.a."
			Case c_Lower 
				temp = "lower"
			Case c_Upper 
				temp = "upper"
		End Select
		Return temp
	End Function

	'Constraint function status constants
	Public Const c_Elin As Integer = 13 'Linear
	Public Const c_EalmostLinBoth As Integer = 14 'Convex and concave, almost linear
	Public Const c_Econv As Integer = 15 'Convex
	Public Const c_EalmostConv As Integer = 16 'Almost convex
	Public Const c_Econc As Integer = 17 'Concave
	Public Const c_EalmostConc As Integer = 18 'Almost concave
	Public Const c_Enaf As Integer = 19 'Not a function
	Public Const c_Enotyet As Integer = 20 'Not processed yet
	Public Const c_Eboth As Integer = 23 'Convex and concave
	Public Const c_EShapeError As Integer = 24 'Shape errors
	Public Const c_ETooManyMathErrs As Integer = 25 'Too many math errors
	Public Const c_EalmostLinConvex As Integer = 26 'Almost linear, convex
	Public Const c_EalmostLinConcave As Integer = 27 'Almost linear, concave

	'Objective function status constants
	Public Const c_Min As Integer = 21 'Minimization
	Public Const c_Max As Integer = 22 'Maximization

	'Empirical shape classification from shape analysis constants
	Public Const c_RegionConvex As Integer = 28 'Convex
	Public Const c_RegionAlmost As Integer = 29 'Almost convex
	Public Const c_RegionNonconvex As Integer = 30 'Nonconvex
	Public Const c_RegionNYA As Integer = 31 'Not processed yet
	Public Const c_RegionNAF As Integer = 32 'Not a function
	Public Const c_RegionShapeErrors As Integer = 33 'Shape errors
	Public Const c_RegionMathErrors As Integer = 34 'Too many math errors
	Public Const c_RegionElse As Integer = 35 'Cannot determine

	'Subregion Constants
	'Used for moving through the subregions
    Public Const c_Analyze As Integer = 42 'sub-region to be analyzed
	Public Const c_Ignore As Integer = 43 'sub-region to be ignored

	'Variables redundency tests
	Public Const c_Necessary As Integer = 44 'Variable is necessary
	Public Const c_WeaklyRedundant As Integer = 45 'Variable is almost always necessary
	Public Const c_Redundant As Integer = 46 'Variable is never necessary

	'Objective function status constants
	Public Const c_ObjLocal As Integer = 36 'Local optimum possible
	Public Const c_ObjGlobal As Integer = 37 'Global optimum possible
	Public Const c_ObjAlmostGlobal As Integer = 38 'Local, almost global

	'Constants for bound enclosure analysis
	Public Const c_Enclosure As Integer = 39 'enclosure function
	Public Const c_EnclosureLower As Integer = 40 'enclosure function lower bound only
	Public Const c_EnclosureUpper As Integer = 41 'enclosure function upper bound only


	'Variable bound changed status constants
	Public Const c_NA As Integer = 50 'variable has no bound
	Public Const c_Lower As Integer = 51 'variable has a lower bound
	Public Const c_Upper As Integer = 52 'variable has an upper bound

    'Constants for relocatable MPRMODEL name
    'By default, model loads messages are in directory that contains modprobe.exe
    'Other stubs: genmodel and tightmod
    Public Const c_stub As String = "MPRMODEL"
    Public Const c_GENMODEL As String = "genmodel"
    Public Const c_TIGHTMODEL As String = "tightmod"
    Public Const c_HelpFileName As String = "MProbe.hlp"
    Public Const SettingsFileName As String = "settings.mpr"


	'Constants for error checking in optimization toolboxes
    Public Const c_BiggestLong As Double = 2.0E+9 'Largest long value allowed
    ''' <summary>
    ''' 1E+307 sits below the Double maximum of about 1.8E+308.
    ''' </summary>
    Public Const c_BiggestDouble As Double = 1.0E+307 'Largest double value allowed

    'Constants for input modeling language
    Public Const c_AMPL As Short = 1
    Public Const c_GAMS As Short = 2
    Public Const c_MPL As Short = 3
    Public Const c_MPS As Short = 4

    'Other names of the codes above, as the analysis, workshop and loader code reads them
    Public Const c_objective As Short = c_Obj
    Public Const c_constraint As Short = c_Const
    Public Const c_MaxProblem As Integer = c_Max
    Public Const c_PlusInfinity As Double = c_Plinfy
    Public Const c_EqualityConstraint As Short = c_Equality
    Public Const c_EnclosureUpperLimited As Short = c_LTConst
    Public Const c_EnclosureLowerLimited As Short = c_GTConst
    Public Const c_EnclosureBounded As Short = c_Interval
    'empirical function shapes
    Public Const c_Constant As Integer = c_Elin
    Public Const c_AllLinear As Integer = c_EalmostLinBoth
    Public Const c_ConvexNonNeg As Integer = c_Econv
    Public Const c_ConvexNonPos As Integer = c_EalmostConv
    Public Const c_ConcaveNonNeg As Integer = c_Econc
    Public Const c_ConcaveNonPos As Integer = c_EalmostConc
    Public Const c_NonConvex As Integer = c_Eboth
    Public Const c_monincreasing As Integer = c_EalmostLinConvex
    Public Const c_mondecreasing As Integer = c_EalmostLinConcave
    Public Const c_NotEnoughPoints As Integer = c_EShapeError
    Public Const c_TooManyMathErrors As Integer = c_ETooManyMathErrs
    'region and optimum effects
    Public Const c_DetermineSample As Integer = c_RegionConvex
    Public Const c_NotSignificant As Integer = c_RegionAlmost
    Public Const c_NotEnoughInfo As Integer = c_RegionShapeErrors
    Public Const c_TooManyErrors As Integer = c_RegionMathErrors
    Public Const c_ErrorDoingAnalysis As Integer = c_RegionElse
    Public Const c_alwaysactive As Integer = c_ObjGlobal
    Public Const c_neveractive As Integer = c_ObjAlmostGlobal
    'sampling behaviour and redundancy
    Public Const c_inenclose As Integer = c_Enclosure
    Public Const c_aboveEnclose As Integer = c_EnclosureLower
    Public Const c_belowEnclose As Integer = c_EnclosureUpper
    Public Const c_unsampled As Integer = c_Ignore
    Public Const c_IsNecessary As Integer = c_Necessary
    Public Const c_IsWeaklyRedundant As Integer = c_WeaklyRedundant
    Public Const c_IsRedundant As Integer = c_Redundant
    'model language, relation and variable types of the loaders
    Public Const AmplModel As Short = c_AMPL
    Public Const GamsModel As Short = c_GAMS
    Public Const ObjType As Short = c_Obj
    Public Const ConType As Short = c_Const
    Public Const LessThanType As Short = c_LTConst
    Public Const GreaterThanType As Short = c_GTConst
    Public Const RangedType As Short = c_Interval
    Public Const EqualType As Short = c_Equality
    Public Const RealType As Short = c_Real
    Public Const IntType As Short = c_Int
    Public Const BinaryType As Short = c_Bin

    Public Enum LanguageMode As Short
        ModeAMPL = c_AMPL
        ModeGAMS = c_GAMS
        ModeMPS = c_MPS
    End Enum
    Public Enum VariableType As Short
        c_Integer = c_Int
        c_Binary = c_Bin
    End Enum
    Public Enum VariableConst As Short
        Integer_Renamed = c_Int
        Binary = c_Bin
    End Enum
    Public Enum VartypeConsts As Short
        Real = c_Real
        GenInt = c_Int
        Binary = c_Bin
    End Enum
    Public Enum ObjTypeConsts As Short
        RedundantWeak = c_WeaklyRedundant
        Redundant = c_Redundant
    End Enum

	'----------------------------------------------------------------
	'This is the DATA GRID DISPLAY record for the changing input values
	'grid (table) in frmMain.FRM
	'The structure should include fields for everything that is to be
	'displayed in the table.
	Structure DataGridRecord
		Dim name As String 'variable name
		Dim colWidth As Integer 'column width
		Dim HiLite As Boolean 'Do we highlight this column?
		Dim format As String 'Column header formatting (left, center, right)
	End Structure


	'----------------------------------------------------------------
	'This is functions structure
	'Stores all information about each function
    Structure FuncStruct
        Dim name As String 'function name
        Dim BoundType As Short 'upper (c_UpBd) or lower (c_LoBd) bound type
        ''' <summary>
        ''' NumVars is the count that the demo-size check compares with
        ''' c_StudentVersionMaxVarbsPerFunc.
        ''' </summary>
        Dim NumVars As Integer 'number of variables in this function
        Dim VarNum() As Integer 'pointer into Varb(); keep track of variables in this function
        Dim NumRealVars As Integer 'number of continuous variables in this function
        Dim NumIntVars As Integer 'number of integer variables in this function
        Dim NumBinVars As Integer 'number of binary variables in this function
        Dim AlgShape As Short 'algebraic shape (from convexity?)
        Dim EmpShape As Short
        Dim RegShape As Short
        Dim Effectiveness As String 'how effective is the empirical estimator
        Dim L_Bound As Double
        Dim U_Bound As Double
        Dim Sampling As Short
        Dim Redundancy As Short 'c_necessary, c_redundant, c_weaklyredundant
        Dim Surface As Double
    End Structure

	Structure BoundStruct
		Dim upr As Double
		Dim lwr As Double
	End Structure

	Structure IntBoundStruct
		Dim upr As Integer
		Dim lwr As Integer
	End Structure

	'----------------------------------------------------------------
	'This is the variable structure
	'Stores all information about each variable
	Structure VarbStruct
		Dim name As String
		Dim Bound As BoundStruct 'original problem definition bounds
		Dim CurBound As BoundStruct
		Dim Type As Short 'type of variable (double, binary, integer)
		Dim NumConstraints As Integer 'number of constraints in which this variable is involved
		Dim ConNum() As Integer 'keep track of constraints in which this variable is involved
		Dim ObjBestPoint() As Double 'the best point found for this variable
		Dim MinSampled As Double 'the minimum value of this variable during sampling
		Dim MaxSampled As Double 'the maximum value of this variable during sampling
		Dim UpRedund As Short 'is this (real, integer) variable redundant at the upper bound? (CUrBound.upr)
        Dim LoRedund As Short 'is this (real, integer) variable redundant at the lower bound? (CUrBound.lwr)
		Dim UpSurface As Double 'effectiveness index for the upper bound end of this variable
		Dim LoSurface As Double 'effectiveness index for the lower bound end of this variable
	End Structure


	'-----------------------------------------------------------------------------------
	'gradient stuff
	Structure CgradStruct
		Dim varno As Integer 'variable number
		Dim coef As Double 'gradient coefficient
	End Structure

	'In MProbe4 and on, ogrsd contains the name of the objective function as a string
	'because there may be more than one objective function.

	'objective gradient record structure
	Structure OgradStruct
		Dim varno As Integer 'variable number
		Dim coef As Double 'gradient coefficient
	End Structure
	'-----------------------------------------------------------------------------------


	'Structure for storing a point
	Structure PointStruct
		Dim Coords() As Double
	End Structure
	'
	'Coords() replaces WdnStu, WsampCoord, OptWdnStu, OptSampCoord, LocWdnStu(),
	'        LocSampCoord(), UnconWdnStu, UnconSampCoord, UnconOptWdnStu, UnconOptSampCoord

	'-----------------------------------------------------------------------------------

	'problem statistics declarations
	Structure statstype
		Dim n_var As Integer 'number of variables declared
		Dim nbv As Integer 'number of binary variables
		Dim niv As Integer 'number of integer variables
		Dim n_con As Integer 'number of constraints
		Dim n_obj As Integer 'number of objective functions
		Dim nlo As Integer 'number of nonlinear objectives
		Dim nranges As Integer 'number of range constraints
		Dim nlc As Integer 'number of nonlinear constraints
		Dim nlnc As Integer 'number of nonlinear network constraints
		Dim nlvb As Integer 'number of variables appearing in nonlinear terms of constraints
		Dim nlvbi As Integer 'number of integer variables appearing in nonlinear terms
		Dim nlvc As Integer 'number of variables appearing in nonlinear terms of both constraints and objectives (and not purely linearly in linear network constraints)
		Dim nlvci As Integer 'number of integer variables appearing nonlinearly (both c and o)
		Dim nlvo As Integer 'number of variables appearing in nonlinear terms of objectives
		Dim nlvoi As Integer 'number of integer variables appearing nonlinearly in objectives
		Dim lnc As Integer 'number of linear network constraints
		Dim nzc As Integer 'number of nonobviously zero constraint coefficients
		Dim nzo As Integer '       "         "      "        "    objective  "
		'the following are added by the model conversion
		Dim maxrownamelen As Integer
		Dim maxcolnamelen As Integer
	End Structure


	'----------------------------------------------------------------
	'Exe directory name declaration
	'was empty when we used redist defaults
    Public MYPATH As String

    'Public declaration for TraceFileName, number
    Public TraceFileName As String
    Public TraceFileNum As Integer
    Public TraceOn As Integer

    'Global path to the MPL model file (used in MPL front-end only)
    Public MPLModelFilePath As String

    ' Modeling language type
    ' Chosen from: c_AMPL, c_GAMS, c_MPL, c_MPS
    Public ModLang As Short

    ' Public variable for controlling discrete snapping of variable values
    Public SnapDiscreteVariables As Boolean

    'Public declarations for using the MPSfileReader.dll to read and hold MPS models
    Public MPSModel As MPSfileReader.LPModel

    ' AMPL reader stuff:
    ' Constraint and objective index conversion arrays
    Public ConIndexes() As Integer
    ''' <summary>
    ''' ConIndexes and ObjIndexes map this program's constraint and objective numbers to the
    ''' reader's row numbers, as GetEqnString uses them.
    ''' </summary>
    Public ObjIndexes() As Integer

	'AMPL reader class
    Public amplReader As AMPLReaderClassLib.AmplReader

    'GAMS reader class
    Public gamsReader As GAMSFileReaderNET.GAMSModel

    'AMPL Statistics declaration
    Public stats As statstype

	'AMPL statistics structure (from reader)
    Public amplStats As AMPLReaderClassLib.AmplReader.statistics

    'GAMS statistucs structure (from reader)
    Public gamsStats As GAMSFileReaderNET.GAMSModel.GAMSStatsType

    'Variable, Objective Function, Constraint arrays
    Public Varb() As VarbStruct
    Public Obj() As FuncStruct
    Public Con() As FuncStruct

    'For when a options/statistics box is open; set to true when variables form is active
    'Introduced Feb 20/02 because a variable cross-check on the data grid update features didn't work
    Public VarFormOpen As Short
    Public ProfilerFormOpen As Short

    'Introduced Feb 22/02 to avoid incorrect data grid updating when the function form is open
    Public FuncFormOpen As Short

    'Introduced March 6/02 to warn the host form Click function that an "Analyze All Magic" is currently running;
    'used to disable resize events in the host form (since the Sub we want to call does not occur if we're
    'in the host form's click event)
    Public AnalyzeAllRunning As Boolean

    'Introduced April 2/02.
    'True if the model has been loaded; false if not
    'Used to handle resize events on the parent form... a resize event
    'occurs when the program is loading, regardless of executable code in the
    'load sub.  This causes the client window to stretch to fill the parent
    'form upon loading.  By declaring and using modelLoaded variable (only true when
    'a model has been succesfully loaded), we can get around this, and set the client window
    'stretch in response to a load model event as well.
    Public ModelLoaded As Boolean

    'global counters that keep track of which variable/constraint/objective we are accessing
    Public GlobalCurrentVariable As Integer
    Public GlobalCurrentConstraint As Integer
    Public GlobalCurrentObjective As Integer

	'primary current point (where all data grid information comes from)
	Public GlobalCurrentPoint As String

	'----------------------------------------------------------------
	'Global array of enclosing constraints (used by ENCLOSURE Analyze All Magic)
	Public EnclosureCon() As Integer
	'Introduced on March 18/02

	'----------------------------------------------------------------
	'Point0 is the variable combination at the lower bounds.
	' Point1 is the variable combination which takes a constraint to its critical
	' value, else the variable at its upper bound, written as follows:
	' 1 - var at critical constr value - get value from constraint bound (and type)
	' 0 - var at upper bound - get value of UpBd(i)
	' Point2 is the variable combination which, with Point1, takes a constraint to
	' its critical value, else the variable at its lower bound.
	' 1 - var at critical constr value - get value from constraint bound (and type)
	' 0 - var at lower bound - get value of LoBd(i)
	'similar defs for PointA, PointB
	Public Point0Status As Short
	Public Point0() As Double 'Either f(Point0) or f(c_Min) depending on Point0Status
	Public Point1() As Double
	Public Point2() As Double
    Public PointA() As Double
    Public PointB() As Double



	'--------------------- WPOINTS ------------------------
	Public WPointClosestToFeas As WPoint
	Public WPointsBestFoundFeas() As WPoint
	Public WPointsBestFound() As WPoint
	'WPointsUserDefined(), with dimension n_var, only stores coordinates.
	'the other fields are set automatically when needed by the algorithms
	Public WPointsUserDefined() As WPoint
    Public CurWPoint As WPoint 'current point

    ' Set to true if points have been found (for disabling data grid to prevent crash).
    Public PointsFoundBefore As Boolean

	'----------------------------------------------------------------
	'W-Point structure.  Used by ReadWPoints in Read/WriteWPoints.bas,
	'ClosestToFeas in AlmostFeas.bas, ProfileWPoint in modProfile.bas
	Public Structure WPoint
		Dim Valid As Boolean
		Dim name As String
		Dim description As String
		Dim Coordinates() As Double 'coordinates of w-point (n_var)
		Dim Gradient() As Double 'gradient of w-point (n_var)
		Dim GradientValid As Boolean 'is the gradient of this w-point valid?
		Dim SINF As Double 'value of the SINF with respect to this w-point
		Dim NINF As Integer 'value of the NINF with respect to this w-point
		Dim SINFNINFValid As Boolean 'are SINF and NINF valid for this w-point?
		Dim FuncErrListCons() As Integer 'list of constraints that have math errs at w-point
		Dim FuncErrListObjs() As Integer 'list of objectives that have math errs at w-point
		Dim FuncErrListsValid As Boolean 'are FuncErrListCons() and FuncErrListObjs() valid?
	End Structure

	''' <summary>
	''' UBound raises an error for an array that was never dimensioned, and that error is turned
	''' into -1. A loop "For i = 0 To result" then runs zero times. For an array of 5 elements the
	''' result is 4.
	''' </summary>
	Public Function getUBoundArrayDouble(ByRef anArray() As Double) As Integer
		On Error GoTo habad
		getUBoundArrayDouble = UBound(anArray, 1)
		Exit Function
habad: 'the array is not dimensioned
		getUBoundArrayDouble = -1
	End Function

	'-----------------------------------------------------------------------------------
	'Snap x into discrete values if it is not continuous
	Public Sub SnapPoint(ByRef pt() As Double)
		'Snaps pt into discrete values if necessary

		Dim i As Integer

		' pt must hold at least stats.n_var entries lined up with Varb(). Variables of other
		' types, such as c_Real, keep their values.
		For i = 0 To stats.n_var - 1
			Select Case Varb(i).Type

				Case c_Bin
					' The threshold is 0.5 inclusive: 0.49 becomes 0 and 0.5 becomes 1.
					If pt(i) >= 0.5 Then pt(i) = 1 Else pt(i) = 0

				' Int rounds down, so Int(x + 0.5) rounds halves upward: 2.5 gives 3, -2.5 gives
				' -2 and -2.6 gives -3.
				Case c_Int
					If pt(i) > -0.1 Then
						pt(i) = Int(pt(i) + 0.5)
					Else
						pt(i) = Int(pt(i) + 0.5)
					End If

			End Select
		Next i

	End Sub

    ''' <summary>
    ''' A type of 0 shows an Open dialog and any other value a Save dialog. dest is declared As
    ''' Object so that both dialogs share the With block through late binding, which needs Option
    ''' Strict Off.
    ''' </summary>
    Public Function getFilePath(ByVal type As Short, ByVal title As String, ByVal filter As String) As String

        Dim dest As Object
        If type = 0 Then
            dest = New OpenFileDialog()
        Else
            dest = New SaveFileDialog()
        End If

        With dest
            .Title = title
            .Filter = filter
            .FilterIndex = 0 ' Use first option
            .ShowDialog()
        End With

        ' The dialog result is not checked, so on Cancel the returned name is whatever FileName
        ' held before. Callers decide from the name alone.
        getFilePath = dest.FileName

    End Function

    Public Sub SetEnterToTab(ByRef KeyAscii As Short)
        ' c_Elin has the value 13, which is the key code of Enter, so this turns Enter into a Tab
        ' press. KeyAscii is reset to 0 so the caller sees the key as consumed.
        If KeyAscii = c_Elin Then
            SendKeys.Send("{tab}")
            KeyAscii = 0
        End If
    End Sub

	''' <summary>
	''' Returns 1 when the text is rejected and the box is restored to restoreValue, and 0 when it
	''' is kept. Text is rejected if its absolute value exceeds c_BiggestLong (2E+9, below the Int32
	''' limit of 2,147,483,647) or if it is longer than c_Enotyet (20) characters after trimming.
	''' </summary>
	Public Function CheckLongInputOverflow(ByRef inString As TextBox, ByVal restoreValue As Double) As Short
		'Purpose of this function is to check whether or not a string is a double
		'Input: name of the textbox control to query. This is enough to find string and restore value
		'Output:
		'   true if value within bounds
		'   false if value is not
		' this checks the value of BIGLONG, which controls the largest possible integer value to input
		'Added Jan 06/99
		If (Math.Abs(CDbl(inString.Text)) > c_BiggestLong) Or Len(Trim(inString.Text)) > c_Enotyet Then
			'if the number is too large, blank out the box and restore value
			MsgBox("Overflow.  Enter a smaller number", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, "MProbe")
			inString.Text = CStr(restoreValue)
			CheckLongInputOverflow = 1
		Else
			CheckLongInputOverflow = 0
		End If
	End Function

	''' <summary>
	''' Returns 1 only when the text is numeric and either exceeds c_BiggestDouble in absolute value
	''' or is longer than c_Enotyet (20) characters after trimming. Non-numeric text returns 0 with
	''' no message, so callers must check for a number separately. The string itself is never
	''' changed.
	''' </summary>
	Public Function CheckDoubleInputOverflow(ByRef inString As String) As Short
		'Purpose of this function is to check whether or not a string is a double
		'Input: name of the textbox control to query. This is enough to find string and restore value
		'Output:
		'   true if value within bounds
		'   false if value is not
		' this checks the value of BIGDOUBLE, which controls the largest possible integer value to input
		'Added Jan 06/99
		If Not IsNumeric(inString) Then
			'Not numeric value - just return disabling bounds
			CheckDoubleInputOverflow = 0
		ElseIf (Math.Abs(CDbl(inString)) > c_BiggestDouble) Or Len(Trim(inString)) > c_Enotyet Then
			'flag the overflow
			MsgBox("Overflow.  Enter a smaller number", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, "MProbe")
			CheckDoubleInputOverflow = 1
		Else
			CheckDoubleInputOverflow = 0
		End If
	End Function

	''' <summary>
	''' Writes only ModLang. ReadSettingsFile reads back exactly this one value, so the two must
	''' change together. The relative name resolves against the current directory.
	''' </summary>
	Public Sub CreateSettingsFile()
		Dim MPRInfoFileNum As Short
		MPRInfoFileNum = FreeFile()

		' Output mode cannot open a read-only file, so the attribute is cleared first. Dir is
		' checked first because SetAttr on a missing file raises an error.
		If Dir(SettingsFileName) <> "" Then SetAttr(SettingsFileName, FileAttribute.Normal)

		FileOpen(MPRInfoFileNum, SettingsFileName, OpenMode.Output)

		WriteLine(MPRInfoFileNum, ModLang)

		FileClose(MPRInfoFileNum)

		' The file stays read-only until the next call here clears it again.
		SetAttr(SettingsFileName, FileAttribute.ReadOnly)
	End Sub

	Public Sub ReadSettingsFile()
		Dim MPRInfoFileNum As Short
		MPRInfoFileNum = FreeFile()

        ' With no settings file the language defaults to AMPL and no file is created.
        If Dir(SettingsFileName) = "" Then
            ModLang = c_AMPL
            Exit Sub
		Else
			FileOpen(MPRInfoFileNum, SettingsFileName, OpenMode.Input)

			Input(MPRInfoFileNum, ModLang)

			FileClose(MPRInfoFileNum)

		End If
	End Sub

	''' <summary>
	''' Returns 1 when the text is numeric, and 0 after restoring it. This is the reverse sense of
	''' the overflow checks, which return 1 on rejection.
	''' </summary>
	Public Function CheckIfNumeric(ByRef inbox As TextBox, ByRef restoreValue As Double) As Short
		' to be called in lostfocus events of any textboxes that have to be numeric

		' Check if the value entered by the user is a number
		' If not, display a message
		If Not IsNumeric(inbox.Text) Then
			MsgBox("Please enter a number!", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, "MProbe")
			inbox.Text = CStr(restoreValue)
			CheckIfNumeric = 0
		Else
			CheckIfNumeric = 1
		End If

	End Function

	Public Function CheckIfNumericOrBlank(ByRef inbox As TextBox, ByRef restoreValue As String) As Short
		' to be called in LOSTFOCUS events of any textboxes that have to be numeric or blank

		' Check if the value entered by the user is a number or a blank
		' If not, display a message

		If inbox.Text Is Nothing Then
			MsgBox("Please, only enter a number or a blank!", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, "MProbe")
			inbox.Text = restoreValue
			CheckIfNumericOrBlank = 0
		ElseIf Not IsNumeric(inbox.Text) And Not Trim(inbox.Text) = "" Then
			MsgBox("Please, only enter a number or a blank!", MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, "MProbe")
			inbox.Text = restoreValue
			CheckIfNumericOrBlank = 0
		Else
			CheckIfNumericOrBlank = 1
		End If


	End Function

	''' <summary>
	''' Any ftype other than c_Const is read as an objective. A function with exactly 6 variables
	''' passes. With 7 or more it returns 1 and sets StudentSizeExit, which nothing here resets.
	''' </summary>
	Public Function StudentVersionMoreThanMaxVarbsPerFunc(ByRef ftype As Short, ByRef fnum As Integer) As Short
		' returns true if the given function has more than the upper# of variables allowed
		' accepts the type of function (constraint, objective, etc)
		' the function number, and the relative variable number (the x in varb(x) for the function) of interest
		' returns true if there are more than the allowed maximum variables per function
		' returns false otherwise

		' call this to set line search dialog options correctly in LineSearchInputForm
		' added Jan 27/99

		' Find out what function we are looking at... Objective or constraint?
		' we are finding out how many variables there are in this function
		If ftype = c_Const Then
			If Con(fnum).NumVars > c_StudentVersionMaxVarbsPerFunc Then
				StudentVersionMoreThanMaxVarbsPerFunc = 1
				StudentSizeExit = True
			Else
				StudentVersionMoreThanMaxVarbsPerFunc = 0
			End If
		Else 'type could only be objective
			If Obj(fnum).NumVars > c_StudentVersionMaxVarbsPerFunc Then
				StudentVersionMoreThanMaxVarbsPerFunc = 1
				StudentSizeExit = True
			Else
				StudentVersionMoreThanMaxVarbsPerFunc = 0
			End If
		End If

	End Function

	Public Sub DisplayOrderMessage()
		Dim msg As String
		Dim newLn As String

		' Obtain a new line
		newLn = vbCrLf ' newline

		' The limits in the text come from the size constants, so changing a constant also changes
		' the message.
		msg = "Model exceeds the limitations of the demo version of MProbe" & newLn & "(" _
		  & c_StudentVersionMaxConsts _
		  & " constraints, " _
		  & c_StudentVersionMaxVarbs _
		  & " variables, " _
		  & c_StudentVersionMaxVarbsPerFunc _
		  & " variables in any function)." _
		  & newLn & "Execution terminated." _
		  & newLn & newLn _
		  & "For a professional edition of MProbe, contact: " _
		  & newLn & "  Jane Doe" _
		  & newLn & "  Department of Engineering" _
		  & newLn & "  Example Institute" _
		  & newLn & "  Sampletown, Region, A1A 1A1" _
		  & newLn & "  Country " _
		  & newLn & "email: info@mprobe.example" _
		  & newLn & "http://www.mprobe.example/mprobe.html"

        MsgBox(msg, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "MProbe")

		' The End statement below stops the process at once. The exit menu handler is therefore
		' called first, and it is the last code to run, with StudentSizeExit already True.
		StudentSizeExit = True
		frmMain.DefInstance.mnuFileExit_Click(frmMain.DefInstance.mnuFileExit, New System.EventArgs())

		End

	End Sub

	''' <summary>
	''' Needs an active MDI child. The position is worked out from the primary screen, not from the
	''' main window.
	''' </summary>
	Public Sub CenterForm()
		'   This will center any active child form

		'   Assure the child form is taking up the whole space
		If frmMain.DefInstance.ActiveMdiChild.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
			' Top and Left have no visible effect on a maximized form, so it is restored to Normal
			' first.
			frmMain.DefInstance.ActiveMdiChild.WindowState = System.Windows.Forms.FormWindowState.Normal
		End If

		'   Center the sheet
		'MDI parent's height - sheet's height / 2 = sheets position
		With frmMain.DefInstance.ActiveMdiChild
			' The vertical centre uses 90% of the screen height. Example at 15 twips per pixel: a
			' 1080-pixel screen is 16200 twips, and 0.9 of that halved is 7290. A 600-pixel form
			' is 9000 twips, halved 4500. Top is then 2790 twips, or 186 pixels.
			.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height) * 0.9 \ 2 _
						  - VB6.PixelsToTwipsY(.Height) \ 2)
			' The horizontal centre uses the full width. A 1920-pixel screen gives 14400 twips and
			' an 800-pixel form 6000, so Left is 8400 twips, or 560 pixels.
			.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width) \ 2 _
						 - VB6.PixelsToTwipsX(.Width) \ 2)
		End With
	End Sub

	'Public procedure to unload all forms
	Public Sub UnloadAllForms() ' is currently called on FILE... RESET ONLY!
		' Only forms that are currently visible are closed; hidden ones are left as they are.
		If frmChangeABound.DefInstance.Visible Then frmChangeABound.DefInstance.Close()
		If frmChangeBounds.DefInstance.Visible Then frmChangeBounds.DefInstance.Close()
		If frmChangeSamplingBehavior.DefInstance.Visible Then frmChangeSamplingBehavior.DefInstance.Close()
		If frmChangeVariableValue.DefInstance.Visible Then frmChangeVariableValue.DefInstance.Close()
		If frmConvexEnclosureResults.DefInstance.Visible Then frmConvexEnclosureResults.DefInstance.Close()
		If frmFeasible.DefInstance.Visible Then frmFeasible.DefInstance.Close()
		If frmHistogram.DefInstance.Visible Then frmHistogram.DefInstance.Close()
		If frmHistogramChoice.DefInstance.Visible Then frmHistogramChoice.DefInstance.Close()
		If frmHistSetup.DefInstance.Visible Then frmHistSetup.DefInstance.Close()
		If frmLicense.DefInstance.Visible Then frmLicense.DefInstance.Close()
		If frmPointsWorkshop.DefInstance.Visible Then frmPointsWorkshop.DefInstance.Close()
		If frmProfile.DefInstance.Visible Then frmProfile.DefInstance.Close()
		If frmProfileError.DefInstance.Visible Then frmProfileError.DefInstance.Close()
		If frmSample.DefInstance.Visible Then frmSample.DefInstance.Close()
		If frmRegion.DefInstance.Visible Then frmRegion.DefInstance.Close()
		If frmProgress.DefInstance.Visible Then frmProgress.DefInstance.Close()
		If frmShape.DefInstance.Visible Then frmShape.DefInstance.Close()
		If frmSortConstraints.DefInstance.Visible Then frmSortConstraints.DefInstance.Close()
		If frmSortObjectives.DefInstance.Visible Then frmSortObjectives.DefInstance.Close()
		If frmSortVariables.DefInstance.Visible Then frmSortVariables.DefInstance.Close()
		If frmStatistics.DefInstance.Visible Then frmStatistics.DefInstance.Close()
		If frmTrace.DefInstance.Visible Then frmTrace.DefInstance.Close()
	End Sub


    ''' <summary>
    ''' Resets TraceFileName and TraceOn and re-enables the open-trace menu. TraceFileNum keeps its
    ''' old number.
    ''' </summary>
    Public Sub CloseTraceFile()
        FileClose(TraceFileNum)
        TraceFileName = ""
        TraceOn = 0

        frmMain.DefInstance.EnableOpenTraceMenu()
    End Sub

	''' <summary>
	''' When a equals b, a is returned.
	''' </summary>
	Public Function Min(ByRef a As Double, ByRef b As Double) As Double
		'min function.  should be trivial, but for some reason VB won't
		'accept the use of real (double) arguments with the built in min
		'function so I have to do it myself.
		'Added Jan 29/99
		If (a <= b) Then
			Min = a
		Else
			Min = b
		End If
	End Function

	''' <summary>
	''' Only MPS models return real equation text; the other languages return a notice. RelNum is
	''' translated through ConIndexes or ObjIndexes before it reaches MPSModel, so it is this
	''' program's index, not the reader's row. A ModLang outside the four languages returns Nothing.
	''' </summary>
	Public Function GetEqnString(ByRef RelType As Short, ByRef RelNum As Integer) As String
		' Accepts the relationship type and the relationship number
		' Returns the earlier obtained unabbreviated constraint/objective
		' equation as a string

		If RelType = c_Const Then
            Select Case ModLang

                Case c_AMPL
                    Return "Viewing a constraint equation is not implemented for AMPL yet"

                Case c_GAMS
                    Return "Viewing a constraint equation is not implemented for GAMS yet"

                Case c_MPL
                    Return "Viewing a constraint equation is not implemented for MPL yet"

                Case c_MPS
                    Return MPSModel.RowEquation(ConIndexes(RelNum))

            End Select

		ElseIf RelType = c_Obj Then
            Select Case ModLang

                Case c_AMPL
                    Return "Viewing an objective equation is not implemented for AMPL yet"

                Case c_GAMS
                    Return "Viewing an objective equation is not implemented for GAMS yet"

                Case c_MPL
                    Return "Viewing an objective equation is not implemented for MPL yet"

                Case c_MPS
                    Return MPSModel.RowEquation(ObjIndexes(RelNum))

            End Select

		Else
			Return "invalid relationship type was passed into function GetEqnString.  Should be c_Const or c_Obj"

		End If
	End Function

	''' <summary>
	''' decimals sets the digits after the point. For example, 12345.678 with 3 gives the format
	''' "#.###E+00" and the text "1.235E+04".
	''' </summary>
	Public Function FormatNum(ByVal num As Double, ByVal decimals As Short) As String
		' Formats a normal number into exponential format for printing
		FormatNum = VB6.Format(num, "#." & New String("#"c, decimals) & "E+00")
	End Function
End Module

Namespace GAMSlib
	'Relation types as Con().BoundType holds them for every modeling language
	Public Enum GAMSequ As Short
		dcLessEqu = c_LTConst
		dcGreatEqu = c_GTConst
		dcRange = c_Interval
		dcEqu = c_Equality
	End Enum
End Namespace
