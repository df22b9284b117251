Option Strict Off
Option Explicit On

Imports AMPLReaderClassLib
Module modAmplHook
	' entry points between AMPL reader and the rest of the modprobe stuff
	' does the common stuff so that none of the other routines will

	' modprobe now assumes that the uplims and lowlims are properly allocated for both
	' singletons and arrays before calling bounds(), and the name and types
	' properly allocated before calling rowtypes

	' note that no checks are made to see that name arrays are large enough,
	' since only AMPL_MAXNAMELEN bytes are copied, so name arrays must be
	' at least that large.

	'If SIZE of name[] is larger than AMPL_MAXNAMELEN,
	'the odd names and/or missing "..." error messages will occur.

	Private WarningFlag As Boolean

	''' <summary>
	''' Each field is an integer lwr/upr pair taken from IntBoundStruct.
	''' </summary>
	Public Structure VarTypeStruct
		Dim Realnlb As IntBoundStruct
		Dim Intnlb As IntBoundStruct
		Dim Realnlc As IntBoundStruct
		Dim Intnlc As IntBoundStruct
		Dim Realnlo As IntBoundStruct
		Dim Intnlo As IntBoundStruct
		Dim Realla As IntBoundStruct
		Dim Realol As IntBoundStruct
		Dim myBinary As IntBoundStruct
		Dim OtherInt As IntBoundStruct
	End Structure

	Public Sub CleanUpAMPL()
        'Avoid multiple cleanups if called twice
        If Not amplReader Is Nothing Then
            ' Cleanup runs before the reference is dropped. Once amplReader is Nothing, a new
            ' reader must be assigned before it is used again.
            amplReader.Cleanup()
            amplReader = Nothing
        End If
    End Sub

	'Shape analysis ranges for C++ AMPL Shape
	Public Structure AlgShapeRangeStruct
		Dim onl As IntBoundStruct
		Dim ol As IntBoundStruct
		Dim cnlgen As IntBoundStruct
		Dim cnlnet As IntBoundStruct
		Dim clinnet As IntBoundStruct
		Dim clingen As IntBoundStruct
	End Structure

End Module
