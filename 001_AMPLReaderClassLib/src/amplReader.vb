Imports System.Runtime.InteropServices

''' <summary>
''' Thin wrapper over modAmpMain. Call Init before any other member, because amplMdl is only created
''' there. Most getters return an errValue code and hand back the value through a ByRef argument.
''' </summary>
Public Class AmplReader

  ''' <summary>
  ''' Callers and StringFromConst compare these as plain integers, so renumbering a member changes
  ''' what stored codes mean.
  ''' </summary>
  Public Enum constValue
    '     - 0: Objective
    '     - 1: Constraint

    c_Obj = 0
    c_Const = 1

    '     Constraint type

    c_LTConst = 2 ' Less than a constant
    c_GTConst = 3 ' Greater than a constant
    c_Interval = 4
    c_Equality = 5

    '     variable type
    c_Real = 6 'Continuous Real variable
    c_Int = 7
    c_Bin = 8

    '     Constraint Class

    c_Lin = 9
    c_QGennl = 10
    c_Gennl = 11
    c_Quad = 12

    'Obj Sense
    c_Min = 21
    c_Max = 22

    c_NA = 50 'Not Applicable

    c_Lower = 51
    c_Upper = 52

    'files
    c_modelFile = 60
    c_dataFile = 61

  End Enum

  ''' <summary>
  ''' GetObjGrad and GetConGrad return the literals 0 and 5, so e_Success and e_Internal must keep
  ''' these numbers.
  ''' </summary>
  Enum errValue 'type to use in checking the error that was returned from the AMPL comp.
    e_Success = 0
    e_AmplLaunch = 1
    e_InvalidObjNum = 2
    e_InvalidConNum = 3
    e_InvalidVarbNum = 4
    e_Internal = 5

  End Enum

  'struck that holds the statistics of an ampl model
  Public Structure statistics
    Dim n_var As Integer '(cr) #variables
    Dim nbv As Integer ' (cr) #external binary variables
    Dim niv As Integer    ' (cr) #external general integer variables
    Dim n_con As Integer ' (cr)#constraints/ranges etc.
    Dim n_obj As Integer     ' (cr) #objs
    Dim nlo As Integer       ' (*p) #objs w. nonlinear expressions
    Dim nranges As Integer   ' (cr) #ranged constraints
    Dim nlc As Integer       ' (*p) # constraints w. nonlinear expr.
    Dim nlnc As Integer      ' (?x) #nonlinear network constraints
    Dim nlvb As Integer      ' (c*) #vars in nonlinear constraints
    Dim nlvbi As Integer     ' (*x) #nonlinear-in-binary variables
    Dim nlvc As Integer      ' (-r) #vars in either nonlin. c or o
    Dim nlvci As Integer     ' (-r) #intvars in both nonlin. c & o
    Dim nlvo As Integer      ' (*?) #vars in nonlinear objs
    Dim nlvoi As Integer     ' (-r) #intvars in both nonlin. c & o
    Dim lnc As Integer       ' (imported) #linear network constraints
    Dim nzc As Integer       ' (*p) # nonzeros in constraint Jacobian, i.e. number of constraint variable pairs (also number of variables in the constraints)
    Dim nzo As Integer       ' (*p) # nonzeros in objective gradients
    Dim maxrownamelen As Integer ' (cr) length of longest row name
    Dim maxcolnamelen As Integer ' (cr) length of longest column name
  End Structure

  ''' <summary>
  ''' A finite number used as plus infinity.
  ''' </summary>
  Public Const c_Plinfy As Double = 1.0E+10  ' plus infinity number

  Public Const c_MyTol As Double = 0.0000000001

  Private amplMdl As modAmpMain


#Region "1- public routines - called at initialization"
  ''' <summary>
  ''' MyPath comes from the current working directory, not from where the assembly lives. Changing
  ''' the directory before Init moves stubPath.
  ''' </summary>
  Public Sub Init()
    'sub to initialize the class
    'find the path where we can execute the modamplMdl.exe and
    'where we find the dll
    'should find the path of the ampl.exe
    MyPath = Environment.CurrentDirectory
    ' amplMdl must exist before ReadSettingsFile is called on it.
    amplMdl = New modAmpMain
    amplMdl.ReadSettingsFile()
    'reset the loaded flag
    ModelLoaded = False
    ' Example: a working directory of C:\work gives C:\work\AMPLMOD.
    stubPath = MyPath & "\AMPLMOD"

  End Sub

  Public Function StartAMPL() As Integer
    'start the AMPL program
    'returns true if the launching was successful
    Return CInt(amplMdl.GetStarted())

  End Function


#End Region

#Region "2- public routines - called to read model and get statistics"
  Public Function OpenAMPLModel() As Integer
    Return amplMdl.OpenModel()
  End Function

  ''' <summary>
  ''' statistics is a structure, so s receives a copy that will not follow later changes inside
  ''' amplMdl.
  ''' </summary>
  Public Sub GetStats(ByRef s As statistics)
    'fill the statistics structure
    s = amplMdl.stats
  End Sub

  ''' <summary>
  ''' Numbers below zero or above n_obj give an empty name and e_InvalidObjNum without calling the
  ''' model.
  ''' </summary>
  Public Function GetObjName(ByVal objNum As Integer, ByRef name As String) As Integer
    'get the objective function name <objNum>, in <name> 
    If objNum > amplMdl.stats.n_obj Or objNum < 0 Then
      name = ""
      Return errValue.e_InvalidObjNum
    Else
      amplMdl.ObjName(objNum, name)
      Return errValue.e_Success
    End If

  End Function

  ''' <summary>
  ''' On a rejected number, num is set to 0 before returning.
  ''' </summary>
  Public Function GetObjNumVarbs(ByVal objNum As Integer, ByRef num As Integer) As Integer
    'get the number of variables in an objective function
    'if the object number is invalid then return an error
    If objNum > amplMdl.stats.n_obj Or objNum < 0 Then
      num = 0
      Return errValue.e_InvalidObjNum
    Else
      Return amplMdl.ObjNumVarbs(objNum, num)
    End If
  End Function

  ''' <summary>
  ''' Unlike GetObjName and GetObjNumVarbs, objNum is passed on here without a range check.
  ''' </summary>
  Public Function GetObjNumBinVarbs(ByVal objNum As Integer, ByRef num As Integer) As Integer
    'get the number of variables in an objective function
    'if the object number is invalid then return an error
    Return amplMdl.ObjNumBinVarbs(objNum, num)
  End Function
  Public Function GetObjNumRealVarbs(ByVal objNum As Integer, ByRef num As Integer) As Integer
    'get the number of variables in an objective function
    'if the object number is invalid then return an error
    Return amplMdl.ObjNumRealVarbs(objNum, num)
  End Function
  Public Function GetObjNumIntVarbs(ByVal objNum As Integer, ByRef num As Integer) As Integer
    'get the number of variables in an objective function
    'if the object number is invalid then return an error
    Return amplMdl.ObjNumIntVarbs(objNum, num)
  End Function

  ''' <summary>
  ''' modAmpMain takes the array before the number here, the reverse of the other getters.
  ''' </summary>
  Public Function GetObjVarbs(ByVal objNum As Integer, ByRef varb() As Integer) As Integer
    'return list of variables (represented by a integer)
    'if the object number is invalid then return an error
    Return amplMdl.ObjVarbs(varb, objNum)
  End Function

  Public Function GetObjShape(ByVal objNum As Integer, ByRef shape As constValue) As Integer
    'return an integer - the shape of the function
    'if the object number is invalid then return an error
    Return amplMdl.ObjShape(objNum, shape)
  End Function

  Public Function GetObjSense(ByVal objNum As Integer, ByRef sense As Integer) As Integer
    'return an integer - the sense of the function
    'if the object number is invalid then return an error
    Return amplMdl.ObjSense(objNum, sense)
  End Function

  Public Function GetObjConst(ByVal objNum As Integer, ByRef cons As Double) As Integer
    'return an integer - the constant of the function
    'if the object number is invalid then return an error
    Return amplMdl.ObjConst(objNum, cons)
  End Function

  '-------------------------------------------------------------------------
  'Important note:
  '-------------------------------------------------------------------------
  'In ampl.dll, the objects are numbered as (0,1,2,...n_obj)
  'while the constraints are numbered (-1,-2,,...+n_con).
  'Here, both are numbered from zero
  'Therefore, wen you access constraint i , you have to use -(i+1)
  'fot ampl.dll
  '-------------------------------------------------------------------------
  Public Function GetConName(ByVal conNum As Integer, ByRef name As String) As Integer
    Return amplMdl.ConName(conNum, name)
  End Function

  Public Function GetConNumVarbs(ByVal conNum As Integer, ByRef num As Integer) As Integer
    Return amplMdl.ConNumVarbs(conNum, num)
  End Function

  Public Function GetConNumBinVarbs(ByVal conNum As Integer, ByRef num As Integer) As Integer
    Return amplMdl.ConNumBinVarbs(conNum, num)
  End Function
  Public Function GetConNumRealVarbs(ByVal conNum As Integer, ByRef num As Integer) As Integer
    Return amplMdl.ConNumRealVarbs(conNum, num)
  End Function
  Public Function GetConNumIntVarbs(ByVal conNum As Integer, ByRef num As Integer) As Integer
    Return amplMdl.ConNumIntVarbs(conNum, num)
  End Function
  ''' <summary>
  ''' As with GetObjVarbs, the array comes first in the call to modAmpMain.
  ''' </summary>
  Public Function GetConVarbs(ByVal conNum As Integer, ByRef varb() As Integer) As Integer
    Return amplMdl.ConVarbs(varb, conNum)
  End Function

  Public Function GetConShape(ByVal conNum As Integer, ByRef shape As Integer) As Integer
    Return amplMdl.ConShape(conNum, shape)
  End Function

  Public Function GetConType(ByVal conNum As Integer, ByRef type As Integer) As Integer
    Return amplMdl.ConType(conNum, type)
  End Function

  Public Function GetConLBound(ByVal conNum As Integer, ByRef bound As Double) As Integer
    Return amplMdl.ConLBound(conNum, bound)
  End Function

  Public Function GetConUBound(ByVal conNum As Integer, ByRef bound As Double) As Integer
    Return amplMdl.ConUBound(conNum, bound)
  End Function
#End Region


#Region "3- public routines - called for variables"

  Public Function GetVarbName(ByVal varNum As Integer, ByRef name As String) As Integer
    'returns the string of the variable identified by VarNum (Number of  Variable )
    Return amplMdl.VarbName(varNum, name)
  End Function

  Public Function GetVarbType(ByVal varNum As Integer, ByRef type As Integer) As Integer
    Return amplMdl.VarbType(varNum, type)
  End Function

  Public Function GetVarbLBound(ByVal varNum As Integer, ByRef bound As Double) As Integer
    'returns the bounds  of the variable identified by VarNum (Number of  Variable )
    Return amplMdl.VarbLBound(varNum, bound)
  End Function

  Public Function GetVarbUBound(ByVal varNum As Integer, ByRef bound As Double) As Integer
    'returns the bounds  of the variable identified by VarNum (Number of  Variable )
    Return amplMdl.VarbUBound(varNum, bound)
  End Function


  Public Function GetVarbNumOfConst(ByVal varNum As Integer, ByRef num As Integer) As Integer
    'returns the number of constraints  in which variable identified by VarNum
    Return amplMdl.VarbNumOfConst(varNum, num)
  End Function

  ''' <summary>
  ''' The array comes first here too. Cons is filled by modAmpMain.
  ''' </summary>
  Public Function GetVarbConst(ByVal varNum As Integer, ByRef Cons() As Integer) As Integer
    ' Cons   :   the constraints in which the variable VarNum appears
    Return amplMdl.VarbConst(Cons, varNum)
  End Function

