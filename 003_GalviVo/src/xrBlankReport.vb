''' <summary>
''' Print preview of a strip chart: an empty report that shows the pages drawn by the caller's
''' PrintPage handler.
''' </summary>
Public Class xrBlankReport
    Inherits DevExpress.XtraReports.UI.XtraReport

    Public Sub New(ByVal doc As System.Drawing.Printing.PrintDocument)
        MyBase.New(doc)
    End Sub

End Class
