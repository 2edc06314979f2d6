Namespace UI.Components
''' <summary>
''' The print document the Finish page prints the merchant application with; its pages are drawn
''' by the page's PrintPage handler.
''' </summary>
Friend Class WELROVOPrintDocument
    Inherits System.Drawing.Printing.PrintDocument

End Class
End Namespace
