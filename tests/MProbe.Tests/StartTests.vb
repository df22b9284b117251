''' <summary>
''' Checks the main window's title, its MDI role and the working folder set at load, then the About
''' message, the licence text and that Window &gt; Cascade moves a child window.
''' </summary>
Public Class StartTests

	<Fact>
	Public Sub StartOpensTheMainWindowInTheProgramFolder()
		ProgramThread.Run(Sub()
			Assert.Equal("MProbe 5.0", frmMain.DefInstance.Text)
			Assert.True(frmMain.DefInstance.IsMdiContainer)
			' frmMain_Load made the program folder current, where settings.mpr is read and written
			Assert.Equal(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), CurDir())
		End Sub)
	End Sub

	<Fact>
	Public Sub AboutLicenceAndCascade()
		ProgramThread.Run(Sub()
			' The queued OK answers the About message box, whose text ModalAnswers.Seen then
			' holds.
			ModalAnswers.Queue("OK")
			frmMain.DefInstance.mnuHelpAbout_Click(Nothing, EventArgs.Empty)
			Assert.Contains("MProbe 5.0  November 01, 2003. Student/demo edition.", ModalAnswers.Seen(0))
			frmMain.DefInstance.mnuHelpLicence_Click(Nothing, EventArgs.Empty)
			Assert.Contains("License", frmLicense.DefInstance.Text)
			Assert.NotEmpty(frmLicense.DefInstance.Text1.Text)
			' A known Left of 300 lets the check after Cascade show that the window was moved.
			frmLicense.DefInstance.Left = 300
			frmMain.DefInstance.mnuWindowCascade_Click(Nothing, EventArgs.Empty)
			Assert.NotEqual(300, frmLicense.DefInstance.Left)
			frmLicense.DefInstance.Close()
		End Sub)
	End Sub
End Class
