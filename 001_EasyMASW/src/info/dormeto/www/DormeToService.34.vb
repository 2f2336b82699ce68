' Calls a remote SOAP service through SoapHttpClientProtocol, giving each remote operation three
' entry points: a blocking method built on Invoke, a pair of Async overloads built on InvokeAsync,
' and a private completion handler. The blocking methods return once the reply has been
' deserialized. The Async overloads return at once and hand InvokeAsync a SendOrPostCallback that
' each operation keeps in its own field, creating it on first use. When the reply arrives, the
' completion handler turns the InvokeCompletedEventArgs into that operation's Completed event.
' Handlers must be attached before an Async call is started, because a reply that finds no handler
' is dropped.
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
        ''' Completion callback for DeleteCliente async calls: InvokeAsync hands it the outcome as a
        ''' plain Object, and it republishes that outcome as the typed DeleteClienteCompleted event.
        ''' </summary>
        Private Sub OnDeleteClienteOperationCompleted(ByVal arg As Object)
            ' DeleteClienteCompletedEvent is the backing delegate of the DeleteClienteCompleted
            ' event and is Nothing while no handler is attached; in that case the reply is
            ' discarded, including any Error it carries, and the caller gets no sign that the call
            ' finished.
            If (Not (Me.DeleteClienteCompletedEvent) Is Nothing) Then
                ' The cast relies on InvokeAsync passing an InvokeCompletedEventArgs to the
                ' callback it was given; any other object would raise InvalidCastException here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded as they are. A handler
                ' should check Error and Cancelled before it uses the result, because a failed or
                ' cancelled call carries no usable reply.
                RaiseEvent DeleteClienteCompleted(Me, New DeleteClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsClienteEliminabile", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsClienteEliminabile(ByVal pw As String, ByVal clienteID As Integer) As Boolean
            ' Invoke blocks the calling thread until the response arrives. It finds the
            ' operation's SOAP metadata by this name string, so the string must match the method
            ' name exactly. The array must list the arguments in the order of the signature. A
            ' SOAP fault from the server is thrown here as a SoapException.
            Dim results() As Object = Me.Invoke("IsClienteEliminabile", New Object() {pw, clienteID})
            ' With the wrapped literal style, the return value sits at index 0 of results, and
            ' this operation has no out parameters to follow it. For example, a reply carrying
            ' true gives results = {True}, and the cast returns True.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IsClienteEliminabileAsync(ByVal pw As String, ByVal clienteID As Integer)
            ' Forwards to the three-argument overload with userState Nothing, so the completed
            ' event reports UserState = Nothing, and overlapping calls started this way cannot be
            ' told apart by their state.
            Me.IsClienteEliminabileAsync(pw, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IsClienteEliminabileAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            ' The callback delegate is created on first use and kept in a field of this instance,
            ' so later calls reuse it instead of allocating a new delegate each time.
            If (Me.IsClienteEliminabileOperationCompleted Is Nothing) Then
                Me.IsClienteEliminabileOperationCompleted = AddressOf Me.OnIsClienteEliminabileOperationCompleted
            End If
            ' InvokeAsync returns immediately and the request runs in the background. The
            ' completion callback is posted through the synchronization context that was current
            ' at this call, so a call started on a UI thread raises IsClienteEliminabileCompleted
            ' on that thread. userState is the token that CancelAsync uses to find this call.
            Me.InvokeAsync("IsClienteEliminabile", New Object() {pw, clienteID}, Me.IsClienteEliminabileOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the outcome of IsClienteEliminabileAsync after InvokeAsync has switched back to
        ''' the caller's context, and does no work of its own beyond the repackaging below.
        ''' </summary>
        Private Sub OnIsClienteEliminabileOperationCompleted(ByVal arg As Object)
            ' Without a subscriber nothing is raised, so an exception from the remote call is lost
            ' instead of being rethrown.
            If (Not (Me.IsClienteEliminabileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsClienteEliminabileCompleted(Me, New IsClienteEliminabileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsClienteItaliano", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsClienteItaliano(ByVal pw As String, ByVal clienteID As Integer) As Boolean
            ' Blocking call with the same two arguments as IsClienteEliminabile, in the same
            ' order. The XML element names in the request come from the parameter names pw and
            ' clienteID, so renaming either one changes what is sent to the server.
            Dim results() As Object = Me.Invoke("IsClienteItaliano", New Object() {pw, clienteID})
            ' Unboxes element 0 to Boolean. The reply is unboxed, not converted, so it must have
            ' been deserialized as a Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IsClienteItalianoAsync(ByVal pw As String, ByVal clienteID As Integer)
            ' Convenience overload: the result comes back only through IsClienteItalianoCompleted,
            ' with UserState Nothing.
            Me.IsClienteItalianoAsync(pw, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IsClienteItalianoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            ' The field stays Nothing until the first async call of this operation, and then holds
            ' a delegate bound to this instance.
            If (Me.IsClienteItalianoOperationCompleted Is Nothing) Then
                Me.IsClienteItalianoOperationCompleted = AddressOf Me.OnIsClienteItalianoOperationCompleted
            End If
            ' The argument array is built in the same order as in the blocking IsClienteItaliano,
            ' so the synchronous and async forms send identical requests.
            Me.InvokeAsync("IsClienteItaliano", New Object() {pw, clienteID}, Me.IsClienteItalianoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once for each completed IsClienteItalianoAsync call, whether the call succeeded,
        ''' failed or was cancelled.
        ''' </summary>
        Private Sub OnIsClienteItalianoOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsClienteItalianoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw results array in IsClienteItalianoCompletedEventArgs, so handlers
                ' can tell the result, the error, cancellation and user state apart.
                RaiseEvent IsClienteItalianoCompleted(Me, New IsClienteItalianoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/InviaEmailCliente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub InviaEmailCliente(ByVal pw As String, ByVal clienteID As Integer, ByVal obj As String, ByVal body As String, ByVal firma As Boolean)
            ' The operation has no return value, so results is ignored. Invoke still waits for the
            ' server's reply and throws on a SOAP fault, so a normal return means the server
            ' answered without a fault. The five arguments are sent in signature order: pw,
            ' clienteID, obj, body, firma.
            Me.Invoke("InviaEmailCliente", New Object() {pw, clienteID, obj, body, firma})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub InviaEmailClienteAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal obj As String, ByVal body As String, ByVal firma As Boolean)
            ' Passes Nothing as userState. The completion event for this operation carries no
            ' result, only Error, Cancelled and UserState.
            Me.InviaEmailClienteAsync(pw, clienteID, obj, body, firma, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub InviaEmailClienteAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal obj As String, ByVal body As String, ByVal firma As Boolean, ByVal userState As Object)
            ' Caches the delegate in InviaEmailClienteOperationCompleted the first time this
            ' operation is called asynchronously on this instance.
            If (Me.InviaEmailClienteOperationCompleted Is Nothing) Then
                Me.InviaEmailClienteOperationCompleted = AddressOf Me.OnInviaEmailClienteOperationCompleted
            End If
            ' Starts the background request with the same five-element argument array as the
            ' blocking form.
            Me.InvokeAsync("InviaEmailCliente", New Object() {pw, clienteID, obj, body, firma}, Me.InviaEmailClienteOperationCompleted, userState)
        End Sub
        
        Private Sub OnInviaEmailClienteOperationCompleted(ByVal arg As Object)
            If (Not (Me.InviaEmailClienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Uses the plain AsyncCompletedEventArgs, because a Sub returns nothing and
                ' invokeArgs.Results has no value to pass on; a handler detects failure only
                ' through Error.
                RaiseEvent InviaEmailClienteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetClientiCompleanno", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetClientiCompleanno(ByVal pw As String) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> DatiCompleanno()
            ' Sends only the pw argument. The XmlArrayItemAttribute on the return type marks the
            ' array items as not nillable, and that shapes how the serializer reads the response
            ' array.
            Dim results() As Object = Me.Invoke("GetClientiCompleanno", New Object() {pw})
            ' Element 0 is cast straight to a DatiCompleanno array. A reply of any other type
            ' raises InvalidCastException here, not inside Invoke.
            Return CType(results(0),DatiCompleanno())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetClientiCompleannoAsync(ByVal pw As String)
            ' Result delivery goes through GetClientiCompleannoCompleted, with UserState Nothing.
            Me.GetClientiCompleannoAsync(pw, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetClientiCompleannoAsync(ByVal pw As String, ByVal userState As Object)
            ' Lazily binds OnGetClientiCompleannoOperationCompleted the first time an async call
            ' is made.
            If (Me.GetClientiCompleannoOperationCompleted Is Nothing) Then
                Me.GetClientiCompleannoOperationCompleted = AddressOf Me.OnGetClientiCompleannoOperationCompleted
            End If
            ' Starts the call and returns before any data arrives. The array becomes available
            ' only through the completed event.
            Me.InvokeAsync("GetClientiCompleanno", New Object() {pw}, Me.GetClientiCompleannoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the deserialized array to subscribers inside
        ''' GetClientiCompleannoCompletedEventArgs.
        ''' </summary>
        Private Sub OnGetClientiCompleannoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetClientiCompleannoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetClientiCompleannoCompleted(Me, New GetClientiCompleannoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddIndirizzo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddIndirizzo(ByVal pw As String, ByVal idCliente As Integer, ByVal tipologia As Integer, ByVal nazione As Integer, ByVal comune As Integer, ByVal cap As String, ByVal indirizzo As String, ByVal frazione As String) As Integer
            ' The eight values are mapped onto request elements by their position in the array, so
            ' the array order must follow the parameter list. For example, tipologia is at index
            ' 2, nazione at 3 and comune at 4. Swapping two Integer entries would still compile
            ' but would send each value under the wrong element.
            Dim results() As Object = Me.Invoke("AddIndirizzo", New Object() {pw, idCliente, tipologia, nazione, comune, cap, indirizzo, frazione})
            ' The Integer at index 0 is the server's reply. The code here gives it no meaning; it
            ' is passed straight to the caller.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddIndirizzoAsync(ByVal pw As String, ByVal idCliente As Integer, ByVal tipologia As Integer, ByVal nazione As Integer, ByVal comune As Integer, ByVal cap As String, ByVal indirizzo As String, ByVal frazione As String)
            ' Forwards all eight values unchanged and adds userState Nothing.
            Me.AddIndirizzoAsync(pw, idCliente, tipologia, nazione, comune, cap, indirizzo, frazione, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddIndirizzoAsync(ByVal pw As String, ByVal idCliente As Integer, ByVal tipologia As Integer, ByVal nazione As Integer, ByVal comune As Integer, ByVal cap As String, ByVal indirizzo As String, ByVal frazione As String, ByVal userState As Object)
            ' The AddIndirizzo completion delegate is created once and then shared by every
            ' AddIndirizzoAsync call on this instance.
            If (Me.AddIndirizzoOperationCompleted Is Nothing) Then
                Me.AddIndirizzoOperationCompleted = AddressOf Me.OnAddIndirizzoOperationCompleted
            End If
            ' Must list the same eight values in the same order as the blocking AddIndirizzo, or
            ' the two paths would send different requests.
            Me.InvokeAsync("AddIndirizzo", New Object() {pw, idCliente, tipologia, nazione, comune, cap, indirizzo, frazione}, Me.AddIndirizzoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handles completion of AddIndirizzoAsync and raises AddIndirizzoCompleted.
        ''' </summary>
        Private Sub OnAddIndirizzoOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddIndirizzoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer reply is still inside invokeArgs.Results at this point;
                ' AddIndirizzoCompletedEventArgs is what exposes it to handlers.
                RaiseEvent AddIndirizzoCompleted(Me, New AddIndirizzoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetIndirizzi", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetIndirizzi(ByVal pw As String, ByVal codiceCliente As Integer) As DataTable
            ' Sends pw and codiceCliente and waits for a response carrying a serialized DataTable.
            Dim results() As Object = Me.Invoke("GetIndirizzi", New Object() {pw, codiceCliente})
            ' The DataTable is rebuilt on the client from the response XML. It is a detached local
            ' object, so changing its rows sends nothing back to the server.
            Return CType(results(0),DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetIndirizziAsync(ByVal pw As String, ByVal codiceCliente As Integer)
            ' Async form with no user state; the table arrives through GetIndirizziCompleted.
            Me.GetIndirizziAsync(pw, codiceCliente, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetIndirizziAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal userState As Object)
            ' The GetIndirizzi callback field is filled on first use and reused afterwards.
            If (Me.GetIndirizziOperationCompleted Is Nothing) Then
                Me.GetIndirizziOperationCompleted = AddressOf Me.OnGetIndirizziOperationCompleted
            End If
            ' The request runs in the background; the caller's thread is free until the completion
            ' event arrives.
            Me.InvokeAsync("GetIndirizzi", New Object() {pw, codiceCliente}, Me.GetIndirizziOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Repackages the GetIndirizzi outcome, which still carries the DataTable as element 0 of
        ''' Results.
        ''' </summary>
        Private Sub OnGetIndirizziOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetIndirizziCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetIndirizziCompleted(Me, New GetIndirizziCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetIndirizziSintetici", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetIndirizziSintetici(ByVal pw As String, ByVal codiceCliente As Integer) As DataTable
            ' Same argument shape and DataTable reply as GetIndirizzi, but a different SOAP
            ' operation name, so the two must not be swapped when the server is updated.
            Dim results() As Object = Me.Invoke("GetIndirizziSintetici", New Object() {pw, codiceCliente})
            ' Casts element 0 to DataTable. A null element yields Nothing, not an empty table.
            Return CType(results(0),DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetIndirizziSinteticiAsync(ByVal pw As String, ByVal codiceCliente As Integer)
            ' Overload without state; it forwards Nothing.
            Me.GetIndirizziSinteticiAsync(pw, codiceCliente, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetIndirizziSinteticiAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal userState As Object)
            ' Callback creation is deferred until the first GetIndirizziSinteticiAsync call on
            ' this instance.
            If (Me.GetIndirizziSinteticiOperationCompleted Is Nothing) Then
                Me.GetIndirizziSinteticiOperationCompleted = AddressOf Me.OnGetIndirizziSinteticiOperationCompleted
            End If
            ' Starts GetIndirizziSintetici asynchronously with the same two-element array as the
            ' blocking method.
            Me.InvokeAsync("GetIndirizziSintetici", New Object() {pw, codiceCliente}, Me.GetIndirizziSinteticiOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetIndirizziSinteticiCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OnGetIndirizziSinteticiOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetIndirizziSinteticiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetIndirizziSinteticiCompleted(Me, New GetIndirizziSinteticiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateIndirizzo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateIndirizzo(ByVal pw As String, ByVal codiceCliente As Integer, ByVal TipoIndirizzo As Integer, ByVal nazione As Integer, ByVal comune As Integer, ByVal cap As String, ByVal indirizzo As String, ByVal frazione As String) As Integer
            ' The parameter TipoIndirizzo is capitalised, unlike the tipoIndirizzo parameter in
            ' DeleteIndirizzo. Request element names are taken from parameter names and XML is
            ' case-sensitive, so renaming it to match would change the element the server
            ' receives.
            Dim results() As Object = Me.Invoke("UpdateIndirizzo", New Object() {pw, codiceCliente, TipoIndirizzo, nazione, comune, cap, indirizzo, frazione})
            ' Returns the Integer reply at index 0 unchanged.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UpdateIndirizzoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal TipoIndirizzo As Integer, ByVal nazione As Integer, ByVal comune As Integer, ByVal cap As String, ByVal indirizzo As String, ByVal frazione As String)
            ' Forwards the eight arguments in their original order and adds a Nothing state.
            Me.UpdateIndirizzoAsync(pw, codiceCliente, TipoIndirizzo, nazione, comune, cap, indirizzo, frazione, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateIndirizzoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal TipoIndirizzo As Integer, ByVal nazione As Integer, ByVal comune As Integer, ByVal cap As String, ByVal indirizzo As String, ByVal frazione As String, ByVal userState As Object)
            ' Stores the UpdateIndirizzo completion delegate the first time the operation is
            ' called asynchronously.
            If (Me.UpdateIndirizzoOperationCompleted Is Nothing) Then
                Me.UpdateIndirizzoOperationCompleted = AddressOf Me.OnUpdateIndirizzoOperationCompleted
            End If
            ' Uses the same argument order as the blocking UpdateIndirizzo.
            Me.InvokeAsync("UpdateIndirizzo", New Object() {pw, codiceCliente, TipoIndirizzo, nazione, comune, cap, indirizzo, frazione}, Me.UpdateIndirizzoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the UpdateIndirizzo completion into a typed event with the Integer reply
        ''' inside.
        ''' </summary>
        Private Sub OnUpdateIndirizzoOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateIndirizzoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateIndirizzoCompleted(Me, New UpdateIndirizzoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteIndirizzo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteIndirizzo(ByVal pw As String, ByVal clienteID As Integer, ByVal tipoIndirizzo As Integer) As Integer
            ' Sends three values: pw, clienteID and tipoIndirizzo. The server receives the element
            ' name tipoIndirizzo here, in lower camel case.
            Dim results() As Object = Me.Invoke("DeleteIndirizzo", New Object() {pw, clienteID, tipoIndirizzo})
            ' Element 0 is unboxed to Integer and returned.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeleteIndirizzoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal tipoIndirizzo As Integer)
            ' Async overload without state for DeleteIndirizzo.
            Me.DeleteIndirizzoAsync(pw, clienteID, tipoIndirizzo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteIndirizzoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal tipoIndirizzo As Integer, ByVal userState As Object)
            ' The DeleteIndirizzo callback is created lazily and then kept.
            If (Me.DeleteIndirizzoOperationCompleted Is Nothing) Then
                Me.DeleteIndirizzoOperationCompleted = AddressOf Me.OnDeleteIndirizzoOperationCompleted
            End If
            ' Returns at once; success or failure is reported only through
            ' DeleteIndirizzoCompleted.
            Me.InvokeAsync("DeleteIndirizzo", New Object() {pw, clienteID, tipoIndirizzo}, Me.DeleteIndirizzoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs after a DeleteIndirizzoAsync call finishes, whatever its outcome.
        ''' </summary>
        Private Sub OnDeleteIndirizzoOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteIndirizzoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteIndirizzoCompleted(Me, New DeleteIndirizzoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TipiIndirizzoDisponibili", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TipiIndirizzoDisponibili(ByVal pw As String, ByVal IdCliente As Integer) As DataTable
            ' The parameter IdCliente is capitalised, so its request element is IdCliente, unlike
            ' idCliente in AddIndirizzo.
            Dim results() As Object = Me.Invoke("TipiIndirizzoDisponibili", New Object() {pw, IdCliente})
            ' A DataTable comes back, built from the response in the same way as in GetIndirizzi.
            Return CType(results(0),DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TipiIndirizzoDisponibiliAsync(ByVal pw As String, ByVal IdCliente As Integer)
            ' Forwards with a Nothing state.
            Me.TipiIndirizzoDisponibiliAsync(pw, IdCliente, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TipiIndirizzoDisponibiliAsync(ByVal pw As String, ByVal IdCliente As Integer, ByVal userState As Object)
            ' First-use creation of the TipiIndirizzoDisponibili callback delegate.
            If (Me.TipiIndirizzoDisponibiliOperationCompleted Is Nothing) Then
                Me.TipiIndirizzoDisponibiliOperationCompleted = AddressOf Me.OnTipiIndirizzoDisponibiliOperationCompleted
            End If
            ' Starts TipiIndirizzoDisponibili in the background.
            Me.InvokeAsync("TipiIndirizzoDisponibili", New Object() {pw, IdCliente}, Me.TipiIndirizzoDisponibiliOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Delivers the DataTable result through TipiIndirizzoDisponibiliCompletedEventArgs.
        ''' </summary>
        Private Sub OnTipiIndirizzoDisponibiliOperationCompleted(ByVal arg As Object)
            If (Not (Me.TipiIndirizzoDisponibiliCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TipiIndirizzoDisponibiliCompleted(Me, New TipiIndirizzoDisponibiliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetLocalitàCompleta", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLocalitàCompleta(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipoIndirizzo As Integer) As String
            ' The operation name contains a non-ASCII letter. The string given to Invoke must
            ' match the method name character for character, so the source file's encoding has to
            ' keep that letter intact, or Invoke cannot find the operation's metadata.
            Dim results() As Object = Me.Invoke("GetLocalitàCompleta", New Object() {pw, codiceCliente, tipoIndirizzo})
            ' The reply is returned as a String; a nil element gives Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLocalitàCompletaAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipoIndirizzo As Integer)
            ' Async overload without state; it forwards Nothing.
            Me.GetLocalitàCompletaAsync(pw, codiceCliente, tipoIndirizzo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLocalitàCompletaAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipoIndirizzo As Integer, ByVal userState As Object)
            ' The GetLocalitàCompleta callback field is filled only on the first async call.
            If (Me.GetLocalitàCompletaOperationCompleted Is Nothing) Then
                Me.GetLocalitàCompletaOperationCompleted = AddressOf Me.OnGetLocalitàCompletaOperationCompleted
            End If
            ' Uses the same accented operation name as the blocking form, so both depend on the
            ' same encoding.
            Me.InvokeAsync("GetLocalitàCompleta", New Object() {pw, codiceCliente, tipoIndirizzo}, Me.GetLocalitàCompletaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetLocalitàCompletaCompleted with the String reply wrapped in its event args.
        ''' </summary>
        Private Sub OnGetLocalitàCompletaOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLocalitàCompletaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLocalitàCompletaCompleted(Me, New GetLocalitàCompletaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetRecapiti", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRecapiti(ByVal pw As String, ByVal codiceCliente As Integer) As DataTable
            ' Sends pw and codiceCliente and receives a DataTable. This form has no filter
            ' argument, unlike GetRecapiti2.
            Dim results() As Object = Me.Invoke("GetRecapiti", New Object() {pw, codiceCliente})
            ' Casts element 0 to DataTable.
            Return CType(results(0),DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetRecapitiAsync(ByVal pw As String, ByVal codiceCliente As Integer)
            ' Stateless async overload for GetRecapiti.
            Me.GetRecapitiAsync(pw, codiceCliente, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetRecapitiAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal userState As Object)
            ' Creates the GetRecapiti callback once for this instance.
            If (Me.GetRecapitiOperationCompleted Is Nothing) Then
                Me.GetRecapitiOperationCompleted = AddressOf Me.OnGetRecapitiOperationCompleted
            End If
            ' Starts the request and returns.
            Me.InvokeAsync("GetRecapiti", New Object() {pw, codiceCliente}, Me.GetRecapitiOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Republishes the GetRecapiti result as a typed event.
        ''' </summary>
        Private Sub OnGetRecapitiOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetRecapitiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetRecapitiCompleted(Me, New GetRecapitiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetRecapiti2", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRecapiti2(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipo As TipoRecapito) As DataTable
            ' tipo is an enum, and XmlSerializer writes enum values as their member names, not
            ' their numbers. The server must therefore accept the same TipoRecapito member names.
            Dim results() As Object = Me.Invoke("GetRecapiti2", New Object() {pw, codiceCliente, tipo})
            ' Returns the DataTable from element 0.
            Return CType(results(0),DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetRecapiti2Async(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipo As TipoRecapito)
            ' Forwards the enum value unchanged and adds a Nothing state.
            Me.GetRecapiti2Async(pw, codiceCliente, tipo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetRecapiti2Async(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipo As TipoRecapito, ByVal userState As Object)
            ' Creates the GetRecapiti2 callback on first use.
            If (Me.GetRecapiti2OperationCompleted Is Nothing) Then
                Me.GetRecapiti2OperationCompleted = AddressOf Me.OnGetRecapiti2OperationCompleted
            End If
            ' The enum is serialized by name on this async path as well.
            Me.InvokeAsync("GetRecapiti2", New Object() {pw, codiceCliente, tipo}, Me.GetRecapiti2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetRecapiti2Completed with the DataTable reply.
        ''' </summary>
        Private Sub OnGetRecapiti2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetRecapiti2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetRecapiti2Completed(Me, New GetRecapiti2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateRecapito", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateRecapito(ByVal pw As String, ByVal clienteID As Integer, ByVal valore As String, ByVal nuovoValore As String, ByVal tipo As Integer) As Integer
            ' Unlike GetRecapiti2, tipo here is a plain Integer, so it is sent as a number. A
            ' TipoRecapito value passed to it has to be converted to Integer first. valore and
            ' nuovoValore stay at positions 2 and 3, and swapping them would still compile.
            Dim results() As Object = Me.Invoke("UpdateRecapito", New Object() {pw, clienteID, valore, nuovoValore, tipo})
            ' Returns the Integer reply without interpreting it.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UpdateRecapitoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal valore As String, ByVal nuovoValore As String, ByVal tipo As Integer)
            ' Forwards the five values and adds a Nothing state.
            Me.UpdateRecapitoAsync(pw, clienteID, valore, nuovoValore, tipo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateRecapitoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal valore As String, ByVal nuovoValore As String, ByVal tipo As Integer, ByVal userState As Object)
            ' Caches the UpdateRecapito completion delegate.
            If (Me.UpdateRecapitoOperationCompleted Is Nothing) Then
                Me.UpdateRecapitoOperationCompleted = AddressOf Me.OnUpdateRecapitoOperationCompleted
            End If
            ' Async request with the same argument order as UpdateRecapito.
            Me.InvokeAsync("UpdateRecapito", New Object() {pw, clienteID, valore, nuovoValore, tipo}, Me.UpdateRecapitoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Delivers the UpdateRecapito outcome through UpdateRecapitoCompletedEventArgs.
        ''' </summary>
        Private Sub OnUpdateRecapitoOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateRecapitoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateRecapitoCompleted(Me, New UpdateRecapitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddRecapito", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddRecapito(ByVal pw As String, ByVal clienteID As Integer, ByVal valore As String, ByVal tipo As Integer) As Integer
            ' Sends four values, where tipo is again an Integer and not the enum.
            Dim results() As Object = Me.Invoke("AddRecapito", New Object() {pw, clienteID, valore, tipo})
            ' Returns element 0 as Integer.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddRecapitoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal valore As String, ByVal tipo As Integer)
            ' Stateless async overload for AddRecapito.
            Me.AddRecapitoAsync(pw, clienteID, valore, tipo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddRecapitoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal valore As String, ByVal tipo As Integer, ByVal userState As Object)
            ' First-use creation of the AddRecapito callback.
            If (Me.AddRecapitoOperationCompleted Is Nothing) Then
                Me.AddRecapitoOperationCompleted = AddressOf Me.OnAddRecapitoOperationCompleted
            End If
            ' Starts AddRecapito in the background.
            Me.InvokeAsync("AddRecapito", New Object() {pw, clienteID, valore, tipo}, Me.AddRecapitoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises AddRecapitoCompleted when a handler is attached; otherwise the reply is dropped.
        ''' </summary>
        Private Sub OnAddRecapitoOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddRecapitoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer reply stays inside Results until AddRecapitoCompletedEventArgs
                ' exposes it.
                RaiseEvent AddRecapitoCompleted(Me, New AddRecapitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetAccountExternalPass", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAccountExternalPass(ByVal pw As String, ByVal userID As String) As String
            ' userID is a String here, while the other operations identify records with an
            ' Integer. Both arguments are sent in signature order.
            Dim results() As Object = Me.Invoke("GetAccountExternalPass", New Object() {pw, userID})
            ' The reply is cast to String; a nil element gives Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAccountExternalPassAsync(ByVal pw As String, ByVal userID As String)
            ' Forwards with userState Nothing. As with the other operations, the result arrives
            ' through the matching completed event, not as a return value.
            Me.GetAccountExternalPassAsync(pw, userID, Nothing)
        End Sub
        
    End Class
    
End Namespace