#End Region

#Region "4- public routines - gradient and function value"
  '---------------------------------------------------------
  ' Return the value of the function or constraint
  ' ValueNum Objective or Constraint you want to get its VarbVal
  ' TstPoint : the vector as array of VarbVal x1,x2, until
  ' the number of variable n_var in model stimated in the initializing
  '---------------------------------------------------------
  Public Function GetObjGrad(ByVal objNum As Integer, ByVal tstPoint() As Double, ByRef grad() As Double) As Integer
    Dim res As Integer
    ' The second argument selects the kind of function: 0 for an objective, 1 for a constraint,
    ' matching c_Obj and c_Const. GradValue reports success as -1.
    res = amplMdl.GradValue(grad, 0, objNum, tstPoint)
    ' returns 0 if successful
    If res = -1 Then
      ' -1 is mapped to e_Success.
      Return 0
    Else
      ' On any other result grad is cleared, so callers must not read it after a nonzero return.
      grad = Nothing
      ' 5 is e_Internal.
      Return 5
    End If
  End Function

  ''' <summary>
  ''' The FuncValue result is returned unchanged, not mapped the way the gradient result is.
  ''' </summary>
  Public Function GetObjValue(ByVal objNum As Integer, ByVal tstPoint() As Double, ByRef val As Double) As Integer
    'returns the value of the objective function
    Return amplMdl.FuncValue(0, objNum, tstPoint, val)
  End Function

  Public Function GetConGrad(ByVal conNum As Integer, ByVal tstPoint() As Double, ByRef grad() As Double) As Integer
    Dim res As Integer
    ' Selector 1 asks for a constraint. Use the zero-based constraint number described in the note
    ' above.
    res = amplMdl.GradValue(grad, 1, conNum, tstPoint)
    ' get the grad of a constraint in the array grad (in) for the point tstPoint (in)
    ' returns 0 if successful
    If res = -1 Then
      Return 0
    Else
      grad = Nothing
      ' 5 is e_Internal, as in GetObjGrad.
      Return 5
    End If
  End Function

  Public Function GetConValue(ByVal conNum As Integer, ByVal tstPoint() As Double, ByRef val As Double) As Integer
    'returns the value of the constraint
    Return amplMdl.FuncValue(1, conNum, tstPoint, val)
  End Function
#End Region

#Region "5- public routines - Authers and Clean up"
  Public Function GetAuthers() As String
    Dim x As String
    x = "Version 1.0, August 2003" & vbCrLf & vbCrLf & _
        "Alex Morgan" & vbCrLf & _
        "amorgan@university.example" & vbCrLf & vbCrLf & _
        "Sam Rivera" & vbCrLf & vbCrLf & _
        "Chris Taylor" & vbCrLf & _
        "ctaylor@university.example" & vbCrLf & vbCrLf & _
        "Systems and Computer Engineering" & vbCrLf & _
        "Example University, Sample City, Country" & vbCrLf & vbCrLf
    Return x

  End Function

  ''' <summary>
  ''' Passes straight to modAmpMain. Call this only after Init, since amplMdl is created there.
  ''' </summary>
  Public Sub Cleanup()
    'use to release memory and close the amplmdl.
    amplMdl.CleanupModel()
  End Sub

