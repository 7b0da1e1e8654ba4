''' <summary>
''' The report viewer dialog: the bill and report screens of both programs put a report into crvbill and show
''' this form modally.
''' </summary>
Public Class PrintBill

End Class
