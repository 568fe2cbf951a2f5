''' <summary>
''' データ確認 window. Form1 sets the columns and rows of ListView1 itself before showing it.
''' </summary>
Public Class ObjectMonitor

End Class
