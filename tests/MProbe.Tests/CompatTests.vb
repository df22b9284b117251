''' <summary>
''' The VB6 Format rule the trace rests on: "@" placeholders right-align a text in their width.
''' </summary>
Public Class CompatTests
	<Fact>
	Public Sub TraceHistogramLineRightAlignsEachTextInItsWidth()
		Dim fileName As String = Path.Combine(TestFiles.Folder, "compattest.trc")
		Dim cell As String = "12", limit As String = "1.5", count As String = New String("x"c, 30)
		File.Delete(fileName)
		ProgramThread.Run(Sub()
			FileOpener(fileName)
			TraceHistogramLine(cell, limit, count)
			CloseTraceFile()
		End Sub)
		' A numeric text is padded as text; a text longer than its width stays whole.
		Assert.Equal("       12", cell)
		Assert.Equal(New String(" "c, 25) & "1.5", limit)
		Assert.Equal(New String("x"c, 30), count)
		' The second print zone starts at column 15.
		Assert.Equal("       12     " & limit & count, File.ReadAllLines(fileName)(0))
	End Sub
End Class
