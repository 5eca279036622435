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
    ''' A SOAP client proxy for the ticket service. Each method sends its call through
    ''' SoapHttpClientProtocol.Invoke and carries the ticket in the TicketHeaderValue header.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="TicketTestSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class TicketTest
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Login fills this field from its response. Logout sends it and takes it back, and
        ''' DoSomething only sends it, so it stays Nothing until Login has been called.
        ''' </summary>
        Public TicketHeaderValue As TicketHeader
        
        Public Sub New()
            MyBase.New
            ' The address is fixed to localhost; set Url to reach the service on another server.
            Me.Url = "http://localhost/GalvaTiaWebServices/Ticket.asmx"
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("TicketHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Login", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Login(ByVal userName As String, ByVal password As String) As Boolean
            ' Invoke returns the response values in order, so results(0) is the method's return
            ' value.
            Dim results() As Object = Me.Invoke("Login", New Object() {userName, password})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The header goes both ways here, so the ticket the server sends back replaces the one
        ''' held after Logout.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("TicketHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.InOut),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Logout", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub Logout()
            ' New Object(-1) {} is an empty array, because the method takes no parameters.
            Me.Invoke("Logout", New Object(-1) {})
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("TicketHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DoSomething", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DoSomething() As String
            ' The header attribute has no Direction, so the ticket is only sent with this call and
            ' the response leaves it unchanged.
            Dim results() As Object = Me.Invoke("DoSomething", New Object(-1) {})
            Return CType(results(0),String)
        End Function
    End Class
    
    ''' <summary>
    ''' The header element is serialized in the tempuri.org namespace. IsNullable False means no nil
    ''' element is written for it.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://tempuri.org/", IsNullable:=false)>  _
    Public Class TicketHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' A Guid field starts as Guid.Empty until Login's response sets it.
        ''' </summary>
        Public Ticket As System.Guid
    End Class
End Namespace
