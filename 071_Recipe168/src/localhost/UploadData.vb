' Sends a file name and its bytes to a SOAP web service operation, with the byte array carried as
' base64 text in the message body. UploadFile blocks until the call finishes. BeginUploadFile
' starts the same call without waiting. Its IAsyncResult must then be handed to EndUploadFile to
' finish the call.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace localhost
    
    <System.Web.Services.WebServiceBindingAttribute(Name:="UploadDataSoap", [Namespace]:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UploadData
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Default endpoint only; callers may assign Url before any call.
            Me.Url = "http://localhost/GalvaTiaWebServices/Rezept16-8.asmx"
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UploadFile", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UploadFile(ByVal originalName As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal buffer() As Byte)
            ' Invoke finds the SOAP metadata through the method named "UploadFile", so the
            ' arguments must stay in this parameter order.
            Me.Invoke("UploadFile", New Object() {originalName, buffer})
        End Sub
        
        Public Function BeginUploadFile(ByVal originalName As String, ByVal buffer() As Byte, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Reuses UploadFile's attribute metadata by name; the callback runs when the response
            ' arrives.
            Return Me.BeginInvoke("UploadFile", New Object() {originalName, buffer}, callback, asyncState)
        End Function
        
        Public Sub EndUploadFile(ByVal asyncResult As System.IAsyncResult)
            ' Any SOAP fault or transport error from the asynchronous call surfaces here as an
            ' exception.
            Me.EndInvoke(asyncResult)
        End Sub
    End Class
End Namespace
