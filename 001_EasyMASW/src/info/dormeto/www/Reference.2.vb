' Exposes a set of remote SOAP operations on orders as ordinary methods of a client class, and
' defines the XML-serializable types and one completed-event argument type those operations
' exchange. Each operation has a blocking method that hands its parameters to Invoke and casts the
' first result. It also has an asynchronous pair that caches a completion callback, starts
' InvokeAsync, and later raises a typed completed event from that callback. Every call goes
' through the shared base-class client state, such as its Url. The async results reach a caller
' only if a handler is attached to the matching event before the call finishes. The remaining
' classes are property bags whose public property names become the XML element names in the
' service namespace.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace info.dormeto.www
    
    Partial Public Class DormeToService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of these seven callback fields starts as Nothing. It is filled on the first async
        ''' call of its own operation and reused for every later call. InvokeAsync posts the
        ''' callback back through the synchronization context captured when the call started, so
        ''' handlers in a UI application run on the thread that made the call.
        ''' </summary>
        Private IsOrdineRinnovoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddOrdineOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddOrdineModuliOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsOrdineModuliOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddOrdineGratuitoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddOrdineGratuito2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteOrdineOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' SoapDocumentMethod ties this method to the SOAPAction and the request and response
        ''' namespaces. With Literal use and Wrapped style, the arguments travel as child elements
        ''' of one element named after the operation. The element names are the parameter names pw
        ''' and ordineID, so renaming a parameter changes the XML the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsOrdineRinnovo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsOrdineRinnovo(ByVal pw As String, ByVal ordineID As Integer) As Boolean
            ' Invoke finds this method's SOAP description by the name in the string, so the string
            ' must stay equal to the method's own name. The array must list the arguments in the
            ' same order as the parameter list, because each slot is written as the parameter in
            ' that position. A SOAP fault or a transport failure surfaces here as an exception,
            ' not as a return value.
            Dim results() As Object = Me.Invoke("IsOrdineRinnovo", New Object() {pw, ordineID})
            ' The operation has no ByRef parameters, so the response holds only the return value
            ' and it sits at index 0.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state, so a completion of this call cannot be told apart
        ''' from another by the UserState on its event args.
        ''' </summary>
        Public Overloads Sub IsOrdineRinnovoAsync(ByVal pw As String, ByVal ordineID As Integer)
            Me.IsOrdineRinnovoAsync(pw, ordineID, Nothing)
        End Sub
        
        Public Overloads Sub IsOrdineRinnovoAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
            ' The delegate is created once per client instance and kept in the field. Every later
            ' call of this operation passes the same callback object.
            If (Me.IsOrdineRinnovoOperationCompleted Is Nothing) Then
                Me.IsOrdineRinnovoOperationCompleted = AddressOf Me.OnIsOrdineRinnovoOperationCompleted
            End If
            ' Returns at once while the request runs in the background. The argument array is
            ' built the same way as in the blocking form, so the two must be kept in step if a
            ' parameter is added or reordered.
            Me.InvokeAsync("IsOrdineRinnovo", New Object() {pw, ordineID}, Me.IsOrdineRinnovoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the background call ends, whether it succeeded, failed or was cancelled. arg
        ''' is always the InvokeCompletedEventArgs that the base class builds, which is why the cast
        ''' below does not check its type.
        ''' </summary>
        Private Sub OnIsOrdineRinnovoOperationCompleted(ByVal arg As Object)
            ' IsOrdineRinnovoCompletedEvent is the hidden backing delegate that Visual Basic
            ' creates for the IsOrdineRinnovoCompleted event. When no handler is attached, the
            ' result and any error are dropped without an exception.
            If (Not (Me.IsOrdineRinnovoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged, so a handler
                ' sees exactly what the base class recorded for this call.
                RaiseEvent IsOrdineRinnovoCompleted(Me, New IsOrdineRinnovoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses the same binding as the other operations and differs only in the SOAPAction and the
        ''' element name. The four arguments become the elements pw, codiceCliente, dataOrdine and
        ''' preventivo inside the AddOrdine request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddOrdine(ByVal pw As String, ByVal codiceCliente As Integer, ByVal dataOrdine As Date, ByVal preventivo As Boolean) As Integer
            ' dataOrdine is written as an xs:dateTime, so its Kind affects the time-zone part that
            ' is sent. preventivo is written as true or false.
            Dim results() As Object = Me.Invoke("AddOrdine", New Object() {pw, codiceCliente, dataOrdine, preventivo})
            ' The Integer from the response reaches the caller as the service sent it. Zero or
            ' negative values get no check or translation here.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub AddOrdineAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal dataOrdine As Date, ByVal preventivo As Boolean)
            Me.AddOrdineAsync(pw, codiceCliente, dataOrdine, preventivo, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState given here is the object that later appears as UserState on
        ''' AddOrdineCompleted. It is the only link back from a completion to the call that started
        ''' it.
        ''' </summary>
        Public Overloads Sub AddOrdineAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal dataOrdine As Date, ByVal preventivo As Boolean, ByVal userState As Object)
            If (Me.AddOrdineOperationCompleted Is Nothing) Then
                Me.AddOrdineOperationCompleted = AddressOf Me.OnAddOrdineOperationCompleted
            End If
            ' The argument order must match both the blocking AddOrdine and the method signature,
            ' because Invoke and InvokeAsync resolve the SOAP description from the same method
            ' name.
            Me.InvokeAsync("AddOrdine", New Object() {pw, codiceCliente, dataOrdine, preventivo}, Me.AddOrdineOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddOrdineOperationCompleted(ByVal arg As Object)
            ' When nobody has subscribed to AddOrdineCompleted, the Integer result of a successful
            ' call is lost. The completion cannot be read any other way.
            If (Not (Me.AddOrdineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddOrdineCompleted(Me, New AddOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as AddOrdine but without the preventivo flag. The three arguments are sent
        ''' under the AddOrdineModuli element with this SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddOrdineModuli", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddOrdineModuli(ByVal pw As String, ByVal codiceCliente As Integer, ByVal dataOrdine As Date) As Integer
            ' dataOrdine goes out as an xs:dateTime exactly as in AddOrdine, so callers should
            ' pass the same Kind to both operations for the dates to mean the same thing.
            Dim results() As Object = Me.Invoke("AddOrdineModuli", New Object() {pw, codiceCliente, dataOrdine})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub AddOrdineModuliAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal dataOrdine As Date)
            Me.AddOrdineModuliAsync(pw, codiceCliente, dataOrdine, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback is cached in its own field rather than in AddOrdine's. Each operation
        ''' raises only its own completed event, even when calls to several operations are in flight
        ''' at once.
        ''' </summary>
        Public Overloads Sub AddOrdineModuliAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal dataOrdine As Date, ByVal userState As Object)
            If (Me.AddOrdineModuliOperationCompleted Is Nothing) Then
                Me.AddOrdineModuliOperationCompleted = AddressOf Me.OnAddOrdineModuliOperationCompleted
            End If
            Me.InvokeAsync("AddOrdineModuli", New Object() {pw, codiceCliente, dataOrdine}, Me.AddOrdineModuliOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddOrdineModuliOperationCompleted(ByVal arg As Object)
            ' The backing delegate is tested before the cast, so an unsubscribed client pays no
            ' cost for unpacking the completion args.
            If (Not (Me.AddOrdineModuliCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddOrdineModuliCompleted(Me, New AddOrdineModuliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same two arguments as IsOrdineRinnovo but calls a separate operation, so the
        ''' two must not share a callback or event.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsOrdineModuli", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsOrdineModuli(ByVal pw As String, ByVal ordineID As Integer) As Boolean
            ' A false answer and a failed call are distinct: a failure throws from Invoke, while
            ' false is a normal result at index 0.
            Dim results() As Object = Me.Invoke("IsOrdineModuli", New Object() {pw, ordineID})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub IsOrdineModuliAsync(ByVal pw As String, ByVal ordineID As Integer)
            Me.IsOrdineModuliAsync(pw, ordineID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Only the first call assigns the delegate. Later calls skip the assignment and reuse the
        ''' same SendOrPostCallback.
        ''' </summary>
        Public Overloads Sub IsOrdineModuliAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
            If (Me.IsOrdineModuliOperationCompleted Is Nothing) Then
                Me.IsOrdineModuliOperationCompleted = AddressOf Me.OnIsOrdineModuliOperationCompleted
            End If
            Me.InvokeAsync("IsOrdineModuli", New Object() {pw, ordineID}, Me.IsOrdineModuliOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsOrdineModuliOperationCompleted(ByVal arg As Object)
            ' The handler reads the Boolean through the typed event args, because arg itself holds
            ' the raw object array.
            If (Not (Me.IsOrdineModuliCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsOrdineModuliCompleted(Me, New IsOrdineModuliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' listaArticoli is sent as one string element. Any list inside it must be composed by the
        ''' caller, because nothing here splits, joins or checks it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddOrdineGratuito", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddOrdineGratuito(ByVal pw As String, ByVal codiceCliente As Integer, ByVal listaArticoli As String, ByVal scadenzaAnnuale As Boolean) As Integer
            ' scadenzaAnnuale is sent as a Boolean, unlike AddOrdineGratuito2, which sends an
            ' explicit Date in the same position.
            Dim results() As Object = Me.Invoke("AddOrdineGratuito", New Object() {pw, codiceCliente, listaArticoli, scadenzaAnnuale})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub AddOrdineGratuitoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal listaArticoli As String, ByVal scadenzaAnnuale As Boolean)
            Me.AddOrdineGratuitoAsync(pw, codiceCliente, listaArticoli, scadenzaAnnuale, Nothing)
        End Sub
        
        ''' <summary>
        ''' The argument array here and in the blocking call list the same four values in the same
        ''' order. Inserting a parameter in one place only would shift every later value into the
        ''' wrong element.
        ''' </summary>
        Public Overloads Sub AddOrdineGratuitoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal listaArticoli As String, ByVal scadenzaAnnuale As Boolean, ByVal userState As Object)
            If (Me.AddOrdineGratuitoOperationCompleted Is Nothing) Then
                Me.AddOrdineGratuitoOperationCompleted = AddressOf Me.OnAddOrdineGratuitoOperationCompleted
            End If
            Me.InvokeAsync("AddOrdineGratuito", New Object() {pw, codiceCliente, listaArticoli, scadenzaAnnuale}, Me.AddOrdineGratuitoOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddOrdineGratuitoOperationCompleted(ByVal arg As Object)
            ' Raises AddOrdineGratuitoCompleted only. Handlers for AddOrdineGratuito2Completed are
            ' not notified by this operation.
            If (Not (Me.AddOrdineGratuitoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddOrdineGratuitoCompleted(Me, New AddOrdineGratuitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A separate operation with its own SOAPAction. Its fourth argument is the Date scadenza
        ''' instead of the Boolean in AddOrdineGratuito, so both variants stay callable side by
        ''' side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddOrdineGratuito2", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddOrdineGratuito2(ByVal pw As String, ByVal codiceCliente As Integer, ByVal listaArticoli As String, ByVal scadenza As Date) As Integer
            ' scadenza is serialized as an xs:dateTime, so its Kind affects the time-zone part
            ' that is sent.
            Dim results() As Object = Me.Invoke("AddOrdineGratuito2", New Object() {pw, codiceCliente, listaArticoli, scadenza})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub AddOrdineGratuito2Async(ByVal pw As String, ByVal codiceCliente As Integer, ByVal listaArticoli As String, ByVal scadenza As Date)
            Me.AddOrdineGratuito2Async(pw, codiceCliente, listaArticoli, scadenza, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same lazy delegate caching as the other async methods, keyed to this
        ''' operation's own callback field.
        ''' </summary>
        Public Overloads Sub AddOrdineGratuito2Async(ByVal pw As String, ByVal codiceCliente As Integer, ByVal listaArticoli As String, ByVal scadenza As Date, ByVal userState As Object)
            If (Me.AddOrdineGratuito2OperationCompleted Is Nothing) Then
                Me.AddOrdineGratuito2OperationCompleted = AddressOf Me.OnAddOrdineGratuito2OperationCompleted
            End If
            Me.InvokeAsync("AddOrdineGratuito2", New Object() {pw, codiceCliente, listaArticoli, scadenza}, Me.AddOrdineGratuito2OperationCompleted, userState)
        End Sub
        
        Private Sub OnAddOrdineGratuito2OperationCompleted(ByVal arg As Object)
            ' The completion is discarded when no handler is attached, just as for the other
            ' operations.
            If (Not (Me.AddOrdineGratuito2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddOrdineGratuito2Completed(Me, New AddOrdineGratuito2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns an Integer rather than a Boolean, so callers must read the number the service
        ''' sends. A failure still shows up as an exception, not as a particular value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteOrdine(ByVal pw As String, ByVal ordineID As Integer) As Integer
            ' The ordineID element carries the same name as in IsOrdineRinnovo and IsOrdineModuli,
            ' but the wrapper element DeleteOrdine sets it apart on the wire.
            Dim results() As Object = Me.Invoke("DeleteOrdine", New Object() {pw, ordineID})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub DeleteOrdineAsync(ByVal pw As String, ByVal ordineID As Integer)
            Me.DeleteOrdineAsync(pw, ordineID, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState passed here is the object CancelAsync needs in order to target this
        ''' particular call.
        ''' </summary>
        Public Overloads Sub DeleteOrdineAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
            If (Me.DeleteOrdineOperationCompleted Is Nothing) Then
                Me.DeleteOrdineOperationCompleted = AddressOf Me.OnDeleteOrdineOperationCompleted
            End If
            Me.InvokeAsync("DeleteOrdine", New Object() {pw, ordineID}, Me.DeleteOrdineOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteOrdineOperationCompleted(ByVal arg As Object)
            ' Checks for subscribers before unpacking, so a fire-and-forget delete still runs on
            ' the server even when nobody listens for the result.
            If (Not (Me.DeleteOrdineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteOrdineCompleted(Me, New DeleteOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base CancelAsync by name and only forwards to it. Callers using a
        ''' DormeToService reference therefore reach the same base cancellation. userState must be
        ''' the same object that was passed to the Async call being cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing url returns False before any Uri is built.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for a relative or malformed string, so
            ' that exception escapes instead of a False result.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Port is the explicit port or, when none is written, the scheme's default. An https
            ' URL with no port therefore reports 443 and fails the test.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' XmlSerializer reads and writes this class in the service namespace, and each public property
    ''' becomes an element with exactly the property's name. Renaming a property changes the XML,
    ''' and the service's data would no longer map onto it. DebuggerStepThrough makes the debugger
    ''' step over these accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
    Public Class DatiSoftware
        
        ''' <summary>
        ''' Backing fields start at their type defaults: 0 for Integer, Nothing for String and
        ''' Date.MinValue for Date. An element missing from a response leaves the matching property
        ''' at that default.
        ''' </summary>
        Private idField As Integer
        
        Private nomeField As String
        
        Private dataAggField As Date
        
        ''' <summary>
        ''' The version is held as four separate integers, each serialized as its own element.
        ''' Nothing here combines them or compares two versions.
        ''' </summary>
        Private v1_MajorField As Integer
        
        Private v2_MinorField As Integer
        
        Private v3_BuildField As Integer
        
        Private v4_RevisionField As Integer
        
        ''' <summary>
        ''' URL and URLFullDownload are stored as plain strings with no format check. A Nothing
        ''' value is simply left out of the serialized XML.
        ''' </summary>
        Private uRLField As String
        
        Private uRLFullDownloadField As String
        
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Nome() As String
            Get
                Return Me.nomeField
            End Get
            Set
                Me.nomeField = value
            End Set
        End Property
        
        Public Property DataAgg() As Date
            Get
                Return Me.dataAggField
            End Get
            Set
                Me.dataAggField = value
            End Set
        End Property
        
        Public Property V1_Major() As Integer
            Get
                Return Me.v1_MajorField
            End Get
            Set
                Me.v1_MajorField = value
            End Set
        End Property
        
        Public Property V2_Minor() As Integer
            Get
                Return Me.v2_MinorField
            End Get
            Set
                Me.v2_MinorField = value
            End Set
        End Property
        
        Public Property V3_Build() As Integer
            Get
                Return Me.v3_BuildField
            End Get
            Set
                Me.v3_BuildField = value
            End Set
        End Property
        
        Public Property V4_Revision() As Integer
            Get
                Return Me.v4_RevisionField
            End Get
            Set
                Me.v4_RevisionField = value
            End Set
        End Property
        
        Public Property URL() As String
            Get
                Return Me.uRLField
            End Get
            Set
                Me.uRLField = value
            End Set
        End Property
        
        Public Property URLFullDownload() As String
            Get
                Return Me.uRLFullDownloadField
            End Get
            Set
                Me.uRLFullDownloadField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds three enum-typed settings and one string value. The property names begin with a
    ''' lowercase letter, and because they are the XML element names, that casing must be kept as it
    ''' is.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
    Public Class Ricerca
        
        ''' <summary>
        ''' Enum fields hold the member with underlying value 0 until set. XmlSerializer writes
        ''' enums by member name, so a value with no named member makes serialization throw.
        ''' </summary>
        Private tipoConnField As Connettore
        
        Private tipoField As CampiRicercaCliente
        
        Private tipoRicercaField As TipoRicerca
        
        ''' <summary>
        ''' valore is Nothing until set and is then omitted from the XML rather than sent as an
        ''' empty element.
        ''' </summary>
        Private valoreField As String
        
        Public Property tipoConn() As Connettore
            Get
                Return Me.tipoConnField
            End Get
            Set
                Me.tipoConnField = value
            End Set
        End Property
        
        Public Property tipo() As CampiRicercaCliente
            Get
                Return Me.tipoField
            End Get
            Set
                Me.tipoField = value
            End Set
        End Property
        
        Public Property tipoRicerca() As TipoRicerca
            Get
                Return Me.tipoRicercaField
            End Get
            Set
                Me.tipoRicercaField = value
            End Set
        End Property
        
        Public Property valore() As String
            Get
                Return Me.valoreField
            End Get
            Set
                Me.valoreField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A record of one client's details with separate day and month numbers. Every property is a
    ''' direct pass-through to its field.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
    Public Class DatiCompleanno
        
        Private iDClienteField As Integer
        
        Private nomeField As String
        
        Private cognomeField As String
        
        Private ragioneSocialeField As String
        
        ''' <summary>
        ''' Reads False both when it was set to False and when the element was absent, so the two
        ''' cases cannot be told apart here.
        ''' </summary>
        Private sessoFemminileField As Boolean
        
        Private recapitoMobileField As String
        
        Private codiceFiscaleField As String
        
        ''' <summary>
        ''' Giorno and Mese are plain integers, and the setters take any value. A month of 13 or a
        ''' day of 0 is stored and sent unchanged.
        ''' </summary>
        Private giornoField As Integer
        
        Private meseField As Integer
        
        Public Property IDCliente() As Integer
            Get
                Return Me.iDClienteField
            End Get
            Set
                Me.iDClienteField = value
            End Set
        End Property
        
        Public Property Nome() As String
            Get
                Return Me.nomeField
            End Get
            Set
                Me.nomeField = value
            End Set
        End Property
        
        Public Property Cognome() As String
            Get
                Return Me.cognomeField
            End Get
            Set
                Me.cognomeField = value
            End Set
        End Property
        
        Public Property RagioneSociale() As String
            Get
                Return Me.ragioneSocialeField
            End Get
            Set
                Me.ragioneSocialeField = value
            End Set
        End Property
        
        Public Property SessoFemminile() As Boolean
            Get
                Return Me.sessoFemminileField
            End Get
            Set
                Me.sessoFemminileField = value
            End Set
        End Property
        
        Public Property RecapitoMobile() As String
            Get
                Return Me.recapitoMobileField
            End Get
            Set
                Me.recapitoMobileField = value
            End Set
        End Property
        
        Public Property CodiceFiscale() As String
            Get
                Return Me.codiceFiscaleField
            End Get
            Set
                Me.codiceFiscaleField = value
            End Set
        End Property
        
        Public Property Giorno() As Integer
            Get
                Return Me.giornoField
            End Get
            Set
                Me.giornoField = value
            End Set
        End Property
        
        Public Property Mese() As Integer
            Get
                Return Me.meseField
            End Get
            Set
                Me.meseField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A plain pair of strings, s1 and s2, with lowercase element names. Either may be Nothing, and
    ''' nothing ties the two values together.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
    Public Class CoppiaStringhe
        
        Private s1Field As String
        
        Private s2Field As String
        
        Public Property s1() As String
            Get
                Return Me.s1Field
            End Get
            Set
                Me.s1Field = value
            End Set
        End Property
        
        Public Property s2() As String
            Get
                Return Me.s2Field
            End Get
            Set
                Me.s2Field = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds a Boolean outcome and an integer operator number. Both read as False and 0 on a fresh
    ''' instance or when the response leaves them out.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
    Public Class StatoBloccoCliente
        
        Private esitoField As Boolean
        
        Private operatoreField As Integer
        
        Public Property Esito() As Boolean
            Get
                Return Me.esitoField
            End Get
            Set
                Me.esitoField = value
            End Set
        End Property
        
        Public Property Operatore() As Integer
            Get
                Return Me.operatoreField
            End Get
            Set
                Me.operatoreField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The name ConnessionaValida is also the XML element name, so it must keep that exact spelling
    ''' to match the service's data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
    Public Class DatiOperatore
        
        Private nomeVisualizzatoField As String
        
        Private livelloField As Integer
        
        Private idField As Integer
        
        ''' <summary>
        ''' Stato is an enum and serializes by member name, like the enum fields in Ricerca.
        ''' </summary>
        Private statoField As StatoOperatore
        
        Private connessionaValidaField As Boolean
        
        Public Property NomeVisualizzato() As String
            Get
                Return Me.nomeVisualizzatoField
            End Get
            Set
                Me.nomeVisualizzatoField = value
            End Set
        End Property
        
        Public Property Livello() As Integer
            Get
                Return Me.livelloField
            End Get
            Set
                Me.livelloField = value
            End Set
        End Property
        
        Public Property ID() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Stato() As StatoOperatore
            Get
                Return Me.statoField
            End Get
            Set
                Me.statoField = value
            End Set
        End Property
        
        Public Property ConnessionaValida() As Boolean
            Get
                Return Me.connessionaValidaField
            End Get
            Set
                Me.connessionaValidaField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Minimo and Massimo are independent integers. The setters accept any pair, and nothing here
    ''' requires Minimo to be at most Massimo.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
    Public Class LimitiFatture
        
        Private minimoField As Integer
        
        Private massimoField As Integer
        
        Public Property Minimo() As Integer
            Get
                Return Me.minimoField
            End Get
            Set
                Me.minimoField = value
            End Set
        End Property
        
        Public Property Massimo() As Integer
            Get
                Return Me.massimoField
            End Get
            Set
                Me.massimoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Numero and Anno are stored as separate integers. The class does not override Equals, so two
    ''' instances with the same pair compare unequal, because equality falls back to reference
    ''' identity.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
    Public Class NumeroFattura
        
        Private numeroField As Integer
        
        Private annoField As Integer
        
        Public Property Numero() As Integer
            Get
                Return Me.numeroField
            End Get
            Set
                Me.numeroField = value
            End Set
        End Property
        
        Public Property Anno() As Integer
            Get
                Return Me.annoField
            End Get
            Set
                Me.annoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Combines a Boolean change flag, the current state as a raw integer, and an error enum.
    ''' StatoAttuale carries no enum, so its meaning rests with the code that reads it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
    Public Class CambiamentoStatoOrdine
        
        Private modificatoField As Boolean
        
        Private statoAttualeField As Integer
        
        Private erroreField As ErrorCodes
        
        Public Property Modificato() As Boolean
            Get
                Return Me.modificatoField
            End Get
            Set
                Me.modificatoField = value
            End Set
        End Property
        
        Public Property StatoAttuale() As Integer
            Get
                Return Me.statoAttualeField
            End Get
            Set
                Me.statoAttualeField = value
            End Set
        End Property
        
        Public Property Errore() As ErrorCodes
            Get
                Return Me.erroreField
            End Get
            Set
                Me.erroreField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds counters and flags reported by the service as received. LicenzeMaxSuperate is stored
    ''' as its own field, not computed from LicenzeRilasciate and LicenzeSoftwareDisponibili, so the
    ''' flag and the counts can disagree.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
    Public Class StatoAttivazione
        
        Private tipoField As TipoAttivazione
        
        Private risultatoField As RisultatoAttivazione
        
        Private softwarePossedutoField As Boolean
        
        Private licenzeSoftwareDisponibiliField As Integer
        
        Private licenzeRilasciateField As Integer
        
        Private licenzeMaxSuperateField As Boolean
        
        ''' <summary>
        ''' CambiPossibili and CambiEseguiti are separate counts. No property derives a remaining
        ''' figure from them, so a caller must subtract them itself.
        ''' </summary>
        Private cambiPossibiliField As Integer
        
        Private cambiEseguitiField As Integer
        
        Private attivazioneVersionePrecedenteField As Boolean
        
        Public Property Tipo() As TipoAttivazione
            Get
                Return Me.tipoField
            End Get
            Set
                Me.tipoField = value
            End Set
        End Property
        
        Public Property Risultato() As RisultatoAttivazione
            Get
                Return Me.risultatoField
            End Get
            Set
                Me.risultatoField = value
            End Set
        End Property
        
        Public Property SoftwarePosseduto() As Boolean
            Get
                Return Me.softwarePossedutoField
            End Get
            Set
                Me.softwarePossedutoField = value
            End Set
        End Property
        
        Public Property LicenzeSoftwareDisponibili() As Integer
            Get
                Return Me.licenzeSoftwareDisponibiliField
            End Get
            Set
                Me.licenzeSoftwareDisponibiliField = value
            End Set
        End Property
        
        Public Property LicenzeRilasciate() As Integer
            Get
                Return Me.licenzeRilasciateField
            End Get
            Set
                Me.licenzeRilasciateField = value
            End Set
        End Property
        
        Public Property LicenzeMaxSuperate() As Boolean
            Get
                Return Me.licenzeMaxSuperateField
            End Get
            Set
                Me.licenzeMaxSuperateField = value
            End Set
        End Property
        
        Public Property CambiPossibili() As Integer
            Get
                Return Me.cambiPossibiliField
            End Get
            Set
                Me.cambiPossibiliField = value
            End Set
        End Property
        
        Public Property CambiEseguiti() As Integer
            Get
                Return Me.cambiEseguitiField
            End Get
            Set
                Me.cambiEseguitiField = value
            End Set
        End Property
        
        Public Property AttivazioneVersionePrecedente() As Boolean
            Get
                Return Me.attivazioneVersionePrecedenteField
            End Get
            Set
                Me.attivazioneVersionePrecedenteField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A plain pair of a software ID and a licence count. Both default to 0 when absent from the
    ''' XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
    Public Class SwDataLicense
        
        Private softwareIDField As Integer
        
        Private numLicenzeField As Integer
        
        Public Property SoftwareID() As Integer
            Get
                Return Me.softwareIDField
            End Get
            Set
                Me.softwareIDField = value
            End Set
        End Property
        
        Public Property NumLicenze() As Integer
            Get
                Return Me.numLicenzeField
            End Get
            Set
                Me.numLicenzeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' DataType base64Binary makes XmlSerializer write each byte array as base64 text in one
    ''' element and decode it on the way back.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
    Public Class KeyPair
        
        ''' <summary>
        ''' Both arrays are Nothing until set, and a Nothing array is left out of the XML.
        ''' </summary>
        Private keyField() As Byte
        
        Private ivField() As Byte
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property Key() As Byte()
            Get
                ' The getter returns the stored array itself, not a copy. A caller that edits the
                ' returned bytes changes this object's contents.
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property IV() As Byte()
            Get
                Return Me.ivField
            End Get
            Set
                Me.ivField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' The class name is used as it stands. Here codiceCliente is an Integer, while the similar
    ''' InfoCliente keeps its Codice as a String, so values do not move between the two types
    ''' without conversion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
    Public Class IntestSructure
        
        Private codiceClienteField As Integer
        
        Private intestazioneField As String
        
        Private indirizzoField As String
        
        ''' <summary>
        ''' The accented property name località is also the XML element name, so the accented
        ''' character is part of the name on the wire and must be kept.
        ''' </summary>
        Private localitàField As String
        
        Private nazioneField As String
        
        Private partitaIvaField As String
        
        Private codiceFiscaleField As String
        
        Private emailField As String
        
        Public Property codiceCliente() As Integer
            Get
                Return Me.codiceClienteField
            End Get
            Set
                Me.codiceClienteField = value
            End Set
        End Property
        
        Public Property intestazione() As String
            Get
                Return Me.intestazioneField
            End Get
            Set
                Me.intestazioneField = value
            End Set
        End Property
        
        Public Property indirizzo() As String
            Get
                Return Me.indirizzoField
            End Get
            Set
                Me.indirizzoField = value
            End Set
        End Property
        
        Public Property località() As String
            Get
                Return Me.localitàField
            End Get
            Set
                Me.localitàField = value
            End Set
        End Property
        
        Public Property nazione() As String
            Get
                Return Me.nazioneField
            End Get
            Set
                Me.nazioneField = value
            End Set
        End Property
        
        Public Property partitaIva() As String
            Get
                Return Me.partitaIvaField
            End Get
            Set
                Me.partitaIvaField = value
            End Set
        End Property
        
        Public Property codiceFiscale() As String
            Get
                Return Me.codiceFiscaleField
            End Get
            Set
                Me.codiceFiscaleField = value
            End Set
        End Property
        
        Public Property email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries an error enum next to the client fields. A reader can check Errore before trusting
    ''' the string properties, which otherwise default to Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.dormeto.biz/")>  _
    Public Class InfoCliente
        
        Private erroreField As ErroriRegistrazione
        
        Private codiceField As String
        
        Private intestazioneField As String
        
        Private indirizzoField As String
        
        ''' <summary>
        ''' Localita here has no accent, unlike località in IntestSructure. The two types therefore
        ''' produce different element names for the same kind of data.
        ''' </summary>
        Private localitaField As String
        
        Private nazioneField As String
        
        Private pIVField As String
        
        Private codiceFiscaleField As String
        
        Private emailField As String
        
        Public Property Errore() As ErroriRegistrazione
            Get
                Return Me.erroreField
            End Get
            Set
                Me.erroreField = value
            End Set
        End Property
        
        Public Property Codice() As String
            Get
                Return Me.codiceField
            End Get
            Set
                Me.codiceField = value
            End Set
        End Property
        
        Public Property Intestazione() As String
            Get
                Return Me.intestazioneField
            End Get
            Set
                Me.intestazioneField = value
            End Set
        End Property
        
        Public Property Indirizzo() As String
            Get
                Return Me.indirizzoField
            End Get
            Set
                Me.indirizzoField = value
            End Set
        End Property
        
        Public Property Localita() As String
            Get
                Return Me.localitaField
            End Get
            Set
                Me.localitaField = value
            End Set
        End Property
        
        Public Property Nazione() As String
            Get
                Return Me.nazioneField
            End Get
            Set
                Me.nazioneField = value
            End Set
        End Property
        
        Public Property PIV() As String
            Get
                Return Me.pIVField
            End Get
            Set
                Me.pIVField = value
            End Set
        End Property
        
        Public Property CodiceFiscale() As String
            Get
                Return Me.codiceFiscaleField
            End Get
            Set
                Me.codiceFiscaleField = value
            End Set
        End Property
        
        Public Property email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Typed completion args for an operation that returns an integer array. The class adds only
    ''' the raw results array and a typed Result to the base fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetterziNumeriCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Keeps the raw results array it was given. The array is not copied, so it is the same
        ''' object the base class produced.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to this assembly. The base constructor stores exception,
        ''' cancelled and userState, which feed Error, Cancelled, UserState and
        ''' RaiseExceptionIfNecessary.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Integer()
            Get
                ' RaiseExceptionIfNecessary throws a TargetInvocationException that wraps Error
                ' when the call failed, or an InvalidOperationException when it was cancelled.
                ' Reading Result therefore never returns a value from a failed or cancelled call,
                ' and handlers should test Error and Cancelled first to avoid the exception.
                Me.RaiseExceptionIfNecessary
                ' Index 0 holds the return value. The cast hands back the deserialized array
                ' object itself rather than a copy.
                Return CType(Me.results(0),Integer())
            End Get
        End Property
    End Class
    
End Namespace
