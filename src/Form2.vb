''' <summary>
''' Lets the user edit seven labels on Form5: loading copies each label's text and visibility into a
''' text box and check box, and the command button writes them back before closing.
''' </summary>
Friend Class Form2
    ''' <summary>
    ''' Entries 0 to 6 pair with Form5.Label14A of the same index.
    ''' </summary>
    Public TextBox1A(6) As TextBox
    Private CheckBox1A(6) As CheckBox
    Private Sub Command1_Click( _
            ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
            Handles Command1.Click
        'close after updating
        For J As Short = 0 To 6
            Form5.Label14A(J).Text = TextBox1A(J).Text
            ' An unchecked box hides the label, even when it has text.
            If CheckBox1A(J).CheckState = System.Windows.Forms.CheckState.Checked Then
                Form5.Label14A(J).Visible = True
            Else
                Form5.Label14A(J).Visible = False
            End If
        Next J
        Me.Close()
    End Sub

    Private Sub Form2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        For I As Integer = 0 To 6
            ' These placeholders are replaced just below by the designer's controls.
            TextBox1A(I) = New TextBox
            CheckBox1A(I) = New CheckBox
        Next
        TextBox1A(0) = TextBox1_0
        TextBox1A(1) = TextBox1_1
        TextBox1A(2) = TextBox1_2
        TextBox1A(3) = TextBox1_3
        TextBox1A(4) = TextBox1_4
        TextBox1A(5) = TextBox1_5
        TextBox1A(6) = TextBox1_6

        CheckBox1A(0) = CheckBox1_0
        CheckBox1A(1) = CheckBox1_1
        CheckBox1A(2) = CheckBox1_2
        CheckBox1A(3) = CheckBox1_3
        CheckBox1A(4) = CheckBox1_4
        CheckBox1A(5) = CheckBox1_5
        CheckBox1A(6) = CheckBox1_6

        For I As Integer = 0 To 6
            TextBox1A(I).Text = Form5.Label14A(I).Text
            CheckBox1A(I).Checked = Form5.Label14A(I).Visible

        Next


    End Sub
End Class
