Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PELVAVIO_WebService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1434"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Pelvavio_WebSerSoap", [Namespace]:="http://tempuri.org/")>  _
    Partial Public Class Pelvavio_WebSer
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Sub New()
            ' The base SoapHttpClientProtocol constructor must run before Url is assigned. VB
            ' requires MyBase.New to be the first statement of the constructor.
            MyBase.New
            ' Default endpoint. Url can be reassigned on the instance before any call, and later
            ' calls go to the new address.
            Me.Url = "http://192.168.0.42/RENVOBEX/Pelvavio_WebService.asmx"
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/OpenWebService", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function OpenWebService(ByVal SystemID As String) As Integer
            ' Invoke returns the response values in an array. Index 0 holds the method's return
            ' value.
            Dim results() As Object = Me.Invoke("OpenWebService", New Object() {SystemID})
            ' Invoke blocks until the response arrives and throws a SoapException if the server
            ' returns a fault, so this line runs only on success. CType then unboxes the returned
            ' value to Integer. An empty result (Nothing) would become 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Function BeginOpenWebService(ByVal SystemID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' BeginInvoke returns at once. The callback runs when the response arrives, and
            ' asyncState is exposed as the AsyncState of the returned IAsyncResult so the callback
            ' can tell calls apart.
            Return Me.BeginInvoke("OpenWebService", New Object() {SystemID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndOpenWebService(ByVal asyncResult As System.IAsyncResult) As Integer
            ' EndInvoke waits if the call has not finished yet. Any exception raised during the
            ' call, including a SOAP fault, is thrown here rather than in BeginOpenWebService.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' As with the synchronous call, index 0 of the array holds the integer returned by
            ' OpenWebService.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CloseWebService", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CloseWebService(ByVal uID As Integer) As Integer
            ' uID identifies the server-side session to close.
            Dim results() As Object = Me.Invoke("CloseWebService", New Object() {uID})
            ' The returned integer is whatever the service sends back. This client does not check
            ' it, so callers must interpret it themselves.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Function BeginCloseWebService(ByVal uID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' uID is boxed into the argument array. Its position must match the single parameter
            ' of CloseWebService on the server.
            Return Me.BeginInvoke("CloseWebService", New Object() {uID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCloseWebService(ByVal asyncResult As System.IAsyncResult) As Integer
            ' This must receive the IAsyncResult from BeginCloseWebService. A result from another
            ' Begin method would not belong to this operation.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The integer is unboxed exactly as in the synchronous CloseWebService.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CloseAllWebService", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CloseAllWebService() As Integer
            ' An empty argument array means the operation sends no parameters.
            Dim results() As Object = Me.Invoke("CloseAllWebService", New Object(-1) {})
            ' No session id is sent, so this call does not depend on any value returned by
            ' OpenWebService.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Function BeginCloseAllWebService(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' New Object(-1) {} is a zero-length array, which matches the operation's empty
            ' parameter list.
            Return Me.BeginInvoke("CloseAllWebService", New Object(-1) {}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCloseAllWebService(ByVal asyncResult As System.IAsyncResult) As Integer
            ' The wait and exception behaviour of EndInvoke are the same as for the other End
            ' methods.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The returned integer is unboxed the same way as in CloseAllWebService.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GET_Hello", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GET_Hello() As String
            ' GET_Hello takes no uid, so it can be called without first opening a session.
            Dim results() As Object = Me.Invoke("GET_Hello", New Object(-1) {})
            ' CType to String leaves a missing value as Nothing rather than throwing. Callers
            ' should check for Nothing before using the text.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGET_Hello(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The pattern matches the other Begin methods: the call starts here and the result is
            ' collected by EndGET_Hello.
            Return Me.BeginInvoke("GET_Hello", New Object(-1) {}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGET_Hello(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke ties this result to the call started by BeginGET_Hello through the
            ' IAsyncResult.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The string result is converted the same way as in the synchronous GET_Hello.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ExcuteQeury", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ExcuteQeury(ByVal uid As Integer, ByVal Query As String) As clsResultStruct
            ' The method name must match the server's operation and SOAP action exactly as
            ' spelled. Correcting the spelling here would break the call.
            Dim results() As Object = Me.Invoke("ExcuteQeury", New Object() {uid, Query})
            ' CType fails if the server's response element does not map to clsResultStruct.
            Return CType(results(0),clsResultStruct)
        End Function
        
        '''<remarks/>
        Public Function BeginExcuteQeury(ByVal uid As Integer, ByVal Query As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Each Begin call must be completed with the matching End call, passing the
            ' IAsyncResult it returned.
            Return Me.BeginInvoke("ExcuteQeury", New Object() {uid, Query}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndExcuteQeury(ByVal asyncResult As System.IAsyncResult) As clsResultStruct
            ' The IAsyncResult must be the one returned by BeginExcuteQeury. Calling End a second
            ' time for the same call is not part of the Begin/End pattern.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The result may be Nothing if the response carries no result element. Callers that
            ' read Code or dtSet need to handle that case.
            Return CType(results(0),clsResultStruct)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/NonExcuteQeury", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function NonExcuteQeury(ByVal uid As Integer, ByVal Query As String) As clsResultStruct
            ' Spelling must also match the server operation.
            Dim results() As Object = Me.Invoke("NonExcuteQeury", New Object() {uid, Query})
            ' uid comes first and Query second, in the same positional order used by ExcuteQeury.
            ' The server receives the query text exactly as passed here.
            Return CType(results(0),clsResultStruct)
        End Function
        
        '''<remarks/>
        Public Function BeginNonExcuteQeury(ByVal uid As Integer, ByVal Query As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Only the operation name differs from BeginExcuteQeury. Both send the same uid and
            ' Query pair.
            Return Me.BeginInvoke("NonExcuteQeury", New Object() {uid, Query}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndNonExcuteQeury(ByVal asyncResult As System.IAsyncResult) As clsResultStruct
            ' Exceptions from the asynchronous request are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The result is the same clsResultStruct type used by ExcuteQeury, so callers read
            ' Code and Msg from it the same way.
            Return CType(results(0),clsResultStruct)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/StoredProcedure", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function StoredProcedure(ByVal uid As Integer, ByVal ProcName As String, ByVal Parameters As System.Data.DataSet) As clsResultStruct
            ' The argument order must follow the method's parameter list, since the array is
            ' serialized by position.
            Dim results() As Object = Me.Invoke("StoredProcedure", New Object() {uid, ProcName, Parameters})
            ' The Parameters DataSet travels inside the request as XML. Its tables and columns
            ' reach the server in whatever shape the caller built them.
            Return CType(results(0),clsResultStruct)
        End Function
        
        '''<remarks/>
        Public Function BeginStoredProcedure(ByVal uid As Integer, ByVal ProcName As String, ByVal Parameters As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The three arguments are kept in the same order as in the synchronous
            ' StoredProcedure, because both build their arrays by position.
            Return Me.BeginInvoke("StoredProcedure", New Object() {uid, ProcName, Parameters}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndStoredProcedure(ByVal asyncResult As System.IAsyncResult) As clsResultStruct
            ' The call must be completed with the IAsyncResult from BeginStoredProcedure.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The response is converted to clsResultStruct the same way as in StoredProcedure.
            Return CType(results(0),clsResultStruct)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/StoredFunction", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function StoredFunction(ByVal uid As Integer, ByVal ProcName As String, ByVal Parameters As System.Data.DataSet, ByVal Return_Type As Integer, ByVal Data_Size As Integer) As clsResultStruct
            ' Return_Type and Data_Size are passed to the server unchanged. Their meaning is set
            ' by the service, not by this client.
            Dim results() As Object = Me.Invoke("StoredFunction", New Object() {uid, ProcName, Parameters, Return_Type, Data_Size})
            ' The five arguments are sent in declaration order: uid, ProcName, Parameters,
            ' Return_Type, Data_Size. Swapping the two Integer arguments would still compile but
            ' would send the wrong values.
            Return CType(results(0),clsResultStruct)
        End Function
        
        '''<remarks/>
        Public Function BeginStoredFunction(ByVal uid As Integer, ByVal ProcName As String, ByVal Parameters As System.Data.DataSet, ByVal Return_Type As Integer, ByVal Data_Size As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The argument array must list the same five values in the same order as the
            ' synchronous StoredFunction.
            Return Me.BeginInvoke("StoredFunction", New Object() {uid, ProcName, Parameters, Return_Type, Data_Size}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndStoredFunction(ByVal asyncResult As System.IAsyncResult) As clsResultStruct
            ' As with the other End methods, this waits for completion and rethrows any error from
            ' the call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' A function's value, if the service sends one, arrives in the FunValue property of
            ' the returned object.
            Return CType(results(0),clsResultStruct)
        End Function
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.1434"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Partial Public Class clsResultStruct
        
        ''' <summary>
        ''' Code, Msg, dtSet and FunValue map by name to the response XML elements. Renaming a
        ''' property breaks deserialization.
        ''' </summary>
        Private codeField As String
        
        ''' <summary>
        ''' Backing field for Msg. It stays Nothing when the response has no Msg element.
        ''' </summary>
        Private msgField As String
        
        ''' <summary>
        ''' Backing field for dtSet. It holds the DataSet read from the response XML, or Nothing if
        ''' none was sent.
        ''' </summary>
        Private dtSetField As System.Data.DataSet
        
        ''' <summary>
        ''' FunValue is typed Object, so its runtime type depends on what the serializer reads from
        ''' the response.
        ''' </summary>
        Private funValueField As Object
        
        '''<remarks/>
        Public Property Code() As String
            Get
                ' The getter returns the stored string as is. The value is never computed here.
                Return Me.codeField
            End Get
            Set
                ' The serializer sets this during deserialization, and callers may also overwrite
                ' it.
                Me.codeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Msg() As String
            Get
                ' The getter returns whatever the response or a later assignment stored.
                Return Me.msgField
            End Get
            Set
                ' The setter stores the reference with no validation.
                Me.msgField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property dtSet() As System.Data.DataSet
            Get
                ' DataSet is a reference type, so this returns the same instance that is stored.
                ' Changes made by the caller are visible through this property.
                Return Me.dtSetField
            End Get
            Set
                ' Assignment replaces the stored reference. It does not copy the DataSet.
                Me.dtSetField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FunValue() As Object
            Get
                ' The getter returns an Object, so callers must cast it to the type they expect.
                ' The cast fails if the serializer produced a different type.
                Return Me.funValueField
            End Get
            Set
                ' The setter accepts any object and does not check its type.
                Me.funValueField = value
            End Set
        End Property
    End Class
    
End Namespace
