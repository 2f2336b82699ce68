' Exposes a set of remote SOAP operations as ordinary methods on a client proxy built on
' SoapHttpClientProtocol. Each operation has a blocking method that packs its arguments into an
' object array, passes them to Invoke and casts the first returned element to the declared type.
' Each also has a pair of Async overloads; the shorter one forwards with a Nothing user state. The
' longer one lazily stores a callback delegate in a per-operation field and hands it to
' InvokeAsync, which later calls a private completion handler. That handler wraps the outcome in
' event args and raises the matching Completed event, so failures and cancellations of async calls
' arrive through the args' Error and Cancelled properties instead of being thrown.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace info.dormeto.www
    
    Partial Public Class DormeToService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Document/literal, wrapped style: the arguments travel as child elements of one request
        ''' element named after the operation, in the given request namespace, and the reply value
        ''' is read from a wrapper element in the response namespace. The first attribute argument
        ''' is the SOAP action header sent with the HTTP request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetterziNumeri", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetterziNumeri(ByVal pw As String, ByVal clienteID As Integer) As Integer()
            ' Invoke finds this method's SOAP metadata through the name string, so the string must
            ' match the method name exactly. The array must list the values in the same order as
            ' the parameters, because they are serialized by position. A SOAP fault from the
            ' server surfaces here as a thrown SoapException, not as a return value.
            Dim results() As Object = Me.Invoke("GetterziNumeri", New Object() {pw, clienteID})
            ' results(0) holds the deserialized return value. Under Option Strict Off the CType is
            ' checked only at run time, and if results(0) is Nothing the cast yields Nothing, not
            ' an empty array, so callers must test for Nothing before reading Length.
            Return CType(results(0),Integer())
        End Function
        
        ''' <summary>
        ''' Convenience overload: the Nothing user state means a handler cannot use UserState to
        ''' tell which of several overlapping GetterziNumeri calls produced a given completion.
        ''' </summary>
        Public Overloads Sub GetterziNumeriAsync(ByVal pw As String, ByVal clienteID As Integer)
            Me.GetterziNumeriAsync(pw, clienteID, Nothing)
        End Sub
        
        Public Overloads Sub GetterziNumeriAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            ' The delegate is built on first use and kept in the field, so every later async call
            ' of this operation reuses the same instance instead of allocating a new one.
            If (Me.GetterziNumeriOperationCompleted Is Nothing) Then
                Me.GetterziNumeriOperationCompleted = AddressOf Me.OnGetterziNumeriOperationCompleted
            End If
            ' InvokeAsync returns at once. When the exchange ends, it calls the cached delegate
            ' with an InvokeCompletedEventArgs on the synchronization context captured at this
            ' call, which is the UI thread when started from a Windows Forms thread.
            Me.InvokeAsync("GetterziNumeri", New Object() {pw, clienteID}, Me.GetterziNumeriOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The parameter is typed Object because it has to match the callback delegate's shape; the
        ''' real value is the completion args built by InvokeAsync.
        ''' </summary>
        Private Sub OnGetterziNumeriOperationCompleted(ByVal arg As Object)
            ' GetterziNumeriCompletedEvent is the hidden backing field Visual Basic creates for
            ' the GetterziNumeriCompleted event. It is Nothing while no handler is attached, and
            ' then the outcome is dropped, including any error from the call.
            If (Not (Me.GetterziNumeriCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array is handed on together with the error, the cancellation
                ' flag and the caller's UserState, so a handler can match this completion to the
                ' call that started it.
                RaiseEvent GetterziNumeriCompleted(Me, New GetterziNumeriCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetAttivazioni", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAttivazioni(ByVal pw As String, ByVal clienteID As Integer) As DataTable
            ' Same request shape as GetterziNumeri, two arguments in the same order, but under a
            ' different operation name, so Invoke looks up this method's own SOAP metadata.
            Dim results() As Object = Me.Invoke("GetAttivazioni", New Object() {pw, clienteID})
            ' The DataTable is rebuilt on this side from the schema and rows carried in the reply,
            ' so its columns come from the server's answer and not from anything defined here.
            Return CType(results(0),DataTable)
        End Function
        
        Public Overloads Sub GetAttivazioniAsync(ByVal pw As String, ByVal clienteID As Integer)
            Me.GetAttivazioniAsync(pw, clienteID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-cache pattern as the other operations: the callback field for this operation
        ''' is set once and then reused for every later GetAttivazioni async call.
        ''' </summary>
        Public Overloads Sub GetAttivazioniAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            If (Me.GetAttivazioniOperationCompleted Is Nothing) Then
                Me.GetAttivazioniOperationCompleted = AddressOf Me.OnGetAttivazioniOperationCompleted
            End If
            Me.InvokeAsync("GetAttivazioni", New Object() {pw, clienteID}, Me.GetAttivazioniOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAttivazioniOperationCompleted(ByVal arg As Object)
            ' With no subscriber to GetAttivazioniCompleted, the fetched table and any error are
            ' discarded without notice.
            If (Not (Me.GetAttivazioniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAttivazioniCompleted(Me, New GetAttivazioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteAttivazione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DeleteAttivazione(ByVal pw As String, ByVal clienteID As Integer, ByVal SoftwareID As Integer, ByVal HDCODE As Integer)
            ' The operation returns nothing, so the results array is ignored and success is known
            ' only because no exception was thrown.
            Me.Invoke("DeleteAttivazione", New Object() {pw, clienteID, SoftwareID, HDCODE})
        End Sub
        
        Public Overloads Sub DeleteAttivazioneAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal SoftwareID As Integer, ByVal HDCODE As Integer)
            Me.DeleteAttivazioneAsync(pw, clienteID, SoftwareID, HDCODE, Nothing)
        End Sub
        
        ''' <summary>
        ''' Four values precede userState here; their order in the array below must stay pclienteID,
        ''' SoftwareID, HDCODE after pw, mirroring the blocking DeleteAttivazione.
        ''' </summary>
        Public Overloads Sub DeleteAttivazioneAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal SoftwareID As Integer, ByVal HDCODE As Integer, ByVal userState As Object)
            If (Me.DeleteAttivazioneOperationCompleted Is Nothing) Then
                Me.DeleteAttivazioneOperationCompleted = AddressOf Me.OnDeleteAttivazioneOperationCompleted
            End If
            Me.InvokeAsync("DeleteAttivazione", New Object() {pw, clienteID, SoftwareID, HDCODE}, Me.DeleteAttivazioneOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteAttivazioneOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteAttivazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A void operation has no result to carry, so plain AsyncCompletedEventArgs is
                ' used instead of a typed subclass, and handlers can only inspect Error, Cancelled
                ' and UserState.
                RaiseEvent DeleteAttivazioneCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AttivazioneSoftwareDisponibile", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AttivazioneSoftwareDisponibile(ByVal pw As String, ByVal clienteID As Integer) As Boolean
            ' The two arguments go out in signature order, pw then clienteID, which the wrapped
            ' request element expects.
            Dim results() As Object = Me.Invoke("AttivazioneSoftwareDisponibile", New Object() {pw, clienteID})
            ' If results(0) is Nothing, CType converts it to False, so a reply with no value
            ' cannot be told apart from a genuine False answer.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub AttivazioneSoftwareDisponibileAsync(ByVal pw As String, ByVal clienteID As Integer)
            Me.AttivazioneSoftwareDisponibileAsync(pw, clienteID, Nothing)
        End Sub
        
        Public Overloads Sub AttivazioneSoftwareDisponibileAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            If (Me.AttivazioneSoftwareDisponibileOperationCompleted Is Nothing) Then
                Me.AttivazioneSoftwareDisponibileOperationCompleted = AddressOf Me.OnAttivazioneSoftwareDisponibileOperationCompleted
            End If
            ' Completion is reported through AttivazioneSoftwareDisponibileCompleted; nothing is
            ' returned from this call itself.
            Me.InvokeAsync("AttivazioneSoftwareDisponibile", New Object() {pw, clienteID}, Me.AttivazioneSoftwareDisponibileOperationCompleted, userState)
        End Sub
        
        Private Sub OnAttivazioneSoftwareDisponibileOperationCompleted(ByVal arg As Object)
            If (Not (Me.AttivazioneSoftwareDisponibileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args receive the raw Results array, and the Boolean answer is taken
                ' from it there rather than cast here.
                RaiseEvent AttivazioneSoftwareDisponibileCompleted(Me, New AttivazioneSoftwareDisponibileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DisabilitaAttivazioneSWConChiaveHW", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DisabilitaAttivazioneSWConChiaveHW(ByVal pw As String, ByVal clienteID As Integer) As Boolean
            ' Same argument list as AttivazioneSoftwareDisponibile, but a distinct operation name,
            ' so the two must never share an operation string.
            Dim results() As Object = Me.Invoke("DisabilitaAttivazioneSWConChiaveHW", New Object() {pw, clienteID})
            ' As with the other Boolean replies, a missing value casts to False.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub DisabilitaAttivazioneSWConChiaveHWAsync(ByVal pw As String, ByVal clienteID As Integer)
            Me.DisabilitaAttivazioneSWConChiaveHWAsync(pw, clienteID, Nothing)
        End Sub
        
        Public Overloads Sub DisabilitaAttivazioneSWConChiaveHWAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            If (Me.DisabilitaAttivazioneSWConChiaveHWOperationCompleted Is Nothing) Then
                Me.DisabilitaAttivazioneSWConChiaveHWOperationCompleted = AddressOf Me.OnDisabilitaAttivazioneSWConChiaveHWOperationCompleted
            End If
            ' The cached OnDisabilitaAttivazioneSWConChiaveHWOperationCompleted delegate is passed
            ' so the outcome is raised as DisabilitaAttivazioneSWConChiaveHWCompleted.
            Me.InvokeAsync("DisabilitaAttivazioneSWConChiaveHW", New Object() {pw, clienteID}, Me.DisabilitaAttivazioneSWConChiaveHWOperationCompleted, userState)
        End Sub
        
        Private Sub OnDisabilitaAttivazioneSWConChiaveHWOperationCompleted(ByVal arg As Object)
            If (Not (Me.DisabilitaAttivazioneSWConChiaveHWCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DisabilitaAttivazioneSWConChiaveHWCompleted(Me, New DisabilitaAttivazioneSWConChiaveHWCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AbilitaAttivazioneSWConChiaveHW", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AbilitaAttivazioneSWConChiaveHW(ByVal pw As String, ByVal clienteID As Integer, ByVal giorni As Integer) As Boolean
            ' giorni is sent third, after clienteID, matching the parameter order; reordering
            ' either the signature or this array alone would send the values under the wrong
            ' elements.
            Dim results() As Object = Me.Invoke("AbilitaAttivazioneSWConChiaveHW", New Object() {pw, clienteID, giorni})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub AbilitaAttivazioneSWConChiaveHWAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal giorni As Integer)
            Me.AbilitaAttivazioneSWConChiaveHWAsync(pw, clienteID, giorni, Nothing)
        End Sub
        
        Public Overloads Sub AbilitaAttivazioneSWConChiaveHWAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal giorni As Integer, ByVal userState As Object)
            If (Me.AbilitaAttivazioneSWConChiaveHWOperationCompleted Is Nothing) Then
                Me.AbilitaAttivazioneSWConChiaveHWOperationCompleted = AddressOf Me.OnAbilitaAttivazioneSWConChiaveHWOperationCompleted
            End If
            ' The asynchronous form sends the same three values in the same order as the blocking
            ' AbilitaAttivazioneSWConChiaveHW.
            Me.InvokeAsync("AbilitaAttivazioneSWConChiaveHW", New Object() {pw, clienteID, giorni}, Me.AbilitaAttivazioneSWConChiaveHWOperationCompleted, userState)
        End Sub
        
        Private Sub OnAbilitaAttivazioneSWConChiaveHWOperationCompleted(ByVal arg As Object)
            If (Not (Me.AbilitaAttivazioneSWConChiaveHWCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean reply stays inside the raw Results array passed to the typed args,
                ' alongside any error.
                RaiseEvent AbilitaAttivazioneSWConChiaveHWCompleted(Me, New AbilitaAttivazioneSWConChiaveHWCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/EliminaChiaveHW", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub EliminaChiaveHW(ByVal pw As String, ByVal clienteID As Integer, ByVal chiave As UInteger)
            ' chiave is UInteger, so it is serialized as an unsigned 32-bit value. For example, a
            ' key of 3000000000, above Integer.MaxValue of 2147483647, is sent unchanged instead
            ' of overflowing.
            Me.Invoke("EliminaChiaveHW", New Object() {pw, clienteID, chiave})
        End Sub
        
        Public Overloads Sub EliminaChiaveHWAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal chiave As UInteger)
            Me.EliminaChiaveHWAsync(pw, clienteID, chiave, Nothing)
        End Sub
        
        ''' <summary>
        ''' The key keeps its UInteger type through this overload too, so async callers get the same
        ''' unsigned range as the blocking call.
        ''' </summary>
        Public Overloads Sub EliminaChiaveHWAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal chiave As UInteger, ByVal userState As Object)
            If (Me.EliminaChiaveHWOperationCompleted Is Nothing) Then
                Me.EliminaChiaveHWOperationCompleted = AddressOf Me.OnEliminaChiaveHWOperationCompleted
            End If
            Me.InvokeAsync("EliminaChiaveHW", New Object() {pw, clienteID, chiave}, Me.EliminaChiaveHWOperationCompleted, userState)
        End Sub
        
        Private Sub OnEliminaChiaveHWOperationCompleted(ByVal arg As Object)
            If (Not (Me.EliminaChiaveHWCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Like the other void operations, only error, cancellation and user state are
                ' reported on completion.
                RaiseEvent EliminaChiaveHWCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/InvioNewsLetterTest", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub InvioNewsLetterTest(ByVal pw As String, ByVal lingua As TipoLingua, ByVal subject As String, ByVal linkUrl As String, ByVal testEmail As String)
            ' lingua is written as the name of the TipoLingua member, which is how XmlSerializer
            ' writes enums. A value that matches no member makes serialization fail before any
            ' request is sent.
            Me.Invoke("InvioNewsLetterTest", New Object() {pw, lingua, subject, linkUrl, testEmail})
        End Sub
        
        Public Overloads Sub InvioNewsLetterTestAsync(ByVal pw As String, ByVal lingua As TipoLingua, ByVal subject As String, ByVal linkUrl As String, ByVal testEmail As String)
            Me.InvioNewsLetterTestAsync(pw, lingua, subject, linkUrl, testEmail, Nothing)
        End Sub
        
        Public Overloads Sub InvioNewsLetterTestAsync(ByVal pw As String, ByVal lingua As TipoLingua, ByVal subject As String, ByVal linkUrl As String, ByVal testEmail As String, ByVal userState As Object)
            If (Me.InvioNewsLetterTestOperationCompleted Is Nothing) Then
                Me.InvioNewsLetterTestOperationCompleted = AddressOf Me.OnInvioNewsLetterTestOperationCompleted
            End If
            ' All five values go out in the declared order: pw, lingua, subject, linkUrl,
            ' testEmail.
            Me.InvokeAsync("InvioNewsLetterTest", New Object() {pw, lingua, subject, linkUrl, testEmail}, Me.InvioNewsLetterTestOperationCompleted, userState)
        End Sub
        
        Private Sub OnInvioNewsLetterTestOperationCompleted(ByVal arg As Object)
            If (Not (Me.InvioNewsLetterTestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No result is returned for this operation, so handlers learn only whether it
                ' failed or was cancelled.
                RaiseEvent InvioNewsLetterTestCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/InvioNewsLetterSingle", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InvioNewsLetterSingle(ByVal pw As String, ByVal lingua As TipoLingua, ByVal subject As String, ByVal linkUrl As String, ByVal destEmail As String) As String
            ' Same arguments as InvioNewsLetterTest except the last one is destEmail, and unlike
            ' that operation this one returns a value.
            Dim results() As Object = Me.Invoke("InvioNewsLetterSingle", New Object() {pw, lingua, subject, linkUrl, destEmail})
            ' CType of Nothing to String is Nothing, so an empty reply reaches the caller as
            ' Nothing, which is distinct from an empty string.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub InvioNewsLetterSingleAsync(ByVal pw As String, ByVal lingua As TipoLingua, ByVal subject As String, ByVal linkUrl As String, ByVal destEmail As String)
            Me.InvioNewsLetterSingleAsync(pw, lingua, subject, linkUrl, destEmail, Nothing)
        End Sub
        
        Public Overloads Sub InvioNewsLetterSingleAsync(ByVal pw As String, ByVal lingua As TipoLingua, ByVal subject As String, ByVal linkUrl As String, ByVal destEmail As String, ByVal userState As Object)
            If (Me.InvioNewsLetterSingleOperationCompleted Is Nothing) Then
                Me.InvioNewsLetterSingleOperationCompleted = AddressOf Me.OnInvioNewsLetterSingleOperationCompleted
            End If
            ' The reply string is delivered later through InvioNewsLetterSingleCompleted, not from
            ' this call.
            Me.InvokeAsync("InvioNewsLetterSingle", New Object() {pw, lingua, subject, linkUrl, destEmail}, Me.InvioNewsLetterSingleOperationCompleted, userState)
        End Sub
        
        Private Sub OnInvioNewsLetterSingleOperationCompleted(ByVal arg As Object)
            If (Not (Me.InvioNewsLetterSingleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InvioNewsLetterSingleCompleted(Me, New InvioNewsLetterSingleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ReadHtmlPage", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReadHtmlPage(ByVal pw As String, ByVal url As String) As String
            ' The url is sent to the service as a plain string argument; this client does not
            ' fetch the page itself, and the returned text is whatever the service produced.
            Dim results() As Object = Me.Invoke("ReadHtmlPage", New Object() {pw, url})
            ' As with InvioNewsLetterSingle, a missing value comes back as Nothing.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub ReadHtmlPageAsync(ByVal pw As String, ByVal url As String)
            Me.ReadHtmlPageAsync(pw, url, Nothing)
        End Sub
        
        Public Overloads Sub ReadHtmlPageAsync(ByVal pw As String, ByVal url As String, ByVal userState As Object)
            If (Me.ReadHtmlPageOperationCompleted Is Nothing) Then
                Me.ReadHtmlPageOperationCompleted = AddressOf Me.OnReadHtmlPageOperationCompleted
            End If
            ' ReadHtmlPageCompleted is raised only if a handler is attached when the reply
            ' arrives, because the handler checks its backing field at that moment.
            Me.InvokeAsync("ReadHtmlPage", New Object() {pw, url}, Me.ReadHtmlPageOperationCompleted, userState)
        End Sub
        
        Private Sub OnReadHtmlPageOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReadHtmlPageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReadHtmlPageCompleted(Me, New ReadHtmlPageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteFormNewsletterDaElenco", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DeleteFormNewsletterDaElenco(ByVal pw As String, ByVal elenco() As String)
            ' elenco is serialized as one element holding a sequence of string children, kept in
            ' the array's order.
            Me.Invoke("DeleteFormNewsletterDaElenco", New Object() {pw, elenco})
        End Sub
        
        Public Overloads Sub DeleteFormNewsletterDaElencoAsync(ByVal pw As String, ByVal elenco() As String)
            Me.DeleteFormNewsletterDaElencoAsync(pw, elenco, Nothing)
        End Sub
        
        Public Overloads Sub DeleteFormNewsletterDaElencoAsync(ByVal pw As String, ByVal elenco() As String, ByVal userState As Object)
            If (Me.DeleteFormNewsletterDaElencoOperationCompleted Is Nothing) Then
                Me.DeleteFormNewsletterDaElencoOperationCompleted = AddressOf Me.OnDeleteFormNewsletterDaElencoOperationCompleted
            End If
            ' The array reference is packed into the argument array as is, so changing its
            ' contents before serialization happens would change what is sent.
            Me.InvokeAsync("DeleteFormNewsletterDaElenco", New Object() {pw, elenco}, Me.DeleteFormNewsletterDaElencoOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteFormNewsletterDaElencoOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteFormNewsletterDaElencoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Void operation: completion carries only error, cancellation and the caller's
                ' user state.
                RaiseEvent DeleteFormNewsletterDaElencoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetIscrizioneNewsletterCliente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetIscrizioneNewsletterCliente(ByVal pw As String, ByVal clienteID As Integer, ByVal iscritto As Boolean)
            ' iscritto is written as an XML Schema boolean, so the server receives true or false
            ' text rather than a Visual Basic numeric value.
            Me.Invoke("SetIscrizioneNewsletterCliente", New Object() {pw, clienteID, iscritto})
        End Sub
        
        Public Overloads Sub SetIscrizioneNewsletterClienteAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal iscritto As Boolean)
            ' Like the other short overloads, this one forwards with Nothing as the user state.
            Me.SetIscrizioneNewsletterClienteAsync(pw, clienteID, iscritto, Nothing)
        End Sub
        
    End Class
    
End Namespace
