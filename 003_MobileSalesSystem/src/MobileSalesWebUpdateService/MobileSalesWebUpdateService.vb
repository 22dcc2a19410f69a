' Acts as a client proxy for a SOAP web service, turning local calls into document/literal SOAP
' requests through the SoapHttpClientProtocol base class. Each remote operation has three entry
' points: a blocking call built on Invoke, and a Begin/End pair built on BeginInvoke and
' EndInvoke. The IAsyncResult returned by a Begin method must be passed to the matching End method
' to get the result. Every operation returns a one-element object array, and its first item is
' cast to the declared type. The endpoint set in the constructor is only a default, and callers
' can assign Url before calling.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MobileSalesWebUpdateService
    
    ''' <summary>
    ''' The binding name and namespace declared here identify the SOAP binding that the attributed
    ''' methods below belong to.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="MobileSalesWebUpdateServiceSoap", [Namespace]:="http://www.salesvendor.example/MobileSalesWebUpdateService")>  _
    Public Class MobileSalesWebUpdateService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Sets the default endpoint. Url is an ordinary property of the base class, so any later
        ''' assignment replaces it for every following call on this instance.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = "https://updates.example/MobileSalesWebUpdateService/MobileSalesWebUpdateService." & _ 
                "asmx"
        End Sub
        
        ''' <summary>
        ''' With the Wrapped parameter style and Literal use, the request body is a single element
        ''' named after the operation, in the request namespace, that holds the arguments. The first
        ''' string is sent as the SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.salesvendor.example/MobileSalesWebUpdateService/GetTimeDate", RequestNamespace:="http://www.salesvendor.example/MobileSalesWebUpdateService", ResponseNamespace:="http://www.salesvendor.example/MobileSalesWebUpdateService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTimeDate() As Date
            ' Invoke finds the attributed method by the name it is given, so the string must match
            ' this method's name. New Object(-1) {} is an empty array because the operation takes
            ' no arguments.
            Dim results() As Object = Me.Invoke("GetTimeDate", New Object(-1) {})
            ' The response deserializes to a single return value at index 0, which is converted to
            ' Date here.
            Return CType(results(0),Date)
        End Function
        
        ''' <summary>
        ''' Starts the same request without blocking. The callback, if one is given, runs when the
        ''' response arrives, and asyncState is handed back through the IAsyncResult.
        ''' </summary>
        Public Function BeginGetTimeDate(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTimeDate", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the request started by BeginGetTimeDate completes, then unpacks the result
        ''' the same way as the synchronous call. An error from the remote call surfaces here, not
        ''' in Begin.
        ''' </summary>
        Public Function EndGetTimeDate(ByVal asyncResult As System.IAsyncResult) As Date
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Date)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.salesvendor.example/MobileSalesWebUpdateService/GetCustomersDataSet", RequestNamespace:="http://www.salesvendor.example/MobileSalesWebUpdateService", ResponseNamespace:="http://www.salesvendor.example/MobileSalesWebUpdateService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCustomersDataSet(ByVal strKey As String) As System.Data.DataSet
            ' The key string is the only argument and is serialized as the strKey element of the
            ' wrapped request.
            Dim results() As Object = Me.Invoke("GetCustomersDataSet", New Object() {strKey})
            ' The cast only changes the reference type, because the DataSet has already been
            ' rebuilt from the response during deserialization.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetCustomersDataSet(ByVal strKey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Uses the same argument array as the synchronous call, so both paths send an
            ' identical request body.
            Return Me.BeginInvoke("GetCustomersDataSet", New Object() {strKey}, callback, asyncState)
        End Function
        
        Public Function EndGetCustomersDataSet(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.salesvendor.example/MobileSalesWebUpdateService/GetCustomersModifyTime", RequestNamespace:="http://www.salesvendor.example/MobileSalesWebUpdateService", ResponseNamespace:="http://www.salesvendor.example/MobileSalesWebUpdateService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCustomersModifyTime(ByVal strKey As String) As Date
            ' Sends the key the same way as GetCustomersDataSet but expects a single Date back.
            Dim results() As Object = Me.Invoke("GetCustomersModifyTime", New Object() {strKey})
            Return CType(results(0),Date)
        End Function
        
        Public Function BeginGetCustomersModifyTime(ByVal strKey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetCustomersModifyTime", New Object() {strKey}, callback, asyncState)
        End Function
        
        Public Function EndGetCustomersModifyTime(ByVal asyncResult As System.IAsyncResult) As Date
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Date)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.salesvendor.example/MobileSalesWebUpdateService/GetProductsDataSet", RequestNamespace:="http://www.salesvendor.example/MobileSalesWebUpdateService", ResponseNamespace:="http://www.salesvendor.example/MobileSalesWebUpdateService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProductsDataSet(ByVal strKey As String) As System.Data.DataSet
            ' Matches GetCustomersDataSet except for the operation name, so the two differ only in
            ' which remote operation the envelope targets.
            Dim results() As Object = Me.Invoke("GetProductsDataSet", New Object() {strKey})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetProductsDataSet(ByVal strKey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetProductsDataSet", New Object() {strKey}, callback, asyncState)
        End Function
        
        Public Function EndGetProductsDataSet(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' The IAsyncResult must come from BeginGetProductsDataSet on this same proxy instance.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.salesvendor.example/MobileSalesWebUpdateService/GetProductsModifyTime", RequestNamespace:="http://www.salesvendor.example/MobileSalesWebUpdateService", ResponseNamespace:="http://www.salesvendor.example/MobileSalesWebUpdateService", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetProductsModifyTime(ByVal strKey As String) As Date
            ' This is the last of the five remote operations. Like its customer counterpart, it
            ' sends only the key and returns a Date.
            Dim results() As Object = Me.Invoke("GetProductsModifyTime", New Object() {strKey})
            Return CType(results(0),Date)
        End Function
        
        Public Function BeginGetProductsModifyTime(ByVal strKey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetProductsModifyTime", New Object() {strKey}, callback, asyncState)
        End Function
        
        Public Function EndGetProductsModifyTime(ByVal asyncResult As System.IAsyncResult) As Date
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Date)
        End Function
    End Class
    
End Namespace
