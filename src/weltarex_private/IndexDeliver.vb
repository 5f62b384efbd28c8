Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace weltarex_private

    ''' <summary>
    ''' Client proxy for a second SOAP service, built the same way as the data proxy: the inherited
    ''' SoapHttpClientProtocol sends each call as a document/literal wrapped request to Url and
    ''' returns element zero of the reply. Each of the four operations has a blocking form plus a
    ''' Begin/End pair whose IAsyncResult links the two halves. All four return a single string, and
    ''' only AddUser sends parameters. The endpoint chosen by the constructor is the only state the
    ''' methods share.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="IndexDeliverSoap", [Namespace]:="http://library.weltarex.com/ws/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class IndexDeliver
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Uses the built-in endpoint unless appSettings holds an entry under this key, in which
        ''' case the configured URL replaces it.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = "http://webservice.weltarex.com/weltarex_private.asmx"
            If Not System.Configuration.ConfigurationManager.AppSettings("DIUS25_Test.weltarex_private.IndexDeliver") Is Nothing Then Me.Url = System.Configuration.ConfigurationManager.AppSettings("DIUS25_Test.weltarex_private.IndexDeliver")
        End Sub

        ''' <summary>
        ''' With the Wrapped style each of the fourteen parameter names becomes a request element,
        ''' so names and order must match the service contract; every value, including indexlist,
        ''' goes out as a string with no validation here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://library.weltarex.com/ws/AddUser", RequestNamespace:="http://library.weltarex.com/ws/", ResponseNamespace:="http://library.weltarex.com/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddUser(ByVal company As String, ByVal name As String, ByVal address As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal phone As String, ByVal fax As String, ByVal email As String, ByVal website As String, ByVal indexlist As String, ByVal how1 As String, ByVal how2 As String, ByVal memo As String) As String
            ' Invoke pairs these values with the parameters by position, so this array must keep
            ' the signature's order.
            Dim results() As Object = Me.Invoke("AddUser", New Object() {company, name, address, city, state, zip, phone, fax, email, website, indexlist, how1, how2, memo})
            Return CType(results(0),String)
        End Function

        ''' <summary>
        ''' Same fourteen values in the same order, sent without blocking; pass the returned
        ''' IAsyncResult to EndAddUser.
        ''' </summary>
        Public Function BeginAddUser(ByVal company As String, ByVal name As String, ByVal address As String, ByVal city As String, ByVal state As String, ByVal zip As String, ByVal phone As String, ByVal fax As String, ByVal email As String, ByVal website As String, ByVal indexlist As String, ByVal how1 As String, ByVal how2 As String, ByVal memo As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddUser", New Object() {company, name, address, city, state, zip, phone, fax, email, website, indexlist, how1, how2, memo}, callback, asyncState)
        End Function

        ''' <summary>
        ''' EndInvoke waits for the reply if needed and rethrows any fault raised by the call.
        ''' </summary>
        Public Function EndAddUser(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://library.weltarex.com/ws/startsession", RequestNamespace:="http://library.weltarex.com/ws/", ResponseNamespace:="http://library.weltarex.com/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function startsession() As String
            ' The empty array, upper bound -1, matches this startsession taking no arguments,
            ' unlike the credentialed operation of the same name in the data proxy.
            Dim results() As Object = Me.Invoke("startsession", New Object(-1) {})
            Return CType(results(0),String)
        End Function

        Public Function Beginstartsession(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Non-blocking form; Endstartsession retrieves the string.
            Return Me.BeginInvoke("startsession", New Object(-1) {}, callback, asyncState)
        End Function

        Public Function Endstartsession(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://library.weltarex.com/ws/getindexlist", RequestNamespace:="http://library.weltarex.com/ws/", ResponseNamespace:="http://library.weltarex.com/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getindexlist() As String
            ' Parameterless request whose whole reply is one string; any parsing of its contents
            ' is left to the caller.
            Dim results() As Object = Me.Invoke("getindexlist", New Object(-1) {})
            Return CType(results(0),String)
        End Function

        ''' <summary>
        ''' Pair with Endgetindexlist to read the string.
        ''' </summary>
        Public Function Begingetindexlist(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getindexlist", New Object(-1) {}, callback, asyncState)
        End Function

        Public Function Endgetindexlist(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://library.weltarex.com/ws/getindexnames", RequestNamespace:="http://library.weltarex.com/ws/", ResponseNamespace:="http://library.weltarex.com/ws/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getindexnames() As String
            ' Parameterless request returning a single string, unpacked from element zero like the
            ' other operations.
            Dim results() As Object = Me.Invoke("getindexnames", New Object(-1) {})
            Return CType(results(0),String)
        End Function

        ''' <summary>
        ''' Pair with Endgetindexnames; the End call rethrows any fault from the request.
        ''' </summary>
        Public Function Begingetindexnames(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getindexnames", New Object(-1) {}, callback, asyncState)
        End Function

        Public Function Endgetindexnames(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
    End Class
End Namespace
