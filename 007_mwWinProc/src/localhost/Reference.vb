' A SOAP client proxy for a remote service that counts, views, stops and starts services by an
' integer index. Each operation comes in three forms: a blocking call through Invoke, and a
' Begin/End pair through BeginInvoke and EndInvoke. The IAsyncResult returned by a Begin method
' must later be passed to the matching End method. Replies are deserialized into Integer, Boolean
' or ServiceClass, which carries a name and a status string. The mobile pages create a new proxy
' per click and use only the blocking calls.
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
    ''' The binding name and namespace here, and the request and response namespaces on each method
    ''' attribute, have to agree with what the service declares, or requests and replies will not
    ''' match.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ProcessServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class ProcessService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The endpoint is fixed at construction, but Url is read on each call, so a caller can
            ' assign another address before calling.
            Me.Url = "http://localhost/wsWinProc/Service1.asmx"
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ViewProcess", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ViewProcess(ByVal index As Integer) As ServiceClass
            ' Invoke finds the method attribute by this name, sends the arguments in signature
            ' order, and blocks until the reply arrives; a SOAP fault comes back as an exception.
            Dim results() As Object = Me.Invoke("ViewProcess", New Object() {index})
            ' The return value is element 0 of results; an empty reply element becomes Nothing,
            ' which the view page treats as "No such service".
            Return CType(results(0),ServiceClass)
        End Function
        
        '''<remarks/>
        Public Function BeginViewProcess(ByVal index As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' BeginInvoke returns at once; the callback runs when the reply arrives, with
            ' asyncState handed through unchanged.
            Return Me.BeginInvoke("ViewProcess", New Object() {index}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndViewProcess(ByVal asyncResult As System.IAsyncResult) As ServiceClass
            ' EndInvoke waits if the call is still pending and rethrows any error raised during
            ' it.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),ServiceClass)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ProcessCount", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProcessCount() As Integer
            ' New Object(-1) {} has upper bound -1, so zero elements, because ProcessCount sends
            ' no parameters.
            Dim results() As Object = Me.Invoke("ProcessCount", New Object(-1) {})
            ' CType unboxes the deserialized Integer.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Function BeginProcessCount(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This also passes the empty argument array, matching the blocking form.
            Return Me.BeginInvoke("ProcessCount", New Object(-1) {}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndProcessCount(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/StopProcess", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function StopProcess(ByVal index As Integer) As Boolean
            Dim results() As Object = Me.Invoke("StopProcess", New Object() {index})
            ' CType unboxes the deserialized Boolean; the stop page shows success only when this
            ' is True.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginStopProcess(ByVal index As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("StopProcess", New Object() {index}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndStopProcess(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/StartProcess", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function StartProcess(ByVal index As Integer) As Boolean
            ' This follows the same pattern as StopProcess, with the index as the single argument.
            Dim results() As Object = Me.Invoke("StartProcess", New Object() {index})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginStartProcess(ByVal index As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("StartProcess", New Object() {index}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndStartProcess(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' As with every End method, the result is element 0 of the array from EndInvoke.
            Return CType(results(0),Boolean)
        End Function
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class ServiceClass
        
        '''<remarks/>
        Public ServiceName As String
        
        '''<remarks/>
        Public ServiceStatus As String
    End Class
    
End Namespace
