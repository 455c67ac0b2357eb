' A dialog that sets the plotted x-axis range in Kayser or micrometer units and hands it to Form5
' through shared variables. Apply orders the two limits and clamps them to the original data
' range. It then widens the range to a ratio of at least 1.1 if the user agrees, and snaps each
' limit to a point of Xir. It stores the index and both unit forms of each limit, sets ScChg and
' redraws through Form5.GraphIr4Bas. The option buttons convert the text between units with
' 10000/x, and OpSel and ErrSelNot keep those conversions in step.
Option Strict Off
Option Explicit On

Friend Class FormLimits
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Unit the text boxes currently hold, 1 for Kayser and 2 for micrometers, so a conversion runs
	''' only on a real switch.
	''' </summary>
	Dim OpSel As Short
	''' <summary>
	''' While True, the option handlers skip conversion, so Load and error reverts can set a button
	''' without converting the text again.
	''' </summary>
	Dim ErrSelNot As Boolean
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		
		Dim II As Short
		
		Dim MSGX As String
		Dim MsgResult As Object
		Dim TSt1, TSt2, TStLast As String
		
		TSt1 = Text1.Text
		TSt2 = Text2.Text
		
		' Non-numeric text makes CDbl fail, and so does an index too large for Short; both jump to
		' Control, which restores the text typed before any swap.
		On Error GoTo Control
		
		If Option1.Checked Then
			TSt1 = Text1.Text
			TSt2 = Text2.Text
			
			' In Kayser the first limit must be the larger, because the range starts at
			' InicHcmOrig and runs down toward FinHcmOrig.
			If CDbl(Text1.Text) < CDbl(Text2.Text) Then
				TStLast = Text1.Text
				Text1.Text = Text2.Text
				Text2.Text = TStLast
			End If
			
			If CDbl(Text1.Text) > InicHcmOrig Then
				Text1.Text = CStr(InicHcmOrig)
			End If
			
			If CDbl(Text2.Text) < FinHcmOrig Then
				Text2.Text = CStr(FinHcmOrig)
			End If
			
			
			' Example: 4000 and 3800 give a ratio of 1.053; on Yes the second limit becomes
			' 4000/1.1 ≈ 3636.4.
			If CDbl(Text1.Text) / CDbl(Text2.Text) < 1.1 Then
				MSGX = "Cannot calculate because the range" & vbCrLf & "is too short." & vbCrLf & "May I enlarge it for you?"
				
				MsgResult = MsgBox(MSGX, MsgBoxStyle.YesNo, "Too Short Range")
				If MsgResult = MsgBoxResult.No Then Exit Sub
				
				Text2.Text = CStr(CDbl(Text1.Text) / 1.1)
				If CDbl(Text2.Text) < FinHcmOrig Then
					Text2.Text = CStr(FinHcmOrig)
					Text1.Text = CStr(1.1 * CDbl(Text1.Text))
				End If
			End If
			
			
			InicHcm = CDbl(Text1.Text)
			' Index from the range start in StepHO steps, 1-based. With InicHcmOrig 4000 and
			' StepHO 2, the value 3636.4 gives 1 + round(181.8) = 183, and the limit becomes
			' Xir(183).
			II = 1 + CShort(System.Math.Round(System.Math.Abs((InicHcmOrig - InicHcm) / StepHO)))
			InicHcm = Xir(II)
			InicN = II
			InicHmu = 10000 / InicHcm
			
			FinHcm = CDbl(Text2.Text)
			
			II = 1 + CShort(System.Math.Round(System.Math.Abs((InicHcmOrig - FinHcm) / StepHO)))
			FinHcm = Xir(II)
			FinN = II
			FinHmu = 10000 / FinHcm
			
		ElseIf Option2.Checked Then 
			TSt1 = Text1.Text
			TSt2 = Text2.Text
			
			' In micrometers the order flips, because the smaller micrometer value is the larger
			' Kayser value.
			If CDbl(Text1.Text) > CDbl(Text2.Text) Then
				TStLast = Text1.Text
				Text1.Text = Text2.Text
				Text2.Text = TStLast
			End If
			
			If CDbl(Text1.Text) < InicHmuOrig Then
				Text1.Text = CStr(InicHmuOrig)
			End If
			
			If CDbl(Text2.Text) > FinHmuOrig Then
				Text2.Text = CStr(FinHmuOrig)
			End If
			 
			If CDbl(Text2.Text) / CDbl(Text1.Text) < 1.1 Then
				MSGX = "Cannot calculate because the range" & vbCrLf & "is too short." & vbCrLf & "May I enlarge it for you?"
				
				MsgResult = MsgBox(MSGX, MsgBoxStyle.YesNo, "Too Short Range")
				If MsgResult = MsgBoxResult.No Then Exit Sub
				
				Text2.Text = CStr(CDbl(Text1.Text) * 1.1)
				If CDbl(Text2.Text) > FinHmuOrig Then
					Text2.Text = CStr(FinHmuOrig)
					Text1.Text = CStr(CDbl(Text1.Text) / 1.1)
				End If
			End If
			
			
			
			' Converted back to Kayser so that the same index lookup is used, for example 2.5 µm →
			' 10000/2.5 = 4000.
			InicHcm = 10000 / CDbl(Text1.Text)
			II = 1 + CShort(System.Math.Round(System.Math.Abs((InicHcmOrig - InicHcm) / StepHO)))
			InicHcm = Xir(II)
			InicN = II
			InicHmu = 10000 / InicHcm
			
			FinHcm = 10000 / CDbl(Text2.Text)
			II = 1 + CShort(System.Math.Round(System.Math.Abs((InicHcmOrig - FinHcm) / StepHO)))
			FinHcm = Xir(II)
			FinN = II
			FinHmu = 10000 / FinHcm
		End If
		
		' ScChg tells Form5 the scale changed before the redraw.
		ScChg = True
		Form5.GraphIr4Bas()
		Close()
		
		Exit Sub
		
