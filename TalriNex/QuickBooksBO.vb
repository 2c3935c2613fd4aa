' Private method declares a QBXMLRP2Lib RequestProcessor2 variable beside a late-bound Object
' variable.
Imports QBXMLRP2Lib
Public Class QuickBooksBO

    Private Sub DeclareRequestProcessor()
        Dim requestObject As Object
        Dim requestProcessor As RequestProcessor2
    End Sub

End Class
