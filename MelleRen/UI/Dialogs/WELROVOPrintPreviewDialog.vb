Namespace UI.Dialogs
''' <summary>
''' The preview window of the merchant application print-out.
''' </summary>
Friend Class WELROVOPrintPreviewDialog
    Inherits System.Windows.Forms.PrintPreviewDialog

End Class
End Namespace
