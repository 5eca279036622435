' Client proxy that calls a SOAP web service with two operations, one that sends a string and one
' that returns a string. Each operation has a blocking method and a Begin/End pair, and the
' IAsyncResult from a Begin call must be passed to the matching End call. The base class
' serializes each argument array into a wrapped literal SOAP message.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Recipe_16_7.localhost
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SessionTestSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class SessionTest
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Callers may replace Url after construction to reach another server.
            Me.Url = "http://localhost/GalvaTiaWebServices/Rezept16-7.asmx"
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SetString", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetString(ByVal data As String)
            Me.Invoke("SetString", New Object() {data})
        End Sub
        
        Public Function BeginSetString(ByVal data As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Returns at once; the callback runs when the reply arrives, with asyncState carried
            ' in the IAsyncResult.
            Return Me.BeginInvoke("SetString", New Object() {data}, callback, asyncState)
        End Function
        
        Public Sub EndSetString(ByVal asyncResult As System.IAsyncResult)
            ' Blocks until the call finishes and rethrows any fault it raised.
            Me.EndInvoke(asyncResult)
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetString", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetString() As String
            Dim results() As Object = Me.Invoke("GetString", New Object(-1) {})
            ' The reply's parts come back as an array, and the first element holds the returned
            ' string.
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGetString(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetString", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndGetString(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Unpacks the reply exactly as GetString does.
            Return CType(results(0),String)
        End Function
    End Class
End Namespace
