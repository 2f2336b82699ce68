' Calls operations of a remote SOAP web service over HTTP, with one synchronous function and two
' asynchronous overloads per operation. Each synchronous function puts its arguments into an
' object array in declaration order and passes it, with the operation name, to the inherited
' Invoke. It then casts the first element of the returned array to its declared result type. Each
' asynchronous pair funnels into the overload that takes userState, which creates a completion
' delegate on first use, starts InvokeAsync and returns at once. When the reply or a failure
' arrives, the matching private handler wraps the outcome in a typed event-args object and raises
' that operation's completed event.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace info.dormeto.www

    Partial Public Class DormeToService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' The attribute gives the SOAPAction value and selects document/literal wrapped form. The
        ''' request body is one element named after the operation, in the request namespace, and its
        ''' children are the parameters in order under their VB names. Renaming a parameter
        ''' therefore changes the XML the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsOperatoreConnesso", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function IsOperatoreConnesso(ByVal pw As String, ByVal id As Integer) As Boolean
            ' Invoke finds this method's metadata by the name string, so the string must match the
            ' function name exactly. The array is matched to the parameters by position. The call
            ' blocks the calling thread until the response is parsed; a SOAP fault surfaces as
            ' SoapException and a transport failure as WebException.
            Dim results() As Object = Me.Invoke("IsOperatoreConnesso", New Object() {pw, id})
            ' The return value is always the first element of results. If that element is Nothing,
            ' CType yields False instead of raising.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Sends userState Nothing. Replies to overlapping calls made through this overload cannot
        ''' be told apart in the completed handler.
        ''' </summary>
        Public Overloads Sub IsOperatoreConnessoAsync(ByVal pw As String, ByVal id As Integer)
            Me.IsOperatoreConnessoAsync(pw, id, Nothing)
        End Sub

        ''' <summary>
        ''' This is the overload that does the work; the shorter one only supplies Nothing for
        ''' userState.
        ''' </summary>
        Public Overloads Sub IsOperatoreConnessoAsync(ByVal pw As String, ByVal id As Integer, ByVal userState As Object)
            ' The delegate is built on first use and reused after that. Every IsOperatoreConnesso
            ' call on this instance reports back through the same handler.
            If (Me.IsOperatoreConnessoOperationCompleted Is Nothing) Then
                Me.IsOperatoreConnessoOperationCompleted = AddressOf Me.OnIsOperatoreConnessoOperationCompleted
            End If
            ' InvokeAsync returns immediately. The current synchronization context is captured
            ' when the call starts, so a call started on a UI thread gets its callback on that
            ' thread once the reply arrives.
            Me.InvokeAsync("IsOperatoreConnesso", New Object() {pw, id}, Me.IsOperatoreConnessoOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Runs once per asynchronous call, whether the call succeeded, failed or was cancelled.
        ''' arg is the InvokeCompletedEventArgs prepared by InvokeAsync.
        ''' </summary>
        Private Sub OnIsOperatoreConnessoOperationCompleted(ByVal arg As Object)
            ' IsOperatoreConnessoCompletedEvent is the hidden delegate field VB creates for the
            ' IsOperatoreConnessoCompleted event. When no handler is attached it is Nothing, and
            ' the reply is dropped without any error.
            If (Not (Me.IsOperatoreConnessoCompletedEvent) Is Nothing) Then
                ' The cast only restores the static type of arg. Results, Error, Cancelled and
                ' UserState are then passed into the typed args as they stand.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Failures are not thrown from here. They travel in Error, and Cancelled marks a
                ' cancelled call, so a subscriber has to inspect both before trusting the result.
                RaiseEvent IsOperatoreConnessoCompleted(Me, New IsOperatoreConnessoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same document/literal wrapped binding as the other operations. Only the action and the
        ''' wrapper element name differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetStatoConnessione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SetStatoConnessione(ByVal pw As String, ByVal id As Integer, ByVal connesso As Boolean) As Boolean
            ' Three values in parameter order: pw, id, connesso. Swapping two entries sends each
            ' value under the other parameter's element name.
            Dim results() As Object = Me.Invoke("SetStatoConnessione", New Object() {pw, id, connesso})
            ' The Boolean is whatever the server answers. Nothing on the client compares it with
            ' connesso.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Forwards with userState Nothing, so every call made this way shares one anonymous
        ''' identity in the completed event.
        ''' </summary>
        Public Overloads Sub SetStatoConnessioneAsync(ByVal pw As String, ByVal id As Integer, ByVal connesso As Boolean)
            Me.SetStatoConnessioneAsync(pw, id, connesso, Nothing)
        End Sub

        ''' <summary>
        ''' connesso stays the third element here as well, so both paths send the same request
        ''' shape.
        ''' </summary>
        Public Overloads Sub SetStatoConnessioneAsync(ByVal pw As String, ByVal id As Integer, ByVal connesso As Boolean, ByVal userState As Object)
            ' If two threads make the first call together, both may assign the field. Both
            ' assignments point at the same handler, so the result is the same either way.
            If (Me.SetStatoConnessioneOperationCompleted Is Nothing) Then
                Me.SetStatoConnessioneOperationCompleted = AddressOf Me.OnSetStatoConnessioneOperationCompleted
            End If
            ' The userState given here comes back unchanged in the UserState of the completed
            ' event args.
            Me.InvokeAsync("SetStatoConnessione", New Object() {pw, id, connesso}, Me.SetStatoConnessioneOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' The handler runs on the context captured when SetStatoConnessioneAsync was called, not
        ''' necessarily on the thread that received the HTTP reply.
        ''' </summary>
        Private Sub OnSetStatoConnessioneOperationCompleted(ByVal arg As Object)
            ' A subscriber attached after the call started but before it finished still receives
            ' the event, because the check happens at completion time.
            If (Not (Me.SetStatoConnessioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetStatoConnessioneCompleted(Me, New SetStatoConnessioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The operation takes a single string and returns a Boolean decided by the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CheckMainPwd", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CheckMainPwd(ByVal pwd As String) As Boolean
            ' One-element array. Its position must match the single pwd parameter.
            Dim results() As Object = Me.Invoke("CheckMainPwd", New Object() {pwd})
            ' An absent or empty reply element turns into False here, the same value as a
            ' rejection.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Passes Nothing as userState to the full overload.
        ''' </summary>
        Public Overloads Sub CheckMainPwdAsync(ByVal pwd As String)
            Me.CheckMainPwdAsync(pwd, Nothing)
        End Sub

        ''' <summary>
        ''' The delegate field for this operation is separate from the others, so CheckMainPwd
        ''' completions never reach the handlers of other operations.
        ''' </summary>
        Public Overloads Sub CheckMainPwdAsync(ByVal pwd As String, ByVal userState As Object)
            If (Me.CheckMainPwdOperationCompleted Is Nothing) Then
                Me.CheckMainPwdOperationCompleted = AddressOf Me.OnCheckMainPwdOperationCompleted
            End If
            ' The array holds only pwd, mirroring the synchronous call.
            Me.InvokeAsync("CheckMainPwd", New Object() {pwd}, Me.CheckMainPwdOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Runs when the CheckMainPwd reply is ready or the call has failed.
        ''' </summary>
        Private Sub OnCheckMainPwdOperationCompleted(ByVal arg As Object)
            ' No subscribers means the outcome is discarded.
            If (Not (Me.CheckMainPwdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean itself stays inside Results; the typed args class is what exposes it
                ' to handlers.
                RaiseEvent CheckMainPwdCompleted(Me, New CheckMainPwdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns a DataTable, which the XML serializer rebuilds on the client from the schema and
        ''' rows in the response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDatiConnessioni", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetDatiConnessioni(ByVal pw As String, ByVal liv As Integer) As System.Data.DataTable
            ' pw and liv are sent in that order. liv is an Integer passed through without any
            ' range check on the client.
            Dim results() As Object = Me.Invoke("GetDatiConnessioni", New Object() {pw, liv})
            ' If the response carries no table, CType of Nothing gives Nothing, so callers must
            ' test before reading rows.
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' The short form gives up the ability to correlate replies through userState.
        ''' </summary>
        Public Overloads Sub GetDatiConnessioniAsync(ByVal pw As String, ByVal liv As Integer)
            Me.GetDatiConnessioniAsync(pw, liv, Nothing)
        End Sub

        ''' <summary>
        ''' Same lazy-delegate pattern as every operation here.
        ''' </summary>
        Public Overloads Sub GetDatiConnessioniAsync(ByVal pw As String, ByVal liv As Integer, ByVal userState As Object)
            ' The field is written only here and read by InvokeAsync below.
            If (Me.GetDatiConnessioniOperationCompleted Is Nothing) Then
                Me.GetDatiConnessioniOperationCompleted = AddressOf Me.OnGetDatiConnessioniOperationCompleted
            End If
            ' Starts the request in the background; the DataTable arrives later through the
            ' completed event.
            Me.InvokeAsync("GetDatiConnessioni", New Object() {pw, liv}, Me.GetDatiConnessioniOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Runs on the captured context with the deserialized table or the error inside arg.
        ''' </summary>
        Private Sub OnGetDatiConnessioniOperationCompleted(ByVal arg As Object)
            ' Without a handler the received table is simply dropped.
            If (Not (Me.GetDatiConnessioniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The table reaches the handler inside the Results array.
                RaiseEvent GetDatiConnessioniCompleted(Me, New GetDatiConnessioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns a whole DataSet rather than a single table. Every table, and any relations the
        ''' response describes, is rebuilt on the client.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ReadDataSet", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ReadDataSet(ByVal pw As String) As System.Data.DataSet
            ' Only pw is sent.
            Dim results() As Object = Me.Invoke("ReadDataSet", New Object() {pw})
            ' Nothing in the reply element becomes a Nothing DataSet.
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Convenience overload with userState Nothing.
        ''' </summary>
        Public Overloads Sub ReadDataSetAsync(ByVal pw As String)
            Me.ReadDataSetAsync(pw, Nothing)
        End Sub

        ''' <summary>
        ''' A large DataSet means a long-running request. The asynchronous path keeps the calling
        ''' thread free while it completes.
        ''' </summary>
        Public Overloads Sub ReadDataSetAsync(ByVal pw As String, ByVal userState As Object)
            ' Created once per instance.
            If (Me.ReadDataSetOperationCompleted Is Nothing) Then
                Me.ReadDataSetOperationCompleted = AddressOf Me.OnReadDataSetOperationCompleted
            End If
            ' The deserialized DataSet is delivered later through ReadDataSetCompleted.
            Me.InvokeAsync("ReadDataSet", New Object() {pw}, Me.ReadDataSetOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion handler for ReadDataSet.
        ''' </summary>
        Private Sub OnReadDataSetOperationCompleted(ByVal arg As Object)
            ' The event field is checked at completion time, not when the call starts.
            If (Not (Me.ReadDataSetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The DataSet, or the failure, is carried in the typed args.
                RaiseEvent ReadDataSetCompleted(Me, New ReadDataSetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' tableName is sent as a plain string. The client checks nothing about it, so any name
        ''' choice or rejection happens on the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetFullTable", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetFullTable(ByVal pw As String, ByVal tableName As String) As System.Data.DataTable
            ' pw comes first and tableName second, matching the parameter order.
            Dim results() As Object = Me.Invoke("GetFullTable", New Object() {pw, tableName})
            ' The returned table is whatever the server serialized for that name, or Nothing if
            ' the element is absent.
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetFullTableAsync(ByVal pw As String, ByVal tableName As String)
            Me.GetFullTableAsync(pw, tableName, Nothing)
        End Sub

        ''' <summary>
        ''' Full overload carrying the caller's userState.
        ''' </summary>
        Public Overloads Sub GetFullTableAsync(ByVal pw As String, ByVal tableName As String, ByVal userState As Object)
            ' Lazy creation of the per-operation completion delegate.
            If (Me.GetFullTableOperationCompleted Is Nothing) Then
                Me.GetFullTableOperationCompleted = AddressOf Me.OnGetFullTableOperationCompleted
            End If
            ' The array mirrors the synchronous call.
            Me.InvokeAsync("GetFullTable", New Object() {pw, tableName}, Me.GetFullTableOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Runs once per GetFullTableAsync call.
        ''' </summary>
        Private Sub OnGetFullTableOperationCompleted(ByVal arg As Object)
            ' Ignores the reply when nothing is subscribed.
            If (Not (Me.GetFullTableCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the four outcome values into the typed args.
                RaiseEvent GetFullTableCompleted(Me, New GetFullTableCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The operation takes no parameters and returns one string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/EmailUtenti", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function EmailUtenti() As String
            ' New Object(-1) {} has upper bound -1, which means zero elements. The wrapper element
            ' is sent with no children, matching the empty parameter list.
            Dim results() As Object = Me.Invoke("EmailUtenti", New Object(-1) {})
            ' CType of Nothing to String stays Nothing, so an absent element gives Nothing rather
            ' than an empty string.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' With no arguments to pass, the only thing forwarded is a Nothing userState.
        ''' </summary>
        Public Overloads Sub EmailUtentiAsync()
            Me.EmailUtentiAsync(Nothing)
        End Sub

        ''' <summary>
        ''' userState is the only argument this overload has.
        ''' </summary>
        Public Overloads Sub EmailUtentiAsync(ByVal userState As Object)
            ' First call creates the delegate; later calls reuse it.
            If (Me.EmailUtentiOperationCompleted Is Nothing) Then
                Me.EmailUtentiOperationCompleted = AddressOf Me.OnEmailUtentiOperationCompleted
            End If
            ' Empty argument array, as in the synchronous form.
            Me.InvokeAsync("EmailUtenti", New Object(-1) {}, Me.EmailUtentiOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion handler for EmailUtenti.
        ''' </summary>
        Private Sub OnEmailUtentiOperationCompleted(ByVal arg As Object)
            ' No subscriber, no event.
            If (Not (Me.EmailUtentiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string result travels inside Results.
                RaiseEvent EmailUtentiCompleted(Me, New EmailUtentiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Parameterless string getter, built the same way as EmailUtenti.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/EmailContact", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function EmailContact() As String
            ' Zero-element array: upper bound -1.
            Dim results() As Object = Me.Invoke("EmailContact", New Object(-1) {})
            ' Nothing stays Nothing for a String target.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Forwards with Nothing.
        ''' </summary>
        Public Overloads Sub EmailContactAsync()
            Me.EmailContactAsync(Nothing)
        End Sub

        ''' <summary>
        ''' Full asynchronous overload.
        ''' </summary>
        Public Overloads Sub EmailContactAsync(ByVal userState As Object)
            ' Delegate built lazily.
            If (Me.EmailContactOperationCompleted Is Nothing) Then
                Me.EmailContactOperationCompleted = AddressOf Me.OnEmailContactOperationCompleted
            End If
            ' Starts the call without arguments.
            Me.InvokeAsync("EmailContact", New Object(-1) {}, Me.EmailContactOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion handler for EmailContact.
        ''' </summary>
        Private Sub OnEmailContactOperationCompleted(ByVal arg As Object)
            ' Checked each time a reply arrives.
            If (Not (Me.EmailContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the event with the four outcome values.
                RaiseEvent EmailContactCompleted(Me, New EmailContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Another parameterless string getter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/EmailNewsletter", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function EmailNewsletter() As String
            ' Empty request body inside the wrapper element.
            Dim results() As Object = Me.Invoke("EmailNewsletter", New Object(-1) {})
            ' Returns Nothing when the reply has no value.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Forwards with Nothing.
        ''' </summary>
        Public Overloads Sub EmailNewsletterAsync()
            Me.EmailNewsletterAsync(Nothing)
        End Sub

        ''' <summary>
        ''' Full asynchronous overload.
        ''' </summary>
        Public Overloads Sub EmailNewsletterAsync(ByVal userState As Object)
            ' Delegate created once.
            If (Me.EmailNewsletterOperationCompleted Is Nothing) Then
                Me.EmailNewsletterOperationCompleted = AddressOf Me.OnEmailNewsletterOperationCompleted
            End If
            ' Empty argument array.
            Me.InvokeAsync("EmailNewsletter", New Object(-1) {}, Me.EmailNewsletterOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion handler for EmailNewsletter.
        ''' </summary>
        Private Sub OnEmailNewsletterOperationCompleted(ByVal arg As Object)
            ' Dropped when unobserved.
            If (Not (Me.EmailNewsletterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Result or error handed to subscribers.
                RaiseEvent EmailNewsletterCompleted(Me, New EmailNewsletterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Parameterless string getter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/EmailAssistenza", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function EmailAssistenza() As String
            ' Empty array, so no child elements are sent.
            Dim results() As Object = Me.Invoke("EmailAssistenza", New Object(-1) {})
            ' Cast from Object to String.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Forwards with Nothing.
        ''' </summary>
        Public Overloads Sub EmailAssistenzaAsync()
            Me.EmailAssistenzaAsync(Nothing)
        End Sub

        ''' <summary>
        ''' Full asynchronous overload.
        ''' </summary>
        Public Overloads Sub EmailAssistenzaAsync(ByVal userState As Object)
            ' Lazy delegate.
            If (Me.EmailAssistenzaOperationCompleted Is Nothing) Then
                Me.EmailAssistenzaOperationCompleted = AddressOf Me.OnEmailAssistenzaOperationCompleted
            End If
            ' Empty argument array.
            Me.InvokeAsync("EmailAssistenza", New Object(-1) {}, Me.EmailAssistenzaOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion handler for EmailAssistenza.
        ''' </summary>
        Private Sub OnEmailAssistenzaOperationCompleted(ByVal arg As Object)
            ' No subscribers means the reply is ignored.
            If (Not (Me.EmailAssistenzaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Typed args carry the outcome.
                RaiseEvent EmailAssistenzaCompleted(Me, New EmailAssistenzaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Last of the parameterless string getters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/EmailRegistrazione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function EmailRegistrazione() As String
            ' Zero-length argument array.
            Dim results() As Object = Me.Invoke("EmailRegistrazione", New Object(-1) {})
            ' Nothing passes through unchanged.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Forwards with Nothing.
        ''' </summary>
        Public Overloads Sub EmailRegistrazioneAsync()
            Me.EmailRegistrazioneAsync(Nothing)
        End Sub

        ''' <summary>
        ''' Full asynchronous overload.
        ''' </summary>
        Public Overloads Sub EmailRegistrazioneAsync(ByVal userState As Object)
            ' Lazy delegate.
            If (Me.EmailRegistrazioneOperationCompleted Is Nothing) Then
                Me.EmailRegistrazioneOperationCompleted = AddressOf Me.OnEmailRegistrazioneOperationCompleted
            End If
            ' Empty argument array.
            Me.InvokeAsync("EmailRegistrazione", New Object(-1) {}, Me.EmailRegistrazioneOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion handler for EmailRegistrazione.
        ''' </summary>
        Private Sub OnEmailRegistrazioneOperationCompleted(ByVal arg As Object)
            ' Ignored when nothing is attached.
            If (Not (Me.EmailRegistrazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the typed event.
                RaiseEvent EmailRegistrazioneCompleted(Me, New EmailRegistrazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Ten values mixing Integer, String, Boolean and Decimal. costoLimiteAggiornamenti is a
        ''' Decimal, so it is written as a decimal number without binary floating-point rounding.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateSetting", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UpdateSetting(ByVal pw As String, ByVal giorniDelOrdini As Integer, ByVal giorniAvvisoScadenza As Integer, ByVal giorniDurataAvvisoScadenza As Integer, ByVal codiceFattura As String, ByVal prefissoFattura As Boolean, ByVal giorniLogSessioni As Integer, ByVal giorniValPreventivo As Integer, ByVal maxCambiLicenza As Integer, ByVal costoLimiteAggiornamenti As Decimal) As Integer
            ' The ten values, pw first and costoLimiteAggiornamenti last, must keep the parameter
            ' order or they are sent under the wrong element names.
            Dim results() As Object = Me.Invoke("UpdateSetting", New Object() {pw, giorniDelOrdini, giorniAvvisoScadenza, giorniDurataAvvisoScadenza, codiceFattura, prefissoFattura, giorniLogSessioni, giorniValPreventivo, maxCambiLicenza, costoLimiteAggiornamenti})
            ' The Integer the server returns. A missing element gives 0 after CType.
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' Forwards all ten values and adds Nothing as userState.
        ''' </summary>
        Public Overloads Sub UpdateSettingAsync(ByVal pw As String, ByVal giorniDelOrdini As Integer, ByVal giorniAvvisoScadenza As Integer, ByVal giorniDurataAvvisoScadenza As Integer, ByVal codiceFattura As String, ByVal prefissoFattura As Boolean, ByVal giorniLogSessioni As Integer, ByVal giorniValPreventivo As Integer, ByVal maxCambiLicenza As Integer, ByVal costoLimiteAggiornamenti As Decimal)
            Me.UpdateSettingAsync(pw, giorniDelOrdini, giorniAvvisoScadenza, giorniDurataAvvisoScadenza, codiceFattura, prefissoFattura, giorniLogSessioni, giorniValPreventivo, maxCambiLicenza, costoLimiteAggiornamenti, Nothing)
        End Sub

        ''' <summary>
        ''' Same ten values plus userState.
        ''' </summary>
        Public Overloads Sub UpdateSettingAsync(ByVal pw As String, ByVal giorniDelOrdini As Integer, ByVal giorniAvvisoScadenza As Integer, ByVal giorniDurataAvvisoScadenza As Integer, ByVal codiceFattura As String, ByVal prefissoFattura As Boolean, ByVal giorniLogSessioni As Integer, ByVal giorniValPreventivo As Integer, ByVal maxCambiLicenza As Integer, ByVal costoLimiteAggiornamenti As Decimal, ByVal userState As Object)
            ' Lazy delegate for UpdateSetting.
            If (Me.UpdateSettingOperationCompleted Is Nothing) Then
                Me.UpdateSettingOperationCompleted = AddressOf Me.OnUpdateSettingOperationCompleted
            End If
            ' Repeats the synchronous array value for value, so both paths send an identical
            ' request.
            Me.InvokeAsync("UpdateSetting", New Object() {pw, giorniDelOrdini, giorniAvvisoScadenza, giorniDurataAvvisoScadenza, codiceFattura, prefissoFattura, giorniLogSessioni, giorniValPreventivo, maxCambiLicenza, costoLimiteAggiornamenti}, Me.UpdateSettingOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion handler for UpdateSetting.
        ''' </summary>
        Private Sub OnUpdateSettingOperationCompleted(ByVal arg As Object)
            ' Dropped when unobserved.
            If (Not (Me.UpdateSettingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer result reaches subscribers through Results.
                RaiseEvent UpdateSettingCompleted(Me, New UpdateSettingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The parameters fall into three groups: 31 strings from pw to telRO, 16 integers from
        ''' CMIH to TPFM, then 10 strings from emailCntIT to SkypeRO. Parameter names such as
        ''' località become XML element names exactly as written.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateDormeTo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UpdateDormeTo(ByVal pw As String, ByVal denominazione As String, ByVal descrSede1 As String, ByVal indirizzo As String, ByVal località As String, ByVal descrSede2 As String, ByVal indirizzo2 As String, ByVal località2 As String, ByVal telefono As String, ByVal fax As String, ByVal web As String, ByVal email As String, ByVal skype As String, ByVal partitaIVA As String, ByVal codiceFiscale As String, ByVal Banca As String, ByVal ABI As String, ByVal CAB As String, ByVal conto As String, ByVal IBAN As String, ByVal respComm As String, ByVal emailUtenti As String, ByVal telAssistenza As String, ByVal emailAssistenza As String, ByVal emailRegistrazione As String, ByVal emailContact As String, ByVal emailNewsletter As String, ByVal telEN As String, ByVal telES As String, ByVal telFR As String, ByVal telRO As String, ByVal CMIH As Integer, ByVal CMIM As Integer, ByVal CMFH As Integer, ByVal CMFM As Integer, ByVal CPIH As Integer, ByVal CPIM As Integer, ByVal CPFH As Integer, ByVal CPFM As Integer, ByVal TMIH As Integer, ByVal TMIM As Integer, ByVal TMFH As Integer, ByVal TMFM As Integer, ByVal TPIH As Integer, ByVal TPIM As Integer, ByVal TPFH As Integer, ByVal TPFM As Integer, ByVal emailCntIT As String, ByVal emailCntEN As String, ByVal emailCntES As String, ByVal emailCntFR As String, ByVal emailCntRO As String, ByVal SkypeIT As String, ByVal SkypeEN As String, ByVal SkypeES As String, ByVal SkypeFR As String, ByVal SkypeRO As String) As Integer
            ' 57 values matched by position to the 57 parameters. Inserting or removing one shifts
            ' every later value to the wrong element.
            Dim results() As Object = Me.Invoke("UpdateDormeTo", New Object() {pw, denominazione, descrSede1, indirizzo, località, descrSede2, indirizzo2, località2, telefono, fax, web, email, skype, partitaIVA, codiceFiscale, Banca, ABI, CAB, conto, IBAN, respComm, emailUtenti, telAssistenza, emailAssistenza, emailRegistrazione, emailContact, emailNewsletter, telEN, telES, telFR, telRO, CMIH, CMIM, CMFH, CMFM, CPIH, CPIM, CPFH, CPFM, TMIH, TMIM, TMFH, TMFM, TPIH, TPIM, TPFH, TPFM, emailCntIT, emailCntEN, emailCntES, emailCntFR, emailCntRO, SkypeIT, SkypeEN, SkypeES, SkypeFR, SkypeRO})
            ' Integer reply; an absent element gives 0.
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' Short form with no userState.
        ''' </summary>
        Public Overloads Sub UpdateDormeToAsync(ByVal pw As String, ByVal denominazione As String, ByVal descrSede1 As String, ByVal indirizzo As String, ByVal località As String, ByVal descrSede2 As String, ByVal indirizzo2 As String, ByVal località2 As String, ByVal telefono As String, ByVal fax As String, ByVal web As String, ByVal email As String, ByVal skype As String, ByVal partitaIVA As String, ByVal codiceFiscale As String, ByVal Banca As String, ByVal ABI As String, ByVal CAB As String, ByVal conto As String, ByVal IBAN As String, ByVal respComm As String, ByVal emailUtenti As String, ByVal telAssistenza As String, ByVal emailAssistenza As String, ByVal emailRegistrazione As String, ByVal emailContact As String, ByVal emailNewsletter As String, ByVal telEN As String, ByVal telES As String, ByVal telFR As String, ByVal telRO As String, ByVal CMIH As Integer, ByVal CMIM As Integer, ByVal CMFH As Integer, ByVal CMFM As Integer, ByVal CPIH As Integer, ByVal CPIM As Integer, ByVal CPFH As Integer, ByVal CPFM As Integer, ByVal TMIH As Integer, ByVal TMIM As Integer, ByVal TMFH As Integer, ByVal TMFM As Integer, ByVal TPIH As Integer, ByVal TPIM As Integer, ByVal TPFH As Integer, ByVal TPFM As Integer, ByVal emailCntIT As String, ByVal emailCntEN As String, ByVal emailCntES As String, ByVal emailCntFR As String, ByVal emailCntRO As String, ByVal SkypeIT As String, ByVal SkypeEN As String, ByVal SkypeES As String, ByVal SkypeFR As String, ByVal SkypeRO As String)
            ' This forwards all 57 values plus Nothing. Its argument list must stay in step with
            ' both UpdateDormeTo signatures.
            Me.UpdateDormeToAsync(pw, denominazione, descrSede1, indirizzo, località, descrSede2, indirizzo2, località2, telefono, fax, web, email, skype, partitaIVA, codiceFiscale, Banca, ABI, CAB, conto, IBAN, respComm, emailUtenti, telAssistenza, emailAssistenza, emailRegistrazione, emailContact, emailNewsletter, telEN, telES, telFR, telRO, CMIH, CMIM, CMFH, CMFM, CPIH, CPIM, CPFH, CPFM, TMIH, TMIM, TMFH, TMFM, TPIH, TPIM, TPFH, TPFM, emailCntIT, emailCntEN, emailCntES, emailCntFR, emailCntRO, SkypeIT, SkypeEN, SkypeES, SkypeFR, SkypeRO, Nothing)
        End Sub

        ''' <summary>
        ''' The trailing userState is returned in the completed event args unchanged. Every
        ''' UpdateDormeTo call shares one completion delegate, so this value is the only way to
        ''' tell which reply belongs to which request.
        ''' </summary>
        Public Overloads Sub UpdateDormeToAsync(ByVal pw As String, ByVal denominazione As String, ByVal descrSede1 As String, ByVal indirizzo As String, ByVal località As String, ByVal descrSede2 As String, ByVal indirizzo2 As String, ByVal località2 As String, ByVal telefono As String, ByVal fax As String, ByVal web As String, ByVal email As String, ByVal skype As String, ByVal partitaIVA As String, ByVal codiceFiscale As String, ByVal Banca As String, ByVal ABI As String, ByVal CAB As String, ByVal conto As String, ByVal IBAN As String, ByVal respComm As String, ByVal emailUtenti As String, ByVal telAssistenza As String, ByVal emailAssistenza As String, ByVal emailRegistrazione As String, ByVal emailContact As String, ByVal emailNewsletter As String, ByVal telEN As String, ByVal telES As String, ByVal telFR As String, ByVal telRO As String, ByVal CMIH As Integer, ByVal CMIM As Integer, ByVal CMFH As Integer, ByVal CMFM As Integer, ByVal CPIH As Integer, ByVal CPIM As Integer, ByVal CPFH As Integer, ByVal CPFM As Integer, ByVal TMIH As Integer, ByVal TMIM As Integer, ByVal TMFH As Integer, ByVal TMFM As Integer, ByVal TPIH As Integer, ByVal TPIM As Integer, ByVal TPFH As Integer, ByVal TPFM As Integer, ByVal emailCntIT As String, ByVal emailCntEN As String, ByVal emailCntES As String, ByVal emailCntFR As String, ByVal emailCntRO As String, ByVal SkypeIT As String, ByVal SkypeEN As String, ByVal SkypeES As String, ByVal SkypeFR As String, ByVal SkypeRO As String, ByVal userState As Object)
            ' Lazy delegate for UpdateDormeTo.
            If (Me.UpdateDormeToOperationCompleted Is Nothing) Then
                ' Binds the private handler below to this operation.
                Me.UpdateDormeToOperationCompleted = AddressOf Me.OnUpdateDormeToOperationCompleted
            End If
            ' This array must stay identical to the one in the synchronous UpdateDormeTo. The
            ' asynchronous path is serialized from that method's parameter list, so a mismatch
            ' sends values under the wrong names.
            Me.InvokeAsync("UpdateDormeTo", New Object() {pw, denominazione, descrSede1, indirizzo, località, descrSede2, indirizzo2, località2, telefono, fax, web, email, skype, partitaIVA, codiceFiscale, Banca, ABI, CAB, conto, IBAN, respComm, emailUtenti, telAssistenza, emailAssistenza, emailRegistrazione, emailContact, emailNewsletter, telEN, telES, telFR, telRO, CMIH, CMIM, CMFH, CMFM, CPIH, CPIM, CPFH, CPFM, TMIH, TMIM, TMFH, TMFM, TPIH, TPIM, TPFH, TPFM, emailCntIT, emailCntEN, emailCntES, emailCntFR, emailCntRO, SkypeIT, SkypeEN, SkypeES, SkypeFR, SkypeRO}, Me.UpdateDormeToOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion handler for UpdateDormeTo.
        ''' </summary>
        Private Sub OnUpdateDormeToOperationCompleted(ByVal arg As Object)
            ' When no handler is attached, the Integer result is lost.
            If (Not (Me.UpdateDormeToCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the typed event with the outcome.
                RaiseEvent UpdateDormeToCompleted(Me, New UpdateDormeToCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns a DataTable filtered by zoneID on the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetRegioni", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetRegioni(ByVal pw As String, ByVal zoneID As Integer) As System.Data.DataTable
            ' pw then zoneID.
            Dim results() As Object = Me.Invoke("GetRegioni", New Object() {pw, zoneID})
            ' Nothing when no table comes back.
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetRegioniAsync(ByVal pw As String, ByVal zoneID As Integer)
            Me.GetRegioniAsync(pw, zoneID, Nothing)
        End Sub

        ''' <summary>
        ''' Full asynchronous overload.
        ''' </summary>
        Public Overloads Sub GetRegioniAsync(ByVal pw As String, ByVal zoneID As Integer, ByVal userState As Object)
            ' Lazy delegate for GetRegioni.
            If (Me.GetRegioniOperationCompleted Is Nothing) Then
                Me.GetRegioniOperationCompleted = AddressOf Me.OnGetRegioniOperationCompleted
            End If
            ' Same two values as the synchronous call.
            Me.InvokeAsync("GetRegioni", New Object() {pw, zoneID}, Me.GetRegioniOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion handler for GetRegioni.
        ''' </summary>
        Private Sub OnGetRegioniOperationCompleted(ByVal arg As Object)
            ' Ignored when nothing is subscribed.
            If (Not (Me.GetRegioniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The table reaches subscribers inside Results.
                RaiseEvent GetRegioniCompleted(Me, New GetRegioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns a DataTable selected by regioneID, following the same pattern as GetRegioni.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetProvince", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetProvince(ByVal pw As String, ByVal regioneID As Integer) As System.Data.DataTable
            ' pw then regioneID, in parameter order.
            Dim results() As Object = Me.Invoke("GetProvince", New Object() {pw, regioneID})
            ' Nothing when the reply carries no table.
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Short form that supplies Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetProvinceAsync(ByVal pw As String, ByVal regioneID As Integer)
            ' Forwards to the overload that takes userState.
            Me.GetProvinceAsync(pw, regioneID, Nothing)
        End Sub

    End Class

End Namespace
