' Client proxy for an activation key SOAP web service, exposing one operation that sends a CD key
' and returns a DataSet. The constructor picks the endpoint, and each call can run synchronously
' or as a Begin/End pair through the inherited SOAP client machinery.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace localhost
    
    <System.Web.Services.WebServiceBindingAttribute(Name:="clsActiveKeySoap", [Namespace]:="http://ActivationKeyService/Service1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class clsActiveKey
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            ' The endpoint comes from the app setting keyed by this class's qualified name,
            ' falling back to a fixed local address when that setting is absent.
            Dim urlSetting As String = System.Configuration.ConfigurationSettings.AppSettings("ActAddOnComponent.localhost.clsActiveKey")
            If (Not (urlSetting) Is Nothing) Then
                Me.Url = (urlSetting & "")
            Else
                Me.Url = "http://localhost/ActivationKeyService/ActivationKeyService.asmx"
            End If
        End Sub
        
        ''' <summary>
        ''' Wrapped literal style sends CDKey as a child of an ActiveKeyFile element in the service
        ''' namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ActivationKeyService/Service1/ActiveKeyFile", RequestNamespace:="http://ActivationKeyService/Service1", ResponseNamespace:="http://ActivationKeyService/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ActiveKeyFile(ByVal CDKey As String) As System.Data.DataSet
            ' Invoke posts the serialized key to Url; the reply's first element is the DataSet.
            Dim results() As Object = Me.Invoke("ActiveKeyFile", New Object() {CDKey})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginActiveKeyFile(ByVal CDKey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ActiveKeyFile", New Object() {CDKey}, callback, asyncState)
        End Function
        
        Public Function EndActiveKeyFile(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' Needs the IAsyncResult from BeginActiveKeyFile; blocks until the reply arrives and
            ' rethrows any SOAP fault.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
    End Class
    
End Namespace