#End Region

  ''' <summary>
  ''' Returns Nothing for codes without text, including c_Min, c_Max, c_modelFile, c_dataFile and
  ''' any unknown number.
  ''' </summary>
  Public Function StringFromConst(ByVal num As Integer) As String

    Select Case num
      Case AmplReader.constValue.c_LTConst
        Return "Less than a constant"
      Case AmplReader.constValue.c_GTConst
        Return "Greater than a constant"
      Case AmplReader.constValue.c_Interval
        Return "Interval"
      Case AmplReader.constValue.c_Equality
        Return "Equality"
      Case AmplReader.constValue.c_Obj
        Return "Objective"
      Case AmplReader.constValue.c_Const
        Return "Constraint"
      Case AmplReader.constValue.c_Real
        Return "Real"
      Case AmplReader.constValue.c_Int
        Return "Integer"
      Case AmplReader.constValue.c_Bin
        Return "Binary"
      Case AmplReader.constValue.c_Lin
        Return "Linear"
      Case AmplReader.constValue.c_QGennl
        Return "? General nonlinear"
      Case AmplReader.constValue.c_Gennl
        Return "General nonlinear, not quadratic"
      Case AmplReader.constValue.c_Quad
        Return "Quadratic"
      Case AmplReader.constValue.c_NA
        Return "n.a."
      Case AmplReader.constValue.c_Lower
        Return "lower"
      Case AmplReader.constValue.c_Upper
        Return "upper"
    End Select
    Return Nothing
  End Function

  ''' <summary>
  ''' e_Success has no message, so both it and unknown codes give Nothing. Test for Nothing before
  ''' displaying the result.
  ''' </summary>
  Public Function StringFromError(ByVal num As Integer) As String
    Select Case num
      Case AmplReader.errValue.e_AmplLaunch
        Return "Error while launching AMPL"
      Case AmplReader.errValue.e_InvalidObjNum
        Return "Error, Invalid Objective Number"
      Case AmplReader.errValue.e_InvalidConNum
        Return "Error, Invalid Constraint Number"
      Case AmplReader.errValue.e_InvalidVarbNum
        Return "Error, Invalid Variable Number"
      Case AmplReader.errValue.e_Internal
        Return "AMPL.exe Internal Error"
    End Select
    Return Nothing
  End Function


End Class
