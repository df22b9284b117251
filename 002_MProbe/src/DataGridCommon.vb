' Builds data grids over a DataTable, then traces, sorts and copies their contents. SetupDataGrid
' adds one Object column per DataGridRecord and attaches a table style of
' DataGridSelectionColumnStyle columns. TraceDataGrid and CopyDataGrid read the table back through
' a ColumnSelectionDataGrid and share one rule: with no column or row selected, every column or
' row is included. SortDataGrid sorts the table's default view by the single selected column.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Collections

Module DataGridCommon

	Public Sub SetupDataGrid(ByRef MyTable As System.Data.DataTable, ByRef ctrl As System.Windows.Forms.DataGrid, ByRef DataRecords() As modGlobal.DataGridRecord)

		Dim DataColumn As DataGridSelectionColumnStyle
		Dim MyTableStyle As DataGridTableStyle
		Dim myCurrencyMgr As CurrencyManager
        Dim Ind As Integer
        Dim maxInd As Object

        maxInd = DataRecords.Length
		If ctrl Is Nothing Then Exit Sub

        ' Each record's name becomes a column name, so two records with the same name make
        ' DataTable raise a duplicate-name error.
        For Ind = 0 To maxInd - 1
            MyTable.Columns.Add(DataRecords(Ind).name, System.Type.GetType("System.Object"))
        Next Ind

		ctrl.DataSource = MyTable
		myCurrencyMgr = ctrl.BindingContext(MyTable)
		' A table style built from the bound currency manager already holds default column styles
		' for the table's columns, so they are cleared before the custom styles are added.
		MyTableStyle = New DataGridTableStyle(myCurrencyMgr)

		MyTableStyle.GridColumnStyles.Clear()

        For Ind = 0 To maxInd - 1
            ' The column style gets its own index, the record's HiLite value and the grid.
            DataColumn = New DataGridSelectionColumnStyle(Ind, DataRecords(Ind).HiLite, ctrl)
            With DataColumn
                .MappingName = MyTable.Columns(Ind).ColumnName
                .HeaderText = MyTable.Columns(Ind).ColumnName
                ' colWidth is in twips, so at 96 DPI a width of 1440 becomes 96 pixels.
                .Width = VB.Compatibility.VB6.Support.TwipsToPixelsX(DataRecords(Ind).colWidth)
                .Format = DataRecords(Ind).format
            End With
            MyTableStyle.GridColumnStyles.Add(DataColumn)
        Next Ind

		ctrl.TableStyles.Add(MyTableStyle)

	End Sub

	''' <summary>
	''' Writes the grid to the trace as a pipe-separated text table: a heading, a line of column
	''' names, a blank line, then one line per included row.
	''' </summary>
	Public Sub TraceDataGrid(ByRef ctrl As ColumnSelectionDataGrid, ByRef name As String)

		Dim colSelect As ArrayList
		Dim noOfCol As Integer
		Dim noOfRow As Integer
		Dim AllCol As Boolean
		Dim AllRow As Boolean

		AllCol = True
		AllRow = True
        noOfCol = ctrl.DataSource.Columns.Count
        noOfRow = ctrl.DataSource.Rows.Count

		If PreTraceChecksOK = False Then Exit Sub

		'check if all variables to be traced and all records
		colSelect = ctrl.ColSelections
		' Any selected column narrows the output to the selected columns. Likewise, any selected
		' row narrows it to the selected rows.
		If colSelect.Count >= 1 Then AllCol = False
		Dim i, j As Integer
		For i = 0 To noOfRow - 1
			If ctrl.IsSelected(i) = True Then AllRow = False
		Next i

		Dim tmpStr As String = ""

		'Define Headings
		TraceString("")
		TraceString(name)
		TraceString("===============")

		tmpStr = ""
		FormatTrace(tmpStr, ctrl.DataSource.Columns(0).ColumnName)
		' The first two columns are traced whatever is selected, so the table needs at least two
		' columns.
		FormatTrace(tmpStr, ctrl.DataSource.Columns(1).ColumnName)

		'the rest of the columns
        For i = 2 To noOfCol - 1
            If AllCol Or colSelect.Contains(i) Then
                FormatTrace(tmpStr, ctrl.DataSource.Columns(i).ColumnName)
            End If
        Next i

		TraceString(tmpStr)			'the last brings the string from FormatTrace to TraceString
		TraceString("")

        For i = 0 To noOfRow - 1
            If AllRow Or ctrl.IsSelected(i) Then
                ' first column
                tmpStr = ""
                ' Cell values are passed to the String parameter, which Option Strict Off allows.
                FormatTrace(tmpStr, ctrl(i, 0))

                ' second column
                FormatTrace(tmpStr, ctrl(i, 1))

                'the rest of the columns
                For j = 2 To noOfCol - 1
                    If AllCol Or colSelect.Contains(j) Then
                        FormatTrace(tmpStr, ctrl(i, j))
                    End If
                Next j
                ' write the entire string
                TraceString(tmpStr)
            End If
        Next i

	End Sub


	'   +++++++ Format Trace funktion +++++++
	' -------------------------------------------------
	'Columns most be the same
	Private Sub FormatTrace(ByRef tmpStr As String, ByRef addStr As String)

		tmpStr = tmpStr & addStr
		' Text is padded to ten characters. For example, "abc" becomes "abc" plus seven spaces and
		' " | ". Longer text is kept whole.
		If addStr.Length < 10 Then tmpStr = tmpStr & Space(10 - addStr.Length)
		tmpStr = tmpStr & " | "

	End Sub


	' +++++++++ Sort DataGrid funktion ++++++++
	' -----------------------------------------
	Public Sub SortDataGrid(ByRef ctrl As ColumnSelectionDataGrid, ByVal Desc As Boolean)

		Dim colSelect As ArrayList

		colSelect = ctrl.ColSelections

		'Check that only one column is selected
		If colSelect.Count = 0 Then
			MsgBox("No column is selected! Please select a column and try again.", MsgBoxStyle.Exclamation, "Mprobe 5.0")
		ElseIf colSelect.Count > 1 Then
			MsgBox("More than one column is selecetd! Please choose one column and try a gain.", MsgBoxStyle.Exclamation, "Mprobe 5.0")
		Else
			'Sort in descending or ascending order
			Dim j As Integer
			' Scans the column indexes for the one selected index and builds a sort expression
			' such as "Name DESC".
			For j = 0 To ctrl.DataSource.Columns.Count - 1
				If colSelect.Contains(j) Then

					If Desc = True Then
						ctrl.DataSource.DefaultView.Sort = ctrl.DataSource.Columns(j).ColumnName & " DESC"
					Else
						ctrl.DataSource.DefaultView.Sort = ctrl.DataSource.Columns(j).ColumnName & " ASC"
					End If
					Exit For
				End If
			Next j
		End If

	End Sub

	' +++++++++ Copy DataGrid function ++++++++
	' -----------------------------------------
    Public Sub CopyDataGrid()

        Dim colSelect As ArrayList
        Dim noOfCol As Integer
        Dim noOfRow As Integer
        Dim AllCol As Boolean = True
        Dim AllRow As Boolean = True
        Dim i, j As Integer
        Dim DataString As String
        Dim ClipString As DataObject
        Dim grid As ColumnSelectionDataGrid

        ' The focused control of the active MDI child is taken as the grid.
        grid = frmMain.DefInstance.ActiveMdiChild.ActiveControl

        ClipString = New DataObject
        ClipString.SetData(DataFormats.Text, "")

        noOfCol = grid.DataSource.Columns.Count
        noOfRow = grid.DataSource.Rows.Count

        colSelect = grid.ColSelections
        If colSelect.Count >= 1 Then AllCol = False

        For i = 0 To noOfRow - 1
            If grid.IsSelected(i) = True Then AllRow = False
        Next i

        DataString = ""
        For i = 0 To noOfRow - 1
            If AllRow Or grid.IsSelected(i) Then

                ' add the selected elements in this row, separated by commas
                For j = 0 To noOfCol - 1
                    If AllCol Or colSelect.Contains(j) Then
                        ' Every value is followed by ", ", including the last. A row holding 1 and
                        ' 2 gives "1, 2, " and then a line break.
                        DataString = DataString & grid(i, j) & ", "
                    End If
                Next j

                ' end the row with a line break
                DataString = DataString & vbCrLf
                ' The clipboard is rewritten after each included row, so in the end it holds all
                ' included rows.
                ClipString.SetData(DataFormats.Text, DataString)
                Clipboard.SetDataObject(ClipString)

            End If
        Next i

    End Sub

End Module
