' Calls a parameterless SOAP web method named DoSomething over HTTP and returns its string result,
' either by blocking or through a Begin/End asynchronous pair that shares the same method name and
' empty argument list.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="Rezept16_11Soap", [Namespace]:="http://tempuri.org/")>  _
Public Class Rezept16_11
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    Public Sub New()
        MyBase.New
        ' Each new instance targets this endpoint, but callers can reassign Url before invoking.
        Me.Url = "http://localhost/GalvaTiaWebServices/Rezept16-11.asmx"
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DoSomething", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function DoSomething() As String
        ' The empty array sends no arguments, and the first element of the returned array holds
        ' the method's return value.
        Dim results() As Object = Me.Invoke("DoSomething", New Object(-1) {})
        Return CType(results(0),String)
    End Function
    
    Public Function BeginDoSomething(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("DoSomething", New Object(-1) {}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Pass the IAsyncResult that BeginDoSomething returned to get that call's string.
    ''' </summary>
    Public Function EndDoSomething(ByVal asyncResult As System.IAsyncResult) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),String)
    End Function
End Class
