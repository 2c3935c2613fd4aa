' Stand-in for QuickBooks' request processor (QBXMLRP2Lib). QuickBooksBO only declares a
' variable of this type and calls no member, so the class is empty.
Public Class RequestProcessor2
End Class
