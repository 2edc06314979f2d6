Imports System.Data.OleDb

Namespace UI.Controls

''' <summary>
''' Base of the editor pages that take payments: fCheckOut hooks IssuePayment and
''' DistributePayment (declared, with their Fire methods, on ctlEditDB) only on pages of this type.
''' </summary>
Friend Class ctlEditPayments
    Inherits ctlEditDB

    Public Sub New(ByVal Conn As OleDbConnection)
        Me.New()
        If Conn IsNot Nothing Then
            _Connection = Nothing
            _Connection = Conn
            bSharedConnection = True
        End If
    End Sub

    Public Sub New()
        MyBase.New()
    End Sub

End Class

End Namespace
