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
        ''' The SOAPAction string and both namespaces must match the service description exactly. A
        ''' mismatch is caught by the server, not by this code.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddPartecipanteFormazione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddPartecipanteFormazione(ByVal pw As String, ByVal idFormazione As Integer, ByVal idPartecipante As Integer) As Integer
            ' Invoke finds this method by its Visual Basic name through reflection and serializes
            ' the array in parameter order. Renaming the function or reordering either list breaks
            ' the request. In the wrapped literal style each parameter name also becomes an XML
            ' element name, so pw, idFormazione and idPartecipante must keep the spelling and case
            ' the service expects.
            Dim results() As Object = Me.Invoke("AddPartecipanteFormazione", New Object() {pw, idFormazione, idPartecipante})
            ' results(0) holds the single return value. A SOAP fault from the service is thrown
            ' from Invoke as a SoapException, and a transport failure as a WebException, so this
            ' line runs only after a successful reply.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Convenience overload for callers with at most one pending AddPartecipanteFormazione
        ''' call. It forwards its three arguments unchanged to the four-argument overload below.
        ''' </summary>
        Public Overloads Sub AddPartecipanteFormazioneAsync(ByVal pw As String, ByVal idFormazione As Integer, ByVal idPartecipante As Integer)
            ' This overload sends Nothing as userState, so handlers cannot tell overlapping calls
            ' apart by it.
            Me.AddPartecipanteFormazioneAsync(pw, idFormazione, idPartecipante, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call and returns before any reply. The outcome reaches the caller only
        ''' through the AddPartecipanteFormazioneCompleted event, which
        ''' OnAddPartecipanteFormazioneOperationCompleted raises once the base class reports
        ''' completion.
        ''' </summary>
        Public Overloads Sub AddPartecipanteFormazioneAsync(ByVal pw As String, ByVal idFormazione As Integer, ByVal idPartecipante As Integer, ByVal userState As Object)
            ' Example: on the first call the field is Nothing, so the delegate is created and
            ' stored. On a second call the field already holds that delegate, so this branch is
            ' skipped and the same callback is passed again.
            If (Me.AddPartecipanteFormazioneOperationCompleted Is Nothing) Then
                ' The delegate is built on the first async call and cached, so later calls reuse
                ' the same callback.
                Me.AddPartecipanteFormazioneOperationCompleted = AddressOf Me.OnAddPartecipanteFormazioneOperationCompleted
            End If
            ' InvokeAsync returns at once. The callback is posted through the synchronization
            ' context that is current here, so a call started on a UI thread raises its event back
            ' on that thread. Give each call that may overlap a different userState, because the
            ' base class tracks pending calls by it and CancelAsync uses it to choose which call
            ' to stop.
            Me.InvokeAsync("AddPartecipanteFormazione", New Object() {pw, idFormazione, idPartecipante}, Me.AddPartecipanteFormazioneOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's completion object once the SOAP exchange ends, whether it
        ''' succeeded, failed or was cancelled. It turns that object into the typed event for this
        ''' operation and does no other work.
        ''' </summary>
        Private Sub OnAddPartecipanteFormazioneOperationCompleted(ByVal arg As Object)
            ' AddPartecipanteFormazioneCompletedEvent is the hidden field Visual Basic creates
            ' behind the AddPartecipanteFormazioneCompleted event. With no handler attached, the
            ' result and any error are dropped without notice, so callers of the Async overloads
            ' must subscribe before starting the call.
            If (Not (Me.AddPartecipanteFormazioneCompletedEvent) Is Nothing) Then
                ' The base class always passes InvokeCompletedEventArgs here. Results is
                ' meaningful only when Error is Nothing and Cancelled is False.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender is this proxy instance, and the whole Results array goes to the event
                ' args constructor, not results(0). The returned integer is therefore not cast
                ' here, unlike in the synchronous AddPartecipanteFormazione.
                RaiseEvent AddPartecipanteFormazioneCompleted(Me, New AddPartecipanteFormazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has the same shape as AddPartecipanteFormazione: the same three values go in the same
        ''' order. Only the operation name used in the SOAPAction and in the Invoke call differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeletePartecipanteFormazione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeletePartecipanteFormazione(ByVal pw As String, ByVal idFormazione As Integer, ByVal idPartecipante As Integer) As Integer
            ' This blocks the calling thread until the reply arrives or the base class Timeout
            ' expires, which is 100 seconds unless changed. Prefer the Async overloads from a UI
            ' thread.
            Dim results() As Object = Me.Invoke("DeletePartecipanteFormazione", New Object() {pw, idFormazione, idPartecipante})
            ' In Visual Basic, CType of a boxed Integer unboxes it, and CType of Nothing to
            ' Integer yields 0 instead of throwing.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards to the four-argument overload with Nothing for userState.
        ''' </summary>
        Public Overloads Sub DeletePartecipanteFormazioneAsync(ByVal pw As String, ByVal idFormazione As Integer, ByVal idPartecipante As Integer)
            Me.DeletePartecipanteFormazioneAsync(pw, idFormazione, idPartecipante, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starting a delete this way gives no direct result. Success, failure or cancellation is
        ''' known only from the DeletePartecipanteFormazioneCompleted event args.
        ''' </summary>
        Public Overloads Sub DeletePartecipanteFormazioneAsync(ByVal pw As String, ByVal idFormazione As Integer, ByVal idPartecipante As Integer, ByVal userState As Object)
            If (Me.DeletePartecipanteFormazioneOperationCompleted Is Nothing) Then
                ' The cached delegate points at an instance method, so each completion of this
                ' operation is handled by the same proxy object that started it.
                Me.DeletePartecipanteFormazioneOperationCompleted = AddressOf Me.OnDeletePartecipanteFormazioneOperationCompleted
            End If
            ' A new object array is built for each call. Its entries are the integer values and
            ' string references as they were at this moment, so reassigning the caller's variables
            ' afterwards does not change a request already started.
            Me.InvokeAsync("DeletePartecipanteFormazione", New Object() {pw, idFormazione, idPartecipante}, Me.DeletePartecipanteFormazioneOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the base class's completion object into the DeletePartecipanteFormazioneCompleted
        ''' event, following the same pattern as the add handler above.
        ''' </summary>
        Private Sub OnDeletePartecipanteFormazioneOperationCompleted(ByVal arg As Object)
            ' The same rule applies here: without a DeletePartecipanteFormazioneCompleted handler,
            ' a failed delete is never reported.
            If (Not (Me.DeletePartecipanteFormazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState pass through unchanged. A handler can compare
                ' UserState with the value it gave to the four-argument overload to match this
                ' completion to its call.
                RaiseEvent DeletePartecipanteFormazioneCompleted(Me, New DeletePartecipanteFormazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same three values, in the same order, as the add and delete operations, and
        ''' returns the Boolean the service sends for that pair of identifiers.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsIscrittoFormazione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsIscrittoFormazione(ByVal pw As String, ByVal idFormazione As Integer, ByVal idPartecipante As Integer) As Boolean
            ' The service computes the Boolean. The cast only unboxes the deserialized value.
            Dim results() As Object = Me.Invoke("IsIscrittoFormazione", New Object() {pw, idFormazione, idPartecipante})
            ' In Visual Basic a Nothing in results(0) converts to False here rather than raising
            ' an error.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState, like the other short Async overloads.
        ''' </summary>
        Public Overloads Sub IsIscrittoFormazioneAsync(ByVal pw As String, ByVal idFormazione As Integer, ByVal idPartecipante As Integer)
            Me.IsIscrittoFormazioneAsync(pw, idFormazione, idPartecipante, Nothing)
        End Sub
        
        ''' <summary>
        ''' Several calls may be started through this overload. Each reuses the one cached delegate,
        ''' so only the userState passed here tells their completions apart.
        ''' </summary>
        Public Overloads Sub IsIscrittoFormazioneAsync(ByVal pw As String, ByVal idFormazione As Integer, ByVal idPartecipante As Integer, ByVal userState As Object)
            If (Me.IsIscrittoFormazioneOperationCompleted Is Nothing) Then
                Me.IsIscrittoFormazioneOperationCompleted = AddressOf Me.OnIsIscrittoFormazioneOperationCompleted
            End If
            ' The array order is pw, idFormazione, idPartecipante, the same as in
            ' IsIscrittoFormazione, so the elements are written identically for both paths.
            Me.InvokeAsync("IsIscrittoFormazione", New Object() {pw, idFormazione, idPartecipante}, Me.IsIscrittoFormazioneOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Does not read the Boolean itself. It hands the Results array to
        ''' IsIscrittoFormazioneCompletedEventArgs along with the error, the cancellation flag and
        ''' the state.
        ''' </summary>
        Private Sub OnIsIscrittoFormazioneOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsIscrittoFormazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsIscrittoFormazioneCompleted(Me, New IsIscrittoFormazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action URI and the Invoke name must both stay FormazionePostiRimanenti. The two
        ''' parameters are sent as elements pw and idFormazione.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/FormazionePostiRimanenti", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FormazionePostiRimanenti(ByVal pw As String, ByVal idFormazione As Integer) As Integer
            ' This operation sends only two values, so the array has two entries. Adding an entry
            ' would change the request body, and the service would have to accept the new element.
            Dim results() As Object = Me.Invoke("FormazionePostiRimanenti", New Object() {pw, idFormazione})
            ' The seat count is returned as the server reports it. Nothing here checks its range,
            ' so zero or a negative number reaches the caller unchanged.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards to the three-argument overload with Nothing for userState.
        ''' </summary>
        Public Overloads Sub FormazionePostiRimanentiAsync(ByVal pw As String, ByVal idFormazione As Integer)
            Me.FormazionePostiRimanentiAsync(pw, idFormazione, Nothing)
        End Sub
        
        ''' <summary>
        ''' Here userState is the third parameter, not the fourth, because this operation takes one
        ''' fewer argument than the participant operations.
        ''' </summary>
        Public Overloads Sub FormazionePostiRimanentiAsync(ByVal pw As String, ByVal idFormazione As Integer, ByVal userState As Object)
            If (Me.FormazionePostiRimanentiOperationCompleted Is Nothing) Then
                Me.FormazionePostiRimanentiOperationCompleted = AddressOf Me.OnFormazionePostiRimanentiOperationCompleted
            End If
            ' The array carries pw and idFormazione in signature order, matching the synchronous
            ' call so both paths send the same body.
            Me.InvokeAsync("FormazionePostiRimanenti", New Object() {pw, idFormazione}, Me.FormazionePostiRimanentiOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises FormazionePostiRimanentiCompleted only when a handler is attached. The seat count
        ''' stays inside Results and is not checked here.
        ''' </summary>
        Private Sub OnFormazionePostiRimanentiOperationCompleted(ByVal arg As Object)
            If (Not (Me.FormazionePostiRimanentiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives the raw Results array through the event args, so any range
                ' check on the seat count has to be done by the subscriber.
                RaiseEvent FormazionePostiRimanentiCompleted(Me, New FormazionePostiRimanentiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameter here is named idCorso, not idFormazione, and that name is the element the
        ''' service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetPartecipantiFormazione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartecipantiFormazione(ByVal pw As String, ByVal idCorso As Integer) As System.Data.DataTable
            ' The array order follows the signature, pw first and then idCorso. That is the same
            ' slot other two-argument operations use for their identifier.
            Dim results() As Object = Me.Invoke("GetPartecipantiFormazione", New Object() {pw, idCorso})
            ' The serializer rebuilds the DataTable from the schema and rows in the response, so
            ' its columns are set by the server, not by this client.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetPartecipantiFormazioneAsync(ByVal pw As String, ByVal idCorso As Integer)
            Me.GetPartecipantiFormazioneAsync(pw, idCorso, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The rebuilt DataTable reaches the caller only through
        ''' GetPartecipantiFormazioneCompleted.
        ''' </summary>
        Public Overloads Sub GetPartecipantiFormazioneAsync(ByVal pw As String, ByVal idCorso As Integer, ByVal userState As Object)
            If (Me.GetPartecipantiFormazioneOperationCompleted Is Nothing) Then
                Me.GetPartecipantiFormazioneOperationCompleted = AddressOf Me.OnGetPartecipantiFormazioneOperationCompleted
            End If
            ' Both values are passed exactly as they were given. Nothing here checks idCorso
            ' before the request is sent.
            Me.InvokeAsync("GetPartecipantiFormazione", New Object() {pw, idCorso}, Me.GetPartecipantiFormazioneOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the completion object into GetPartecipantiFormazioneCompleted when a handler is
        ''' attached, and does nothing otherwise.
        ''' </summary>
        Private Sub OnGetPartecipantiFormazioneOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPartecipantiFormazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This handler does not touch the table. It passes the Results array that holds it
                ' to GetPartecipantiFormazioneCompletedEventArgs.
                RaiseEvent GetPartecipantiFormazioneCompleted(Me, New GetPartecipantiFormazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Five values are sent in signature order: pw, nome, descrizione, Data and partecipanti.
        ''' The two strings go as text elements and partecipanti as an integer element. This code
        ''' checks none of them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddFormazione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddFormazione(ByVal pw As String, ByVal nome As String, ByVal descrizione As String, ByVal Data As Date, ByVal partecipanti As Integer) As Integer
            ' Data is sent as an xsd:dateTime, and its Kind decides the offset written. Local adds
            ' the machine's offset, Utc adds Z, and Unspecified adds none, so the same clock time
            ' can reach the server as different instants.
            Dim results() As Object = Me.Invoke("AddFormazione", New Object() {pw, nome, descrizione, Data, partecipanti})
            ' The integer the server returns comes back unchanged. Its meaning is set by the
            ' service and is not checked here.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards all five values with Nothing as userState.
        ''' </summary>
        Public Overloads Sub AddFormazioneAsync(ByVal pw As String, ByVal nome As String, ByVal descrizione As String, ByVal Data As Date, ByVal partecipanti As Integer)
            Me.AddFormazioneAsync(pw, nome, descrizione, Data, partecipanti, Nothing)
        End Sub
        
        ''' <summary>
        ''' The async path sends the same five values as AddFormazione. Only how the result reaches
        ''' the caller differs.
        ''' </summary>
        Public Overloads Sub AddFormazioneAsync(ByVal pw As String, ByVal nome As String, ByVal descrizione As String, ByVal Data As Date, ByVal partecipanti As Integer, ByVal userState As Object)
            If (Me.AddFormazioneOperationCompleted Is Nothing) Then
                Me.AddFormazioneOperationCompleted = AddressOf Me.OnAddFormazioneOperationCompleted
            End If
            ' Data is boxed into the array with its Kind unchanged, so the async request writes
            ' the same offset the synchronous one would.
            Me.InvokeAsync("AddFormazione", New Object() {pw, nome, descrizione, Data, partecipanti}, Me.AddFormazioneOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises AddFormazioneCompleted with the Results array when a handler is attached.
        ''' </summary>
        Private Sub OnAddFormazioneOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddFormazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The integer reply stays inside Results, so the handler reads it from
                ' AddFormazioneCompletedEventArgs, not from this method.
                RaiseEvent AddFormazioneCompleted(Me, New AddFormazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the fields of AddFormazione plus ID in second place. Data here follows the same
        ''' Kind-dependent offset rule described for AddFormazione.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateFormazione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateFormazione(ByVal pw As String, ByVal ID As Integer, ByVal nome As String, ByVal descrizione As String, ByVal Data As Date, ByVal partecipanti As Integer)
            ' The operation has no return value, so the result array is ignored. Success is known
            ' only because no exception was thrown.
            Me.Invoke("UpdateFormazione", New Object() {pw, ID, nome, descrizione, Data, partecipanti})
        End Sub
        
        ''' <summary>
        ''' Forwards all six values with Nothing as userState.
        ''' </summary>
        Public Overloads Sub UpdateFormazioneAsync(ByVal pw As String, ByVal ID As Integer, ByVal nome As String, ByVal descrizione As String, ByVal Data As Date, ByVal partecipanti As Integer)
            Me.UpdateFormazioneAsync(pw, ID, nome, descrizione, Data, partecipanti, Nothing)
        End Sub
        
        ''' <summary>
        ''' This is the only Async overload in this class whose operation returns no value, so its
        ''' completion uses the plain AsyncCompletedEventArgs type.
        ''' </summary>
        Public Overloads Sub UpdateFormazioneAsync(ByVal pw As String, ByVal ID As Integer, ByVal nome As String, ByVal descrizione As String, ByVal Data As Date, ByVal partecipanti As Integer, ByVal userState As Object)
            If (Me.UpdateFormazioneOperationCompleted Is Nothing) Then
                Me.UpdateFormazioneOperationCompleted = AddressOf Me.OnUpdateFormazioneOperationCompleted
            End If
            ' ID goes second, between pw and nome, matching the parameter order of
            ' UpdateFormazione.
            Me.InvokeAsync("UpdateFormazione", New Object() {pw, ID, nome, descrizione, Data, partecipanti}, Me.UpdateFormazioneOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs after an UpdateFormazione call finishes. A handler that sees Error set and
        ''' Cancelled False knows the update did not succeed.
        ''' </summary>
        Private Sub OnUpdateFormazioneOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateFormazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UpdateFormazione returns nothing, so the plain AsyncCompletedEventArgs carries
                ' only the error, the cancellation flag and userState.
                RaiseEvent UpdateFormazioneCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends idOperatore before idCliente. Both are Integer, so swapping them at a call site
        ''' still compiles but puts each value under the other element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetClienteOperatore", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetClienteOperatore(ByVal pw As String, ByVal idOperatore As Integer, ByVal idCliente As Integer) As Integer
            ' The array keeps the signature order pw, idOperatore, idCliente.
            Dim results() As Object = Me.Invoke("SetClienteOperatore", New Object() {pw, idOperatore, idCliente})
            ' The integer is returned exactly as the server sent it. Its meaning is not
            ' interpreted here.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub SetClienteOperatoreAsync(ByVal pw As String, ByVal idOperatore As Integer, ByVal idCliente As Integer)
            Me.SetClienteOperatoreAsync(pw, idOperatore, idCliente, Nothing)
        End Sub
        
        ''' <summary>
        ''' The completion reaches the caller as SetClienteOperatoreCompleted, raised from
        ''' OnSetClienteOperatoreOperationCompleted.
        ''' </summary>
        Public Overloads Sub SetClienteOperatoreAsync(ByVal pw As String, ByVal idOperatore As Integer, ByVal idCliente As Integer, ByVal userState As Object)
            If (Me.SetClienteOperatoreOperationCompleted Is Nothing) Then
                Me.SetClienteOperatoreOperationCompleted = AddressOf Me.OnSetClienteOperatoreOperationCompleted
            End If
            ' The argument order must match SetClienteOperatore so the async and synchronous
            ' requests have the same body.
            Me.InvokeAsync("SetClienteOperatore", New Object() {pw, idOperatore, idCliente}, Me.SetClienteOperatoreOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the completion as SetClienteOperatoreCompleted when a handler is attached.
        ''' </summary>
        Private Sub OnSetClienteOperatoreOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetClienteOperatoreCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array is passed whole. The integer is not cast here, so a failed
                ' call causes no conversion error in this method.
                RaiseEvent SetClienteOperatoreCompleted(Me, New SetClienteOperatoreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends pw and idNation, and receives a value the serializer builds as TipoLingua from the
        ''' response body.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetLanguageForNation", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLanguageForNation(ByVal pw As String, ByVal idNation As Integer) As TipoLingua
            ' If the reply does not match TipoLingua, the serializer fails inside Invoke, before
            ' this cast is reached.
            Dim results() As Object = Me.Invoke("GetLanguageForNation", New Object() {pw, idNation})
            ' The cast changes only the static type of the value the serializer built from the
            ' response.
            Return CType(results(0),TipoLingua)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetLanguageForNationAsync(ByVal pw As String, ByVal idNation As Integer)
            Me.GetLanguageForNationAsync(pw, idNation, Nothing)
        End Sub
        
        ''' <summary>
        ''' The result arrives later through GetLanguageForNationCompleted and is not returned from
        ''' this Sub.
        ''' </summary>
        Public Overloads Sub GetLanguageForNationAsync(ByVal pw As String, ByVal idNation As Integer, ByVal userState As Object)
            If (Me.GetLanguageForNationOperationCompleted Is Nothing) Then
                Me.GetLanguageForNationOperationCompleted = AddressOf Me.OnGetLanguageForNationOperationCompleted
            End If
            ' The array holds pw and idNation in signature order.
            Me.InvokeAsync("GetLanguageForNation", New Object() {pw, idNation}, Me.GetLanguageForNationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetLanguageForNationCompleted when a handler is attached.
        ''' </summary>
        Private Sub OnGetLanguageForNationOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLanguageForNationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The TipoLingua value stays inside Results and is passed on without a cast.
                RaiseEvent GetLanguageForNationCompleted(Me, New GetLanguageForNationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses the same identifier pair as SetClienteOperatore, in the same order, and returns the
        ''' Boolean the service computes for it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsClienteOperatore", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsClienteOperatore(ByVal pw As String, ByVal idOperatore As Integer, ByVal idCliente As Integer) As Boolean
            ' The array order pw, idOperatore, idCliente must stay in step with the signature.
            Dim results() As Object = Me.Invoke("IsClienteOperatore", New Object() {pw, idOperatore, idCliente})
            ' A Nothing in results(0) would convert to False here under Visual Basic rules.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub IsClienteOperatoreAsync(ByVal pw As String, ByVal idOperatore As Integer, ByVal idCliente As Integer)
            Me.IsClienteOperatoreAsync(pw, idOperatore, idCliente, Nothing)
        End Sub
        
        ''' <summary>
        ''' The outcome is reported through IsClienteOperatoreCompleted. Pass a distinct userState
        ''' for each call that may overlap.
        ''' </summary>
        Public Overloads Sub IsClienteOperatoreAsync(ByVal pw As String, ByVal idOperatore As Integer, ByVal idCliente As Integer, ByVal userState As Object)
            If (Me.IsClienteOperatoreOperationCompleted Is Nothing) Then
                Me.IsClienteOperatoreOperationCompleted = AddressOf Me.OnIsClienteOperatoreOperationCompleted
            End If
            ' Sends the same elements as the synchronous IsClienteOperatore.
            Me.InvokeAsync("IsClienteOperatore", New Object() {pw, idOperatore, idCliente}, Me.IsClienteOperatoreOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises IsClienteOperatoreCompleted when a handler is attached.
        ''' </summary>
        Private Sub OnIsClienteOperatoreOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsClienteOperatoreCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsClienteOperatoreCompleted(Me, New IsClienteOperatoreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' idOrdine takes the third slot, where the operator-client operations put idCliente. The
        ''' element name, not the slot, tells the service which identifier it is.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsOrdineOperatore", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsOrdineOperatore(ByVal pw As String, ByVal idOperatore As Integer, ByVal idOrdine As Integer) As Boolean
            ' The array order pw, idOperatore, idOrdine follows the signature.
            Dim results() As Object = Me.Invoke("IsOrdineOperatore", New Object() {pw, idOperatore, idOrdine})
            ' The Boolean comes from the service, and a Nothing here would convert to False.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub IsOrdineOperatoreAsync(ByVal pw As String, ByVal idOperatore As Integer, ByVal idOrdine As Integer)
            Me.IsOrdineOperatoreAsync(pw, idOperatore, idOrdine, Nothing)
        End Sub
        
        ''' <summary>
        ''' The outcome reaches handlers through IsOrdineOperatoreCompleted.
        ''' </summary>
        Public Overloads Sub IsOrdineOperatoreAsync(ByVal pw As String, ByVal idOperatore As Integer, ByVal idOrdine As Integer, ByVal userState As Object)
            If (Me.IsOrdineOperatoreOperationCompleted Is Nothing) Then
                Me.IsOrdineOperatoreOperationCompleted = AddressOf Me.OnIsOrdineOperatoreOperationCompleted
            End If
            ' Both identifiers are sent unchecked, in signature order.
            Me.InvokeAsync("IsOrdineOperatore", New Object() {pw, idOperatore, idOrdine}, Me.IsOrdineOperatoreOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises IsOrdineOperatoreCompleted when a handler is attached.
        ''' </summary>
        Private Sub OnIsOrdineOperatoreOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsOrdineOperatoreCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsOrdineOperatoreCompleted(Me, New IsOrdineOperatoreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Here clienteID is an Integer, while GetVersioneSoftwareAttivabile takes its ClienteID as
        ''' a String. The two are written differently in the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetOperatoreCliente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOperatoreCliente(ByVal pw As String, ByVal clienteID As Integer) As Integer
            ' Only pw and clienteID are sent.
            Dim results() As Object = Me.Invoke("GetOperatoreCliente", New Object() {pw, clienteID})
            ' The integer reply passes through unchanged.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetOperatoreClienteAsync(ByVal pw As String, ByVal clienteID As Integer)
            Me.GetOperatoreClienteAsync(pw, clienteID, Nothing)
        End Sub
        
        ''' <summary>
        ''' The result reaches the caller through GetOperatoreClienteCompleted.
        ''' </summary>
        Public Overloads Sub GetOperatoreClienteAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            If (Me.GetOperatoreClienteOperationCompleted Is Nothing) Then
                Me.GetOperatoreClienteOperationCompleted = AddressOf Me.OnGetOperatoreClienteOperationCompleted
            End If
            ' The array holds pw and clienteID in signature order.
            Me.InvokeAsync("GetOperatoreCliente", New Object() {pw, clienteID}, Me.GetOperatoreClienteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetOperatoreClienteCompleted when a handler is attached.
        ''' </summary>
        Private Sub OnGetOperatoreClienteOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetOperatoreClienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetOperatoreClienteCompleted(Me, New GetOperatoreClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends pw and operatoreID, and returns the integer the service reports. This code gives
        ''' that number no meaning and checks no range.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetLivelloOperatore", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLivelloOperatore(ByVal pw As String, ByVal operatoreID As Integer) As Integer
            ' operatoreID goes in the second slot, after pw.
            Dim results() As Object = Me.Invoke("GetLivelloOperatore", New Object() {pw, operatoreID})
            ' CType of Nothing to Integer would yield 0 here rather than throwing.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetLivelloOperatoreAsync(ByVal pw As String, ByVal operatoreID As Integer)
            Me.GetLivelloOperatoreAsync(pw, operatoreID, Nothing)
        End Sub
        
        ''' <summary>
        ''' The outcome is reported through GetLivelloOperatoreCompleted.
        ''' </summary>
        Public Overloads Sub GetLivelloOperatoreAsync(ByVal pw As String, ByVal operatoreID As Integer, ByVal userState As Object)
            If (Me.GetLivelloOperatoreOperationCompleted Is Nothing) Then
                Me.GetLivelloOperatoreOperationCompleted = AddressOf Me.OnGetLivelloOperatoreOperationCompleted
            End If
            ' Sends the same two elements as the synchronous call.
            Me.InvokeAsync("GetLivelloOperatore", New Object() {pw, operatoreID}, Me.GetLivelloOperatoreOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetLivelloOperatoreCompleted when a handler is attached.
        ''' </summary>
        Private Sub OnGetLivelloOperatoreOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLivelloOperatoreCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLivelloOperatoreCompleted(Me, New GetLivelloOperatoreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The operation name GetDatiCLiente, including the capital L, must match the service
        ''' exactly. The SOAPAction, the Invoke lookup and the completed event all use it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDatiCLiente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDatiCLiente(ByVal pw As String, ByVal User As String, ByVal pass As String) As InfoCliente
            ' User and pass are sent as plain string elements of the SOAP body. Any protection
            ' depends on the transport of the configured URL.
            Dim results() As Object = Me.Invoke("GetDatiCLiente", New Object() {pw, User, pass})
            ' The cast changes only the static type. No field of the InfoCliente value is checked
            ' here.
            Return CType(results(0),InfoCliente)
        End Function
        
        ''' <summary>
        ''' Forwards the three strings with Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetDatiCLienteAsync(ByVal pw As String, ByVal User As String, ByVal pass As String)
            Me.GetDatiCLienteAsync(pw, User, pass, Nothing)
        End Sub
        
        ''' <summary>
        ''' The InfoCliente result reaches the caller only through GetDatiCLienteCompleted.
        ''' </summary>
        Public Overloads Sub GetDatiCLienteAsync(ByVal pw As String, ByVal User As String, ByVal pass As String, ByVal userState As Object)
            If (Me.GetDatiCLienteOperationCompleted Is Nothing) Then
                Me.GetDatiCLienteOperationCompleted = AddressOf Me.OnGetDatiCLienteOperationCompleted
            End If
            ' The credentials travel in the same elements as in the synchronous call, in the order
            ' pw, User, pass.
            Me.InvokeAsync("GetDatiCLiente", New Object() {pw, User, pass}, Me.GetDatiCLienteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetDatiCLienteCompleted when a handler is attached.
        ''' </summary>
        Private Sub OnGetDatiCLienteOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDatiCLienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array, holding the InfoCliente value, is handed on whole.
                RaiseEvent GetDatiCLienteCompleted(Me, New GetDatiCLienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Five strings go out in the order pw, User, pass, REGControl, productID. This code checks
        ''' none of them, and because all five share one type, swapped arguments still compile.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/Register", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Register(ByVal pw As String, ByVal User As String, ByVal pass As String, ByVal REGControl As String, ByVal productID As String) As String
            ' The reply is returned as plain text, and this client does not interpret it. Its
            ' meaning is set by the server.
            Dim results() As Object = Me.Invoke("Register", New Object() {pw, User, pass, REGControl, productID})
            ' String is a reference type, so if results(0) is Nothing, the caller receives
            ' Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards all five strings with Nothing as userState.
        ''' </summary>
        Public Overloads Sub RegisterAsync(ByVal pw As String, ByVal User As String, ByVal pass As String, ByVal REGControl As String, ByVal productID As String)
            Me.RegisterAsync(pw, User, pass, REGControl, productID, Nothing)
        End Sub
        
        ''' <summary>
        ''' The server's text reply reaches the caller through RegisterCompleted.
        ''' </summary>
        Public Overloads Sub RegisterAsync(ByVal pw As String, ByVal User As String, ByVal pass As String, ByVal REGControl As String, ByVal productID As String, ByVal userState As Object)
            If (Me.RegisterOperationCompleted Is Nothing) Then
                Me.RegisterOperationCompleted = AddressOf Me.OnRegisterOperationCompleted
            End If
            ' The array order must match Register so the async and synchronous requests carry the
            ' same body.
            Me.InvokeAsync("Register", New Object() {pw, User, pass, REGControl, productID}, Me.RegisterOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises RegisterCompleted when a handler is attached.
        ''' </summary>
        Private Sub OnRegisterOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string reply stays inside Results and is passed on uncast.
                RaiseEvent RegisterCompleted(Me, New RegisterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ClienteID and productID are strings here, so the service receives them as text rather
        ''' than as numbers.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetVersioneSoftwareAttivabile", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetVersioneSoftwareAttivabile(ByVal pw As String, ByVal ClienteID As String, ByVal productID As String) As Integer
            ' Sends the three strings in signature order.
            Dim results() As Object = Me.Invoke("GetVersioneSoftwareAttivabile", New Object() {pw, ClienteID, productID})
            ' The activatable version arrives as an integer from the server. Nothing here checks
            ' it against any installed version.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards the three strings with Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetVersioneSoftwareAttivabileAsync(ByVal pw As String, ByVal ClienteID As String, ByVal productID As String)
            Me.GetVersioneSoftwareAttivabileAsync(pw, ClienteID, productID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request and returns at once. The completion is routed through
        ''' OnGetVersioneSoftwareAttivabileOperationCompleted.
        ''' </summary>
        Public Overloads Sub GetVersioneSoftwareAttivabileAsync(ByVal pw As String, ByVal ClienteID As String, ByVal productID As String, ByVal userState As Object)
            If (Me.GetVersioneSoftwareAttivabileOperationCompleted Is Nothing) Then
                ' As with the other operations, the completion delegate is stored on the first
                ' async call and reused afterwards.
                Me.GetVersioneSoftwareAttivabileOperationCompleted = AddressOf Me.OnGetVersioneSoftwareAttivabileOperationCompleted
            End If
            ' The argument array must keep the order pw, ClienteID, productID to match the
            ' synchronous signature.
            Me.InvokeAsync("GetVersioneSoftwareAttivabile", New Object() {pw, ClienteID, productID}, Me.GetVersioneSoftwareAttivabileOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