' The fields get back their text from before Apply, and the form stays open for correction.
Control: 
		Text1.Text = TSt1
		Text2.Text = TSt2
		MSGX = "It seems that there is something wrong" & vbCrLf & "with the limits you have entered." & vbCrLf & vbCrLf & "Please check."
		
		MsgBox(MSGX, MsgBoxStyle.Critical, "Error!")
		
	End Sub
	

	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Close()
	End Sub
	
	''' <summary>
	''' Restores the full original range, from index 1 to LendadIr, without reading the text boxes.
	''' </summary>
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		InicHcm = InicHcmOrig
		InicN = 1
		FinHcm = FinHcmOrig
		FinN = LendadIr
		InicHmu = InicHmuOrig
		FinHmu = FinHmuOrig
		ScChg = True
		Form5.GraphIr4Bas()
		Close()
	End Sub
	
	
	Private Sub FormLimits_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' Checking a button here raises CheckedChanged, and the flag stops that from converting
		' the values just loaded.
		ErrSelNot = True
		
		If XScale = 0 Then ' Kaysers
			Option1.Checked = True
			Text1.Text = CStr(InicHcm)
			Text2.Text = CStr(FinHcm)
			OpSel = 1
		Else ' Micrometers
			Option2.Checked = True
			Text1.Text = CStr(Arr(InicHmu, 2))
			Text2.Text = CStr(Arr(FinHmu, 2))
			OpSel = 2
		End If
		
		Text1.SelectionStart = 0
		Text1.SelectionLength = Len(Text1.Text)
		
		ErrSelNot = False
		
	End Sub
	
	
	Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
		
		' CheckedChanged fires for the button losing its check too; only the newly checked one
		' acts.
		If eventSender.Checked Then
			
			If ErrSelNot Then Exit Sub
			
			Dim VSt1, VSt2, MSGX As String
			
			VSt1 = Text1.Text
			VSt2 = Text2.Text
			
			On Error GoTo Control
			
			If OpSel = 2 Then
				OpSel = 1
				Text1.Text = CStr(10000 / CDbl(Text1.Text))
				Text2.Text = CStr(10000 / CDbl(Text2.Text))
			End If
			Exit Sub
' A failed conversion puts back the old text and re-checks the other button with the flag set, so
' no second conversion runs.
Control: 
			Text1.Text = VSt1
			Text2.Text = VSt2
			OpSel = 2
			ErrSelNot = True
			Option2.Checked = True
			ErrSelNot = False
			MSGX = "It seems that there is something wrong" & vbCrLf & "with the limits you have entered." & vbCrLf & vbCrLf & "Please check."
			
			MsgBox(MSGX, MsgBoxStyle.Critical, "Error!")
		End If
	End Sub
	
	Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
		
		If eventSender.Checked Then
			
			If ErrSelNot Then Exit Sub
			
			Dim VSt1, VSt2, MSGX As String
			
			VSt1 = Text1.Text
			VSt2 = Text2.Text
			
			On Error GoTo Control
			
			If OpSel = 1 Then
				OpSel = 2
				Text1.Text = CStr(10000 / CDbl(Text1.Text))
				Text2.Text = CStr(10000 / CDbl(Text2.Text))
			End If
			Exit Sub
Control: 
			Text1.Text = VSt1
			Text2.Text = VSt2
			OpSel = 1
			ErrSelNot = True
			Option1.Checked = True
			ErrSelNot = False
			MSGX = "It seems that there is something wrong" & vbCrLf & "with the limits you have entered." & vbCrLf & vbCrLf & "Please check."
			
			MsgBox(MSGX, MsgBoxStyle.Critical, "Error!")
		End If
	End Sub
	
	Private Sub Text1_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		' Enter moves to the second limit with its text selected, ready to overwrite.
		If KeyAscii = 13 Then
			Text2.SelectionStart = 0
			Text2.SelectionLength = Len(Text2.Text)
			Text2.Focus()
		End If

		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub Text2_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		' Enter in the second limit applies the range, just as the Apply button does.
		If KeyAscii = 13 Then
			Command1_Click(Command1, New System.EventArgs())
		End If

		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
End Class
