' Client proxy that calls a SOAP web service over HTTP to learn which user identity the server
' reports. Each of its two operations is exposed as a blocking call and as a Begin/End
' asynchronous pair. Every method hands the operation name and an empty argument array to the
' inherited SoapHttpClientProtocol, which serializes a document/literal wrapped request. The first
' element of the returned object array is then cast to String.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace localhost
    
    ''' <summary>
    ''' The binding name here is the one the SoapDocumentMethod attributes below are declared
    ''' against.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="AuthenticationTestSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class AuthenticationTest
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Sub New()
            MyBase.New
            ' Default endpoint on the local machine; assign Url again before calling to reach
            ' another server.
            Me.Url = "http://localhost/GalvaTiaWebServices/Secured/Rezept16-6.asmx"
        End Sub
        
        <System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetCurrentUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCurrentUser() As String
            ' New Object(-1) {} is a zero-length array because the operation takes no parameters;
            ' the reply's return value comes back at index 0.
            Dim results() As Object = Me.Invoke("GetCurrentUser", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Function BeginGetCurrentUser(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Pass the returned IAsyncResult to EndGetCurrentUser to obtain the string; callback
            ' and asyncState go unchanged to the base class.
            Return Me.BeginInvoke("GetCurrentUser", New Object(-1) {}, callback, asyncState)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Function EndGetCurrentUser(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke waits for the reply if it has not yet arrived, so calling it right after
            ' Begin blocks like the synchronous method.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute(),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetIISUser", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetIISUser() As String
            ' Same pattern as GetCurrentUser, differing only in the SOAP action and operation
            ' name.
            Dim results() As Object = Me.Invoke("GetIISUser", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Function BeginGetIISUser(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetIISUser", New Object(-1) {}, callback, asyncState)
        End Function
        
        <System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Function EndGetIISUser(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
    End Class
End Namespace
