' Acts as a client-side SOAP proxy for a web service with two operations, SetString and GetString.
' Each operation has a blocking call and a Begin/End pair for asynchronous use. All of them go
' through the inherited Invoke, BeginInvoke and EndInvoke, which send document/literal wrapped
' messages to the Url set in the constructor.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Recipe_16_7.localhost

    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Web.Services.WebServiceBindingAttribute(Name:="SessionTestSoap", [Namespace]:="http://tempuri.org/")> _
    Public Class SessionTest
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Public Sub New()
            MyBase.New()
            ' Callers can reassign Url before any call to reach another host.
            Me.Url = "http://localhost/GalvaTiaWebServices/Rezept16-7.asmx"
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SetString", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Sub SetString(ByVal data As String)
            ' Invoke finds the method by this name and reads its SOAP attribute, so the name must
            ' match a method on this class.
            Me.Invoke("SetString", New Object() {data})
        End Sub

        Public Function BeginSetString(ByVal data As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SetString", New Object() {data}, callback, asyncState)
        End Function

        Public Sub EndSetString(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetString", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetString() As String
            ' New Object(-1) {} is an empty argument array because GetString takes no parameters;
            ' the return value comes back as element 0.
            Dim results() As Object = Me.Invoke("GetString", New Object(-1) {})
            Return CType(results(0), String)
        End Function

        Public Function BeginGetString(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetString", New Object(-1) {}, callback, asyncState)
        End Function

        Public Function EndGetString(ByVal asyncResult As System.IAsyncResult) As String
            ' Pass the IAsyncResult from BeginGetString; EndInvoke waits for completion if needed
            ' and rethrows any fault from the call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function
    End Class
End Namespace
