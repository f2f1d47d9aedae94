''' <summary>
''' Shows a report: callers set C1PrintPreview.Document and the window title, then Show.
''' </summary>
Public Class frmPrintPreview
End Class
