' Acts as a SOAP client for a remote web service, with one local method per remote operation, and
' offers each operation in two forms. The blocking form hands its arguments to the base class
' `Invoke`, which sends the request and waits for the reply. The non-blocking form caches a
' completion delegate, starts `InvokeAsync` and returns at once. The base class later passes that
' delegate's `On...OperationCompleted` method an `InvokeCompletedEventArgs`, which it repackages
' and raises as a `...Completed` event. The shared state between calls is limited to these
' per-operation delegate fields and the event handler lists.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace info.dormeto.www
    
    Partial Public Class DormeToService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for the non-blocking `UpdateScontoSingoliListino` call. The base
        ''' class calls it once the reply arrives, or once the call fails or is cancelled, and `arg`
        ''' is always the `InvokeCompletedEventArgs` built for that call.
        ''' </summary>
        Private Sub OnUpdateScontoSingoliListinoOperationCompleted(ByVal arg As Object)
            ' In Visual Basic, an event named X has a hidden backing field named XEvent, and that
            ' field is Nothing while no handler is attached. Testing it first means the args
            ' object is built only when someone will receive it.
            If (Not (Me.UpdateScontoSingoliListinoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The remote operation returns nothing, so the plain `AsyncCompletedEventArgs` is
                ' enough. Handlers must check `Error` and `Cancelled` themselves, because a failed
                ' call still raises this event instead of throwing.
                RaiseEvent UpdateScontoSingoliListinoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' With a literal, wrapped binding, the request body is one element named after the
        ''' operation, holding one child element per parameter in declaration order. The attribute's
        ''' first argument becomes the SOAPAction header that the server uses to route the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateListinoPacchetti", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateListinoPacchetti(ByVal pw As String, ByVal ArticoloID As Integer, ByVal attivo As Boolean, ByVal scadenzaSconto As Date, ByVal scontoAcqMultipli As Double, ByVal ordinabile As Boolean, ByVal visibileSito As Boolean, ByVal internazionale As Boolean)
            ' The string must match this method's name, because `Invoke` looks up the method's
            ' SOAP metadata by name. The array must list the arguments in the same order as the
            ' parameters. The call blocks until the reply arrives, and a server fault surfaces as
            ' an exception here. The returned array is ignored because the operation has no
            ' result.
            Me.Invoke("UpdateListinoPacchetti", New Object() {pw, ArticoloID, attivo, scadenzaSconto, scontoAcqMultipli, ordinabile, visibileSito, internazionale})
        End Sub
        
        ''' <summary>
        ''' Short overload that passes Nothing as `userState`. If several calls of this operation
        ''' run at once, their completion events cannot be told apart by `UserState`.
        ''' </summary>
        Public Overloads Sub UpdateListinoPacchettiAsync(ByVal pw As String, ByVal ArticoloID As Integer, ByVal attivo As Boolean, ByVal scadenzaSconto As Date, ByVal scontoAcqMultipli As Double, ByVal ordinabile As Boolean, ByVal visibileSito As Boolean, ByVal internazionale As Boolean)
            ' Forwards every argument unchanged, so both overloads send identical requests.
            Me.UpdateListinoPacchettiAsync(pw, ArticoloID, attivo, scadenzaSconto, scontoAcqMultipli, ordinabile, visibileSito, internazionale, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call and returns before any network reply. `userState` is handed back
        ''' unchanged in the completion event's `UserState`, and it is also the token that the base
        ''' class `CancelAsync` accepts.
        ''' </summary>
        Public Overloads Sub UpdateListinoPacchettiAsync(ByVal pw As String, ByVal ArticoloID As Integer, ByVal attivo As Boolean, ByVal scadenzaSconto As Date, ByVal scontoAcqMultipli As Double, ByVal ordinabile As Boolean, ByVal visibileSito As Boolean, ByVal internazionale As Boolean, ByVal userState As Object)
            ' The delegate is created on first use and then kept in the field, so every later
            ' non-blocking call of this operation reuses the same callback instead of allocating a
            ' new one.
            If (Me.UpdateListinoPacchettiOperationCompleted Is Nothing) Then
                Me.UpdateListinoPacchettiOperationCompleted = AddressOf Me.OnUpdateListinoPacchettiOperationCompleted
            End If
            ' Uses the same operation name and argument order as the blocking version. When the
            ' call ends, the base class invokes the cached delegate with the outcome.
            Me.InvokeAsync("UpdateListinoPacchetti", New Object() {pw, ArticoloID, attivo, scadenzaSconto, scontoAcqMultipli, ordinabile, visibileSito, internazionale}, Me.UpdateListinoPacchettiOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for the non-blocking `UpdateListinoPacchetti` call. It runs once per
        ''' started call, whether that call succeeded, failed or was cancelled.
        ''' </summary>
        Private Sub OnUpdateListinoPacchettiOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateListinoPacchettiCompletedEvent) Is Nothing) Then
                ' The cast cannot fail, because the base class always passes this type to
                ' completion callbacks.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' `invokeArgs.Results` is not passed on because the operation returns nothing.
                ' Only the error, the cancel flag and the caller's state reach handlers.
                RaiseEvent UpdateListinoPacchettiCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends only two values. The Date is written by `XmlSerializer` as an xsd:dateTime, so its
        ''' `Kind` decides whether a time-zone offset goes over the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateScontoPacchettiListino", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateScontoPacchettiListino(ByVal pw As String, ByVal scadenzaSconto As Date)
            ' `Invoke` throws if the reply is a SOAP fault or the HTTP request fails. Nothing is
            ' returned, so success is signalled only by the absence of an exception.
            Me.Invoke("UpdateScontoPacchettiListino", New Object() {pw, scadenzaSconto})
        End Sub
        
        ''' <summary>
        ''' Nothing becomes the user state, so a handler sees `UserState` as Nothing for calls
        ''' started through this overload.
        ''' </summary>
        Public Overloads Sub UpdateScontoPacchettiListinoAsync(ByVal pw As String, ByVal scadenzaSconto As Date)
            Me.UpdateScontoPacchettiListinoAsync(pw, scadenzaSconto, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the two-argument request without waiting. An error is reported later through
        ''' `Error` on the completion event, not thrown here.
        ''' </summary>
        Public Overloads Sub UpdateScontoPacchettiListinoAsync(ByVal pw As String, ByVal scadenzaSconto As Date, ByVal userState As Object)
            ' The delegate field is filled once per client instance and shared by all later calls
            ' of this operation.
            If (Me.UpdateScontoPacchettiListinoOperationCompleted Is Nothing) Then
                Me.UpdateScontoPacchettiListinoOperationCompleted = AddressOf Me.OnUpdateScontoPacchettiListinoOperationCompleted
            End If
            ' The argument array must mirror the blocking version exactly, or the server would
            ' receive the values under the wrong elements.
            Me.InvokeAsync("UpdateScontoPacchettiListino", New Object() {pw, scadenzaSconto}, Me.UpdateScontoPacchettiListinoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the base class completion data into the public completion event for
        ''' `UpdateScontoPacchettiListino`. Without handlers the call's outcome is silently dropped.
        ''' </summary>
        Private Sub OnUpdateScontoPacchettiListinoOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateScontoPacchettiListinoCompletedEvent) Is Nothing) Then
                ' The unpacked `InvokeCompletedEventArgs` carries the error, the cancel flag and
                ' the original `userState` of this particular call.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateScontoPacchettiListinoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the update operations, this one has an Integer result, which comes back as the
        ''' first element of the reply array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteArticolo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteArticolo(ByVal pw As String, ByVal articoloID As Integer) As Integer
            ' `Invoke` returns the deserialized return value followed by any out values. With no
            ' out parameters, element 0 is the only entry.
            Dim results() As Object = Me.Invoke("DeleteArticolo", New Object() {pw, articoloID})
            ' `results(0)` was already deserialized as an Integer from the method's declared
            ' return type, so this `CType` only unboxes it.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Same request as the blocking delete, but the Integer result is delivered through the
        ''' completion event instead of being returned.
        ''' </summary>
        Public Overloads Sub DeleteArticoloAsync(ByVal pw As String, ByVal articoloID As Integer)
            Me.DeleteArticoloAsync(pw, articoloID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Even without a user state the call proceeds, and each call's outcome arrives in its own
        ''' event.
        ''' </summary>
        Public Overloads Sub DeleteArticoloAsync(ByVal pw As String, ByVal articoloID As Integer, ByVal userState As Object)
            ' Sets up the delegate on the first non-blocking delete only. Later calls skip this
            ' branch.
            If (Me.DeleteArticoloOperationCompleted Is Nothing) Then
                Me.DeleteArticoloOperationCompleted = AddressOf Me.OnDeleteArticoloOperationCompleted
            End If
            ' The two values are sent in parameter order. The result is not available until the
            ' completion callback runs.
            Me.InvokeAsync("DeleteArticolo", New Object() {pw, articoloID}, Me.DeleteArticoloOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for `DeleteArticolo`. It must forward the result array, because this
        ''' operation returns an Integer.
        ''' </summary>
        Private Sub OnDeleteArticoloOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteArticoloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' `invokeArgs.Results` is passed into the specialised args type, which is how
                ' handlers get the Integer that the blocking version returns directly.
                RaiseEvent DeleteArticoloCompleted(Me, New DeleteArticoloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' `codiciSw` travels as a single string element exactly as given. No splitting or
        ''' validation of its contents happens in this client.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CreaPacchettoSoftware", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub CreaPacchettoSoftware(ByVal pw As String, ByVal codiciSw As String, ByVal scadenzaSconto As Date, ByVal scontoAcqMultipli As Double)
            ' The four values are sent in declaration order. The Double and Date are written as
            ' xsd:double and xsd:dateTime.
            Me.Invoke("CreaPacchettoSoftware", New Object() {pw, codiciSw, scadenzaSconto, scontoAcqMultipli})
        End Sub
        
        ''' <summary>
        ''' Forwards all four values plus Nothing as the user state.
        ''' </summary>
        Public Overloads Sub CreaPacchettoSoftwareAsync(ByVal pw As String, ByVal codiciSw As String, ByVal scadenzaSconto As Date, ByVal scontoAcqMultipli As Double)
            Me.CreaPacchettoSoftwareAsync(pw, codiciSw, scadenzaSconto, scontoAcqMultipli, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking counterpart of `CreaPacchettoSoftware`. It returns at once and reports
        ''' through `CreaPacchettoSoftwareCompleted`.
        ''' </summary>
        Public Overloads Sub CreaPacchettoSoftwareAsync(ByVal pw As String, ByVal codiciSw As String, ByVal scadenzaSconto As Date, ByVal scontoAcqMultipli As Double, ByVal userState As Object)
            If (Me.CreaPacchettoSoftwareOperationCompleted Is Nothing) Then
                Me.CreaPacchettoSoftwareOperationCompleted = AddressOf Me.OnCreaPacchettoSoftwareOperationCompleted
            End If
            ' Passes the cached callback, so the completion path is the same for every call of
            ' this operation.
            Me.InvokeAsync("CreaPacchettoSoftware", New Object() {pw, codiciSw, scadenzaSconto, scontoAcqMultipli}, Me.CreaPacchettoSoftwareOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Since `CreaPacchettoSoftware` returns nothing, its completion event only reports whether
        ''' the call succeeded.
        ''' </summary>
        Private Sub OnCreaPacchettoSoftwareOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreaPacchettoSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreaPacchettoSoftwareCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns an Integer and sends the `prodotto` number, the version string and a Date in
        ''' that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddChangeLog", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddChangeLog(ByVal pw As String, ByVal prodotto As Integer, ByVal versioneSw As String, ByVal data As Date) As Integer
            ' If the server replies with a fault, `Invoke` throws before `results` is assigned, so
            ' the cast below only runs on success.
            Dim results() As Object = Me.Invoke("AddChangeLog", New Object() {pw, prodotto, versioneSw, data})
            ' Unboxes the single Integer in the reply.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Nothing is passed as `userState`, so `AddChangeLogCompleted` handlers receive a Nothing
        ''' `UserState`.
        ''' </summary>
        Public Overloads Sub AddChangeLogAsync(ByVal pw As String, ByVal prodotto As Integer, ByVal versioneSw As String, ByVal data As Date)
            Me.AddChangeLogAsync(pw, prodotto, versioneSw, data, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns immediately. The Integer becomes readable only through the args raised in
        ''' `AddChangeLogCompleted`.
        ''' </summary>
        Public Overloads Sub AddChangeLogAsync(ByVal pw As String, ByVal prodotto As Integer, ByVal versioneSw As String, ByVal data As Date, ByVal userState As Object)
            If (Me.AddChangeLogOperationCompleted Is Nothing) Then
                Me.AddChangeLogOperationCompleted = AddressOf Me.OnAddChangeLogOperationCompleted
            End If
            ' Same four-element array as the blocking call, so both paths build identical SOAP
            ' bodies.
            Me.InvokeAsync("AddChangeLog", New Object() {pw, prodotto, versioneSw, data}, Me.AddChangeLogOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for `AddChangeLog`. It carries the result array through to the
        ''' specialised event args.
        ''' </summary>
        Private Sub OnAddChangeLogOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddChangeLogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' `invokeArgs.Results` holds the Integer reply when the call succeeded. When
                ' `Error` is set, the Results it carries are not a valid reply.
                RaiseEvent AddChangeLogCompleted(Me, New AddChangeLogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes `changeLogID`, a version string and a Date, and returns nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateChangeLog", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateChangeLog(ByVal pw As String, ByVal changeLogID As Integer, ByVal versioneSw As String, ByVal data As Date)
            ' Fire-and-wait call: success means no exception, and there is no value to read back.
            Me.Invoke("UpdateChangeLog", New Object() {pw, changeLogID, versioneSw, data})
        End Sub
        
        ''' <summary>
        ''' Shorthand overload that starts the update without a user state.
        ''' </summary>
        Public Overloads Sub UpdateChangeLogAsync(ByVal pw As String, ByVal changeLogID As Integer, ByVal versioneSw As String, ByVal data As Date)
            Me.UpdateChangeLogAsync(pw, changeLogID, versioneSw, data, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the update without waiting. The outcome arrives later through
        ''' `UpdateChangeLogCompleted`.
        ''' </summary>
        Public Overloads Sub UpdateChangeLogAsync(ByVal pw As String, ByVal changeLogID As Integer, ByVal versioneSw As String, ByVal data As Date, ByVal userState As Object)
            If (Me.UpdateChangeLogOperationCompleted Is Nothing) Then
                Me.UpdateChangeLogOperationCompleted = AddressOf Me.OnUpdateChangeLogOperationCompleted
            End If
            ' The argument order `pw`, `changeLogID`, `versioneSw`, `data` must stay in step with
            ' the parameter list above.
            Me.InvokeAsync("UpdateChangeLog", New Object() {pw, changeLogID, versioneSw, data}, Me.UpdateChangeLogOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The completion callback for `UpdateChangeLog` only relays status, because there is no
        ''' result to pass.
        ''' </summary>
        Private Sub OnUpdateChangeLogOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateChangeLogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateChangeLogCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same `pw` and `changeLogID` pair as `UpdateChangeLog`, but returns an Integer
        ''' read from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteChangeLog", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteChangeLog(ByVal pw As String, ByVal changeLogID As Integer) As Integer
            ' Sends just two values. The reply array's first entry is the return value.
            Dim results() As Object = Me.Invoke("DeleteChangeLog", New Object() {pw, changeLogID})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Delegates to the three-argument overload with Nothing as the state.
        ''' </summary>
        Public Overloads Sub DeleteChangeLogAsync(ByVal pw As String, ByVal changeLogID As Integer)
            Me.DeleteChangeLogAsync(pw, changeLogID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking delete. Its result is delivered through
        ''' `DeleteChangeLogCompletedEventArgs`.
        ''' </summary>
        Public Overloads Sub DeleteChangeLogAsync(ByVal pw As String, ByVal changeLogID As Integer, ByVal userState As Object)
            If (Me.DeleteChangeLogOperationCompleted Is Nothing) Then
                Me.DeleteChangeLogOperationCompleted = AddressOf Me.OnDeleteChangeLogOperationCompleted
            End If
            ' Reuses the delegate cached in `DeleteChangeLogOperationCompleted`.
            Me.InvokeAsync("DeleteChangeLog", New Object() {pw, changeLogID}, Me.DeleteChangeLogOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for `DeleteChangeLog`. It forwards `invokeArgs.Results` so the
        ''' handler can read the returned Integer.
        ''' </summary>
        Private Sub OnDeleteChangeLogOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteChangeLogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteChangeLogCompleted(Me, New DeleteChangeLogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends seven values: `pw`, `changeLogID`, then five description strings, one per language
        ''' suffix. Each string becomes its own element, and their order in the array must match the
        ''' parameter order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddChangeLogDetail", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddChangeLogDetail(ByVal pw As String, ByVal changeLogID As Integer, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String) As Integer
            ' A Nothing description is still passed through in its slot. The client does not check
            ' or fill any of the strings.
            Dim results() As Object = Me.Invoke("AddChangeLogDetail", New Object() {pw, changeLogID, descrIT, descrEN, descrES, descrFR, descrRO})
            ' Unboxes the Integer returned for the added detail.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Passes all seven values on, with Nothing as `userState`.
        ''' </summary>
        Public Overloads Sub AddChangeLogDetailAsync(ByVal pw As String, ByVal changeLogID As Integer, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String)
            Me.AddChangeLogDetailAsync(pw, changeLogID, descrIT, descrEN, descrES, descrFR, descrRO, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking add of a detail. The Integer result is raised later with
        ''' `AddChangeLogDetailCompleted`.
        ''' </summary>
        Public Overloads Sub AddChangeLogDetailAsync(ByVal pw As String, ByVal changeLogID As Integer, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String, ByVal userState As Object)
            If (Me.AddChangeLogDetailOperationCompleted Is Nothing) Then
                Me.AddChangeLogDetailOperationCompleted = AddressOf Me.OnAddChangeLogDetailOperationCompleted
            End If
            ' The array order `descrIT`, `descrEN`, `descrES`, `descrFR`, `descrRO` must stay the
            ' same as in the blocking version.
            Me.InvokeAsync("AddChangeLogDetail", New Object() {pw, changeLogID, descrIT, descrEN, descrES, descrFR, descrRO}, Me.AddChangeLogDetailOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for `AddChangeLogDetail`. It wraps `invokeArgs.Results` so the
        ''' Integer reaches the handler.
        ''' </summary>
        Private Sub OnAddChangeLogDetailOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddChangeLogDetailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddChangeLogDetailCompleted(Me, New AddChangeLogDetailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same five-description layout as `AddChangeLogDetail`, but keyed by `changeLogDetailID`
        ''' and returning nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateChangeLogDetail", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateChangeLogDetail(ByVal pw As String, ByVal changeLogDetailID As Integer, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String)
            ' Blocks until the server replies. A fault becomes an exception here.
            Me.Invoke("UpdateChangeLogDetail", New Object() {pw, changeLogDetailID, descrIT, descrEN, descrES, descrFR, descrRO})
        End Sub
        
        ''' <summary>
        ''' Shorthand overload that forwards all seven values and no user state.
        ''' </summary>
        Public Overloads Sub UpdateChangeLogDetailAsync(ByVal pw As String, ByVal changeLogDetailID As Integer, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String)
            Me.UpdateChangeLogDetailAsync(pw, changeLogDetailID, descrIT, descrEN, descrES, descrFR, descrRO, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the detail update and returns at once. The status arrives with
        ''' `UpdateChangeLogDetailCompleted`.
        ''' </summary>
        Public Overloads Sub UpdateChangeLogDetailAsync(ByVal pw As String, ByVal changeLogDetailID As Integer, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String, ByVal userState As Object)
            If (Me.UpdateChangeLogDetailOperationCompleted Is Nothing) Then
                Me.UpdateChangeLogDetailOperationCompleted = AddressOf Me.OnUpdateChangeLogDetailOperationCompleted
            End If
            ' Uses the same seven-element array and the cached delegate for this operation.
            Me.InvokeAsync("UpdateChangeLogDetail", New Object() {pw, changeLogDetailID, descrIT, descrEN, descrES, descrFR, descrRO}, Me.UpdateChangeLogDetailOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for `UpdateChangeLogDetail`. Only error, cancel and state
        ''' information are passed on.
        ''' </summary>
        Private Sub OnUpdateChangeLogDetailOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateChangeLogDetailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateChangeLogDetailCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only `pw` and `changeLogDetailID` and returns an Integer from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteChangeLogDetail", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteChangeLogDetail(ByVal pw As String, ByVal changeLogDetailID As Integer) As Integer
            ' Two-element request. `Invoke` throws before returning if the call fails.
            Dim results() As Object = Me.Invoke("DeleteChangeLogDetail", New Object() {pw, changeLogDetailID})
            ' Reads the Integer from the single-entry reply.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards to the overload that takes a user state, using Nothing.
        ''' </summary>
        Public Overloads Sub DeleteChangeLogDetailAsync(ByVal pw As String, ByVal changeLogDetailID As Integer)
            Me.DeleteChangeLogDetailAsync(pw, changeLogDetailID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking delete of a detail. The Integer arrives with
        ''' `DeleteChangeLogDetailCompleted`.
        ''' </summary>
        Public Overloads Sub DeleteChangeLogDetailAsync(ByVal pw As String, ByVal changeLogDetailID As Integer, ByVal userState As Object)
            If (Me.DeleteChangeLogDetailOperationCompleted Is Nothing) Then
                Me.DeleteChangeLogDetailOperationCompleted = AddressOf Me.OnDeleteChangeLogDetailOperationCompleted
            End If
            ' Passes the cached callback so that `OnDeleteChangeLogDetailOperationCompleted`
            ' handles the outcome.
            Me.InvokeAsync("DeleteChangeLogDetail", New Object() {pw, changeLogDetailID}, Me.DeleteChangeLogDetailOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for `DeleteChangeLogDetail`. It forwards `invokeArgs.Results` into
        ''' the specialised args.
        ''' </summary>
        Private Sub OnDeleteChangeLogDetailOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteChangeLogDetailCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteChangeLogDetailCompleted(Me, New DeleteChangeLogDetailCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends `pw` and the Integer `liv` unchanged and returns nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetKey", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetKey(ByVal pw As String, ByVal liv As Integer)
            ' Blocking call whose only observable outcome is success or an exception.
            Me.Invoke("SetKey", New Object() {pw, liv})
        End Sub
        
        ''' <summary>
        ''' Shorthand overload with Nothing as the state.
        ''' </summary>
        Public Overloads Sub SetKeyAsync(ByVal pw As String, ByVal liv As Integer)
            Me.SetKeyAsync(pw, liv, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts `SetKey` without waiting. The completion event reports only status.
        ''' </summary>
        Public Overloads Sub SetKeyAsync(ByVal pw As String, ByVal liv As Integer, ByVal userState As Object)
            If (Me.SetKeyOperationCompleted Is Nothing) Then
                Me.SetKeyOperationCompleted = AddressOf Me.OnSetKeyOperationCompleted
            End If
            ' The two-value array matches the blocking version's order.
            Me.InvokeAsync("SetKey", New Object() {pw, liv}, Me.SetKeyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for `SetKey`. It uses the plain `AsyncCompletedEventArgs` because
        ''' there is no return value.
        ''' </summary>
        Private Sub OnSetKeyOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetKeyCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends `pw`, `liv` and `tipo`, and expects a `KeyPair` back. `XmlSerializer` builds that
        ''' object from the reply using the declared return type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetKey", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetKey(ByVal pw As String, ByVal liv As Integer, ByVal tipo As Integer) As KeyPair
            ' Three-element request in parameter order. The first entry of the reply array is the
            ' deserialized `KeyPair`.
            Dim results() As Object = Me.Invoke("GetKey", New Object() {pw, liv, tipo})
            ' The cast succeeds because the serializer produced a `KeyPair` for the return
            ' element. The result can be Nothing if the reply carries no value.
            Return CType(results(0),KeyPair)
        End Function
        
        ''' <summary>
        ''' Forwards `liv` and `tipo` with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub GetKeyAsync(ByVal pw As String, ByVal liv As Integer, ByVal tipo As Integer)
            Me.GetKeyAsync(pw, liv, tipo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking `GetKey`. The `KeyPair` becomes available only inside `GetKeyCompleted`.
        ''' </summary>
        Public Overloads Sub GetKeyAsync(ByVal pw As String, ByVal liv As Integer, ByVal tipo As Integer, ByVal userState As Object)
            If (Me.GetKeyOperationCompleted Is Nothing) Then
                Me.GetKeyOperationCompleted = AddressOf Me.OnGetKeyOperationCompleted
            End If
            ' Uses the same argument order as the blocking version and the cached
            ' `GetKeyOperationCompleted` delegate.
            Me.InvokeAsync("GetKey", New Object() {pw, liv, tipo}, Me.GetKeyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for `GetKey`. It passes `invokeArgs.Results` along so the handler
        ''' can get the `KeyPair`.
        ''' </summary>
        Private Sub OnGetKeyOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetKeyCompleted(Me, New GetKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only `pw` and returns a `KeyPair`, unlike `GetKey`, which also sends `liv` and
        ''' `tipo`.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetKey3", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetKey3(ByVal pw As String) As KeyPair
            ' Single-element request. The reply's first entry is the `KeyPair`.
            Dim results() As Object = Me.Invoke("GetKey3", New Object() {pw})
            Return CType(results(0),KeyPair)
        End Function
        
        ''' <summary>
        ''' Starts `GetKey3` with no user state.
        ''' </summary>
        Public Overloads Sub GetKey3Async(ByVal pw As String)
            Me.GetKey3Async(pw, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The `KeyPair` arrives later in `GetKey3Completed`.
        ''' </summary>
        Public Overloads Sub GetKey3Async(ByVal pw As String, ByVal userState As Object)
            If (Me.GetKey3OperationCompleted Is Nothing) Then
                Me.GetKey3OperationCompleted = AddressOf Me.OnGetKey3OperationCompleted
            End If
            ' The array holds only `pw`, matching the blocking call.
            Me.InvokeAsync("GetKey3", New Object() {pw}, Me.GetKey3OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for `GetKey3`. It wraps `invokeArgs.Results` so the `KeyPair`
        ''' reaches handlers.
        ''' </summary>
        Private Sub OnGetKey3OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetKey3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetKey3Completed(Me, New GetKey3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends `pw` and `idCliente` and returns the String found in the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SendPassport", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendPassport(ByVal pw As String, ByVal idCliente As Integer) As String
            ' Two-element request. `Invoke` throws on a fault, so this line only yields a value on
            ' success.
            Dim results() As Object = Me.Invoke("SendPassport", New Object() {pw, idCliente})
            ' The reply's first entry is already a String. This `CType` only narrows it from
            ' Object.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Shorthand overload with Nothing as `userState`.
        ''' </summary>
        Public Overloads Sub SendPassportAsync(ByVal pw As String, ByVal idCliente As Integer)
            Me.SendPassportAsync(pw, idCliente, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking `SendPassport`. The String comes back through `SendPassportCompleted`.
        ''' </summary>
        Public Overloads Sub SendPassportAsync(ByVal pw As String, ByVal idCliente As Integer, ByVal userState As Object)
            If (Me.SendPassportOperationCompleted Is Nothing) Then
                Me.SendPassportOperationCompleted = AddressOf Me.OnSendPassportOperationCompleted
            End If
            ' Reuses the cached delegate and the blocking version's argument order.
            Me.InvokeAsync("SendPassport", New Object() {pw, idCliente}, Me.SendPassportOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for `SendPassport`. It forwards `invokeArgs.Results` so the String
        ''' is available to handlers.
        ''' </summary>
        Private Sub OnSendPassportOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendPassportCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SendPassportCompleted(Me, New SendPassportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same two-value input as `SendPassport`, with a String result read from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CreaActivationSetup", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreaActivationSetup(ByVal pw As String, ByVal idCliente As Integer) As String
            ' The operation name string must match this method's name for `Invoke` to find its
            ' SOAP metadata.
            Dim results() As Object = Me.Invoke("CreaActivationSetup", New Object() {pw, idCliente})
            ' Narrows the first reply entry to String.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub CreaActivationSetupAsync(ByVal pw As String, ByVal idCliente As Integer)
            Me.CreaActivationSetupAsync(pw, idCliente, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts `CreaActivationSetup` without blocking. Its String result comes with
        ''' `CreaActivationSetupCompleted`.
        ''' </summary>
        Public Overloads Sub CreaActivationSetupAsync(ByVal pw As String, ByVal idCliente As Integer, ByVal userState As Object)
            If (Me.CreaActivationSetupOperationCompleted Is Nothing) Then
                Me.CreaActivationSetupOperationCompleted = AddressOf Me.OnCreaActivationSetupOperationCompleted
            End If
            ' Passes the cached callback together with the two arguments.
            Me.InvokeAsync("CreaActivationSetup", New Object() {pw, idCliente}, Me.CreaActivationSetupOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for `CreaActivationSetup`. It passes `invokeArgs.Results` on so the
        ''' String is readable.
        ''' </summary>
        Private Sub OnCreaActivationSetupOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreaActivationSetupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreaActivationSetupCompleted(Me, New CreaActivationSetupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Another `pw` and `idCliente` operation returning a String. Its wire layout is the same
        ''' as `SendPassport`'s.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetActivationPath", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetActivationPath(ByVal pw As String, ByVal idCliente As Integer) As String
            ' Blocks until the reply arrives. The String is the first reply entry.
            Dim results() As Object = Me.Invoke("GetActivationPath", New Object() {pw, idCliente})
            ' Narrows the reply value to String for the caller.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Shorthand overload that starts `GetActivationPath` with no user state.
        ''' </summary>
        Public Overloads Sub GetActivationPathAsync(ByVal pw As String, ByVal idCliente As Integer)
            Me.GetActivationPathAsync(pw, idCliente, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking `GetActivationPath`. The outcome goes to
        ''' `OnGetActivationPathOperationCompleted` through the delegate cached here.
        ''' </summary>
        Public Overloads Sub GetActivationPathAsync(ByVal pw As String, ByVal idCliente As Integer, ByVal userState As Object)
            ' Creates the delegate only on the first non-blocking call, so all calls share it.
            If (Me.GetActivationPathOperationCompleted Is Nothing) Then
                Me.GetActivationPathOperationCompleted = AddressOf Me.OnGetActivationPathOperationCompleted
            End If
            ' Starts the request with the same two arguments as the blocking version and returns
            ' before any reply.
            Me.InvokeAsync("GetActivationPath", New Object() {pw, idCliente}, Me.GetActivationPathOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
