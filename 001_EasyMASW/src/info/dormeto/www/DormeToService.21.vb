' Client-side proxy for a SOAP licensing web service. Each remote operation is offered as a
' blocking method and as a pair of event-based asynchronous overloads, and every one of them packs
' its arguments into an object array for the inherited SoapHttpClientProtocol machinery. Blocking
' calls go through Invoke, which sends the request, waits for the reply and returns an array whose
' first slot holds the return value, which is then cast to the declared type. Asynchronous calls
' go through InvokeAsync with a callback delegate that is cached in a per-operation field the
' first time it is needed. When the reply arrives, the base class runs the matching private
' handler, which wraps the outcome in an event-args object and raises that operation's Completed
' event. Beyond those cached delegates, the only state shared between calls is what the base class
' holds, such as the endpoint Url.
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
        ''' InvokeAsync is given this method as the completion callback for
        ''' GetVersioneSoftwareAttivabile. The base class posts it through the synchronization
        ''' context captured when the call started, so a call begun on a UI thread reports back on
        ''' that thread.
        ''' </summary>
        Private Sub OnGetVersioneSoftwareAttivabileOperationCompleted(ByVal arg As Object)
            ' GetVersioneSoftwareAttivabileCompletedEvent is the delegate that Visual Basic
            ' creates behind the event. When nobody has subscribed, the args are never built and
            ' the outcome, including any error, is dropped without notice.
            If (Not (Me.GetVersioneSoftwareAttivabileCompletedEvent) Is Nothing) Then
                ' The untyped argument is the InvokeCompletedEventArgs the base class produced.
                ' Casting it recovers Results (the same array a blocking Invoke would return),
                ' Error, Cancelled and the caller's UserState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is forwarded and the typed args class picks out the
                ' return value. After a failure or a cancellation Results may be Nothing, so
                ' subscribers look at Error and Cancelled first.
                RaiseEvent GetVersioneSoftwareAttivabileCompleted(Me, New GetVersioneSoftwareAttivabileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/UnRegister", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UnRegister(ByVal pw As String, ByVal User As String, ByVal pass As String, ByVal REGControl As String, ByVal productID As String) As String
            ' The string "UnRegister" must equal this function's own name, because Invoke uses it
            ' to find the SOAP metadata in the attribute above. The array must also list the
            ' values in parameter order, since they are matched to parameters by position.
            ' Renaming or reordering only one side breaks the call at run time.
            Dim results() As Object = Me.Invoke("UnRegister", New Object() {pw, User, pass, REGControl, productID})
            ' Invoke blocks until the reply is parsed. A SOAP fault surfaces as a SoapException
            ' and a transport failure as a WebException, so this line is reached only on success.
            ' For a String, CType leaves a Nothing reply as Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UnRegisterAsync(ByVal pw As String, ByVal User As String, ByVal pass As String, ByVal REGControl As String, ByVal productID As String)
            ' Passing Nothing as userState means handlers see Nothing in UserState and cannot tell
            ' overlapping UnRegister calls apart.
            Me.UnRegisterAsync(pw, User, pass, REGControl, productID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UnRegisterAsync(ByVal pw As String, ByVal User As String, ByVal pass As String, ByVal REGControl As String, ByVal productID As String, ByVal userState As Object)
            ' The callback delegate is created on the first asynchronous UnRegister call and
            ' reused afterwards, so all such calls on this instance share one SendOrPostCallback.
            If (Me.UnRegisterOperationCompleted Is Nothing) Then
                Me.UnRegisterOperationCompleted = AddressOf Me.OnUnRegisterOperationCompleted
            End If
            ' InvokeAsync returns at once and the request runs in the background. userState comes
            ' back unchanged in the completed event, which is how a caller matches a reply to the
            ' call that caused it.
            Me.InvokeAsync("UnRegister", New Object() {pw, User, pass, REGControl, productID}, Me.UnRegisterOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once for each finished UnRegisterAsync call, whether that call succeeded, failed or
        ''' was cancelled.
        ''' </summary>
        Private Sub OnUnRegisterOperationCompleted(ByVal arg As Object)
            If (Not (Me.UnRegisterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The reply string, an error or the cancellation flag reaches subscribers only
                ' through UnRegisterCompletedEventArgs. Nothing is thrown back to the code that
                ' started the call.
                RaiseEvent UnRegisterCompleted(Me, New UnRegisterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/CreateRegistrationCode", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateRegistrationCode(ByVal pw As String, ByVal ClientID As Integer, ByVal productID As String, ByVal REGControl As String) As String
            ' ClientID is boxed as an Integer and written as an int element in its parameter's
            ' position. The array order must therefore stay pw, ClientID, productID, REGControl to
            ' match the declared parameters.
            Dim results() As Object = Me.Invoke("CreateRegistrationCode", New Object() {pw, ClientID, productID, REGControl})
            ' The wrapped reply has one return element, which lands in results(0). A missing
            ' element gives Nothing rather than an empty string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateRegistrationCodeAsync(ByVal pw As String, ByVal ClientID As Integer, ByVal productID As String, ByVal REGControl As String)
            ' Convenience overload that supplies Nothing as userState and passes every other
            ' argument through unchanged.
            Me.CreateRegistrationCodeAsync(pw, ClientID, productID, REGControl, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateRegistrationCodeAsync(ByVal pw As String, ByVal ClientID As Integer, ByVal productID As String, ByVal REGControl As String, ByVal userState As Object)
            ' Lazy setup: the first asynchronous CreateRegistrationCode call creates the handler
            ' delegate and later calls reuse it.
            If (Me.CreateRegistrationCodeOperationCompleted Is Nothing) Then
                Me.CreateRegistrationCodeOperationCompleted = AddressOf Me.OnCreateRegistrationCodeOperationCompleted
            End If
            ' The argument array here must match the blocking version's array element for element,
            ' because both are serialized against the same method metadata.
            Me.InvokeAsync("CreateRegistrationCode", New Object() {pw, ClientID, productID, REGControl}, Me.CreateRegistrationCodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for CreateRegistrationCodeAsync. It only translates the base class's result
        ''' into the typed event and does no processing of its own.
        ''' </summary>
        Private Sub OnCreateRegistrationCodeOperationCompleted(ByVal arg As Object)
            ' Without subscribers, the generated registration code from an asynchronous call is
            ' lost.
            If (Not (Me.CreateRegistrationCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' CreateRegistrationCodeCompletedEventArgs receives the raw Results array along
                ' with the error, cancel flag and state.
                RaiseEvent CreateRegistrationCodeCompleted(Me, New CreateRegistrationCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/CreateMultipleRegistrationCode", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateMultipleRegistrationCode(ByVal pw As String, ByVal ClientID As Integer, ByVal productID As String, ByVal REGControl As String, ByVal daAttivare() As Boolean) As String()
            ' daAttivare is sent as a list of boolean child elements inside its own element. The
            ' service receives as many flags as the array holds, so a three-element array sends
            ' three values.
            Dim results() As Object = Me.Invoke("CreateMultipleRegistrationCode", New Object() {pw, ClientID, productID, REGControl, daAttivare})
            ' The reply is cast to a String array and is not checked against the length of
            ' daAttivare. If the response carries no array, callers may get Nothing, so they test
            ' for it before reading Length.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateMultipleRegistrationCodeAsync(ByVal pw As String, ByVal ClientID As Integer, ByVal productID As String, ByVal REGControl As String, ByVal daAttivare() As Boolean)
            ' Forwards with a Nothing userState. The daAttivare array is passed by reference and
            ' not copied, so changing it before the request is serialized changes what is sent.
            Me.CreateMultipleRegistrationCodeAsync(pw, ClientID, productID, REGControl, daAttivare, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateMultipleRegistrationCodeAsync(ByVal pw As String, ByVal ClientID As Integer, ByVal productID As String, ByVal REGControl As String, ByVal daAttivare() As Boolean, ByVal userState As Object)
            ' The handler delegate for CreateMultipleRegistrationCode is created once per proxy
            ' instance.
            If (Me.CreateMultipleRegistrationCodeOperationCompleted Is Nothing) Then
                Me.CreateMultipleRegistrationCodeOperationCompleted = AddressOf Me.OnCreateMultipleRegistrationCodeOperationCompleted
            End If
            ' The request goes out in the background, and the completion handler below receives
            ' its outcome.
            Me.InvokeAsync("CreateMultipleRegistrationCode", New Object() {pw, ClientID, productID, REGControl, daAttivare}, Me.CreateMultipleRegistrationCodeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when a CreateMultipleRegistrationCodeAsync call ends, converting the base result
        ''' into the typed event.
        ''' </summary>
        Private Sub OnCreateMultipleRegistrationCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateMultipleRegistrationCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Subscribers read the string array from
                ' CreateMultipleRegistrationCodeCompletedEventArgs only when Error is Nothing and
                ' Cancelled is False.
                RaiseEvent CreateMultipleRegistrationCodeCompleted(Me, New CreateMultipleRegistrationCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/GetIntestazioneLicenza", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetIntestazioneLicenza(ByVal pw As String, ByVal clienteID As Integer) As IntestSructure
            ' Only the password and the customer number are sent. The rest of the header data
            ' comes from the service.
            Dim results() As Object = Me.Invoke("GetIntestazioneLicenza", New Object() {pw, clienteID})
            ' XmlSerializer builds IntestSructure straight from the reply. Its public members must
            ' keep matching the service's element names for those values to be filled, and
            ' elements it does not recognise are skipped.
            Return CType(results(0),IntestSructure)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetIntestazioneLicenzaAsync(ByVal pw As String, ByVal clienteID As Integer)
            ' Same operation as the blocking form, started in the background with no caller state.
            Me.GetIntestazioneLicenzaAsync(pw, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetIntestazioneLicenzaAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            ' The first call caches the completion delegate, and every later
            ' GetIntestazioneLicenzaAsync call reuses it.
            If (Me.GetIntestazioneLicenzaOperationCompleted Is Nothing) Then
                Me.GetIntestazioneLicenzaOperationCompleted = AddressOf Me.OnGetIntestazioneLicenzaOperationCompleted
            End If
            ' The arguments go in the same order as the blocking call: pw first, then clienteID.
            Me.InvokeAsync("GetIntestazioneLicenza", New Object() {pw, clienteID}, Me.GetIntestazioneLicenzaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for GetIntestazioneLicenzaAsync. It turns the base class's result into the
        ''' typed event.
        ''' </summary>
        Private Sub OnGetIntestazioneLicenzaOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetIntestazioneLicenzaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The IntestSructure reply stays inside Results until the typed args class unpacks
                ' it.
                RaiseEvent GetIntestazioneLicenzaCompleted(Me, New GetIntestazioneLicenzaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/SetHardKey", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetHardKey(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long, ByVal rete As Boolean, ByVal numLicenze As Integer)
            ' SetHardKey returns nothing, so the result array from Invoke is discarded. The call
            ' still blocks until the service replies, and a fault, the only failure signal, is
            ' still thrown. keyCode is a UInteger written as an unsignedInt, so a value such as
            ' 4000000000 fits here even though it exceeds the largest Integer, 2147483647. swList
            ' travels as a 64-bit long.
            Me.Invoke("SetHardKey", New Object() {pw, keyCode, clienteID, swList, rete, numLicenze})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetHardKeyAsync(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long, ByVal rete As Boolean, ByVal numLicenze As Integer)
            ' Overload for callers that do not need to tell overlapping SetHardKey calls apart. It
            ' passes Nothing as userState.
            Me.SetHardKeyAsync(pw, keyCode, clienteID, swList, rete, numLicenze, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetHardKeyAsync(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long, ByVal rete As Boolean, ByVal numLicenze As Integer, ByVal userState As Object)
            ' The delegate field is filled on the first SetHardKeyAsync call, and later calls skip
            ' the AddressOf.
            If (Me.SetHardKeyOperationCompleted Is Nothing) Then
                Me.SetHardKeyOperationCompleted = AddressOf Me.OnSetHardKeyOperationCompleted
            End If
            ' Six values in the same order as the blocking call. Swapping clienteID and numLicenze
            ' would still compile, because both are Integer, but the service would receive them
            ' swapped.
            Me.InvokeAsync("SetHardKey", New Object() {pw, keyCode, clienteID, swList, rete, numLicenze}, Me.SetHardKeyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for SetHardKeyAsync. With no return value, the only things to report are
        ''' success, failure or cancellation.
        ''' </summary>
        Private Sub OnSetHardKeyOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetHardKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' There is no Results to carry, so the plain AsyncCompletedEventArgs holds only
                ' Error, Cancelled and UserState.
                RaiseEvent SetHardKeyCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/SetHardKey2", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetHardKey2(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long, ByVal rete As Boolean, ByVal numLicenze As Integer, ByVal modList As Long)
            ' Same call as SetHardKey with modList added as a seventh value. The two are separate
            ' SOAP actions, so choosing one or the other decides which server operation runs.
            Me.Invoke("SetHardKey2", New Object() {pw, keyCode, clienteID, swList, rete, numLicenze, modList})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetHardKey2Async(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long, ByVal rete As Boolean, ByVal numLicenze As Integer, ByVal modList As Long)
            ' Forwards all seven values and adds a Nothing userState.
            Me.SetHardKey2Async(pw, keyCode, clienteID, swList, rete, numLicenze, modList, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetHardKey2Async(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long, ByVal rete As Boolean, ByVal numLicenze As Integer, ByVal modList As Long, ByVal userState As Object)
            ' Created once and reused. SetHardKey2 has its own delegate field, separate from
            ' SetHardKey's.
            If (Me.SetHardKey2OperationCompleted Is Nothing) Then
                Me.SetHardKey2OperationCompleted = AddressOf Me.OnSetHardKey2OperationCompleted
            End If
            ' modList is a Long and goes last, as it does in the blocking call. Its position must
            ' not change.
            Me.InvokeAsync("SetHardKey2", New Object() {pw, keyCode, clienteID, swList, rete, numLicenze, modList}, Me.SetHardKey2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for SetHardKey2Async, which reports the outcome only.
        ''' </summary>
        Private Sub OnSetHardKey2OperationCompleted(ByVal arg As Object)
            If (Not (Me.SetHardKey2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' As with SetHardKey, the plain AsyncCompletedEventArgs is used because the
                ' operation returns no data.
                RaiseEvent SetHardKey2Completed(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/CheckHardKey", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckHardKey(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long) As Boolean
            ' Sends the key code, the customer and the swList mask. The service decides whether
            ' the combination checks out.
            Dim results() As Object = Me.Invoke("CheckHardKey", New Object() {pw, keyCode, clienteID, swList})
            ' CType turns a Nothing result into False, so a missing value reads the same as a
            ' failed check. A fault throws instead of returning False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CheckHardKeyAsync(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long)
            ' Background variant of CheckHardKey that passes Nothing as state.
            Me.CheckHardKeyAsync(pw, keyCode, clienteID, swList, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CheckHardKeyAsync(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long, ByVal userState As Object)
            ' The first CheckHardKeyAsync call creates the delegate and later calls reuse it.
            If (Me.CheckHardKeyOperationCompleted Is Nothing) Then
                Me.CheckHardKeyOperationCompleted = AddressOf Me.OnCheckHardKeyOperationCompleted
            End If
            ' userState comes back in CheckHardKeyCompletedEventArgs, so callers checking several
            ' keys at once can tell the replies apart.
            Me.InvokeAsync("CheckHardKey", New Object() {pw, keyCode, clienteID, swList}, Me.CheckHardKeyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per finished CheckHardKeyAsync call.
        ''' </summary>
        Private Sub OnCheckHardKeyOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckHardKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean answer is carried inside Results and unpacked by
                ' CheckHardKeyCompletedEventArgs.
                RaiseEvent CheckHardKeyCompleted(Me, New CheckHardKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/CheckHardKey2", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckHardKey2(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long, ByVal listaModuli As Long) As Boolean
            ' Extends CheckHardKey with listaModuli, a second Long that goes last in the array.
            Dim results() As Object = Me.Invoke("CheckHardKey2", New Object() {pw, keyCode, clienteID, swList, listaModuli})
            ' As in CheckHardKey, a Nothing reply becomes False after CType.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CheckHardKey2Async(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long, ByVal listaModuli As Long)
            ' Forwards the five values with a Nothing userState.
            Me.CheckHardKey2Async(pw, keyCode, clienteID, swList, listaModuli, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CheckHardKey2Async(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal swList As Long, ByVal listaModuli As Long, ByVal userState As Object)
            ' CheckHardKey2 has its own delegate field, created on first use.
            If (Me.CheckHardKey2OperationCompleted Is Nothing) Then
                Me.CheckHardKey2OperationCompleted = AddressOf Me.OnCheckHardKey2OperationCompleted
            End If
            ' The five-element array must keep the blocking call's order, because swList and
            ' listaModuli are both Long and a swap would go unnoticed by the compiler.
            Me.InvokeAsync("CheckHardKey2", New Object() {pw, keyCode, clienteID, swList, listaModuli}, Me.CheckHardKey2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for CheckHardKey2Async.
        ''' </summary>
        Private Sub OnCheckHardKey2OperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckHardKey2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The outcome is wrapped in CheckHardKey2CompletedEventArgs, with the Boolean left
                ' inside Results.
                RaiseEvent CheckHardKey2Completed(Me, New CheckHardKey2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/ResetHardKey", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ResetHardKey(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal rete As Boolean)
            ' Sub with no reply value. Success is known only because no exception was thrown. rete
            ' travels as a boolean element.
            Me.Invoke("ResetHardKey", New Object() {pw, keyCode, clienteID, rete})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ResetHardKeyAsync(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal rete As Boolean)
            ' Adds a Nothing userState and forwards the other values.
            Me.ResetHardKeyAsync(pw, keyCode, clienteID, rete, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ResetHardKeyAsync(ByVal pw As String, ByVal keyCode As UInteger, ByVal clienteID As Integer, ByVal rete As Boolean, ByVal userState As Object)
            ' The first ResetHardKeyAsync call caches the callback delegate.
            If (Me.ResetHardKeyOperationCompleted Is Nothing) Then
                Me.ResetHardKeyOperationCompleted = AddressOf Me.OnResetHardKeyOperationCompleted
            End If
            ' Starts the reset in the background. The caller learns of failures only through the
            ' completed event.
            Me.InvokeAsync("ResetHardKey", New Object() {pw, keyCode, clienteID, rete}, Me.ResetHardKeyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for ResetHardKeyAsync.
        ''' </summary>
        Private Sub OnResetHardKeyOperationCompleted(ByVal arg As Object)
            If (Not (Me.ResetHardKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No data comes back, so only Error, Cancelled and UserState are reported, through
                ' the plain AsyncCompletedEventArgs.
                RaiseEvent ResetHardKeyCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/UploadRUFile", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UploadRUFile(ByVal pw As String, ByVal idCliente As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal fileData() As Byte, ByVal fileName As String, ByVal sendEmail As Integer) As Integer
            ' The attribute on fileData makes the serializer write the bytes as base64 text. A
            ' 3000-byte file becomes 4000 characters in the request, and the whole file is held in
            ' memory and sent in one message. sendEmail is passed through as an Integer whose
            ' meaning the service defines.
            Dim results() As Object = Me.Invoke("UploadRUFile", New Object() {pw, idCliente, fileData, fileName, sendEmail})
            ' A reply without a value would become 0 after CType, because Integer is a value type.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UploadRUFileAsync(ByVal pw As String, ByVal idCliente As Integer, ByVal fileData() As Byte, ByVal fileName As String, ByVal sendEmail As Integer)
            ' Forwards with Nothing as userState. The byte array is referenced, not copied, until
            ' it is serialized.
            Me.UploadRUFileAsync(pw, idCliente, fileData, fileName, sendEmail, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UploadRUFileAsync(ByVal pw As String, ByVal idCliente As Integer, ByVal fileData() As Byte, ByVal fileName As String, ByVal sendEmail As Integer, ByVal userState As Object)
            ' The UploadRUFile callback delegate is created once per proxy instance.
            If (Me.UploadRUFileOperationCompleted Is Nothing) Then
                Me.UploadRUFileOperationCompleted = AddressOf Me.OnUploadRUFileOperationCompleted
            End If
            ' Uploads in the background. For large files this keeps the calling thread free while
            ' the base64 body is sent.
            Me.InvokeAsync("UploadRUFile", New Object() {pw, idCliente, fileData, fileName, sendEmail}, Me.UploadRUFileOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for UploadRUFileAsync.
        ''' </summary>
        Private Sub OnUploadRUFileOperationCompleted(ByVal arg As Object)
            If (Not (Me.UploadRUFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UploadRUFileCompletedEventArgs carries the Integer reply in Results, together
                ' with any upload error.
                RaiseEvent UploadRUFileCompleted(Me, New UploadRUFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/GetInfoLicenze", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetInfoLicenze(ByVal pw As String, ByVal clienteID As Integer) As System.Data.DataTable
            ' Asks for the license details of one customer.
            Dim results() As Object = Me.Invoke("GetInfoLicenze", New Object() {pw, clienteID})
            ' DataTable implements IXmlSerializable, so the returned table's columns come from the
            ' schema embedded in the reply and its rows from the data after it. No column layout
            ' is fixed on this side.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetInfoLicenzeAsync(ByVal pw As String, ByVal clienteID As Integer)
            ' Forwards with a Nothing userState.
            Me.GetInfoLicenzeAsync(pw, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetInfoLicenzeAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            ' Lazy creation of the GetInfoLicenze callback, done once per instance.
            If (Me.GetInfoLicenzeOperationCompleted Is Nothing) Then
                Me.GetInfoLicenzeOperationCompleted = AddressOf Me.OnGetInfoLicenzeOperationCompleted
            End If
            ' The arguments are the same two as the blocking call, in the same order.
            Me.InvokeAsync("GetInfoLicenze", New Object() {pw, clienteID}, Me.GetInfoLicenzeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for GetInfoLicenzeAsync.
        ''' </summary>
        Private Sub OnGetInfoLicenzeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetInfoLicenzeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The DataTable stays inside Results until GetInfoLicenzeCompletedEventArgs
                ' unpacks it.
                RaiseEvent GetInfoLicenzeCompleted(Me, New GetInfoLicenzeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/GetUtilizziImpropri", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUtilizziImpropri(ByVal pw As String) As System.Data.DataTable
            ' Takes only the password, so the query is not limited to any one customer on this
            ' side.
            Dim results() As Object = Me.Invoke("GetUtilizziImpropri", New Object() {pw})
            ' As with GetInfoLicenze, the table's shape comes entirely from the reply.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetUtilizziImpropriAsync(ByVal pw As String)
            ' A single-argument form that adds Nothing as userState.
            Me.GetUtilizziImpropriAsync(pw, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetUtilizziImpropriAsync(ByVal pw As String, ByVal userState As Object)
            ' The callback delegate is created on the first GetUtilizziImpropriAsync call.
            If (Me.GetUtilizziImpropriOperationCompleted Is Nothing) Then
                Me.GetUtilizziImpropriOperationCompleted = AddressOf Me.OnGetUtilizziImpropriOperationCompleted
            End If
            ' The array holds a single element, pw.
            Me.InvokeAsync("GetUtilizziImpropri", New Object() {pw}, Me.GetUtilizziImpropriOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for GetUtilizziImpropriAsync.
        ''' </summary>
        Private Sub OnGetUtilizziImpropriOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUtilizziImpropriCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The DataTable reply is handed on inside GetUtilizziImpropriCompletedEventArgs.
                RaiseEvent GetUtilizziImpropriCompleted(Me, New GetUtilizziImpropriCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/IsClienteSenzaAttivazioni", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsClienteSenzaAttivazioni(ByVal pw As String, ByVal clienteID As Integer) As Boolean
            ' Yes-or-no query about one customer.
            Dim results() As Object = Me.Invoke("IsClienteSenzaAttivazioni", New Object() {pw, clienteID})
            ' A Nothing reply would read as False here, the same as a real "no".
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IsClienteSenzaAttivazioniAsync(ByVal pw As String, ByVal clienteID As Integer)
            ' Forwards with a Nothing userState.
            Me.IsClienteSenzaAttivazioniAsync(pw, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IsClienteSenzaAttivazioniAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            ' IsClienteSenzaAttivazioni gets its own lazily created callback delegate.
            If (Me.IsClienteSenzaAttivazioniOperationCompleted Is Nothing) Then
                Me.IsClienteSenzaAttivazioniOperationCompleted = AddressOf Me.OnIsClienteSenzaAttivazioniOperationCompleted
            End If
            ' The same two arguments as the blocking call, sent in the background.
            Me.InvokeAsync("IsClienteSenzaAttivazioni", New Object() {pw, clienteID}, Me.IsClienteSenzaAttivazioniOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for IsClienteSenzaAttivazioniAsync.
        ''' </summary>
        Private Sub OnIsClienteSenzaAttivazioniOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsClienteSenzaAttivazioniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean reply is carried inside IsClienteSenzaAttivazioniCompletedEventArgs.
                RaiseEvent IsClienteSenzaAttivazioniCompleted(Me, New IsClienteSenzaAttivazioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/LicenseExists", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LicenseExists(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer) As Boolean
            ' Looks up a customer and software pair. Both ids are Integer, so their order in the
            ' array has to match the parameters exactly.
            Dim results() As Object = Me.Invoke("LicenseExists", New Object() {pw, clienteID, softwareID})
            ' As with the other Boolean calls, CType makes a Nothing reply False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub LicenseExistsAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer)
            ' Forwards the two ids with a Nothing userState.
            Me.LicenseExistsAsync(pw, clienteID, softwareID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LicenseExistsAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer, ByVal userState As Object)
            ' The first LicenseExistsAsync call creates the callback delegate.
            If (Me.LicenseExistsOperationCompleted Is Nothing) Then
                Me.LicenseExistsOperationCompleted = AddressOf Me.OnLicenseExistsOperationCompleted
            End If
            ' userState lets a caller that checks several softwareID values at once match each
            ' reply to its request.
            Me.InvokeAsync("LicenseExists", New Object() {pw, clienteID, softwareID}, Me.LicenseExistsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for LicenseExistsAsync.
        ''' </summary>
        Private Sub OnLicenseExistsOperationCompleted(ByVal arg As Object)
            If (Not (Me.LicenseExistsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The result, error and cancel flag reach subscribers through
                ' LicenseExistsCompletedEventArgs.
                RaiseEvent LicenseExistsCompleted(Me, New LicenseExistsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/CreaContrattoLicenza", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreaContrattoLicenza(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer) As String
            ' Takes the same customer and software pair as LicenseExists and returns a string
            ' built by the service.
            Dim results() As Object = Me.Invoke("CreaContrattoLicenza", New Object() {pw, clienteID, softwareID})
            ' A missing reply stays Nothing after CType to String.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreaContrattoLicenzaAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer)
            ' Forwards with Nothing as userState.
            Me.CreaContrattoLicenzaAsync(pw, clienteID, softwareID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreaContrattoLicenzaAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer, ByVal userState As Object)
            ' The CreaContrattoLicenza callback delegate is created once and reused.
            If (Me.CreaContrattoLicenzaOperationCompleted Is Nothing) Then
                Me.CreaContrattoLicenzaOperationCompleted = AddressOf Me.OnCreaContrattoLicenzaOperationCompleted
            End If
            ' Runs in the background, and the string reply arrives through the completed event.
            Me.InvokeAsync("CreaContrattoLicenza", New Object() {pw, clienteID, softwareID}, Me.CreaContrattoLicenzaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for CreaContrattoLicenzaAsync.
        ''' </summary>
        Private Sub OnCreaContrattoLicenzaOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreaContrattoLicenzaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The string is unpacked by CreaContrattoLicenzaCompletedEventArgs.
                RaiseEvent CreaContrattoLicenzaCompleted(Me, New CreaContrattoLicenzaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.licensing.example/InviaContratto", RequestNamespace:="http://www.licensing.example/", ResponseNamespace:="http://www.licensing.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InviaContratto(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer) As Boolean
            ' Same customer and software pair as CreaContrattoLicenza, but the service replies
            ' with a Boolean.
            Dim results() As Object = Me.Invoke("InviaContratto", New Object() {pw, clienteID, softwareID})
            ' CType turns a Nothing reply into False, so callers cannot tell a missing answer from
            ' a refusal. A fault throws instead.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub InviaContrattoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer)
            ' Delegates to the overload that takes userState, passing Nothing. That overload is
            ' the one that sets up the callback and starts the request.
            Me.InviaContrattoAsync(pw, clienteID, softwareID, Nothing)
        End Sub
        
    End Class
    
End Namespace
