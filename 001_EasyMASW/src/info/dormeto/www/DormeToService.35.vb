' Gives client code synchronous and event-based asynchronous access to a set of SOAP operations on
' a remote web service, as part of a proxy class derived from SoapHttpClientProtocol. Each
' operation follows one pattern. A synchronous function packs its arguments into an object array,
' calls Invoke with its own method name and casts the first element of the returned array to its
' return type. A short Async overload forwards with a Nothing user state. The full Async overload
' lazily binds a per-operation completion delegate and calls InvokeAsync, and a private handler
' turns the resulting InvokeCompletedEventArgs into an operation-specific event. The completion
' delegate fields and the event backing fields are the only state these methods share, and each
' operation touches only its own.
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
        
        '''<remarks/>
        Public Overloads Sub GetAccountExternalPassAsync(ByVal pw As String, ByVal userID As String, ByVal userState As Object)
            ' The completion delegate is created on the first asynchronous call and then reused
            ' for every later call on this proxy instance. All pending GetAccountExternalPass
            ' calls therefore share one callback and can be told apart only by the userState that
            ' comes back in the event.
            If (Me.GetAccountExternalPassOperationCompleted Is Nothing) Then
                Me.GetAccountExternalPassOperationCompleted = AddressOf Me.OnGetAccountExternalPassOperationCompleted
            End If
            ' InvokeAsync returns at once and runs the request in the background; the callback is
            ' posted through the synchronization context captured when the call starts, so a call
            ' made on a UI thread completes on that thread. The string must match the name of the
            ' synchronous method carrying the SoapDocumentMethod attribute, and pw and userID must
            ' sit in that method's parameter order, because the framework serializes the array
            ' positionally against it.
            Me.InvokeAsync("GetAccountExternalPass", New Object() {pw, userID}, Me.GetAccountExternalPassOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an asynchronous GetAccountExternalPass call ends, whether it succeeded, failed
        ''' or was cancelled.
        ''' </summary>
        Private Sub OnGetAccountExternalPassOperationCompleted(ByVal arg As Object)
            ' GetAccountExternalPassCompletedEvent is the hidden field Visual Basic generates for
            ' the event. When no handler is attached it is Nothing, and the outcome, including any
            ' error, is dropped without notice.
            If (Not (Me.GetAccountExternalPassCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs, so this cast holds
                ' for the callback bound above.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged. A failed or
                ' cancelled call raises the event too, so handlers must check Error and Cancelled
                ' before reading any result.
                RaiseEvent GetAccountExternalPassCompleted(Me, New GetAccountExternalPassCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CreateAccountExternal", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateAccountExternal(ByVal pw As String, ByVal userID As String, ByVal ClienteId As Integer, ByVal email As String) As Boolean
            ' Invoke sends the request and blocks until the response arrives. It finds this method
            ' by the name string and serializes the four array elements against its parameter list
            ' in order, so renaming the method or reordering parameters without updating this line
            ' breaks the call. A fault returned by the service surfaces here as an exception, not
            ' as a False result.
            Dim results() As Object = Me.Invoke("CreateAccountExternal", New Object() {pw, userID, ClienteId, email})
            ' The return value is the first and only element of the results array. Under Visual
            ' Basic conversion rules, a Nothing element converts to False instead of throwing.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateAccountExternalAsync(ByVal pw As String, ByVal userID As String, ByVal ClienteId As Integer, ByVal email As String)
            ' Forwarding Nothing as userState means the completed event cannot tell this call
            ' apart from other pending CreateAccountExternal calls started through this overload.
            Me.CreateAccountExternalAsync(pw, userID, ClienteId, email, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateAccountExternalAsync(ByVal pw As String, ByVal userID As String, ByVal ClienteId As Integer, ByVal email As String, ByVal userState As Object)
            ' The check keeps one delegate per proxy for this operation, so repeated calls do not
            ' allocate a new callback each time.
            If (Me.CreateAccountExternalOperationCompleted Is Nothing) Then
                Me.CreateAccountExternalOperationCompleted = AddressOf Me.OnCreateAccountExternalOperationCompleted
            End If
            ' The argument array repeats the synchronous call's order: pw, userID, ClienteId,
            ' email. Serialization follows the attribute on the synchronous CreateAccountExternal,
            ' since the name string points there.
            Me.InvokeAsync("CreateAccountExternal", New Object() {pw, userID, ClienteId, email}, Me.CreateAccountExternalOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback bound above; it converts the library's completion data into the strongly typed
        ''' CreateAccountExternalCompleted event.
        ''' </summary>
        Private Sub OnCreateAccountExternalOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the result is discarded, so callers must attach a handler
            ' before starting the call if they need the outcome.
            If (Not (Me.CreateAccountExternalCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The result array is handed over whole, so the event args can expose the Boolean
                ' from its first element, alongside any error and the caller's userState.
                RaiseEvent CreateAccountExternalCompleted(Me, New CreateAccountExternalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteRecapito", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteRecapito(ByVal pw As String, ByVal clienteID As Integer, ByVal valore As String) As Integer
            ' DeleteRecapito sends pw, clienteID and valore in that order. The integer reply is
            ' decoded from the response and becomes the first element of results.
            Dim results() As Object = Me.Invoke("DeleteRecapito", New Object() {pw, clienteID, valore})
            ' A Nothing first element converts to 0 here rather than throwing, so a zero result
            ' cannot by itself be told apart from an empty reply.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeleteRecapitoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal valore As String)
            ' Convenience overload for callers that do not need to correlate results; it delegates
            ' so the delegate-binding logic lives in one place.
            Me.DeleteRecapitoAsync(pw, clienteID, valore, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteRecapitoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal valore As String, ByVal userState As Object)
            ' Lazy binding of the shared completion delegate for DeleteRecapito; it is created
            ' once and reused for the life of this proxy.
            If (Me.DeleteRecapitoOperationCompleted Is Nothing) Then
                Me.DeleteRecapitoOperationCompleted = AddressOf Me.OnDeleteRecapitoOperationCompleted
            End If
            ' Errors during the background request are not thrown here. They come back through the
            ' Error property of the completed event.
            Me.InvokeAsync("DeleteRecapito", New Object() {pw, clienteID, valore}, Me.DeleteRecapitoOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteRecapitoOperationCompleted(ByVal arg As Object)
            ' Tests the compiler-generated backing field of DeleteRecapitoCompleted; raising only
            ' when it is set avoids building event args no one would read.
            If (Not (Me.DeleteRecapitoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw outcome in DeleteRecapitoCompletedEventArgs and raises the event
                ' with this proxy as sender.
                RaiseEvent DeleteRecapitoCompleted(Me, New DeleteRecapitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/HasRecapito", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasRecapito(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As Integer) As Boolean
            ' The two integers clienteID and tipo are sent after pw, matching the declared
            ' parameter order that Invoke uses to build the SOAP body.
            Dim results() As Object = Me.Invoke("HasRecapito", New Object() {pw, clienteID, tipo})
            ' Casts the decoded reply to Boolean; a service fault never reaches this line because
            ' Invoke throws first.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HasRecapitoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As Integer)
            ' Starts HasRecapito without a user state; the outcome arrives only through
            ' HasRecapitoCompleted.
            Me.HasRecapitoAsync(pw, clienteID, tipo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HasRecapitoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As Integer, ByVal userState As Object)
            ' Same one-time delegate setup as the other operations; the delegate field belongs to
            ' this operation alone.
            If (Me.HasRecapitoOperationCompleted Is Nothing) Then
                Me.HasRecapitoOperationCompleted = AddressOf Me.OnHasRecapitoOperationCompleted
            End If
            ' The userState given here is returned untouched in the event args, which is how a
            ' caller matches a result to the request that produced it.
            Me.InvokeAsync("HasRecapito", New Object() {pw, clienteID, tipo}, Me.HasRecapitoOperationCompleted, userState)
        End Sub
        
        Private Sub OnHasRecapitoOperationCompleted(ByVal arg As Object)
            ' If no handler has subscribed to HasRecapitoCompleted, the call's result and any
            ' error are silently lost.
            If (Not (Me.HasRecapitoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled and Error are forwarded so the handler can tell a real False answer
                ' from a call that never produced one.
                RaiseEvent HasRecapitoCompleted(Me, New HasRecapitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/HasMobilePhone", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasMobilePhone(ByVal pw As String, ByVal clienteID As Integer) As Boolean
            ' HasMobilePhone takes only pw and clienteID; the two-element array must stay in step
            ' with the parameter list above.
            Dim results() As Object = Me.Invoke("HasMobilePhone", New Object() {pw, clienteID})
            ' Reads the Boolean answer from the first result slot, converting Nothing to False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HasMobilePhoneAsync(ByVal pw As String, ByVal clienteID As Integer)
            ' Delegates to the three-argument overload with Nothing, so both entry points share
            ' one implementation.
            Me.HasMobilePhoneAsync(pw, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HasMobilePhoneAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            ' Creates the HasMobilePhone completion delegate on first use; later calls skip this
            ' and reuse it.
            If (Me.HasMobilePhoneOperationCompleted Is Nothing) Then
                Me.HasMobilePhoneOperationCompleted = AddressOf Me.OnHasMobilePhoneOperationCompleted
            End If
            ' Queues the request and returns immediately; the caller's thread is not blocked while
            ' the service answers.
            Me.InvokeAsync("HasMobilePhone", New Object() {pw, clienteID}, Me.HasMobilePhoneOperationCompleted, userState)
        End Sub
        
        Private Sub OnHasMobilePhoneOperationCompleted(ByVal arg As Object)
            ' The outcome is published only when a handler exists, because the hidden event field
            ' stays Nothing until one is added.
            If (Not (Me.HasMobilePhoneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds HasMobilePhoneCompletedEventArgs from the four values the library
                ' gathered for this call.
                RaiseEvent HasMobilePhoneCompleted(Me, New HasMobilePhoneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/HasEmail", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasEmail(ByVal pw As String, ByVal clienteID As Integer) As Boolean
            ' Blocks on the HasEmail request; network or SOAP errors propagate as exceptions from
            ' Invoke.
            Dim results() As Object = Me.Invoke("HasEmail", New Object() {pw, clienteID})
            ' The single Boolean answer sits at index 0 of the results array.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HasEmailAsync(ByVal pw As String, ByVal clienteID As Integer)
            ' Short overload; passing Nothing leaves correlation of concurrent HasEmail calls to
            ' the caller.
            Me.HasEmailAsync(pw, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HasEmailAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            ' Binds OnHasEmailOperationCompleted once per proxy instance; the same callback serves
            ' every asynchronous HasEmail call.
            If (Me.HasEmailOperationCompleted Is Nothing) Then
                Me.HasEmailOperationCompleted = AddressOf Me.OnHasEmailOperationCompleted
            End If
            ' The name string ties this call to the synchronous HasEmail method, whose SOAP
            ' attribute supplies the action and namespaces.
            Me.InvokeAsync("HasEmail", New Object() {pw, clienteID}, Me.HasEmailOperationCompleted, userState)
        End Sub
        
        Private Sub OnHasEmailOperationCompleted(ByVal arg As Object)
            ' An unsubscribed event means completion is observed by no one, including a failure
            ' reported in Error.
            If (Not (Me.HasEmailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All four completion values are forwarded unchanged into the typed event args.
                RaiseEvent HasEmailCompleted(Me, New HasEmailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/HasFax", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasFax(ByVal pw As String, ByVal clienteID As Integer) As Boolean
            ' HasFax follows the same two-argument request shape as HasEmail and HasTelephone.
            Dim results() As Object = Me.Invoke("HasFax", New Object() {pw, clienteID})
            ' Converts index 0 of the reply to Boolean; Nothing becomes False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HasFaxAsync(ByVal pw As String, ByVal clienteID As Integer)
            ' Delegates with a Nothing state to the full asynchronous overload.
            Me.HasFaxAsync(pw, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HasFaxAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            ' One-time creation of the HasFax completion delegate, reused for every later
            ' asynchronous call on this instance.
            If (Me.HasFaxOperationCompleted Is Nothing) Then
                Me.HasFaxOperationCompleted = AddressOf Me.OnHasFaxOperationCompleted
            End If
            ' Background HasFax request; its outcome comes back through
            ' OnHasFaxOperationCompleted, never as a return value.
            Me.InvokeAsync("HasFax", New Object() {pw, clienteID}, Me.HasFaxOperationCompleted, userState)
        End Sub
        
        Private Sub OnHasFaxOperationCompleted(ByVal arg As Object)
            ' Raising is skipped when the hidden HasFaxCompletedEvent field is Nothing, that is,
            ' when no handler is attached.
            If (Not (Me.HasFaxCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Typed event for HasFax, carrying the raw results, error, cancellation flag and
                ' user state.
                RaiseEvent HasFaxCompleted(Me, New HasFaxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/HasTelephone", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasTelephone(ByVal pw As String, ByVal clienteID As Integer) As Boolean
            ' Synchronous HasTelephone request with pw and clienteID in declared order.
            Dim results() As Object = Me.Invoke("HasTelephone", New Object() {pw, clienteID})
            ' The Boolean answer is taken from the first result element.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HasTelephoneAsync(ByVal pw As String, ByVal clienteID As Integer)
            ' Forwards to the state-taking overload so delegate binding is not duplicated.
            Me.HasTelephoneAsync(pw, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HasTelephoneAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            ' Creates the shared HasTelephone callback delegate only once.
            If (Me.HasTelephoneOperationCompleted Is Nothing) Then
                Me.HasTelephoneOperationCompleted = AddressOf Me.OnHasTelephoneOperationCompleted
            End If
            ' Nonblocking HasTelephone request; the supplied userState travels with the call and
            ' returns in the event.
            Me.InvokeAsync("HasTelephone", New Object() {pw, clienteID}, Me.HasTelephoneOperationCompleted, userState)
        End Sub
        
        Private Sub OnHasTelephoneOperationCompleted(ByVal arg As Object)
            ' Without subscribers, the completion is ignored.
            If (Not (Me.HasTelephoneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Repackages the outcome as HasTelephoneCompletedEventArgs for subscribers.
                RaiseEvent HasTelephoneCompleted(Me, New HasTelephoneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CercaCliente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CercaCliente(ByVal pw As String, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByVal ric() As Ricerca) As System.Data.DataTable
            ' ric travels as an array of Ricerca items. With IsNullable false on the item
            ' attribute, Nothing entries are written as no element rather than as nil, so the
            ' server receives only the non-Nothing items.
            Dim results() As Object = Me.Invoke("CercaCliente", New Object() {pw, ric})
            ' This is a reference cast to DataTable: a Nothing first element returns Nothing, and
            ' an element of another type throws InvalidCastException.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CercaClienteAsync(ByVal pw As String, ByVal ric() As Ricerca)
            ' The Async overloads carry no XmlArrayItem attribute of their own; serialization uses
            ' the synchronous CercaCliente signature named by the string.
            Me.CercaClienteAsync(pw, ric, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CercaClienteAsync(ByVal pw As String, ByVal ric() As Ricerca, ByVal userState As Object)
            ' First asynchronous CercaCliente call binds the completion delegate; later calls
            ' reuse it.
            If (Me.CercaClienteOperationCompleted Is Nothing) Then
                Me.CercaClienteOperationCompleted = AddressOf Me.OnCercaClienteOperationCompleted
            End If
            ' pw and ric are serialized in the same order and with the same item rules as the
            ' synchronous call.
            Me.InvokeAsync("CercaCliente", New Object() {pw, ric}, Me.CercaClienteOperationCompleted, userState)
        End Sub
        
        Private Sub OnCercaClienteOperationCompleted(ByVal arg As Object)
            ' The DataTable result is delivered only if a handler is subscribed to
            ' CercaClienteCompleted.
            If (Not (Me.CercaClienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The table stays inside invokeArgs.Results until the event args hand it to the
                ' subscriber.
                RaiseEvent CercaClienteCompleted(Me, New CercaClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CercaClienteOperatore", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CercaClienteOperatore(ByVal pw As String, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByVal ric() As Ricerca, ByVal idOperatore As Integer) As System.Data.DataTable
            ' Extends the CercaCliente request with idOperatore as a third, trailing argument; the
            ' array order must match the signature.
            Dim results() As Object = Me.Invoke("CercaClienteOperatore", New Object() {pw, ric, idOperatore})
            ' Returns the DataTable from the first result slot, or Nothing when the slot is empty.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CercaClienteOperatoreAsync(ByVal pw As String, ByVal ric() As Ricerca, ByVal idOperatore As Integer)
            ' Delegates with Nothing as the user state.
            Me.CercaClienteOperatoreAsync(pw, ric, idOperatore, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CercaClienteOperatoreAsync(ByVal pw As String, ByVal ric() As Ricerca, ByVal idOperatore As Integer, ByVal userState As Object)
            ' Lazily binds the CercaClienteOperatore completion callback for this instance.
            If (Me.CercaClienteOperatoreOperationCompleted Is Nothing) Then
                Me.CercaClienteOperatoreOperationCompleted = AddressOf Me.OnCercaClienteOperatoreOperationCompleted
            End If
            ' Three-element argument array mirroring pw, ric and idOperatore in declared order.
            Me.InvokeAsync("CercaClienteOperatore", New Object() {pw, ric, idOperatore}, Me.CercaClienteOperatoreOperationCompleted, userState)
        End Sub
        
        Private Sub OnCercaClienteOperatoreOperationCompleted(ByVal arg As Object)
            ' Nothing is raised, and any error is lost, if the event has no handlers.
            If (Not (Me.CercaClienteOperatoreCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the table, error, cancellation flag and state to
                ' CercaClienteOperatoreCompletedEventArgs.
                RaiseEvent CercaClienteOperatoreCompleted(Me, New CercaClienteOperatoreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOrdine(ByVal pw As String, ByVal codice As Integer) As System.Data.DataTable
            ' Fetches a DataTable for the given codice; pw precedes it as in every operation here.
            Dim results() As Object = Me.Invoke("GetOrdine", New Object() {pw, codice})
            ' Reference cast of the first result to DataTable.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetOrdineAsync(ByVal pw As String, ByVal codice As Integer)
            ' Short asynchronous form of GetOrdine without a user state.
            Me.GetOrdineAsync(pw, codice, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetOrdineAsync(ByVal pw As String, ByVal codice As Integer, ByVal userState As Object)
            ' The GetOrdine callback delegate is built on first use and kept for the proxy's
            ' lifetime.
            If (Me.GetOrdineOperationCompleted Is Nothing) Then
                Me.GetOrdineOperationCompleted = AddressOf Me.OnGetOrdineOperationCompleted
            End If
            ' Starts GetOrdine in the background; its result arrives only through
            ' GetOrdineCompleted.
            Me.InvokeAsync("GetOrdine", New Object() {pw, codice}, Me.GetOrdineOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetOrdineOperationCompleted(ByVal arg As Object)
            ' Skips raising when nothing has subscribed.
            If (Not (Me.GetOrdineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Typed completion event for GetOrdine.
                RaiseEvent GetOrdineCompleted(Me, New GetOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetClienteFromOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetClienteFromOrdine(ByVal pw As String, ByVal codiceOrdine As Integer) As Integer
            ' Sends codiceOrdine and waits for an integer reply.
            Dim results() As Object = Me.Invoke("GetClienteFromOrdine", New Object() {pw, codiceOrdine})
            ' Integer conversion of the first result; a Nothing element converts to 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetClienteFromOrdineAsync(ByVal pw As String, ByVal codiceOrdine As Integer)
            ' Delegates with Nothing as userState.
            Me.GetClienteFromOrdineAsync(pw, codiceOrdine, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetClienteFromOrdineAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal userState As Object)
            ' Binds the GetClienteFromOrdine completion delegate once.
            If (Me.GetClienteFromOrdineOperationCompleted Is Nothing) Then
                Me.GetClienteFromOrdineOperationCompleted = AddressOf Me.OnGetClienteFromOrdineOperationCompleted
            End If
            ' Background request; the integer arrives in the event args, not as a return value.
            Me.InvokeAsync("GetClienteFromOrdine", New Object() {pw, codiceOrdine}, Me.GetClienteFromOrdineOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetClienteFromOrdineOperationCompleted(ByVal arg As Object)
            ' With no handlers, completion goes unreported.
            If (Not (Me.GetClienteFromOrdineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetClienteFromOrdineCompleted with the results array and call metadata.
                RaiseEvent GetClienteFromOrdineCompleted(Me, New GetClienteFromOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetStatoOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStatoOrdine(ByVal pw As String, ByVal idOrdine As Integer) As Integer
            ' Sends idOrdine and blocks until the integer reply arrives.
            Dim results() As Object = Me.Invoke("GetStatoOrdine", New Object() {pw, idOrdine})
            ' First result converted to Integer; Nothing yields 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetStatoOrdineAsync(ByVal pw As String, ByVal idOrdine As Integer)
            ' Forwards to the state-taking overload.
            Me.GetStatoOrdineAsync(pw, idOrdine, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetStatoOrdineAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal userState As Object)
            ' Creates the GetStatoOrdine completion delegate only when it is still Nothing.
            If (Me.GetStatoOrdineOperationCompleted Is Nothing) Then
                Me.GetStatoOrdineOperationCompleted = AddressOf Me.OnGetStatoOrdineOperationCompleted
            End If
            ' Nonblocking GetStatoOrdine call; failures appear in the event's Error, not as
            ' exceptions here.
            Me.InvokeAsync("GetStatoOrdine", New Object() {pw, idOrdine}, Me.GetStatoOrdineOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStatoOrdineOperationCompleted(ByVal arg As Object)
            ' Raising depends on a subscriber existing.
            If (Not (Me.GetStatoOrdineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Packs the outcome into GetStatoOrdineCompletedEventArgs.
                RaiseEvent GetStatoOrdineCompleted(Me, New GetStatoOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetOrdini", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOrdini(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipo As TipoOrdine) As System.Data.DataTable
            ' tipo is passed as a TipoOrdine value and serialized by the XML serializer according
            ' to that type's definition.
            Dim results() As Object = Me.Invoke("GetOrdini", New Object() {pw, codiceCliente, tipo})
            ' Reference cast to DataTable from results(0).
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetOrdiniAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipo As TipoOrdine)
            ' Delegates with a Nothing user state.
            Me.GetOrdiniAsync(pw, codiceCliente, tipo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetOrdiniAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipo As TipoOrdine, ByVal userState As Object)
            ' One-time binding of the GetOrdini completion callback.
            If (Me.GetOrdiniOperationCompleted Is Nothing) Then
                Me.GetOrdiniOperationCompleted = AddressOf Me.OnGetOrdiniOperationCompleted
            End If
            ' Arguments pw, codiceCliente and tipo, in the synchronous method's order.
            Me.InvokeAsync("GetOrdini", New Object() {pw, codiceCliente, tipo}, Me.GetOrdiniOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetOrdiniOperationCompleted(ByVal arg As Object)
            ' Completion is dropped when GetOrdiniCompleted has no handlers.
            If (Not (Me.GetOrdiniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Typed event for GetOrdini with all completion data forwarded.
                RaiseEvent GetOrdiniCompleted(Me, New GetOrdiniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetCodiceUltimoOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCodiceUltimoOrdine(ByVal pw As String, ByVal clienteID As Integer) As Integer
            ' Sends clienteID and waits for an integer reply.
            Dim results() As Object = Me.Invoke("GetCodiceUltimoOrdine", New Object() {pw, clienteID})
            ' Converts the first result to Integer; Nothing gives 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCodiceUltimoOrdineAsync(ByVal pw As String, ByVal clienteID As Integer)
            ' Forwards with Nothing as the state.
            Me.GetCodiceUltimoOrdineAsync(pw, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCodiceUltimoOrdineAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            ' Lazily creates the GetCodiceUltimoOrdine callback delegate.
            If (Me.GetCodiceUltimoOrdineOperationCompleted Is Nothing) Then
                Me.GetCodiceUltimoOrdineOperationCompleted = AddressOf Me.OnGetCodiceUltimoOrdineOperationCompleted
            End If
            ' Starts the request without blocking; correlate results through userState.
            Me.InvokeAsync("GetCodiceUltimoOrdine", New Object() {pw, clienteID}, Me.GetCodiceUltimoOrdineOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCodiceUltimoOrdineOperationCompleted(ByVal arg As Object)
            ' No subscriber means no notification.
            If (Not (Me.GetCodiceUltimoOrdineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetCodiceUltimoOrdineCompleted with the raw results and metadata.
                RaiseEvent GetCodiceUltimoOrdineCompleted(Me, New GetCodiceUltimoOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetListaOrdini", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetListaOrdini(ByVal pw As String, ByVal tipo As TipoListaOrdini, ByVal quantità As Integer) As System.Data.DataTable
            ' The identifier quantità contains a non-ASCII letter; keep the file's encoding
            ' intact, or this line and its parameter will no longer compile. It is sent after
            ' tipo, matching the signature.
            Dim results() As Object = Me.Invoke("GetListaOrdini", New Object() {pw, tipo, quantità})
            ' Reference cast of the reply to DataTable.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetListaOrdiniAsync(ByVal pw As String, ByVal tipo As TipoListaOrdini, ByVal quantità As Integer)
            ' Delegates with Nothing as userState.
            Me.GetListaOrdiniAsync(pw, tipo, quantità, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetListaOrdiniAsync(ByVal pw As String, ByVal tipo As TipoListaOrdini, ByVal quantità As Integer, ByVal userState As Object)
            ' Binds the GetListaOrdini completion delegate on first use.
            If (Me.GetListaOrdiniOperationCompleted Is Nothing) Then
                Me.GetListaOrdiniOperationCompleted = AddressOf Me.OnGetListaOrdiniOperationCompleted
            End If
            ' Background call with the same three arguments in the same order as the synchronous
            ' form.
            Me.InvokeAsync("GetListaOrdini", New Object() {pw, tipo, quantità}, Me.GetListaOrdiniOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetListaOrdiniOperationCompleted(ByVal arg As Object)
            ' Skips raising when no handler is subscribed.
            If (Not (Me.GetListaOrdiniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Typed event for GetListaOrdini.
                RaiseEvent GetListaOrdiniCompleted(Me, New GetListaOrdiniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetListaOrdiniOperatori", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetListaOrdiniOperatori(ByVal pw As String, ByVal tipo As TipoListaOrdini, ByVal quantità As Integer, ByVal idOperatore As Integer) As System.Data.DataTable
            ' Adds idOperatore as a fourth argument after the GetListaOrdini set; Invoke matches
            ' the array to the parameters by position.
            Dim results() As Object = Me.Invoke("GetListaOrdiniOperatori", New Object() {pw, tipo, quantità, idOperatore})
            ' Returns the DataTable from the first result, or Nothing.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetListaOrdiniOperatoriAsync(ByVal pw As String, ByVal tipo As TipoListaOrdini, ByVal quantità As Integer, ByVal idOperatore As Integer)
            ' Forwards with Nothing as userState to the five-argument overload.
            Me.GetListaOrdiniOperatoriAsync(pw, tipo, quantità, idOperatore, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetListaOrdiniOperatoriAsync(ByVal pw As String, ByVal tipo As TipoListaOrdini, ByVal quantità As Integer, ByVal idOperatore As Integer, ByVal userState As Object)
            ' One-time creation of the GetListaOrdiniOperatori completion delegate.
            If (Me.GetListaOrdiniOperatoriOperationCompleted Is Nothing) Then
                Me.GetListaOrdiniOperatoriOperationCompleted = AddressOf Me.OnGetListaOrdiniOperatoriOperationCompleted
            End If
            ' Nonblocking request with four arguments in declared order; the result comes back
            ' through the completed event.
            Me.InvokeAsync("GetListaOrdiniOperatori", New Object() {pw, tipo, quantità, idOperatore}, Me.GetListaOrdiniOperatoriOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetListaOrdiniOperatoriOperationCompleted(ByVal arg As Object)
            ' With no subscribers, the completion and any error go unreported.
            If (Not (Me.GetListaOrdiniOperatoriCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetListaOrdiniOperatoriCompleted with the results array, error,
                ' cancellation flag and user state.
                RaiseEvent GetListaOrdiniOperatoriCompleted(Me, New GetListaOrdiniOperatoriCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
