Partial Class frmPointsWorkshop
    Inherits System.Windows.Forms.Form

    Public WithEvents lblPointNotYetDefined As System.Windows.Forms.Label
    Public WithEvents fraPointModeInfo As System.Windows.Forms.GroupBox
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cboSortTypeEdit As System.Windows.Forms.ComboBox
    Public WithEvents cmdSortEdit As System.Windows.Forms.Button
    Public WithEvents cmdUpdateInfoFrame As System.Windows.Forms.Button
    Public WithEvents txtEditPointDescription As System.Windows.Forms.TextBox
    Public WithEvents txtEditPointName As System.Windows.Forms.TextBox
    Public WithEvents cmdDone As System.Windows.Forms.Button
    Public WithEvents cmdReadPtFromFile As System.Windows.Forms.Button
    Public WithEvents cmdUndo As System.Windows.Forms.Button
    Public WithEvents cmdWritePointToFile As System.Windows.Forms.Button
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents fraPointModeEdit As System.Windows.Forms.GroupBox
    Public WithEvents lblNumPoints As System.Windows.Forms.Label
    Public WithEvents lblDescription As System.Windows.Forms.Label
    Public WithEvents lblPointTitle As System.Windows.Forms.Label
    Friend WithEvents fgrdEditPoint As ColumnSelectionDataGrid
End Class
