' Shows the program's license agreement as a read-only-style text window inside the main MDI
' window. A shared DefInstance property lazily creates one form instance and builds a new one
' after the old one is disposed. The constructor records itself as that default instance when
' DefInstance is creating it, or when this form type holds the entry point. It then attaches to
' the main form as an MDI child. On Load the form takes the main form's icon, sets its size from
' twips and fills Text1 with the agreement built by string concatenation.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6.Support
Partial Friend Class frmLicense
	Public Sub New()
		MyBase.New()
		' Only an instance built while no default exists can become the default; instances created
		' later with New are ordinary, separate windows.
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				' The DefInstance getter raises m_InitializingDefInstance just before calling New,
				' so the instance under construction is stored here at once.
				m_vb6FormDefInstance = Me
			Else
				' EntryPoint is Nothing when the executing assembly has no entry point, so reading
				' DeclaringType would throw; the empty Catch swallows that and leaves no default
				' instance set.
				Try 
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
        ' WinForms throws ArgumentException if the assigned parent is not an MDI container, so the
        ' main form's default instance must have IsMdiContainer set before any license form is
        ' created.
        Me.MdiParent = frmMain.DefInstance
	End Sub

	'Upgrade support
	Private Shared m_vb6FormDefInstance As frmLicense
	''' <summary>
	''' True only while DefInstance is running New, which tells the constructor to register itself
	''' without the entry-point check.
	''' </summary>
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' Callers use this single shared instance so that repeated requests show the same window
	''' rather than stacking copies.
	''' </summary>
	Public Shared Property DefInstance() As frmLicense
		Get
			' A form shown modelessly is disposed when closed, so the IsDisposed test makes the
			' next access build a fresh form instead of returning an unusable one.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmLicense()
				m_InitializingDefInstance = False
			End If
			' Assigning to the property name sets the Get's return value, in the VB6 style.
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmLicense)
			' Setting Nothing, or a disposed form, makes the next Get build a new instance.
			m_vb6FormDefInstance = Value
		End Set
	End Property

    ''' <summary>
    ''' Reactivating a minimized child restores it to Normal so the agreement text is visible again
    ''' instead of staying an icon in the MDI area.
    ''' </summary>
    Private Sub frmLicense_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        If Me.WindowState = System.Windows.Forms.FormWindowState.Minimized Then Me.WindowState = System.Windows.Forms.FormWindowState.Normal
    End Sub

    Private Sub frmLicense_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim line As String
        Dim licensestring As String

        ' Reuses the main form's icon so the child window matches it; this also goes through the
        ' main form's default instance.
        Me.Icon = frmMain.DefInstance.Icon
        ' VB6 sizes were in twips; at 96 DPI there are 15 twips per pixel, so 7050 twips becomes
        ' 470 pixels high and 8460 becomes 564 pixels wide, outer size including borders.
        Me.Height = VB6.TwipsToPixelsY(7050)
        Me.Width = VB6.TwipsToPixelsX(8460)

        ' CR LF is the line break a multiline Windows TextBox shows as a new line; a lone LF would
        ' not start a new line there.
        line = vbCrLf
        ' Appending " " followed by another break gives a visually blank line between sections;
        ' each later statement appends one display line to the growing string.
        licensestring = "LICENSE AGREEMENT for the STUDENT/DEMO VERSION of MProbe" & line & " " & line
        licensestring = licensestring & "YOU SHOULD CAREFULLY READ THE FOLLOWING TERMS AND CONDITIONS" & line
        licensestring = licensestring & "BEFORE YOU ACCESS THIS PROGRAM.  " & line & " " & line
        licensestring = licensestring & "1. Supplier provides this program and licenses its use worldwide." & line
        licensestring = licensestring & "   You, the User, assume all responsibility for the selection of" & line
        licensestring = licensestring & "   the program to achieve your intended results and for the" & line
        licensestring = licensestring & "   installation, use and results obtained from the program." & line & " " & line
        ' An empty string between two breaks gives the same blank line as the " " form used
        ' elsewhere.
        licensestring = licensestring & "2. As User, you may:" & line & "" & line
        licensestring = licensestring & "   i. modify the program or merge it into another program, or both" & line
        licensestring = licensestring & "      for your use (any portion of this program merged into another" & line
        licensestring = licensestring & "      program will continue to be subject to the terms and" & line
        licensestring = licensestring & "      conditions of this agreement); and" & line & " " & line
        licensestring = licensestring & "   ii. make copies of the program for distribution to other parties," & line
        licensestring = licensestring & "       provided the other parties agree to accept the terms" & line
        licensestring = licensestring & "       and conditions of this agreement." & line & " " & line
        licensestring = licensestring & "3. The User must reproduce and include the copyright notice on" & line
        licensestring = licensestring & "   any copy, modification or portion merged into another program." & line & " " & line
        licensestring = licensestring & "4. The User must not use, copy, modify or transfer the program," & line
        licensestring = licensestring & "   or copy in whole or in part, except as expressly provided for" & line
        licensestring = licensestring & "   in this license." & line & " " & line
        licensestring = licensestring & "5. This license is effective until terminated.  The User may" & line
        licensestring = licensestring & "   terminate it at any time by destroying the program together" & line
        licensestring = licensestring & "   with all copies in any form.  It will also terminate upon" & line
        licensestring = licensestring & "   conditions set forth elsewhere in this agreement or if the" & line
        licensestring = licensestring & "   User fails to comply with any term or condition of this" & line
        licensestring = licensestring & "   agreement.  The User agrees upon such termination to destroy" & line
        licensestring = licensestring & "   the program together with all copies in any form." & line & " " & line
        licensestring = licensestring & "6. The program is provided 'as is' without warranty of any kind," & line
        licensestring = licensestring & "   either expressed or implied, including, but not limited to the" & line
        licensestring = licensestring & "   implied warranties of merchantability and fitness for a" & line
        licensestring = licensestring & "   particular purpose.  The entire risk as to the quality and" & line
        licensestring = licensestring & "   performance of the program is with the User.  If the program" & line
        licensestring = licensestring & "   proves defective, or in any manner affects the User's other" & line
        licensestring = licensestring & "   software or any information or files or hardware of the User," & line
        licensestring = licensestring & "   the User and not the Supplier assumes the entire responsibility" & line
        licensestring = licensestring & "   and cost of all necessary correction, repair or servicing." & line
        licensestring = licensestring & "   Some jurisdictions do not allow the exclusion of implied" & line
        licensestring = licensestring & "   warranties so the above exclusion may not apply in every" & line
        licensestring = licensestring & "   circumstance.  This warranty gives you specific legal rights" & line
        licensestring = licensestring & "   and you may also have other rights which vary from jurisdiction" & line
        licensestring = licensestring & "   to jurisdiction.  The Supplier does not warrant that the" & line
        licensestring = licensestring & "   functions contained in the program will meet the user's" & line
        licensestring = licensestring & "   requirements or that the operation of the program will be" & line
        licensestring = licensestring & "   uninterrupted or error free." & line & " " & line
        licensestring = licensestring & "7. In no event will the Supplier be liable to the User for any" & line
        licensestring = licensestring & "   damages, including lost profits, lost savings or other" & line
        licensestring = licensestring & "   incidental or consequential damages arising out of the use" & line
        licensestring = licensestring & "   or inability to use the program even if the Supplier has been" & line
        licensestring = licensestring & "   advised of the possibility of these damages, or any claim by" & line
        licensestring = licensestring & "   any other party. Some jurisdictions do not allow the" & line
        licensestring = licensestring & "   limitation of liability for incidental or consequential" & line
        licensestring = licensestring & "   damages so the above limitation or exclusion may not apply." & line & " " & line
        licensestring = licensestring & "8. If this is a license for the student/demo version of this program," & line
        licensestring = licensestring & "   the User accepts that the usage of this program is on a test basis" & line
        licensestring = licensestring & "   and in consideration of non-payment for the use of the" & line
        licensestring = licensestring & "   student/demo version, releases the Supplier from all claims for" & line
        licensestring = licensestring & "   any damage to any other software or hardware used by the User or any" & line
        licensestring = licensestring & "   files or information used or held by the User in any form.  As" & line
        licensestring = licensestring & "   part of this license, the User shall provide the Supplier with" & line
        licensestring = licensestring & "   regular advice of errors, defects, or other problems found with" & line
        ' Two breaks in a row also produce a blank line, here with no space character on it.
        licensestring = licensestring & "   the program." & line & line
        licensestring = licensestring & "9. The User may not sublicense, assign or transfer the license or" & line
        licensestring = licensestring & "   the program except as expressly provided in this agreement." & line
        licensestring = licensestring & "   Any attempt otherwise to sublicense, assign or transfer any of" & line
        licensestring = licensestring & "   the rights, duties, or obligations under this agreement is void." & line & " " & line
        licensestring = licensestring & "10. This agreement will be governed by the laws of the Province of" & line
        licensestring = licensestring & "    Ontario, Canada.  The User acknowledges having read this" & line
        licensestring = licensestring & "    agreement and having understood it and agrees to be bound by" & line
        licensestring = licensestring & "    its terms and conditions.  The User agrees that it is the" & line
        licensestring = licensestring & "    complete and exclusive statement of the agreement between the" & line
        licensestring = licensestring & "    Supplier and the User which supersedes any proposal or prior" & line
        licensestring = licensestring & "    agreement and any other communications between the parties" & line
        licensestring = licensestring & "    relating to this agreement or the program." & line & " " & line
        licensestring = licensestring & "11. The Supplier can be contacted as follows:" & line
        licensestring = licensestring & "   Jane Q. Sample" & line
        licensestring = licensestring & "   Department of Sample Studies" & line
        licensestring = licensestring & "   Sample University" & line
        licensestring = licensestring & "   Sampletown, Province A1A 1A1" & line
        licensestring = licensestring & "   Canada." & line
        licensestring = licensestring & "   email: supplier@mail.example" & line & " " & line
        ' The last line has no trailing break, so the text ends without an extra empty line at the
        ' bottom.
        licensestring = licensestring & "MProbe©    Jane Q. Sample, Sampletown, Canada"

        ' The whole agreement is assigned once per Load, replacing any earlier contents, so
        ' reloading a recreated form does not duplicate the text.
        Text1.Text = licensestring

    End Sub
End Class
