' Exposes a remote SOAP web service as a .NET class so callers can use its seven operations as
' ordinary methods. Each operation has a blocking form plus a Begin/End pair for asynchronous use.
' All three forms pass the operation name and an argument array to the inherited
' SoapHttpClientProtocol, which serializes the request, sends it over HTTP and deserializes the
' reply. Every operation sends one or two strings and returns one string taken from the first slot
' of the results array. The only shared state is the endpoint and connection settings kept by the
' base class, and each Begin call must be finished by the matching End call with the IAsyncResult
' it returned.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DayLic
    
    ''' <summary>
    ''' The binding name and namespace must agree with the service description, because the
    ''' per-method SOAP actions below are built under the same namespace; DebuggerStepThrough makes
    ''' the debugger step over these wrapper bodies.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="MakeLicenseSoap", [Namespace]:="http://tempuri.org/DayLicense/MakeLicense")>  _
    Public Class MakeLicense
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Sets the endpoint used by every call on this instance; Invoke reads Url at call time, so
        ''' assigning Url after construction redirects later calls to another server.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = "http://203.0.113.10/Daylicense/Makelicense.asmx"
        End Sub
        
        ''' <summary>
        ''' The attribute supplies the SOAP action header and the wrapped literal message layout;
        ''' Invoke finds it by the method name string, so the string passed to Invoke must match
        ''' this method's name exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DayLicense/MakeLicense/GetLicense", RequestNamespace:="http://tempuri.org/DayLicense/MakeLicense", ResponseNamespace:="http://tempuri.org/DayLicense/MakeLicense", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLicense(ByVal sKEY As String) As String
            ' Blocks until the reply arrives; a SOAP fault surfaces as a SoapException and a
            ' network failure as a WebException, so no value is returned when the call fails.
            Dim results() As Object = Me.Invoke("GetLicense", New Object() {sKEY})
            ' A wrapped response has a single return element, so index 0 holds it; CType yields
            ' Nothing if the service sent back a null string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends the same request without blocking; callback runs when the reply is ready, and
        ''' asyncState comes back unchanged through the returned IAsyncResult.
        ''' </summary>
        Public Function BeginGetLicense(ByVal sKEY As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetLicense", New Object() {sKEY}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Takes only the IAsyncResult from BeginGetLicense; it waits if the call has not finished
        ''' and rethrows any fault or transport error raised by the request.
        ''' </summary>
        Public Function EndGetLicense(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Uses the same pattern as GetLicense, with the single IP string as the only request
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DayLicense/MakeLicense/PopIt", RequestNamespace:="http://tempuri.org/DayLicense/MakeLicense", ResponseNamespace:="http://tempuri.org/DayLicense/MakeLicense", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PopIt(ByVal IP As String) As String
            Dim results() As Object = Me.Invoke("PopIt", New Object() {IP})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginPopIt(ByVal IP As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PopIt", New Object() {IP}, callback, asyncState)
        End Function
        
        Public Function EndPopIt(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same pattern again; the argument name here differs in case from GetLicense, so the
        ''' request element follows this parameter's spelling.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DayLicense/MakeLicense/GetEuro", RequestNamespace:="http://tempuri.org/DayLicense/MakeLicense", ResponseNamespace:="http://tempuri.org/DayLicense/MakeLicense", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetEuro(ByVal sKey As String) As String
            Dim results() As Object = Me.Invoke("GetEuro", New Object() {sKey})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGetEuro(ByVal sKey As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetEuro", New Object() {sKey}, callback, asyncState)
        End Function
        
        Public Function EndGetEuro(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends one phone string and returns the service's string reply unchanged, with no local
        ''' checking of the input or the result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DayLicense/MakeLicense/VerifyMembership", RequestNamespace:="http://tempuri.org/DayLicense/MakeLicense", ResponseNamespace:="http://tempuri.org/DayLicense/MakeLicense", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VerifyMembership(ByVal sPhone As String) As String
            Dim results() As Object = Me.Invoke("VerifyMembership", New Object() {sPhone})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginVerifyMembership(ByVal sPhone As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("VerifyMembership", New Object() {sPhone}, callback, asyncState)
        End Function
        
        Public Function EndVerifyMembership(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same request shape as VerifyMembership but bound to a different SOAP action, so the
        ''' service tells the two apart by action, not by argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DayLicense/MakeLicense/GetMembership", RequestNamespace:="http://tempuri.org/DayLicense/MakeLicense", ResponseNamespace:="http://tempuri.org/DayLicense/MakeLicense", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMembership(ByVal sPhone As String) As String
            Dim results() As Object = Me.Invoke("GetMembership", New Object() {sPhone})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGetMembership(ByVal sPhone As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetMembership", New Object() {sPhone}, callback, asyncState)
        End Function
        
        Public Function EndGetMembership(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The only operation with two arguments; both are serialized as child elements of the
        ''' wrapped request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DayLicense/MakeLicense/WMReg", RequestNamespace:="http://tempuri.org/DayLicense/MakeLicense", ResponseNamespace:="http://tempuri.org/DayLicense/MakeLicense", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WMReg(ByVal sPhone As String, ByVal sProd As String) As String
            ' Invoke pairs array values with the declared parameters by position, so sPhone must
            ' stay first and sProd second.
            Dim results() As Object = Me.Invoke("WMReg", New Object() {sPhone, sProd})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' callback and asyncState come after both service arguments; only the two strings in the
        ''' array are sent to the service.
        ''' </summary>
        Public Function BeginWMReg(ByVal sPhone As String, ByVal sProd As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WMReg", New Object() {sPhone, sProd}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Works with a result from BeginWMReg only; passing a handle from a different Begin method
        ''' would try to read the wrong response.
        ''' </summary>
        Public Function EndWMReg(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Follows the same one-string-in, one-string-out pattern as the other single-argument
        ''' operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DayLicense/MakeLicense/WMLic", RequestNamespace:="http://tempuri.org/DayLicense/MakeLicense", ResponseNamespace:="http://tempuri.org/DayLicense/MakeLicense", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WMLic(ByVal sLic As String) As String
            Dim results() As Object = Me.Invoke("WMLic", New Object() {sLic})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginWMLic(ByVal sLic As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WMLic", New Object() {sLic}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pairs with BeginWMLic; as with every End method, call it exactly once per Begin call to
        ''' collect the result or the error.
        ''' </summary>
        Public Function EndWMLic(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
    End Class
    
End Namespace
