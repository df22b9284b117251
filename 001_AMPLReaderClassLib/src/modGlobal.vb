''' <summary>
''' Module-level state shared by every AmplReader instance. Init clears ModelLoaded and overwrites
''' MyPath and stubPath.
''' </summary>
Friend Module modGlobal
    Public Const VersionNumber As String = "0.1"
    Public Const VersionDate As String = "March  13, 2003"

    'data file folder
    Public DataPath As String

    'model files folder
    Public ModelPath As String

    'path where amplmdl.exe will be loaded from
    Public MyPath As String

    'path where ampl.exe is
    Public AMPLPath As String


    'the relative path (and name) of the model
    Public stubPath As String

    'if is true then the strucre of the model is set
    Public ModelLoaded As Boolean


End Module
