' Serializable request holding a file path, customer, datashare, user and list description;
' ToString joins them with semicolons in that order.
Option Strict On
Option Explicit On 

<System.Serializable()> _
Public Class SplListRequest
    Public QFilePath As String
    Public QCustomerNo As String
    Public QDatashareNo As String
    Public QUserID As String
    Public QListDesc As String
    Public Overrides Function ToString() As String
        Return QFilePath & ";" & QCustomerNo & ";" & QDatashareNo & ";" & QUserID & ";" & QListDesc
    End Function
End Class
