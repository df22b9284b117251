Imports System.Linq
Imports System.Text.RegularExpressions

''' <summary>The help file that Help > Content, F1 and the Help buttons open.</summary>
Public Class HelpTests
	''' <summary>
	''' Mprobe.chm beside the program holds the contents page and every topic html/mpro*.htm that the
	''' program's sources name (a compiled help file keeps its file names as plain text).
	''' </summary>
	<Fact>
	Public Sub HelpFileHoldsEveryTopicTheCodeNames()
		Dim root As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
		Do Until Directory.Exists(Path.Combine(root.FullName, "002_MProbe"))
			root = root.Parent
		Loop
		Dim topics = Directory.GetFiles(Path.Combine(root.FullName, "002_MProbe", "src"), "*.vb") _
			.SelectMany(Function(f) Regex.Matches(File.ReadAllText(f), "html/mpro\w+\.htm").Cast(Of Match)()) _
			.Select(Function(m) m.Value).Distinct().ToList()
		Dim chm As String = Text.Encoding.GetEncoding("iso-8859-1").GetString(File.ReadAllBytes(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Mprobe.chm")))
		Assert.Equal(15, topics.Count)
		Assert.Contains("/html/contents.htm", chm)
		Assert.All(topics, Sub(t) Assert.Contains("/" & t, chm))
	End Sub
End Class
