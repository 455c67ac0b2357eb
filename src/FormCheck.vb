''' <summary>
''' Shows the peak tops and the collected peaks that Form5.FindPeakTops writes into DataGridView1
''' (Module2.DG1).
''' </summary>
Public Class FormCheck
End Class
