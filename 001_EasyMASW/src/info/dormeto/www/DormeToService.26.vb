Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace info.dormeto.www
    
    Partial Public Class DormeToService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Turns the completion of an asynchronous call into the GetActivationPathCompleted event.
        ''' It wraps the raw Results array in GetActivationPathCompletedEventArgs so that a handler
        ''' reads a typed result instead of indexing the object array itself.
        ''' </summary>
        Private Sub OnGetActivationPathOperationCompleted(ByVal arg As Object)
            ' GetRelativeActivationPathCompletedEvent is the hidden field Visual Basic generates
            ' for the GetRelativeActivationPathCompleted event. It is Nothing while no handler is
            ' attached, and in that case the outcome is dropped without building an event args
            ' object.
            If (Not (Me.GetActivationPathCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its completion callback an InvokeCompletedEventArgs, so this
                ' cast holds for callbacks started by InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are forwarded unchanged. When Error is set or
                ' Cancelled is True, Results carries no usable value, so handlers must check those
                ' two first.
                RaiseEvent GetActivationPathCompleted(Me, New GetActivationPathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/GetRelativeActivationPath", RequestNamespace:="http://www.dormeto.example/", ResponseNamespace:="http://www.dormeto.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRelativeActivationPath(ByVal pw As String, ByVal idCliente As Integer) As String
            ' The string must match the name of a method in this class that carries
            ' SoapDocumentMethodAttribute, because Invoke takes the SOAP action and namespaces
            ' from that method. The array must list the arguments in the method's parameter order,
            ' since that order sets the element order in the request body. Invoke blocks the
            ' calling thread until the response arrives or Timeout expires, so calling it from the
            ' Windows Forms UI thread freezes the window; the Async overloads avoid that.
            Dim results() As Object = Me.Invoke("GetRelativeActivationPath", New Object() {pw, idCliente})
            ' results(0) is the single return value. If the response carries no value, Nothing
            ' passes through CType unchanged for String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetRelativeActivationPathAsync(ByVal pw As String, ByVal idCliente As Integer)
            ' Because userState is Nothing, handlers cannot tell apart overlapping calls started
            ' through this overload.
            Me.GetRelativeActivationPathAsync(pw, idCliente, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetRelativeActivationPathAsync(ByVal pw As String, ByVal idCliente As Integer, ByVal userState As Object)
            ' The callback delegate is created on first use and then reused by every later call,
            ' so repeated calls do not allocate it again. It is what routes completion back to
            ' OnGetRelativeActivationPathOperationCompleted.
            If (Me.GetRelativeActivationPathOperationCompleted Is Nothing) Then
                ' AddressOf with Me binds the delegate to this client instance. Each
                ' DormeToService object therefore keeps its own callback field, and its
                ' completions raise events only on that object, never on another client created
                ' elsewhere.
                Me.GetRelativeActivationPathOperationCompleted = AddressOf Me.OnGetRelativeActivationPathOperationCompleted
            End If
            ' InvokeAsync returns at once. Completion is posted through the synchronization
            ' context captured by this call, so when the call starts on the Windows Forms UI
            ' thread, the Completed event is raised on that thread and handlers may touch controls
            ' directly. CancelAsync uses userState to identify this call.
            Me.InvokeAsync("GetRelativeActivationPath", New Object() {pw, idCliente}, Me.GetRelativeActivationPathOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once the response to GetRelativeActivationPathAsync has arrived. The handler test
        ''' happens here, at completion time, and not when the call starts. A handler attached after
        ''' the call starts but before the response arrives still receives the result, and a handler
        ''' removed in the meantime does not.
        ''' </summary>
        Private Sub OnGetRelativeActivationPathOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the whole outcome is discarded, including a non-Nothing
            ' Error. A failed asynchronous call that nobody listens to leaves no trace, and
            ' nothing is thrown on the caller's thread.
            If (Not (Me.GetRelativeActivationPathCompletedEvent) Is Nothing) Then
                ' The parameter is typed Object because InvokeAsync takes a SendOrPostCallback,
                ' whose single argument is Object. The runtime type is set by InvokeAsync, not by
                ' this class.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed as the whole response array, not as a String. The
                ' CType(results(0),String) step done by the synchronous GetRelativeActivationPath
                ' does not happen in this method.
                RaiseEvent GetRelativeActivationPathCompleted(Me, New GetRelativeActivationPathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/AssemblaGsSentry", RequestNamespace:="http://www.dormeto.example/", ResponseNamespace:="http://www.dormeto.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AssemblaGsSentry(ByVal pw As String, ByVal idCliente As Integer)
            ' No value comes back, so an exception thrown by Invoke is the only sign that the call
            ' failed.
            Me.Invoke("AssemblaGsSentry", New Object() {pw, idCliente})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AssemblaGsSentryAsync(ByVal pw As String, ByVal idCliente As Integer)
            ' Passing Nothing as userState leaves a handler only the sender and the event args to
            ' go on. Use the three-argument overload with a distinct state object when several
            ' AssemblaGsSentry calls may be pending on the same client.
            Me.AssemblaGsSentryAsync(pw, idCliente, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AssemblaGsSentryAsync(ByVal pw As String, ByVal idCliente As Integer, ByVal userState As Object)
            ' The field stays Nothing only until the first asynchronous AssemblaGsSentry call on
            ' this instance. After that, the test is False and the stored delegate is reused.
            If (Me.AssemblaGsSentryOperationCompleted Is Nothing) Then
                ' The callback must be the matching On...OperationCompleted method. Pairing it
                ' with another operation's handler would raise the wrong event, with args built
                ' for a different response shape.
                Me.AssemblaGsSentryOperationCompleted = AddressOf Me.OnAssemblaGsSentryOperationCompleted
            End If
            ' The request body matches the synchronous AssemblaGsSentry call, with pw first and
            ' then idCliente. A SOAP fault or a network failure is not thrown from this line; it
            ' arrives later in the Error property of AssemblaGsSentryCompleted.
            Me.InvokeAsync("AssemblaGsSentry", New Object() {pw, idCliente}, Me.AssemblaGsSentryOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for AssemblaGsSentryAsync. Because the service sends back no value,
        ''' a handler can learn only whether the call failed, was cancelled, or which userState it
        ''' belonged to.
        ''' </summary>
        Private Sub OnAssemblaGsSentryOperationCompleted(ByVal arg As Object)
            ' The same rule as the other completions applies here. The event field is read when
            ' the response arrives, so handlers should be attached before the call is started if
            ' the completion may run on another thread.
            If (Not (Me.AssemblaGsSentryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This operation returns nothing, so the plain AsyncCompletedEventArgs is raised
                ' with no result. Success means Error is Nothing and Cancelled is False.
                RaiseEvent AssemblaGsSentryCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/RemoveAllSetupActivation", RequestNamespace:="http://www.dormeto.example/", ResponseNamespace:="http://www.dormeto.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub RemoveAllSetupActivation(ByVal pw As String)
            ' Only pw is sent; this request carries no client id.
            Me.Invoke("RemoveAllSetupActivation", New Object() {pw})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RemoveAllSetupActivationAsync(ByVal pw As String)
            ' Forwards with a Nothing userState. Two overlapping calls started through this
            ' overload raise two RemoveAllSetupActivationCompleted events that a handler cannot
            ' match to their calls.
            Me.RemoveAllSetupActivationAsync(pw, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RemoveAllSetupActivationAsync(ByVal pw As String, ByVal userState As Object)
            ' Lazily creates the shared callback for RemoveAllSetupActivation. The delegate
            ' depends on no argument, so one instance serves every later call.
            If (Me.RemoveAllSetupActivationOperationCompleted Is Nothing) Then
                ' Binds completion of this operation to
                ' OnRemoveAllSetupActivationOperationCompleted on this instance.
                Me.RemoveAllSetupActivationOperationCompleted = AddressOf Me.OnRemoveAllSetupActivationOperationCompleted
            End If
            ' The argument array holds one element, pw, matching the single parameter of the
            ' synchronous RemoveAllSetupActivation method. Adding an element here without changing
            ' that method's signature would send a request that no longer matches the method whose
            ' attribute supplies the SOAP action.
            Me.InvokeAsync("RemoveAllSetupActivation", New Object() {pw}, Me.RemoveAllSetupActivationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for RemoveAllSetupActivationAsync. Like the other operations without
        ''' a return value, it raises the plain AsyncCompletedEventArgs.
        ''' </summary>
        Private Sub OnRemoveAllSetupActivationOperationCompleted(ByVal arg As Object)
            ' When no handler is subscribed, the outcome of the call is dropped here.
            If (Not (Me.RemoveAllSetupActivationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Success can be told only by Error being Nothing and Cancelled being False, since
                ' there is no result to inspect.
                RaiseEvent RemoveAllSetupActivationCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/HasHardwareKey", RequestNamespace:="http://www.dormeto.example/", ResponseNamespace:="http://www.dormeto.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasHardwareKey(ByVal pw As String, ByVal clienteID As Integer) As Boolean
            ' The argument array order, pw then clienteID, sets the element order of the request.
            ' Invoke throws a SoapException when the service answers with a fault, and a
            ' WebException when the HTTP exchange fails or Timeout expires, which defaults to 100
            ' seconds for this protocol class. Callers on the UI thread should catch both.
            Dim results() As Object = Me.Invoke("HasHardwareKey", New Object() {pw, clienteID})
            ' CType turns Nothing into False for Boolean, so a response with no value reads the
            ' same as a False answer.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HasHardwareKeyAsync(ByVal pw As String, ByVal clienteID As Integer)
            ' Forwards to the userState overload with Nothing, so HasHardwareKeyCompleted handlers
            ' cannot tell concurrent checks apart.
            Me.HasHardwareKeyAsync(pw, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HasHardwareKeyAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            ' The callback field for HasHardwareKey is created once per client instance and then
            ' reused.
            If (Me.HasHardwareKeyOperationCompleted Is Nothing) Then
                ' Ties completion of HasHardwareKey to OnHasHardwareKeyOperationCompleted.
                Me.HasHardwareKeyOperationCompleted = AddressOf Me.OnHasHardwareKeyOperationCompleted
            End If
            ' Returns at once; the Boolean answer is delivered only through
            ' HasHardwareKeyCompleted. A non-Nothing userState that is still in use by a pending
            ' call on this client is rejected by InvokeAsync with an exception, because pending
            ' calls are tracked by that object.
            Me.InvokeAsync("HasHardwareKey", New Object() {pw, clienteID}, Me.HasHardwareKeyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for HasHardwareKeyAsync. It forwards the raw Results array rather
        ''' than the converted Boolean.
        ''' </summary>
        Private Sub OnHasHardwareKeyOperationCompleted(ByVal arg As Object)
            ' Nothing attached means the HasHardwareKey answer is lost.
            If (Not (Me.HasHardwareKeyCompletedEvent) Is Nothing) Then
                ' The cast relies on the argument coming from InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives the array unconverted. The rule in the synchronous method
                ' that Nothing reads as False is applied by CType there, not in this method.
                RaiseEvent HasHardwareKeyCompleted(Me, New HasHardwareKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/HasHardwareKeyType", RequestNamespace:="http://www.dormeto.example/", ResponseNamespace:="http://www.dormeto.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasHardwareKeyType(ByVal pw As String, ByVal clienteID As Integer, ByVal netKey As Boolean) As Boolean
            ' netKey is sent as the third request element, after pw and clienteID.
            Dim results() As Object = Me.Invoke("HasHardwareKeyType", New Object() {pw, clienteID, netKey})
            ' Example: HasHardwareKeyType("x", 5, True) sends {"x", 5, True} as elements pw,
            ' clienteID and netKey. A response value of True comes back in results(0) as a boxed
            ' Boolean, and CType unboxes it. A missing value turns into False, just as in
            ' HasHardwareKey.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HasHardwareKeyTypeAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal netKey As Boolean)
            ' Forwards all three service arguments unchanged and adds a Nothing userState.
            Me.HasHardwareKeyTypeAsync(pw, clienteID, netKey, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HasHardwareKeyTypeAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal netKey As Boolean, ByVal userState As Object)
            ' Lazily creates the callback for HasHardwareKeyType on this instance.
            If (Me.HasHardwareKeyTypeOperationCompleted Is Nothing) Then
                ' The callback must be OnHasHardwareKeyTypeOperationCompleted so that
                ' HasHardwareKeyTypeCompleted is the event raised.
                Me.HasHardwareKeyTypeOperationCompleted = AddressOf Me.OnHasHardwareKeyTypeOperationCompleted
            End If
            ' The argument array must list pw, clienteID and netKey in the same order as the
            ' synchronous HasHardwareKeyType method. Both methods name the same operation and take
            ' its parameter layout from the same attributed method.
            Me.InvokeAsync("HasHardwareKeyType", New Object() {pw, clienteID, netKey}, Me.HasHardwareKeyTypeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for HasHardwareKeyTypeAsync.
        ''' </summary>
        Private Sub OnHasHardwareKeyTypeOperationCompleted(ByVal arg As Object)
            ' The event field is read at completion, not at start.
            If (Not (Me.HasHardwareKeyTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises HasHardwareKeyTypeCompleted with the raw Results array and the Error,
                ' Cancelled and UserState values of the finished call.
                RaiseEvent HasHardwareKeyTypeCompleted(Me, New HasHardwareKeyTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/GetListaSoftwareHardKey", RequestNamespace:="http://www.dormeto.example/", ResponseNamespace:="http://www.dormeto.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetListaSoftwareHardKey(ByVal pw As String, ByVal clienteID As Integer) As Integer()
            ' Sends pw and clienteID. The single return value arrives in results(0) as an Integer
            ' array built from the response's array elements.
            Dim results() As Object = Me.Invoke("GetListaSoftwareHardKey", New Object() {pw, clienteID})
            ' When the response carries no array, Nothing is returned, so callers should test for
            ' Nothing as well as for zero length.
            Return CType(results(0),Integer())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetListaSoftwareHardKeyAsync(ByVal pw As String, ByVal clienteID As Integer)
            ' Forwards with a Nothing userState.
            Me.GetListaSoftwareHardKeyAsync(pw, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetListaSoftwareHardKeyAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            ' The callback field for GetListaSoftwareHardKey is set on first use only.
            If (Me.GetListaSoftwareHardKeyOperationCompleted Is Nothing) Then
                ' Binds completion to OnGetListaSoftwareHardKeyOperationCompleted.
                Me.GetListaSoftwareHardKeyOperationCompleted = AddressOf Me.OnGetListaSoftwareHardKeyOperationCompleted
            End If
            ' Starts the request without waiting. If the call starts on a thread with no
            ' synchronization context, the completion event may run on a worker thread, and
            ' handlers there must marshal back before touching controls.
            Me.InvokeAsync("GetListaSoftwareHardKey", New Object() {pw, clienteID}, Me.GetListaSoftwareHardKeyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for GetListaSoftwareHardKeyAsync.
        ''' </summary>
        Private Sub OnGetListaSoftwareHardKeyOperationCompleted(ByVal arg As Object)
            ' Drops the result when no handler is attached.
            If (Not (Me.GetListaSoftwareHardKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers should check Error and Cancelled before reading the array from the
                ' event args.
                RaiseEvent GetListaSoftwareHardKeyCompleted(Me, New GetListaSoftwareHardKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/ElencoSoftwareAcquistati", RequestNamespace:="http://www.dormeto.example/", ResponseNamespace:="http://www.dormeto.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ElencoSoftwareAcquistati(ByVal pw As String, ByVal clienteID As Integer) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> SwDataLicense()
            ' IsNullable:=false makes the serializer read array items as plain elements without an
            ' xsi:nil marker. The array itself is still Nothing when the response holds no value.
            Dim results() As Object = Me.Invoke("ElencoSoftwareAcquistati", New Object() {pw, clienteID})
            ' CType here converts nothing element by element. It only casts the deserialized
            ' object to SwDataLicense(), so a response of any other shape raises an
            ' InvalidCastException at this line.
            Return CType(results(0),SwDataLicense())
        End Function
        
        '''<remarks/>
        Public Overloads Sub ElencoSoftwareAcquistatiAsync(ByVal pw As String, ByVal clienteID As Integer)
            ' Forwards with a Nothing userState.
            Me.ElencoSoftwareAcquistatiAsync(pw, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ElencoSoftwareAcquistatiAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            ' Creates the callback for ElencoSoftwareAcquistati on first use by this instance.
            If (Me.ElencoSoftwareAcquistatiOperationCompleted Is Nothing) Then
                ' Binds completion to OnElencoSoftwareAcquistatiOperationCompleted.
                Me.ElencoSoftwareAcquistatiOperationCompleted = AddressOf Me.OnElencoSoftwareAcquistatiOperationCompleted
            End If
            ' Sends the same pw and clienteID pair as the synchronous ElencoSoftwareAcquistati.
            ' Its result reaches handlers of ElencoSoftwareAcquistatiCompleted.
            Me.InvokeAsync("ElencoSoftwareAcquistati", New Object() {pw, clienteID}, Me.ElencoSoftwareAcquistatiOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for ElencoSoftwareAcquistatiAsync.
        ''' </summary>
        Private Sub OnElencoSoftwareAcquistatiOperationCompleted(ByVal arg As Object)
            ' No handler means the downloaded array is discarded.
            If (Not (Me.ElencoSoftwareAcquistatiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array is forwarded, and it holds the SwDataLicense() array at
                ' index 0.
                RaiseEvent ElencoSoftwareAcquistatiCompleted(Me, New ElencoSoftwareAcquistatiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/ElencoModuliAcquistati", RequestNamespace:="http://www.dormeto.example/", ResponseNamespace:="http://www.dormeto.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ElencoModuliAcquistati(ByVal pw As String, ByVal clienteID As Integer) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> SwDataLicense()
            ' Same request shape as ElencoSoftwareAcquistati: pw, then clienteID. Only the SOAP
            ' action and wrapper element differ.
            Dim results() As Object = Me.Invoke("ElencoModuliAcquistati", New Object() {pw, clienteID})
            ' Returns Nothing when the response holds no array. Callers iterating the result
            ' should test for Nothing first.
            Return CType(results(0),SwDataLicense())
        End Function
        
        '''<remarks/>
        Public Overloads Sub ElencoModuliAcquistatiAsync(ByVal pw As String, ByVal clienteID As Integer)
            ' Forwards with a Nothing userState.
            Me.ElencoModuliAcquistatiAsync(pw, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ElencoModuliAcquistatiAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            ' The callback for ElencoModuliAcquistati is created once per client instance.
            If (Me.ElencoModuliAcquistatiOperationCompleted Is Nothing) Then
                ' Binds completion to OnElencoModuliAcquistatiOperationCompleted.
                Me.ElencoModuliAcquistatiOperationCompleted = AddressOf Me.OnElencoModuliAcquistatiOperationCompleted
            End If
            ' The request starts here and the method returns before any data arrives. Reading
            ' results belongs in the ElencoModuliAcquistatiCompleted handler.
            Me.InvokeAsync("ElencoModuliAcquistati", New Object() {pw, clienteID}, Me.ElencoModuliAcquistatiOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for ElencoModuliAcquistatiAsync.
        ''' </summary>
        Private Sub OnElencoModuliAcquistatiOperationCompleted(ByVal arg As Object)
            ' The result is dropped when nobody is subscribed.
            If (Not (Me.ElencoModuliAcquistatiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args receive the Results array along with the Error, Cancelled and
                ' UserState values.
                RaiseEvent ElencoModuliAcquistatiCompleted(Me, New ElencoModuliAcquistatiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/GetTabellaModuliAcquistati", RequestNamespace:="http://www.dormeto.example/", ResponseNamespace:="http://www.dormeto.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTabellaModuliAcquistati(ByVal pw As String, ByVal clienteID As Integer) As System.Data.DataTable
            ' Sends pw and clienteID. The table returned is a fresh object built from the
            ' response, so edits made to it stay on the client and are not sent back to the
            ' service.
            Dim results() As Object = Me.Invoke("GetTabellaModuliAcquistati", New Object() {pw, clienteID})
            ' A DataTable travels with its own XML schema in the response, and its columns and
            ' types are rebuilt on the client from that schema.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetTabellaModuliAcquistatiAsync(ByVal pw As String, ByVal clienteID As Integer)
            ' Forwards with a Nothing userState.
            Me.GetTabellaModuliAcquistatiAsync(pw, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetTabellaModuliAcquistatiAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            ' Creates the callback for GetTabellaModuliAcquistati on first use only.
            If (Me.GetTabellaModuliAcquistatiOperationCompleted Is Nothing) Then
                ' Binds completion to OnGetTabellaModuliAcquistatiOperationCompleted.
                Me.GetTabellaModuliAcquistatiOperationCompleted = AddressOf Me.OnGetTabellaModuliAcquistatiOperationCompleted
            End If
            ' Starts the table download asynchronously. When it is started from the UI thread, the
            ' completion handler can bind the table to a grid directly.
            Me.InvokeAsync("GetTabellaModuliAcquistati", New Object() {pw, clienteID}, Me.GetTabellaModuliAcquistatiOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for GetTabellaModuliAcquistatiAsync.
        ''' </summary>
        Private Sub OnGetTabellaModuliAcquistatiOperationCompleted(ByVal arg As Object)
            ' The table is discarded when no handler is attached.
            If (Not (Me.GetTabellaModuliAcquistatiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is forwarded with the DataTable at index 0.
                RaiseEvent GetTabellaModuliAcquistatiCompleted(Me, New GetTabellaModuliAcquistatiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/EliminaModulo", RequestNamespace:="http://www.dormeto.example/", ResponseNamespace:="http://www.dormeto.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub EliminaModulo(ByVal pw As String, ByVal clienteID As Integer, ByVal SoftwareID As Integer, ByVal ModuloId As Integer)
            ' The parameter names become the XML element names of the wrapped request, and XML
            ' names are case sensitive. ModuloId here and ModuloID in AggiungiModulo therefore
            ' each go out exactly as spelled, and renaming a parameter changes the message the
            ' service receives.
            Me.Invoke("EliminaModulo", New Object() {pw, clienteID, SoftwareID, ModuloId})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EliminaModuloAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal SoftwareID As Integer, ByVal ModuloId As Integer)
            ' Forwards the four service arguments in the order client, software, then module, plus
            ' a Nothing userState.
            Me.EliminaModuloAsync(pw, clienteID, SoftwareID, ModuloId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EliminaModuloAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal SoftwareID As Integer, ByVal ModuloId As Integer, ByVal userState As Object)
            ' The callback for EliminaModulo is created once per instance.
            If (Me.EliminaModuloOperationCompleted Is Nothing) Then
                ' Binds completion to OnEliminaModuloOperationCompleted.
                Me.EliminaModuloOperationCompleted = AddressOf Me.OnEliminaModuloOperationCompleted
            End If
            ' The array order must match the synchronous EliminaModulo method: pw, clienteID,
            ' SoftwareID, ModuloId. Because three of these are Integer, a reordering here compiles
            ' and sends the values under the wrong element names.
            Me.InvokeAsync("EliminaModulo", New Object() {pw, clienteID, SoftwareID, ModuloId}, Me.EliminaModuloOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for EliminaModuloAsync. With no return value, the only outcome a
        ''' handler sees is Error, Cancelled and UserState.
        ''' </summary>
        Private Sub OnEliminaModuloOperationCompleted(ByVal arg As Object)
            ' An unobserved failure of this call is lost here.
            If (Not (Me.EliminaModuloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises EliminaModuloCompleted with the plain AsyncCompletedEventArgs.
                RaiseEvent EliminaModuloCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/AggiungiModulo", RequestNamespace:="http://www.dormeto.example/", ResponseNamespace:="http://www.dormeto.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AggiungiModulo(ByVal pw As String, ByVal clienteID As Integer, ByVal SoftwareID As Integer, ByVal ModuloID As Integer)
            ' This uses the same argument order as EliminaModulo: client, software, then module.
            ' Swapping SoftwareID and ModuloID would still compile because both are Integer, but
            ' the service would read the two values the other way round.
            Me.Invoke("AggiungiModulo", New Object() {pw, clienteID, SoftwareID, ModuloID})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AggiungiModuloAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal SoftwareID As Integer, ByVal ModuloID As Integer)
            ' Forwards with a Nothing userState, keeping the client, software, module order.
            Me.AggiungiModuloAsync(pw, clienteID, SoftwareID, ModuloID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AggiungiModuloAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal SoftwareID As Integer, ByVal ModuloID As Integer, ByVal userState As Object)
            ' The callback for AggiungiModulo is created on first use.
            If (Me.AggiungiModuloOperationCompleted Is Nothing) Then
                ' Binds completion to OnAggiungiModuloOperationCompleted.
                Me.AggiungiModuloOperationCompleted = AddressOf Me.OnAggiungiModuloOperationCompleted
            End If
            ' Mirrors the array of the synchronous AggiungiModulo. If either array changes, the
            ' other must change with it so that both send the same request.
            Me.InvokeAsync("AggiungiModulo", New Object() {pw, clienteID, SoftwareID, ModuloID}, Me.AggiungiModuloOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for AggiungiModuloAsync.
        ''' </summary>
        Private Sub OnAggiungiModuloOperationCompleted(ByVal arg As Object)
            ' Nothing subscribed means the outcome is dropped.
            If (Not (Me.AggiungiModuloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Success means Error is Nothing and Cancelled is False.
                RaiseEvent AggiungiModuloCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/ElencoModuliAcquistabili", RequestNamespace:="http://www.dormeto.example/", ResponseNamespace:="http://www.dormeto.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ElencoModuliAcquistabili(ByVal pw As String, ByVal clienteID As Integer) As System.Data.DataTable
            ' Sends pw and clienteID and receives a DataTable.
            Dim results() As Object = Me.Invoke("ElencoModuliAcquistabili", New Object() {pw, clienteID})
            ' A response with no table gives Nothing, not an empty DataTable, so callers should
            ' test for Nothing before reading Rows.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ElencoModuliAcquistabiliAsync(ByVal pw As String, ByVal clienteID As Integer)
            ' Forwards with a Nothing userState.
            Me.ElencoModuliAcquistabiliAsync(pw, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ElencoModuliAcquistabiliAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            ' Creates the callback for ElencoModuliAcquistabili on first use by this instance.
            If (Me.ElencoModuliAcquistabiliOperationCompleted Is Nothing) Then
                ' Binds completion to OnElencoModuliAcquistabiliOperationCompleted.
                Me.ElencoModuliAcquistabiliOperationCompleted = AddressOf Me.OnElencoModuliAcquistabiliOperationCompleted
            End If
            ' Returns before the table arrives. The table is delivered through
            ' ElencoModuliAcquistabiliCompleted.
            Me.InvokeAsync("ElencoModuliAcquistabili", New Object() {pw, clienteID}, Me.ElencoModuliAcquistabiliOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for ElencoModuliAcquistabiliAsync.
        ''' </summary>
        Private Sub OnElencoModuliAcquistabiliOperationCompleted(ByVal arg As Object)
            ' The table is discarded without a handler.
            If (Not (Me.ElencoModuliAcquistabiliCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards Results together with the call's status fields.
                RaiseEvent ElencoModuliAcquistabiliCompleted(Me, New ElencoModuliAcquistabiliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/ElencoSoftwareEspandibili", RequestNamespace:="http://www.dormeto.example/", ResponseNamespace:="http://www.dormeto.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ElencoSoftwareEspandibili(ByVal pw As String, ByVal clienteID As Integer) As System.Data.DataTable
            ' Sends pw and clienteID and receives a DataTable.
            Dim results() As Object = Me.Invoke("ElencoSoftwareEspandibili", New Object() {pw, clienteID})
            ' Returns Nothing when the response holds no table.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ElencoSoftwareEspandibiliAsync(ByVal pw As String, ByVal clienteID As Integer)
            ' Forwards with a Nothing userState.
            Me.ElencoSoftwareEspandibiliAsync(pw, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ElencoSoftwareEspandibiliAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            ' The callback for ElencoSoftwareEspandibili is created once per instance.
            If (Me.ElencoSoftwareEspandibiliOperationCompleted Is Nothing) Then
                ' Binds completion to OnElencoSoftwareEspandibiliOperationCompleted.
                Me.ElencoSoftwareEspandibiliOperationCompleted = AddressOf Me.OnElencoSoftwareEspandibiliOperationCompleted
            End If
            ' Starts the request and returns at once.
            Me.InvokeAsync("ElencoSoftwareEspandibili", New Object() {pw, clienteID}, Me.ElencoSoftwareEspandibiliOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for ElencoSoftwareEspandibiliAsync.
        ''' </summary>
        Private Sub OnElencoSoftwareEspandibiliOperationCompleted(ByVal arg As Object)
            ' The result is lost when no handler is attached.
            If (Not (Me.ElencoSoftwareEspandibiliCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is forwarded with the DataTable at index 0.
                RaiseEvent ElencoSoftwareEspandibiliCompleted(Me, New ElencoSoftwareEspandibiliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/ElencoModuliAcquistatiSoftware", RequestNamespace:="http://www.dormeto.example/", ResponseNamespace:="http://www.dormeto.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ElencoModuliAcquistatiSoftware(ByVal pw As String, ByVal clienteID As Integer, ByVal swID As Integer) As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> SwDataLicense()
            ' swID is sent third, after pw and clienteID. A software id swapped with the client id
            ' would still compile, since both are Integer.
            Dim results() As Object = Me.Invoke("ElencoModuliAcquistatiSoftware", New Object() {pw, clienteID, swID})
            ' Returns Nothing when the response holds no array, in the same way as
            ' ElencoModuliAcquistati.
            Return CType(results(0),SwDataLicense())
        End Function
        
        '''<remarks/>
        Public Overloads Sub ElencoModuliAcquistatiSoftwareAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal swID As Integer)
            ' Forwards pw, clienteID and swID with a Nothing userState.
            Me.ElencoModuliAcquistatiSoftwareAsync(pw, clienteID, swID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ElencoModuliAcquistatiSoftwareAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal swID As Integer, ByVal userState As Object)
            ' The callback for ElencoModuliAcquistatiSoftware is created on first use.
            If (Me.ElencoModuliAcquistatiSoftwareOperationCompleted Is Nothing) Then
                ' Binds completion to OnElencoModuliAcquistatiSoftwareOperationCompleted.
                Me.ElencoModuliAcquistatiSoftwareOperationCompleted = AddressOf Me.OnElencoModuliAcquistatiSoftwareOperationCompleted
            End If
            ' The three-element array must keep the order of the synchronous
            ' ElencoModuliAcquistatiSoftware method: pw, clienteID, swID.
            Me.InvokeAsync("ElencoModuliAcquistatiSoftware", New Object() {pw, clienteID, swID}, Me.ElencoModuliAcquistatiSoftwareOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for ElencoModuliAcquistatiSoftwareAsync.
        ''' </summary>
        Private Sub OnElencoModuliAcquistatiSoftwareOperationCompleted(ByVal arg As Object)
            ' The array is dropped when no handler is subscribed.
            If (Not (Me.ElencoModuliAcquistatiSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards Results and the call's Error, Cancelled and UserState.
                RaiseEvent ElencoModuliAcquistatiSoftwareCompleted(Me, New ElencoModuliAcquistatiSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/ContaLicenzeRilasciate", RequestNamespace:="http://www.dormeto.example/", ResponseNamespace:="http://www.dormeto.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ContaLicenzeRilasciate(ByVal pw As String, ByVal clienteID As Integer, ByVal swId As Integer) As Integer
            ' Example: ContaLicenzeRilasciate("x", 5, 2) sends {"x", 5, 2} as pw, clienteID and
            ' swId. A response of 3 arrives in results(0) as a boxed Integer.
            Dim results() As Object = Me.Invoke("ContaLicenzeRilasciate", New Object() {pw, clienteID, swId})
            ' CType turns Nothing into 0 for Integer, so a response with no value reads as a count
            ' of zero.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ContaLicenzeRilasciateAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal swId As Integer)
            ' Forwards with a Nothing userState.
            Me.ContaLicenzeRilasciateAsync(pw, clienteID, swId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ContaLicenzeRilasciateAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal swId As Integer, ByVal userState As Object)
            ' The callback for ContaLicenzeRilasciate is created once per client instance.
            If (Me.ContaLicenzeRilasciateOperationCompleted Is Nothing) Then
                ' Binds completion to OnContaLicenzeRilasciateOperationCompleted.
                Me.ContaLicenzeRilasciateOperationCompleted = AddressOf Me.OnContaLicenzeRilasciateOperationCompleted
            End If
            ' Starts the count request without blocking. The count arrives through
            ' ContaLicenzeRilasciateCompleted.
            Me.InvokeAsync("ContaLicenzeRilasciate", New Object() {pw, clienteID, swId}, Me.ContaLicenzeRilasciateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for ContaLicenzeRilasciateAsync.
        ''' </summary>
        Private Sub OnContaLicenzeRilasciateOperationCompleted(ByVal arg As Object)
            ' The count is lost when nobody is subscribed.
            If (Not (Me.ContaLicenzeRilasciateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler gets the raw Results array. The synchronous rule that a missing
                ' value reads as 0 comes from CType in ContaLicenzeRilasciate and is not applied
                ' in this method.
                RaiseEvent ContaLicenzeRilasciateCompleted(Me, New ContaLicenzeRilasciateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.example/GetMaxCambiLicenze", RequestNamespace:="http://www.dormeto.example/", ResponseNamespace:="http://www.dormeto.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMaxCambiLicenze(ByVal pass As String) As Integer
            ' The parameter is named pass here, not pw, and that name is the element sent to the
            ' service.
            Dim results() As Object = Me.Invoke("GetMaxCambiLicenze", New Object() {pass})
            ' Takes no client id. A response of 4 yields 4, and a response with no value yields 0,
            ' because CType maps Nothing to 0 for Integer.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetMaxCambiLicenzeAsync(ByVal pass As String)
            ' Forwards pass with a Nothing userState to the overload that starts the asynchronous
            ' request.
            Me.GetMaxCambiLicenzeAsync(pass, Nothing)
        End Sub
        
    End Class
    
End Namespace
