''' <summary>
''' The exception every Cyvonia library throws, catches and logs. Log reports it through
''' Diagnostics.SendMessageToLogIT.
''' </summary>
Public Class BMException
    Inherits Exception

    Public Enum exType
        LikelyBug
        Application
        CriticalServerError
        OperationFailed
        MissingConfig
        InitFailure
    End Enum

    Private _type As exType
    Private _application As String
    Private _debugInfo As String
    Private _jobNumber As String
    Private _userNumber As Integer
    Private _customer As String
    Private _datashare As String

    Public Sub New(ByVal type As exType, ByVal application As String, ByVal message As String, ByVal debugInfo As String, _
            Optional ByVal jobNumber As String = "", Optional ByVal userNumber As Integer = 0, _
            Optional ByVal customer As String = "", Optional ByVal datashare As String = "")
        MyBase.New(message)
        _type = type
        _application = application
        _debugInfo = debugInfo
        _jobNumber = jobNumber
        _userNumber = userNumber
        _customer = customer
        _datashare = datashare
    End Sub

    ''' <summary>
    ''' Sends this exception to the log queue. The customer and datashare, when given, follow the
    ''' debug information.
    ''' </summary>
    Public Sub Log()
        Dim extended As String = _debugInfo
        If _customer <> "" Or _datashare <> "" Then
            extended &= " Customer Number: " & _customer & " Datashare Number: " & _datashare
        End If
        Diagnostics.SendMessageToLogIT(New ErrorInfo(System.Net.Dns.GetHostName(), _application, Me.Source, _type, Me.Message, extended, _jobNumber, _userNumber))
    End Sub
End Class
