Public Class frmPrintDialog

    ''' <summary>
    ''' Prints the document shown in the preview to the default printer. Under Mono the preview
    ''' leaves its own print controller on the document, so a printing one is set first.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        PrintPreviewControl1.Document.PrintController = New PagePrintController
        PrintPreviewControl1.Document.Print()

    End Sub

    ''' <summary>
    ''' The standard controller. Under Mono, libgdiplus places printed text in points while the page
    ''' is laid out in hundredths of an inch, so there each page is set to points scaled by 72 / 100.
    ''' </summary>
    Private Class PagePrintController
        Inherits System.Drawing.Printing.StandardPrintController

        Public Overrides Function OnStartPage(ByVal document As System.Drawing.Printing.PrintDocument, ByVal e As System.Drawing.Printing.PrintPageEventArgs) As System.Drawing.Graphics
            OnStartPage = MyBase.OnStartPage(document, e)
            If Type.GetType("Mono.Runtime") IsNot Nothing Then
                OnStartPage.PageUnit = System.Drawing.GraphicsUnit.Point
                OnStartPage.ScaleTransform(0.72, 0.72)
            End If
        End Function
    End Class
End Class
