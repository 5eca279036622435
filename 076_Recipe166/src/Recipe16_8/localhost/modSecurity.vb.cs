/*
 * Wraps one remote SOAP operation that uploads a file name together with its bytes, sent as base64
 * in a literal, wrapped document message. Callers use either the blocking UploadFile or the
 * BeginUploadFile and EndUploadFile pair.
 */
using Microsoft.VisualBasic; using System; using System.Collections; using System.ComponentModel; using System.Diagnostics; using System.Xml.Serialization; using System.Web.Services;
using System.Web.Services.Protocols;

namespace Recipe16_8.localhost
{
	[System.Web.Services.WebServiceBindingAttribute(Name="UploadDataSoap",Namespace="http://tempuri.org/")]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	public class UploadData : System.Web.Services.Protocols.SoapHttpClientProtocol
	{
		
		public UploadData()
		{
			// Sets the default endpoint; callers can reassign Url before any call to target
			// another server.
			this.Url = "http://localhost/GalvaTiaWebServices/Rezept16-8.asmx";
		}
		
		[System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UploadFile", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Wrapped, RequestNamespace="http://tempuri.org/", ResponseNamespace="http://tempuri.org/")]
		public void UploadFile(string originalName, [System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")] byte[] buffer)
		{
			// The argument order must match the operation's parameters, since the base class
			// serializes them positionally into the request.
			this.Invoke("UploadFile", new object[] {
						originalName,
						buffer});
		}

		public System.IAsyncResult BeginUploadFile(string originalName, byte[] buffer, System.AsyncCallback callback, object asyncState)
		{
			// Starts the same request without blocking and passes the callback and state through
			// unchanged.
			return this.BeginInvoke("UploadFile", new object[] {
						originalName,
						buffer}, callback, asyncState);
		}
		
		public void EndUploadFile(System.IAsyncResult asyncResult)
		{
			// Waits for the call started by BeginUploadFile to finish and rethrows any fault it
			// produced.
			this.EndInvoke(asyncResult);
		}
	}
}
