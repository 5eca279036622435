' Calls two parameterless operations on a SOAP web service and returns each one's string result.
' Each operation can be called in two ways. The blocking method sends the request and waits for
' the reply. The Begin and End pair sends the request without waiting, and the End method then
' collects the reply. Every call goes through the SOAP client base class to the Url set in the
' constructor.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Recipe16_6.localhost
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="AuthenticationTestSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class AuthenticationTest
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Callers can assign Url after construction, before any call, to reach another server.
            Me.Url = "http://localhost/GalvaTiaWebServices/Secured/Rezept16-6.asmx"
        End Sub
        
        ''' <summary>
        ''' The SOAP action and the request and response namespaces must match the service, or the
        ''' server rejects the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetCurrentUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCurrentUser() As String
            ' New Object(-1) {} is an empty array, so the request carries no parameters, and
            ' element 0 of the reply holds the returned string.
            Dim results() As Object = Me.Invoke("GetCurrentUser", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGetCurrentUser(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Returns at once, and the IAsyncResult must later be passed to EndGetCurrentUser.
            Return Me.BeginInvoke("GetCurrentUser", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndGetCurrentUser(ByVal asyncResult As System.IAsyncResult) As String
            ' Waits for the reply if it has not yet arrived, and raises any error from the call
            ' here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetIISUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetIISUser() As String
            Dim results() As Object = Me.Invoke("GetIISUser", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGetIISUser(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The asyncState object comes back to the callback through the IAsyncResult.
            Return Me.BeginInvoke("GetIISUser", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndGetIISUser(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
    End Class
    
End Namespace
