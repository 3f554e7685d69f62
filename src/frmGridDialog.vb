''' <summary>
''' A read-only grid with a Close button: the amortization schedule, the co-makers and the credit
''' statement each fill it when they open.
''' </summary>
Public Class frmGridDialog
End Class
