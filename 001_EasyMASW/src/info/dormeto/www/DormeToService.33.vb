' Exposes the operations of a remote SOAP web service as typed VB methods, with each operation
' offered three ways: a blocking call, an Async overload without user state, and an Async overload
' that takes one. A blocking call passes the operation name and an argument array to the inherited
' Invoke, then casts the first returned value. An Async call lazily caches a callback delegate in
' a per-operation field and starts InvokeAsync. A private handler later turns the framework's
' InvokeCompletedEventArgs into an operation-specific completion event. The only state shared
' across calls is those cached delegates and the events' handler lists.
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
        Public Overloads Sub GetProvinceAsync(ByVal pw As String, ByVal regioneID As Integer, ByVal userState As Object)
            ' The callback delegate is built on the first async call for this operation and then
            ' reused. Repeated GetProvinceAsync calls on the same proxy instance therefore share
            ' one delegate instead of allocating a new one each time.
            If (Me.GetProvinceOperationCompleted Is Nothing) Then
                ' AddressOf binds to this instance, so a completion is always routed back to the
                ' proxy that started the call.
                Me.GetProvinceOperationCompleted = AddressOf Me.OnGetProvinceOperationCompleted
            End If
            ' InvokeAsync returns at once. In the event-based async pattern, the completion
            ' callback is posted through the synchronization context that is current at this call,
            ' so a caller on a UI thread gets GetProvinceCompleted back on that thread. The array
            ' order, pw then regioneID, must match the operation's parameter order.
            Me.InvokeAsync("GetProvince", New Object() {pw, regioneID}, Me.GetProvinceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the async GetProvince call ends, whether it succeeded, failed or was
        ''' cancelled. arg arrives typed as Object because the callback is a SendOrPostCallback.
        ''' </summary>
        Private Sub OnGetProvinceOperationCompleted(ByVal arg As Object)
            ' GetProvinceCompletedEvent is the hidden backing delegate that VB generates for the
            ' GetProvinceCompleted event. When no handler is attached, the outcome is dropped
            ' without building event args. The check runs at completion time, so a handler
            ' attached after the call started still receives the result.
            If (Not (Me.GetProvinceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded unchanged. A failed call
                ' does not throw here; its exception travels in Error for the handler to inspect.
                RaiseEvent GetProvinceCompleted(Me, New GetProvinceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetComuni", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetComuni(ByVal pw As String, ByVal provinciaID As Integer) As System.Data.DataTable
            ' Invoke blocks until the response arrives. It locates this method by the name string,
            ' then reads its SoapDocumentMethod attribute and parameter list to build the request,
            ' so renaming the method without changing the string breaks the lookup. A SOAP fault
            ' returned by the server surfaces here as a thrown SoapException.
            Dim results() As Object = Me.Invoke("GetComuni", New Object() {pw, provinciaID})
            ' A wrapped response carries one return value, so it sits at index 0. If that value is
            ' Nothing, CType passes Nothing through to the caller rather than producing an empty
            ' table.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetComuniAsync(ByVal pw As String, ByVal provinciaID As Integer)
            ' Passing Nothing as userState means that handlers cannot use UserState to tell
            ' overlapping GetComuni calls apart.
            Me.GetComuniAsync(pw, provinciaID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetComuniAsync(ByVal pw As String, ByVal provinciaID As Integer, ByVal userState As Object)
            If (Me.GetComuniOperationCompleted Is Nothing) Then
                Me.GetComuniOperationCompleted = AddressOf Me.OnGetComuniOperationCompleted
            End If
            ' provinciaID is boxed into the Object array. The serializer writes it using the
            ' Integer type declared on GetComuni, not whatever type the boxed value happens to
            ' have.
            Me.InvokeAsync("GetComuni", New Object() {pw, provinciaID}, Me.GetComuniOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetComuniOperationCompleted(ByVal arg As Object)
            ' With no subscribers, a failed GetComuni call leaves no trace: the Error it carries
            ' is discarded along with the results.
            If (Not (Me.GetComuniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array is handed on as it is; no conversion to DataTable happens
                ' in this handler.
                RaiseEvent GetComuniCompleted(Me, New GetComuniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CercaComuni", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CercaComuni(ByVal pw As String, ByVal testoRicerca As String) As System.Data.DataTable
            ' No trimming, length check or other validation of testoRicerca happens on the client;
            ' the string the caller passes goes onto the wire as given.
            Dim results() As Object = Me.Invoke("CercaComuni", New Object() {pw, testoRicerca})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CercaComuniAsync(ByVal pw As String, ByVal testoRicerca As String)
            Me.CercaComuniAsync(pw, testoRicerca, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CercaComuniAsync(ByVal pw As String, ByVal testoRicerca As String, ByVal userState As Object)
            ' If the delegate field were reset to Nothing between calls, this check would simply
            ' rebuild it, so clearing it does not break later calls.
            If (Me.CercaComuniOperationCompleted Is Nothing) Then
                Me.CercaComuniOperationCompleted = AddressOf Me.OnCercaComuniOperationCompleted
            End If
            ' Calling CercaComuniAsync again before the first call finishes starts a second
            ' request. Each completion raises CercaComuniCompleted separately, and UserState is
            ' the only field that tells them apart.
            Me.InvokeAsync("CercaComuni", New Object() {pw, testoRicerca}, Me.CercaComuniOperationCompleted, userState)
        End Sub
        
        Private Sub OnCercaComuniOperationCompleted(ByVal arg As Object)
            If (Not (Me.CercaComuniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only this handler converts the generic completion into
                ' CercaComuniCompletedEventArgs; subscribers never see the framework's
                ' InvokeCompletedEventArgs.
                RaiseEvent CercaComuniCompleted(Me, New CercaComuniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CercaComuniByCap", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CercaComuniByCap(ByVal pw As String, ByVal cap As String) As System.Data.DataTable
            ' cap travels as a String, so leading zeros are kept. For example, "00100" is sent as
            ' five characters, not as the number 100.
            Dim results() As Object = Me.Invoke("CercaComuniByCap", New Object() {pw, cap})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CercaComuniByCapAsync(ByVal pw As String, ByVal cap As String)
            ' Delegates to the full overload with Nothing, so both overloads share one code path
            ' and one completion event.
            Me.CercaComuniByCapAsync(pw, cap, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CercaComuniByCapAsync(ByVal pw As String, ByVal cap As String, ByVal userState As Object)
            If (Me.CercaComuniByCapOperationCompleted Is Nothing) Then
                Me.CercaComuniByCapOperationCompleted = AddressOf Me.OnCercaComuniByCapOperationCompleted
            End If
            ' The operation name string here must match CercaComuniByCap exactly. InvokeAsync uses
            ' that method's metadata to serialize cap.
            Me.InvokeAsync("CercaComuniByCap", New Object() {pw, cap}, Me.CercaComuniByCapOperationCompleted, userState)
        End Sub
        
        Private Sub OnCercaComuniByCapOperationCompleted(ByVal arg As Object)
            ' Skipping the raise when nobody listens also means an exception from a failed call is
            ' silently discarded.
            If (Not (Me.CercaComuniByCapCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CercaComuniByCapCompleted(Me, New CercaComuniByCapCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetCap", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCap(ByVal pw As String, ByVal comuneID As Integer) As String
            ' Unlike the DataTable lookups, GetCap yields one scalar value, read from index 0 of
            ' the results.
            Dim results() As Object = Me.Invoke("GetCap", New Object() {pw, comuneID})
            ' CType of Nothing to String is Nothing, so an absent value reaches the caller as
            ' Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCapAsync(ByVal pw As String, ByVal comuneID As Integer)
            Me.GetCapAsync(pw, comuneID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCapAsync(ByVal pw As String, ByVal comuneID As Integer, ByVal userState As Object)
            If (Me.GetCapOperationCompleted Is Nothing) Then
                Me.GetCapOperationCompleted = AddressOf Me.OnGetCapOperationCompleted
            End If
            Me.InvokeAsync("GetCap", New Object() {pw, comuneID}, Me.GetCapOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCapOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCapCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCapCompleted(Me, New GetCapCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsZonaPostale", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsZonaPostale(ByVal pw As String, ByVal comuneID As Integer) As Boolean
            ' comuneID goes out as an Integer in the second position, after pw.
            Dim results() As Object = Me.Invoke("IsZonaPostale", New Object() {pw, comuneID})
            ' With Option Strict Off, this conversion from Object compiles without complaint. A
            ' Nothing result would come back as False, indistinguishable from a real False answer.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IsZonaPostaleAsync(ByVal pw As String, ByVal comuneID As Integer)
            ' Uses the same completion path as the three-argument overload, with no user state
            ' attached.
            Me.IsZonaPostaleAsync(pw, comuneID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IsZonaPostaleAsync(ByVal pw As String, ByVal comuneID As Integer, ByVal userState As Object)
            If (Me.IsZonaPostaleOperationCompleted Is Nothing) Then
                Me.IsZonaPostaleOperationCompleted = AddressOf Me.OnIsZonaPostaleOperationCompleted
            End If
            ' Overlapping IsZonaPostale calls share the one cached delegate, so each completion is
            ' told apart only by the UserState it carries.
            Me.InvokeAsync("IsZonaPostale", New Object() {pw, comuneID}, Me.IsZonaPostaleOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsZonaPostaleOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsZonaPostaleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' IsZonaPostaleCompletedEventArgs receives the Results array still boxed; nothing
                ' in this handler casts it to Boolean.
                RaiseEvent IsZonaPostaleCompleted(Me, New IsZonaPostaleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/BloccoCliente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BloccoCliente(ByVal pw As String, ByVal opId As Integer, ByVal clienteId As Integer) As StatoBloccoCliente
            ' Arguments go in the order pw, opId, clienteId. SbloccaCliente below takes the client
            ' before the operator, so swapping the two Integers in either place compiles cleanly
            ' but sends the wrong IDs.
            Dim results() As Object = Me.Invoke("BloccoCliente", New Object() {pw, opId, clienteId})
            ' StatoBloccoCliente is the type the serializer builds from the response. If a value
            ' of another type came back, this cast would fail at run time with
            ' InvalidCastException.
            Return CType(results(0),StatoBloccoCliente)
        End Function
        
        '''<remarks/>
        Public Overloads Sub BloccoClienteAsync(ByVal pw As String, ByVal opId As Integer, ByVal clienteId As Integer)
            ' Passes Nothing for userState; callers that need to match completions to requests
            ' should use the four-argument overload.
            Me.BloccoClienteAsync(pw, opId, clienteId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub BloccoClienteAsync(ByVal pw As String, ByVal opId As Integer, ByVal clienteId As Integer, ByVal userState As Object)
            If (Me.BloccoClienteOperationCompleted Is Nothing) Then
                Me.BloccoClienteOperationCompleted = AddressOf Me.OnBloccoClienteOperationCompleted
            End If
            ' The three-element array here must keep the same order as the blocking BloccoCliente,
            ' or the service receives swapped IDs.
            Me.InvokeAsync("BloccoCliente", New Object() {pw, opId, clienteId}, Me.BloccoClienteOperationCompleted, userState)
        End Sub
        
        Private Sub OnBloccoClienteOperationCompleted(ByVal arg As Object)
            If (Not (Me.BloccoClienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState pass through as is, so a cancelled call still
                ' raises BloccoClienteCompleted with Cancelled set.
                RaiseEvent BloccoClienteCompleted(Me, New BloccoClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SbloccaCliente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SbloccaCliente(ByVal pw As String, ByVal clienteID As Integer, ByVal operatoreID As Integer)
            ' A Sub, so the array Invoke returns is ignored. Finishing without an exception is the
            ' only success signal the caller gets. Note the argument order: clienteID, then
            ' operatoreID.
            Me.Invoke("SbloccaCliente", New Object() {pw, clienteID, operatoreID})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SbloccaClienteAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal operatoreID As Integer)
            ' Forwards to the full overload with Nothing, keeping one place where the request is
            ' built.
            Me.SbloccaClienteAsync(pw, clienteID, operatoreID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SbloccaClienteAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal operatoreID As Integer, ByVal userState As Object)
            If (Me.SbloccaClienteOperationCompleted Is Nothing) Then
                Me.SbloccaClienteOperationCompleted = AddressOf Me.OnSbloccaClienteOperationCompleted
            End If
            ' The operation returns nothing, yet it still goes through InvokeAsync so that errors
            ' and cancellation reach SbloccaClienteCompleted.
            Me.InvokeAsync("SbloccaCliente", New Object() {pw, clienteID, operatoreID}, Me.SbloccaClienteOperationCompleted, userState)
        End Sub
        
        Private Sub OnSbloccaClienteOperationCompleted(ByVal arg As Object)
            If (Not (Me.SbloccaClienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no value to carry, plain AsyncCompletedEventArgs is used without Results,
                ' so handlers see only Error, Cancelled and UserState.
                RaiseEvent SbloccaClienteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetCredenzialiCliente2", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCredenzialiCliente2(ByVal pw As String, ByVal idCliente As Integer) As CoppiaStringhe
            ' The only key sent is idCliente; the response is deserialized into CoppiaStringhe.
            Dim results() As Object = Me.Invoke("GetCredenzialiCliente2", New Object() {pw, idCliente})
            ' A Nothing result would pass through the cast as Nothing, so callers should check for
            ' it before reading members.
            Return CType(results(0),CoppiaStringhe)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCredenzialiCliente2Async(ByVal pw As String, ByVal idCliente As Integer)
            Me.GetCredenzialiCliente2Async(pw, idCliente, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCredenzialiCliente2Async(ByVal pw As String, ByVal idCliente As Integer, ByVal userState As Object)
            If (Me.GetCredenzialiCliente2OperationCompleted Is Nothing) Then
                Me.GetCredenzialiCliente2OperationCompleted = AddressOf Me.OnGetCredenzialiCliente2OperationCompleted
            End If
            ' The name string "GetCredenzialiCliente2" must include the trailing digit; it selects
            ' the method whose metadata drives serialization.
            Me.InvokeAsync("GetCredenzialiCliente2", New Object() {pw, idCliente}, Me.GetCredenzialiCliente2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCredenzialiCliente2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCredenzialiCliente2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Fires on whatever context InvokeAsync captured, not on the thread where the
                ' response was read.
                RaiseEvent GetCredenzialiCliente2Completed(Me, New GetCredenzialiCliente2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetCliente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCliente(ByVal pw As String, ByVal codice As Integer) As System.Data.DataTable
            ' In wrapped style, the request element for each argument takes the VB parameter name.
            ' Renaming codice therefore changes the XML sent to the service.
            Dim results() As Object = Me.Invoke("GetCliente", New Object() {pw, codice})
            ' Same pattern as the other table lookups: the single return value at index 0 is cast
            ' to DataTable.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetClienteAsync(ByVal pw As String, ByVal codice As Integer)
            Me.GetClienteAsync(pw, codice, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetClienteAsync(ByVal pw As String, ByVal codice As Integer, ByVal userState As Object)
            If (Me.GetClienteOperationCompleted Is Nothing) Then
                Me.GetClienteOperationCompleted = AddressOf Me.OnGetClienteOperationCompleted
            End If
            ' codice is boxed with pw into a two-element array; the order must mirror GetCliente's
            ' parameters.
            Me.InvokeAsync("GetCliente", New Object() {pw, codice}, Me.GetClienteOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetClienteOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetClienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The framework's args are rebuilt into GetClienteCompletedEventArgs before
                ' subscribers see them.
                RaiseEvent GetClienteCompleted(Me, New GetClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CodiceClienteDisponibile", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CodiceClienteDisponibile(ByVal pw As String) As Integer
            ' Only pw is sent, so the array holds a single element.
            Dim results() As Object = Me.Invoke("CodiceClienteDisponibile", New Object() {pw})
            ' Under CType, a Nothing result would become 0 instead of raising an error.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CodiceClienteDisponibileAsync(ByVal pw As String)
            ' The one-argument overload drops userState, so concurrent calls cannot be matched to
            ' their completions.
            Me.CodiceClienteDisponibileAsync(pw, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CodiceClienteDisponibileAsync(ByVal pw As String, ByVal userState As Object)
            If (Me.CodiceClienteDisponibileOperationCompleted Is Nothing) Then
                Me.CodiceClienteDisponibileOperationCompleted = AddressOf Me.OnCodiceClienteDisponibileOperationCompleted
            End If
            ' The request carries only pw, matching the single parameter of
            ' CodiceClienteDisponibile.
            Me.InvokeAsync("CodiceClienteDisponibile", New Object() {pw}, Me.CodiceClienteDisponibileOperationCompleted, userState)
        End Sub
        
        Private Sub OnCodiceClienteDisponibileOperationCompleted(ByVal arg As Object)
            If (Not (Me.CodiceClienteDisponibileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer result stays boxed in Results; unboxing is left to the event args
                ' type.
                RaiseEvent CodiceClienteDisponibileCompleted(Me, New CodiceClienteDisponibileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddCliente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddCliente(ByVal pw As String, ByVal codice As Integer, ByVal nome As String, ByVal cognome As String, ByVal ragioneSociale As String, ByVal professione As Integer, ByVal tipoCliente As Integer, ByVal codiceFiscale As String, ByVal PartitaIva As String) As Integer
            ' Nine values are sent in declaration order: codice, professione and tipoCliente are
            ' Integers, and the rest are Strings. The Integer answer is cast from index 0, and its
            ' meaning is decided by the service.
            Dim results() As Object = Me.Invoke("AddCliente", New Object() {pw, codice, nome, cognome, ragioneSociale, professione, tipoCliente, codiceFiscale, PartitaIva})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddClienteAsync(ByVal pw As String, ByVal codice As Integer, ByVal nome As String, ByVal cognome As String, ByVal ragioneSociale As String, ByVal professione As Integer, ByVal tipoCliente As Integer, ByVal codiceFiscale As String, ByVal PartitaIva As String)
            ' Forwards all nine values unchanged, plus Nothing as userState.
            Me.AddClienteAsync(pw, codice, nome, cognome, ragioneSociale, professione, tipoCliente, codiceFiscale, PartitaIva, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddClienteAsync(ByVal pw As String, ByVal codice As Integer, ByVal nome As String, ByVal cognome As String, ByVal ragioneSociale As String, ByVal professione As Integer, ByVal tipoCliente As Integer, ByVal codiceFiscale As String, ByVal PartitaIva As String, ByVal userState As Object)
            If (Me.AddClienteOperationCompleted Is Nothing) Then
                Me.AddClienteOperationCompleted = AddressOf Me.OnAddClienteOperationCompleted
            End If
            ' This array must mirror AddCliente exactly, because InvokeAsync serializes it using
            ' that method's signature.
            Me.InvokeAsync("AddCliente", New Object() {pw, codice, nome, cognome, ragioneSociale, professione, tipoCliente, codiceFiscale, PartitaIva}, Me.AddClienteOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddClienteOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddClienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A failed AddClienteAsync reports its exception through Error here rather than
                ' throwing at the call site.
                RaiseEvent AddClienteCompleted(Me, New AddClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddClienteSenzaCodice", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddClienteSenzaCodice(ByVal pw As String, ByVal nome As String, ByVal cognome As String, ByVal ragioneSociale As String, ByVal professione As Integer, ByVal tipoCliente As Integer, ByVal codiceFiscale As String, ByVal PartitaIva As String) As Integer
            ' Same as AddCliente but without codice, so positions shift down by one from nome
            ' onward. For example, professione is at index 4 here but at index 5 in AddCliente.
            Dim results() As Object = Me.Invoke("AddClienteSenzaCodice", New Object() {pw, nome, cognome, ragioneSociale, professione, tipoCliente, codiceFiscale, PartitaIva})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddClienteSenzaCodiceAsync(ByVal pw As String, ByVal nome As String, ByVal cognome As String, ByVal ragioneSociale As String, ByVal professione As Integer, ByVal tipoCliente As Integer, ByVal codiceFiscale As String, ByVal PartitaIva As String)
            ' Passes the eight values on with Nothing as userState.
            Me.AddClienteSenzaCodiceAsync(pw, nome, cognome, ragioneSociale, professione, tipoCliente, codiceFiscale, PartitaIva, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddClienteSenzaCodiceAsync(ByVal pw As String, ByVal nome As String, ByVal cognome As String, ByVal ragioneSociale As String, ByVal professione As Integer, ByVal tipoCliente As Integer, ByVal codiceFiscale As String, ByVal PartitaIva As String, ByVal userState As Object)
            If (Me.AddClienteSenzaCodiceOperationCompleted Is Nothing) Then
                Me.AddClienteSenzaCodiceOperationCompleted = AddressOf Me.OnAddClienteSenzaCodiceOperationCompleted
            End If
            ' The eight-value array must line up with AddClienteSenzaCodice's parameters; reusing
            ' AddCliente's nine-value array here would misplace every field after pw.
            Me.InvokeAsync("AddClienteSenzaCodice", New Object() {pw, nome, cognome, ragioneSociale, professione, tipoCliente, codiceFiscale, PartitaIva}, Me.AddClienteSenzaCodiceOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddClienteSenzaCodiceOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddClienteSenzaCodiceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer the service returns reaches subscribers still boxed inside the
                ' Results array.
                RaiseEvent AddClienteSenzaCodiceCompleted(Me, New AddClienteSenzaCodiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateCliente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateCliente(ByVal pw As String, ByVal codice As Integer, ByVal nome As String, ByVal cognome As String, ByVal ragioneSociale As String, ByVal professione As Integer, ByVal tipoCliente As Integer, ByVal codiceFiscale As String, ByVal PartitaIva As String) As Integer
            ' Same nine-value shape as AddCliente, but sent to the UpdateCliente action. The two
            ' differ only in operation name and SOAPAction, so a copied argument array must still
            ' name the right operation.
            Dim results() As Object = Me.Invoke("UpdateCliente", New Object() {pw, codice, nome, cognome, ragioneSociale, professione, tipoCliente, codiceFiscale, PartitaIva})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UpdateClienteAsync(ByVal pw As String, ByVal codice As Integer, ByVal nome As String, ByVal cognome As String, ByVal ragioneSociale As String, ByVal professione As Integer, ByVal tipoCliente As Integer, ByVal codiceFiscale As String, ByVal PartitaIva As String)
            ' Forwards with Nothing as userState, like the other short overloads.
            Me.UpdateClienteAsync(pw, codice, nome, cognome, ragioneSociale, professione, tipoCliente, codiceFiscale, PartitaIva, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateClienteAsync(ByVal pw As String, ByVal codice As Integer, ByVal nome As String, ByVal cognome As String, ByVal ragioneSociale As String, ByVal professione As Integer, ByVal tipoCliente As Integer, ByVal codiceFiscale As String, ByVal PartitaIva As String, ByVal userState As Object)
            If (Me.UpdateClienteOperationCompleted Is Nothing) Then
                Me.UpdateClienteOperationCompleted = AddressOf Me.OnUpdateClienteOperationCompleted
            End If
            ' Both the name string and the array order must match UpdateCliente; a mismatch fails
            ' only at run time, not at compile time.
            Me.InvokeAsync("UpdateCliente", New Object() {pw, codice, nome, cognome, ragioneSociale, professione, tipoCliente, codiceFiscale, PartitaIva}, Me.UpdateClienteOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateClienteOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateClienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState go into UpdateClienteCompletedEventArgs
                ' exactly as InvokeAsync reported them.
                RaiseEvent UpdateClienteCompleted(Me, New UpdateClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetListaClienti", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetListaClienti(ByVal pw As String, ByVal quantità As Integer) As System.Data.DataTable
            ' quantità contains an accented letter. In wrapped style the parameter name becomes
            ' the request element name, so that letter appears in the request XML as written.
            Dim results() As Object = Me.Invoke("GetListaClienti", New Object() {pw, quantità})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetListaClientiAsync(ByVal pw As String, ByVal quantità As Integer)
            ' Adds Nothing as userState and defers to the full overload.
            Me.GetListaClientiAsync(pw, quantità, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetListaClientiAsync(ByVal pw As String, ByVal quantità As Integer, ByVal userState As Object)
            If (Me.GetListaClientiOperationCompleted Is Nothing) Then
                Me.GetListaClientiOperationCompleted = AddressOf Me.OnGetListaClientiOperationCompleted
            End If
            ' quantità is boxed after pw; renaming the parameter on GetListaClienti would rename
            ' the element sent by this async path too.
            Me.InvokeAsync("GetListaClienti", New Object() {pw, quantità}, Me.GetListaClientiOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetListaClientiOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetListaClientiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Subscribers get GetListaClientiCompletedEventArgs; the table itself is not cast
                ' in this handler.
                RaiseEvent GetListaClientiCompleted(Me, New GetListaClientiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetListaClientiOperatore", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetListaClientiOperatore(ByVal pw As String, ByVal quantità As Integer, ByVal idOperatore As Integer) As System.Data.DataTable
            ' Arguments are sent in the order pw, quantità, idOperatore. quantità and idOperatore
            ' are both Integers, so swapping them would still compile.
            Dim results() As Object = Me.Invoke("GetListaClientiOperatore", New Object() {pw, quantità, idOperatore})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetListaClientiOperatoreAsync(ByVal pw As String, ByVal quantità As Integer, ByVal idOperatore As Integer)
            ' Passes Nothing as userState to the four-argument overload.
            Me.GetListaClientiOperatoreAsync(pw, quantità, idOperatore, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetListaClientiOperatoreAsync(ByVal pw As String, ByVal quantità As Integer, ByVal idOperatore As Integer, ByVal userState As Object)
            If (Me.GetListaClientiOperatoreOperationCompleted Is Nothing) Then
                Me.GetListaClientiOperatoreOperationCompleted = AddressOf Me.OnGetListaClientiOperatoreOperationCompleted
            End If
            ' The three-element array must keep GetListaClientiOperatore's parameter order for
            ' serialization to match.
            Me.InvokeAsync("GetListaClientiOperatore", New Object() {pw, quantità, idOperatore}, Me.GetListaClientiOperatoreOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetListaClientiOperatoreOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetListaClientiOperatoreCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised only when at least one handler is attached at the moment the call
                ' completes.
                RaiseEvent GetListaClientiOperatoreCompleted(Me, New GetListaClientiOperatoreCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteCliente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteCliente(ByVal pw As String, ByVal liv As Integer, ByVal clienteID As Integer) As Boolean
            ' The arguments are pw, liv and clienteID, in that order, and a Boolean is read from
            ' index 0.
            Dim results() As Object = Me.Invoke("DeleteCliente", New Object() {pw, liv, clienteID})
            ' A Nothing result would read as False, the same as an explicit failure reported by
            ' the service.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeleteClienteAsync(ByVal pw As String, ByVal liv As Integer, ByVal clienteID As Integer)
            ' Forwards with Nothing as userState.
            Me.DeleteClienteAsync(pw, liv, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteClienteAsync(ByVal pw As String, ByVal liv As Integer, ByVal clienteID As Integer, ByVal userState As Object)
            ' The DeleteClienteOperationCompleted field is filled lazily, like every other
            ' operation's callback field, and kept for later calls.
            If (Me.DeleteClienteOperationCompleted Is Nothing) Then
                Me.DeleteClienteOperationCompleted = AddressOf Me.OnDeleteClienteOperationCompleted
            End If
            ' The request starts on the inherited async machinery, and the call returns without
            ' waiting for the service.
            Me.InvokeAsync("DeleteCliente", New Object() {pw, liv, clienteID}, Me.DeleteClienteOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
