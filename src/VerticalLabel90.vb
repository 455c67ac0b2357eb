Namespace Global.VerticalLabel90
    ''' <summary>
    ''' A label that shows its Text turned 90 degrees, reading downwards like the escapement 2700
    ''' of the GDI peak labels, and sizes itself to that text.
    ''' </summary>
    Public Class VerticalLabel90
        Inherits System.Windows.Forms.Label

        Public Sub New()
            MyBase.AutoSize = False
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            FitText()
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            FitText()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            FitText()
        End Sub

        ' The text runs down the label, so its length sets the height and its line height the width.
        Private Sub FitText()
            Dim TextSize As Size = TextRenderer.MeasureText(Text, Font)
            Size = New Size(TextSize.Height, Math.Max(TextSize.Width, TextSize.Height))
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.Clear(BackColor)
            e.Graphics.TranslateTransform(Width, 0)
            e.Graphics.RotateTransform(90)
            Using TextBrush As New SolidBrush(ForeColor)
                e.Graphics.DrawString(Text, Font, TextBrush, 0, 0)
            End Using
        End Sub
    End Class
End Namespace
