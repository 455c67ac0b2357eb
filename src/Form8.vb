''' <summary>
''' Shows the application's directory path with buttons to copy it to the clipboard and to close.
''' The WndProc override drops non-client double-clicks (&amp;HA3), so title-bar double-clicks never
''' reach default handling.
''' </summary>
Public Class Form8
    Public Const WM_NCLBUTTONDBLCLK As Int32 = &HA3
    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = WM_NCLBUTTONDBLCLK Then
            'Dismiss the double-click
        Else
            MyBase.WndProc(m)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Clipboard.Clear()
        Clipboard.SetText(Label2.Text)
    End Sub

    Private Sub Form8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label2.Text = My.Application.Info.DirectoryPath
    End Sub
End Class
