' Sorts a stream of doubles into cells with caller-supplied upper limits and keeps a running
' minimum, maximum, count, sum and sum of squares. It reports them either on a chart form or as
' traced text lines. SetupHistogram must run before AcceptDataPoint, because binning reads the
' cell arrays it builds. Init resets only the statistics and not the cell counts. ShowHistogram
' and PrintHistogram both derive the average and standard deviation through GetAvgStdDev, which
' stores them into AvgPts and StdDev.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class Histogram
	Private Const Plinfy As Double = 1.0E+10
	Private Const MyBiggestDouble As Double = 1.0E+300
	Private Const MyFormat As String = "#.#####E+00"
	Public name As String
	Public myTag As Short
	Public myHistForm As frmHistogram
	
	Private MaxSize As Double
	'Cell limits and content
	Private CellUpperLimit() As Double
	Private CellCount() As Integer
	Private myCellsUsed As Integer
	Private AboveLimit As Double
	Private SumOverflow As Short
	Private PointSquaredOverflow As Short

	'The statistics of all the values
	Private MaxPt As Double
	Private MinPt As Double
	Private NumPts As Integer
	Private SumPts As Double
	Private AvgPts As Double
	Private StdDev As Double
	Private PointSquared As Double
	
	
	Public Sub SetupHistogram(ByRef inLimits() As Double, ByRef siz As Integer)
		myCellsUsed = siz
		' ReDim gives myCellsUsed + 1 slots, but only the first myCellsUsed are filled. Binning
		' picks the first limit at or above a point, so cell i covers (limit i-1, limit i] only
		' when the limits ascend.
		ReDim CellUpperLimit(myCellsUsed)
		ReDim CellCount(myCellsUsed)
		Dim i As Integer
		For i = 0 To myCellsUsed - 1
			CellUpperLimit(i) = inLimits(i)
			CellCount(i) = 0
		Next i
	End Sub
	Public Sub Init()
		
		MinPt = Plinfy
		MaxPt = - Plinfy
		NumPts = 0
		SumPts = 0
		PointSquared = 0
		' The placeholder overwrites any name set earlier, so set name after calling Init.
		name = "You forgot to name me"
		AboveLimit = 0
		SumOverflow = 0
		PointSquaredOverflow = 0
	End Sub
	
	Public Sub New()
		MyBase.New()
		Init()
	End Sub
	
	Private Sub Class_Terminate_Renamed()
		CellCount = Nothing
		CellUpperLimit = Nothing
	End Sub
	Public Sub AcceptDataPoint(ByRef Point As Double)
		Dim goOn As Integer
		Dim numCells As Integer
		' The first point sets both min and max whatever the sentinels hold.
		If NumPts = 0 Or Point < MinPt Then MinPt = Point
		If NumPts = 0 Or Point > MaxPt Then MaxPt = Point
		NumPts = NumPts + 1
		'Prevent overflow in sum and sum^2
		If System.Math.Abs(SumPts) > MyBiggestDouble - System.Math.Abs(Point) Then
			SumPts = 0
			SumOverflow = 1
		Else
			SumPts = SumPts + Point
		End If
		If PointSquared > MyBiggestDouble - Point * Point Then
			PointSquared = 0
			PointSquaredOverflow = 1
		Else
			PointSquared = PointSquared + Point * Point
		End If
		goOn = 0
		' With limits {0, 10, 20}, 15 fails 0 and 10 and lands in index 2. 25 matches nothing and
		' is counted in AboveLimit.
		For numCells = 0 To myCellsUsed - 1
			If Point <= CellUpperLimit(numCells) Then
				CellCount(numCells) = CellCount(numCells) + 1
				goOn = 1
				Exit For
			End If
		Next numCells
		If goOn = 0 Then
			AboveLimit = AboveLimit + 1
		End If
	End Sub
	
	Public Function ShowHistogram() As Object
		' Row myCellsUsed holds the above-limit bar. Column 0 is the label and column 1 is the
		' count.
		Dim myData(myCellsUsed, 1) As Object
		Dim i As Integer
		
		' A visible form is only raised. A hidden one is disposed and rebuilt so the chart shows
		' the current counts.
		If myHistForm Is Nothing Then
			myHistForm = New frmHistogram
		ElseIf myHistForm.Visible Then 
			myHistForm.BringToFront()
			Exit Function
		Else
			myHistForm.Dispose()
			myHistForm = New frmHistogram
		End If
		myHistForm.Text = name
		
		With myHistForm.chartHistogram
			For i = 0 To myCellsUsed - 1
				myData(i, 0) = CStr(CellUpperLimit(i))
				myData(i, 1) = CellCount(i)
			Next i
			' This needs at least one cell, or index -1 is read.
			myData(myCellsUsed, 0) = "Above " & CStr(CellUpperLimit(myCellsUsed - 1))
			myData(myCellsUsed, 1) = AboveLimit
			.ChartData = myData
			If myTag = 3 Then .Title._Text = "<=Concave | Convex=>                "
			myHistForm.chartHistogram.Plot.SeriesCollection.Item(1).DataPoints.Item(-1).Brush.FillColor.Set(125, 250, 125)
			.Legend.Location.Visible = False
			.Stacking = True
			.CtlRefresh()
		End With
		' With no points, the statistics show "Error" and GetAvgStdDev is not called, so there is
		' no division by zero.
		If NumPts = 0 Then
			myHistForm.boAvg.Text = "Error"
			myHistForm.boStdDev.Text = "Error"
			myHistForm.boMax.Text = "Error"
			myHistForm.boMin.Text = "Error"
			myHistForm.boNum.Text = 0
		Else
			myHistForm.boMax.Text = VB6.Format(MaxPt, MyFormat)
			myHistForm.boMin.Text = VB6.Format(MinPt, MyFormat)
			myHistForm.boNum.Text = CStr(NumPts)
			myHistForm.boNumMathErrs.Text = CStr(GetMathErrors())
			Call GetAvgStdDev(AvgPts, StdDev)
			myHistForm.boAvg.Text = VB6.Format(AvgPts, MyFormat)
			myHistForm.boStdDev.Text = VB6.Format(StdDev, MyFormat)
		End If
		myHistForm.Show()
		myHistForm.BringToFront()
	End Function
	
	Public Function FirstPositiveCellNum() As Integer
		Dim n As Integer
		For n = 0 To myCellsUsed - 1
			If CellUpperLimit(n) > 0 Then
				Exit For
			End If
		Next n
		' If no limit is positive, the loop ends with n = myCellsUsed, which is the above-limit
		' index.
		FirstPositiveCellNum = n
	End Function
	
	Public Function ReturnCellCount(ByRef CellNum As Integer) As Integer
		' Any index at or past myCellsUsed returns the above-limit count.
		If CellNum < myCellsUsed Then
			ReturnCellCount = CellCount(CellNum)
		Else
			ReturnCellCount = CInt(AboveLimit)
		End If
	End Function
	
	Public Sub PrintHistogram()
		Dim myRows As Integer
		Dim i As Integer
		Dim mystr1 As String
		Dim mystr2 As String
		Dim mystr3 As String
		
		' The row count is fixed at 12 or 10 and does not depend on myCellsUsed.
		If myTag = 3 Then
			myRows = 12
		Else
			myRows = 10
		End If
		
		mystr3 = "Cell number           Cell upper limit           Number of points"
		Call TraceString(mystr3)
		For i = 0 To myRows - 1
			mystr3 = CStr(i + 1)
			mystr2 = Trim(CStr(ShapeHistLimits(i)))
			mystr1 = Trim(CStr(ReturnCellCount(i)))
			Call TraceHistogramLine(mystr3, mystr2, mystr1)
		Next i
		' After the loop, i equals myRows, so this row is labelled myRows + 1 and reads
		' ReturnCellCount(myRows).
		mystr1 = CStr(i + 1)
		mystr2 = "Above upper limit"
		mystr3 = CStr(ReturnCellCount(i))
		Call TraceHistogramLine(mystr1, mystr2, mystr3)
		mystr1 = ""
		Call TraceString(mystr1)
		mystr1 = "Statistics:"
		Call TraceString(mystr1)
		mystr1 = "Number of points: " & CStr(NumPts)
		Call TraceString(mystr1)
		mystr1 = "Maximum:  " & VB6.Format(MaxPt, MyFormat)
		Call TraceString(mystr1)
		mystr1 = "Minimum:  " & VB6.Format(MinPt, MyFormat)
		Call TraceString(mystr1)
		Call GetAvgStdDev(AvgPts, StdDev)
		mystr1 = "Average:  " & VB6.Format(CDbl(AvgPts), MyFormat)
		Call TraceString(mystr1)
		mystr1 = "Standard deviation:  " & VB6.Format(CDbl(StdDev), MyFormat)
		Call TraceString(mystr1)
	End Sub
	
	Public Function ReturnNumPts() As Integer
		ReturnNumPts = NumPts
	End Function
	
	''' <summary>
	''' Results come back through the ByRef arguments. For the points 1, 2 and 3, the sum is 6 and
	''' the sum of squares is 14, giving sqrt((14 - 36/3)/2) = 1. With one point, this gives 0/0.
	''' </summary>
	Public Function GetAvgStdDev(ByRef myAvg As Double, ByRef myStdDev As Double) As Object
		If SumOverflow = 1 Then
			myAvg = Double.NaN
			myStdDev = Double.NaN
		Else
			myAvg = SumPts / NumPts
			If PointSquaredOverflow = 1 Then
				myStdDev = Double.NaN
			Else
				myStdDev = System.Math.Sqrt((PointSquared - SumPts * SumPts / NumPts) / (NumPts - 1))
			End If
		End If
	End Function
End Class
