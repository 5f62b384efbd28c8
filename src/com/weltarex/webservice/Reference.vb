Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace com.weltarex.webservice

    ''' <summary>
    ''' Client proxy for a SOAP web service. Each public operation is a thin wrapper that hands its
    ''' arguments to the inherited SoapHttpClientProtocol, which sends them as a document/literal
    ''' wrapped request to Url and deserializes the reply. Every operation comes in three forms: a
    ''' blocking call through Invoke, and a Begin/End pair through BeginInvoke and EndInvoke. All
    ''' three forms read the return value from element zero of the result array. Five operations
    ''' return arrays of WELTAREX_Data records, whose public fields map one-to-one onto response
    ''' elements, and the only state the methods share is the endpoint URL chosen in the
    ''' constructor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WELTAREX_Data_ServiceSoap", [Namespace]:="http://webservice.weltarex.com/")>  _
    Public Class WELTAREX_Data_Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Sets the built-in endpoint first, then replaces it with the appSettings entry of the
        ''' same key when one exists, so a configured value wins over the default; a missing entry
        ''' reads as Nothing and leaves the default in place.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = "http://webservice.weltarex.com/basic.asmx"
            If Not System.Configuration.ConfigurationManager.AppSettings("DIUS25_Test.com.weltarex.webservice.WELTAREX_Data_Service") Is Nothing Then Me.Url = System.Configuration.ConfigurationManager.AppSettings("DIUS25_Test.com.weltarex.webservice.WELTAREX_Data_Service")
        End Sub

        ''' <summary>
        ''' The attribute fixes the SOAPAction and the request and response namespaces. Because the
        ''' style is Wrapped, the method name becomes the wrapper element and each parameter name
        ''' becomes a child element, so renaming statcodes or authcode changes what is sent on the
        ''' wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.weltarex.com/GetCurrentValues", RequestNamespace:="http://webservice.weltarex.com/", ResponseNamespace:="http://webservice.weltarex.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCurrentValues(ByVal statcodes As String, ByVal authcode As String) As WELTAREX_Data()
            ' Invoke pairs the array with the method's parameters by position, so this order must
            ' follow the signature; a SOAP fault from the service surfaces here as an exception
            ' rather than as a return value.
            Dim results() As Object = Me.Invoke("GetCurrentValues", New Object() {statcodes, authcode})
            ' Element zero holds the deserialized return value, cast to the record array type.
            Return CType(results(0),WELTAREX_Data())
        End Function

        ''' <summary>
        ''' Starts the same request without blocking; callback runs when the reply arrives, and
        ''' asyncState comes back through the returned IAsyncResult, which must then go to
        ''' EndGetCurrentValues to get the data.
        ''' </summary>
        Public Function BeginGetCurrentValues(ByVal statcodes As String, ByVal authcode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetCurrentValues", New Object() {statcodes, authcode}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Takes only the IAsyncResult from BeginGetCurrentValues; EndInvoke waits if the call is
        ''' still running and rethrows any error raised during it.
        ''' </summary>
        Public Function EndGetCurrentValues(ByVal asyncResult As System.IAsyncResult) As WELTAREX_Data()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),WELTAREX_Data())
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.weltarex.com/GetMyBatch", RequestNamespace:="http://webservice.weltarex.com/", ResponseNamespace:="http://webservice.weltarex.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMyBatch(ByVal username As String, ByVal password As String, ByVal authcode As String) As WELTAREX_Data()
            ' Username, password and authcode go out in that order as the three wrapped child
            ' elements.
            Dim results() As Object = Me.Invoke("GetMyBatch", New Object() {username, password, authcode})
            Return CType(results(0),WELTAREX_Data())
        End Function

        ''' <summary>
        ''' Non-blocking form of GetMyBatch; finish it with EndGetMyBatch using the returned
        ''' IAsyncResult.
        ''' </summary>
        Public Function BeginGetMyBatch(ByVal username As String, ByVal password As String, ByVal authcode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetMyBatch", New Object() {username, password, authcode}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Waits for and unpacks the reply started by BeginGetMyBatch, rethrowing any fault.
        ''' </summary>
        Public Function EndGetMyBatch(ByVal asyncResult As System.IAsyncResult) As WELTAREX_Data()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),WELTAREX_Data())
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.weltarex.com/GetDIUS25", RequestNamespace:="http://webservice.weltarex.com/", ResponseNamespace:="http://webservice.weltarex.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDIUS25(ByVal authcode As String) As WELTAREX_Data()
            ' The single-element array carries authcode as the operation's only parameter.
            Dim results() As Object = Me.Invoke("GetDIUS25", New Object() {authcode})
            Return CType(results(0),WELTAREX_Data())
        End Function

        ''' <summary>
        ''' Pair with EndGetDIUS25 to collect the records.
        ''' </summary>
        Public Function BeginGetDIUS25(ByVal authcode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetDIUS25", New Object() {authcode}, callback, asyncState)
        End Function

        Public Function EndGetDIUS25(ByVal asyncResult As System.IAsyncResult) As WELTAREX_Data()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),WELTAREX_Data())
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.weltarex.com/DEMO2Check", RequestNamespace:="http://webservice.weltarex.com/", ResponseNamespace:="http://webservice.weltarex.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DEMO2Check() As String
            ' New Object(-1) {} is an empty array with upper bound -1, because this operation
            ' takes no parameters; the reply is a single string.
            Dim results() As Object = Me.Invoke("DEMO2Check", New Object(-1) {})
            Return CType(results(0),String)
        End Function

        ''' <summary>
        ''' Sends the parameterless request without blocking; EndDEMO2Check retrieves the string.
        ''' </summary>
        Public Function BeginDEMO2Check(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DEMO2Check", New Object(-1) {}, callback, asyncState)
        End Function

        Public Function EndDEMO2Check(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.weltarex.com/GetForDateRange", RequestNamespace:="http://webservice.weltarex.com/", ResponseNamespace:="http://webservice.weltarex.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetForDateRange(ByVal statcode As String, ByVal d1 As String, ByVal d2 As String, ByVal authcode As String) As WELTAREX_Data()
            ' d1 and d2 are sent as plain strings, so the caller must supply whatever date format
            ' the service accepts; no conversion happens here.
            Dim results() As Object = Me.Invoke("GetForDateRange", New Object() {statcode, d1, d2, authcode})
            Return CType(results(0),WELTAREX_Data())
        End Function

        ''' <summary>
        ''' Same four values in the same order as the blocking call; finish with EndGetForDateRange.
        ''' </summary>
        Public Function BeginGetForDateRange(ByVal statcode As String, ByVal d1 As String, ByVal d2 As String, ByVal authcode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetForDateRange", New Object() {statcode, d1, d2, authcode}, callback, asyncState)
        End Function

        Public Function EndGetForDateRange(ByVal asyncResult As System.IAsyncResult) As WELTAREX_Data()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),WELTAREX_Data())
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.weltarex.com/endsession", RequestNamespace:="http://webservice.weltarex.com/", ResponseNamespace:="http://webservice.weltarex.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function endsession(ByVal authcode As String) As Integer
            Dim results() As Object = Me.Invoke("endsession", New Object() {authcode})
            ' CType unboxes the reply to Integer; under Option Strict Off a Nothing value would
            ' convert to 0.
            Return CType(results(0),Integer)
        End Function

        ''' <summary>
        ''' Pair with Endendsession to read the integer result.
        ''' </summary>
        Public Function Beginendsession(ByVal authcode As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("endsession", New Object() {authcode}, callback, asyncState)
        End Function

        Public Function Endendsession(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://webservice.weltarex.com/startsession", RequestNamespace:="http://webservice.weltarex.com/", ResponseNamespace:="http://webservice.weltarex.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function startsession(ByVal username As String, ByVal password As String) As String
            ' The only operation in this proxy that takes credentials without an authcode; it
            ' returns a string.
            Dim results() As Object = Me.Invoke("startsession", New Object() {username, password})
            Return CType(results(0),String)
        End Function

        ''' <summary>
        ''' Pair with Endstartsession, which returns the same string the blocking call would.
        ''' </summary>
        Public Function Beginstartsession(ByVal username As String, ByVal password As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("startsession", New Object() {username, password}, callback, asyncState)
        End Function

        Public Function Endstartsession(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
    End Class

    ''' <summary>
    ''' Maps the record to an XML type in the service namespace; the XmlSerializer reads each public
    ''' field as an element of the same name, so field names and types must match the service
    ''' schema.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservice.weltarex.com/")>  _
    Public Class WELTAREX_Data

        Public key As String

        Public name As String

        ''' <summary>
        ''' Deserialized as a double; if the element is absent the field keeps its default of 0.
        ''' </summary>
        Public val As Double

        ''' <summary>
        ''' dt and reldt are read as date-time values; a missing element leaves Date.MinValue.
        ''' </summary>
        Public dt As Date

        Public reldt As Date
    End Class
End Namespace
