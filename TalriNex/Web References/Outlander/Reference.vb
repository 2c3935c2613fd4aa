'------------------------------------------------------------------------------
' Web reference proxy for the Cyvonia Outlander sync web service (SOAP 1.1). Its Url is
' My.Settings.TalriNex_Outlander_Sync. Each method returns "" on success or an error message.
'------------------------------------------------------------------------------
Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace Outlander

    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Web.Services.WebServiceBindingAttribute(Name:="SyncSoap", [Namespace]:="http://www.cyvonia.com/Outlander/")> _
    Partial Public Class Sync
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' The Url is read from settings only here, so changing that setting later does not affect
        ''' an instance that already exists.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.Url = Global.TalriNex.My.MySettings.Default.TalriNex_Outlander_Sync
        End Sub

        ''' <summary>
        ''' Wrapped literal style sends each parameter as a child element of a wrapper named after
        ''' the method, in the given namespace. The first string is sent as the SOAPAction header.
        ''' </summary>
        <SoapDocumentMethodAttribute("http://www.cyvonia.com/Outlander/RemoveAllSyncLists", RequestNamespace:="http://www.cyvonia.com/Outlander/", ResponseNamespace:="http://www.cyvonia.com/Outlander/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function RemoveAllSyncLists(ByVal serviceKey As String) As String
            ' Invoke serializes the argument array in parameter order and returns the response
            ' values as an array. Element 0 is always the method's return value.
            Dim results() As Object = Me.Invoke("RemoveAllSyncLists", New Object() {serviceKey})
            Return CType(results(0), String)
        End Function

        <SoapDocumentMethodAttribute("http://www.cyvonia.com/Outlander/UploadContacts", RequestNamespace:="http://www.cyvonia.com/Outlander/", ResponseNamespace:="http://www.cyvonia.com/Outlander/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function UploadContacts(ByVal serviceKey As String, ByVal now As Date, ByVal createSeperateLists As Boolean, ByVal ds As System.Data.DataSet, ByRef numberProcessed As Integer, ByRef inserted As Integer, ByRef updated As Integer) As String
            ' The ByRef counters are also sent in the request, so whatever the caller passes in
            ' goes out with the call.
            Dim results() As Object = Me.Invoke("UploadContacts", New Object() {serviceKey, now, createSeperateLists, ds, numberProcessed, inserted, updated})
            ' The output values follow the return value in the order of the ByRef parameters: 1 is
            ' numberProcessed, 2 is inserted and 3 is updated.
            numberProcessed = CType(results(1), Integer)
            inserted = CType(results(2), Integer)
            updated = CType(results(3), Integer)
            Return CType(results(0), String)
        End Function

        <SoapDocumentMethodAttribute("http://www.cyvonia.com/Outlander/GetJobResults", RequestNamespace:="http://www.cyvonia.com/Outlander/", ResponseNamespace:="http://www.cyvonia.com/Outlander/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function GetJobResults(ByVal serviceKey As String, ByVal now As Date, ByVal maxTransferAmount As Integer, ByRef consumedDS As System.Data.DataSet, ByRef resultDS As System.Data.DataSet, ByRef totalRecords As Integer) As String
            ' consumedDS goes out with the request, so the service receives whatever rows the
            ' caller has added to it since the last call.
            Dim results() As Object = Me.Invoke("GetJobResults", New Object() {serviceKey, now, maxTransferAmount, consumedDS, resultDS, totalRecords})
            ' The returned set replaces the caller's reference. If the response omits it, CType
            ' yields Nothing, and the caller's loop uses Nothing as a test.
            consumedDS = CType(results(1), System.Data.DataSet)
            resultDS = CType(results(2), System.Data.DataSet)
            ' If the response has no count, CType of Nothing to Integer gives 0.
            totalRecords = CType(results(3), Integer)
            Return CType(results(0), String)
        End Function

        <SoapDocumentMethodAttribute("http://www.cyvonia.com/Outlander/DownloadNewAndChangedContacts", RequestNamespace:="http://www.cyvonia.com/Outlander/", ResponseNamespace:="http://www.cyvonia.com/Outlander/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)> _
        Public Function DownloadNewAndChangedContacts(ByVal serviceKey As String, ByVal now As Date, ByVal lastDownloadTime As Date, ByVal maxTransferAmount As Integer, ByRef consumedDS As System.Data.DataSet, ByRef newAndChangedDS As System.Data.DataSet, ByRef totalRecords As Integer) As String
            ' The arguments follow the same pattern as GetJobResults, plus lastDownloadTime, which
            ' sets the start of the range of changes the service returns.
            Dim results() As Object = Me.Invoke("DownloadNewAndChangedContacts", New Object() {serviceKey, now, lastDownloadTime, maxTransferAmount, consumedDS, newAndChangedDS, totalRecords})
            consumedDS = CType(results(1), System.Data.DataSet)
            ' When this is Nothing, the caller reads it as "no more pages".
            newAndChangedDS = CType(results(2), System.Data.DataSet)
            totalRecords = CType(results(3), Integer)
            Return CType(results(0), String)
        End Function
    End Class
End Namespace
