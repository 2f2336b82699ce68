' A SOAP client proxy in which each remote operation gets three entry points. A blocking method
' hands its arguments to the base class's Invoke and casts element 0 of the reply. Two Async
' overloads start InvokeAsync with the same arguments. A private callback turns the resulting
' InvokeCompletedEventArgs into that operation's Completed event. The only state the methods share
' is one completion delegate per operation, created on the first async call and reused afterwards.
' A Completed handler must be attached by the time the call finishes; otherwise the outcome,
' including any error, is dropped.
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
        ''' Starts the InviaContratto call without blocking and returns at once. The outcome arrives
        ''' later through InviaContrattoCompleted, carrying this userState so a handler can tell
        ''' overlapping calls apart. userState is also the key that the base class's CancelAsync
        ''' uses to find the pending call.
        ''' </summary>
        Public Overloads Sub InviaContrattoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer, ByVal userState As Object)
            ' The callback delegate is created only on the first async call and then kept in the
            ' field, so later calls reuse the same instance instead of allocating a new one each
            ' time.
            If (Me.InviaContrattoOperationCompleted Is Nothing) Then
                Me.InviaContrattoOperationCompleted = AddressOf Me.OnInviaContrattoOperationCompleted
            End If
            ' The first argument must be the exact name of the attributed web method on this
            ' class, because the base class looks up the method's SOAP metadata by that name. The
            ' array must list the values in the same order as that method's parameters (pw,
            ' clienteID, softwareID), since they are serialized by position.
            Me.InvokeAsync("InviaContratto", New Object() {pw, clienteID, softwareID}, Me.InviaContrattoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when InvokeAsync finishes, on the context that was current when the call was
        ''' started. arg is the InvokeCompletedEventArgs built by the base class, which holds the
        ''' reply values, any exception, the cancel flag and the caller's userState.
        ''' </summary>
        Private Sub OnInviaContrattoOperationCompleted(ByVal arg As Object)
            ' Reads the event's backing field so that, when no handler is attached, no event-args
            ' object is built and the completion is silently discarded.
            If (Not (Me.InviaContrattoCompletedEvent) Is Nothing) Then
                ' The base class always hands this callback an InvokeCompletedEventArgs, so the
                ' cast to that type cannot fail here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The operation-specific args type receives the whole Results array along with
                ' Error, Cancelled and UserState. A handler should check Error and Cancelled
                ' before reading any result.
                RaiseEvent InviaContrattoCompleted(Me, New InviaContrattoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' With Literal use and Wrapped style, the request body is a single element named after the
        ''' method, in the given request namespace. Each parameter becomes a child element named
        ''' after the parameter, so renaming a parameter changes what is sent on the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetSoftwareTempo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Overloads Sub SetSoftwareTempo(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer, ByVal dataScadenza As Date)
            ' The call blocks until the reply arrives. A SOAP fault or transport failure surfaces
            ' here as an exception thrown by Invoke. Nothing is read from the reply because the
            ' operation returns no value.
            Me.Invoke("SetSoftwareTempo", New Object() {pw, userID, swID, dataScadenza})
        End Sub
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState. Completion handlers then cannot
        ''' tell this call apart from other pending SetSoftwareTempo calls.
        ''' </summary>
        Public Overloads Sub SetSoftwareTempoAsync(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer, ByVal dataScadenza As Date)
            Me.SetSoftwareTempoAsync(pw, userID, swID, dataScadenza, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same four values as the blocking SetSoftwareTempo, sent in the same order. The method
        ''' returns immediately and reports through SetSoftwareTempoCompleted.
        ''' </summary>
        Public Overloads Sub SetSoftwareTempoAsync(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer, ByVal dataScadenza As Date, ByVal userState As Object)
            If (Me.SetSoftwareTempoOperationCompleted Is Nothing) Then
                Me.SetSoftwareTempoOperationCompleted = AddressOf Me.OnSetSoftwareTempoOperationCompleted
            End If
            ' dataScadenza is serialized as an XML date-time value in fourth position, after pw,
            ' userID and swID.
            Me.InvokeAsync("SetSoftwareTempo", New Object() {pw, userID, swID, dataScadenza}, Me.SetSoftwareTempoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for SetSoftwareTempo. It follows the same subscriber check and cast
        ''' as the other callbacks.
        ''' </summary>
        Private Sub OnSetSoftwareTempoOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetSoftwareTempoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The plain AsyncCompletedEventArgs is used because the operation has no return
                ' value, so invokeArgs.Results is not passed on.
                RaiseEvent SetSoftwareTempoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' A query that returns one Boolean. The same pw, userID, swID triple is used by the four
        ''' license operations that follow.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsLicenzaTempo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Overloads Function IsLicenzaTempo(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer) As Boolean
            ' For a method with a return value and no ByRef parameters, the reply array holds
            ' exactly one element: the return value at index 0.
            Dim results() As Object = Me.Invoke("IsLicenzaTempo", New Object() {pw, userID, swID})
            ' With Option Strict Off this CType also unboxes. A Boolean reply comes back as True
            ' or False; if the element were Nothing, CType would yield False.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Overload without userState; it forwards Nothing so the caller does not have to supply
        ''' one.
        ''' </summary>
        Public Overloads Sub IsLicenzaTempoAsync(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer)
            Me.IsLicenzaTempoAsync(pw, userID, swID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of IsLicenzaTempo. Its Boolean answer is delivered inside
        ''' IsLicenzaTempoCompletedEventArgs rather than returned.
        ''' </summary>
        Public Overloads Sub IsLicenzaTempoAsync(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer, ByVal userState As Object)
            If (Me.IsLicenzaTempoOperationCompleted Is Nothing) Then
                Me.IsLicenzaTempoOperationCompleted = AddressOf Me.OnIsLicenzaTempoOperationCompleted
            End If
            ' The argument order matches the blocking method's parameters, so the same wrapper
            ' element is produced as for the synchronous call.
            Me.InvokeAsync("IsLicenzaTempo", New Object() {pw, userID, swID}, Me.IsLicenzaTempoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for IsLicenzaTempo. It only builds the args object when a handler is
        ''' attached.
        ''' </summary>
        Private Sub OnIsLicenzaTempoOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsLicenzaTempoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The full Results array is forwarded, so the handler's args object receives the
                ' Boolean at index 0 as returned by the service.
                RaiseEvent IsLicenzaTempoCompleted(Me, New IsLicenzaTempoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' A query whose result is text. It uses the same three inputs as IsLicenzaTempo.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetVersioneLicenza", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Overloads Function GetVersioneLicenza(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer) As String
            ' The call blocks the calling thread until the service replies or the base class's
            ' Timeout elapses.
            Dim results() As Object = Me.Invoke("GetVersioneLicenza", New Object() {pw, userID, swID})
            ' A missing or nil string element arrives as Nothing, and CType passes Nothing
            ' through, so callers should allow for a Nothing result as well as an empty string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards to the four-argument overload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetVersioneLicenzaAsync(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer)
            Me.GetVersioneLicenzaAsync(pw, userID, swID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking GetVersioneLicenza. The result is delivered through
        ''' GetVersioneLicenzaCompleted.
        ''' </summary>
        Public Overloads Sub GetVersioneLicenzaAsync(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer, ByVal userState As Object)
            If (Me.GetVersioneLicenzaOperationCompleted Is Nothing) Then
                Me.GetVersioneLicenzaOperationCompleted = AddressOf Me.OnGetVersioneLicenzaOperationCompleted
            End If
            ' This reuses the operation's own cached callback field; each operation keeps a
            ' separate field so completions are routed to the matching event.
            Me.InvokeAsync("GetVersioneLicenza", New Object() {pw, userID, swID}, Me.GetVersioneLicenzaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for GetVersioneLicenza; it converts the base class's args into the
        ''' typed event.
        ''' </summary>
        Private Sub OnGetVersioneLicenzaOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVersioneLicenzaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args wrap the same Results array whose element 0 is the string
                ' returned by the service.
                RaiseEvent GetVersioneLicenzaCompleted(Me, New GetVersioneLicenzaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' A query returning a Date built from the XML date-time in the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetScadenzaLicenzaTempo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Overloads Function GetScadenzaLicenzaTempo(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer) As Date
            ' The same pw, userID, swID triple is sent as in the other license queries.
            Dim results() As Object = Me.Invoke("GetScadenzaLicenzaTempo", New Object() {pw, userID, swID})
            ' CType unboxes the deserialized Date. A Nothing element would give Date's default
            ' value (midnight, 1 January of year 1) rather than an error.
            Return CType(results(0),Date)
        End Function
        
        ''' <summary>
        ''' Overload without userState; it forwards Nothing.
        ''' </summary>
        Public Overloads Sub GetScadenzaLicenzaTempoAsync(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer)
            Me.GetScadenzaLicenzaTempoAsync(pw, userID, swID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking GetScadenzaLicenzaTempo; the Date arrives in
        ''' GetScadenzaLicenzaTempoCompletedEventArgs.
        ''' </summary>
        Public Overloads Sub GetScadenzaLicenzaTempoAsync(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer, ByVal userState As Object)
            If (Me.GetScadenzaLicenzaTempoOperationCompleted Is Nothing) Then
                Me.GetScadenzaLicenzaTempoOperationCompleted = AddressOf Me.OnGetScadenzaLicenzaTempoOperationCompleted
            End If
            ' The argument array must stay aligned with the blocking method's parameter list,
            ' because the base class serializes by position.
            Me.InvokeAsync("GetScadenzaLicenzaTempo", New Object() {pw, userID, swID}, Me.GetScadenzaLicenzaTempoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for GetScadenzaLicenzaTempo.
        ''' </summary>
        Private Sub OnGetScadenzaLicenzaTempoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetScadenzaLicenzaTempoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are all copied into the typed args so
                ' the handler sees exactly what the base class reported.
                RaiseEvent GetScadenzaLicenzaTempoCompleted(Me, New GetScadenzaLicenzaTempoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' A delete call that returns an Integer status from the service. This proxy does not
        ''' interpret that value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteLicenzaTempo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Overloads Function DeleteLicenzaTempo(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer) As Integer
            ' A fault thrown by the service is raised here as an exception and is not turned into
            ' a return code.
            Dim results() As Object = Me.Invoke("DeleteLicenzaTempo", New Object() {pw, userID, swID})
            ' The Integer at index 0 is passed through unchanged. Should the element be Nothing,
            ' CType would turn it into 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Overload without userState; it forwards Nothing.
        ''' </summary>
        Public Overloads Sub DeleteLicenzaTempoAsync(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer)
            Me.DeleteLicenzaTempoAsync(pw, userID, swID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking DeleteLicenzaTempo. The Integer result arrives through
        ''' DeleteLicenzaTempoCompleted.
        ''' </summary>
        Public Overloads Sub DeleteLicenzaTempoAsync(ByVal pw As String, ByVal userID As Integer, ByVal swID As Integer, ByVal userState As Object)
            If (Me.DeleteLicenzaTempoOperationCompleted Is Nothing) Then
                Me.DeleteLicenzaTempoOperationCompleted = AddressOf Me.OnDeleteLicenzaTempoOperationCompleted
            End If
            ' Same name string and argument order as the blocking call.
            Me.InvokeAsync("DeleteLicenzaTempo", New Object() {pw, userID, swID}, Me.DeleteLicenzaTempoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for DeleteLicenzaTempo.
        ''' </summary>
        Private Sub OnDeleteLicenzaTempoOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteLicenzaTempoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer result stays at index 0 of the forwarded Results array.
                RaiseEvent DeleteLicenzaTempoCompleted(Me, New DeleteLicenzaTempoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Takes only pw and clienteID, with no swID, and returns a whole DataTable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetElencoSoftwareCliente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Overloads Function GetElencoSoftwareCliente(ByVal pw As String, ByVal clienteID As Integer) As System.Data.DataTable
            ' The base class deserializes the DataTable from the XML reply, including its schema,
            ' before this line sees it.
            Dim results() As Object = Me.Invoke("GetElencoSoftwareCliente", New Object() {pw, clienteID})
            ' The cast throws InvalidCastException if element 0 is not a DataTable. A Nothing
            ' element is returned as Nothing, so callers should test for Nothing before reading
            ' rows.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Overload without userState; it forwards Nothing.
        ''' </summary>
        Public Overloads Sub GetElencoSoftwareClienteAsync(ByVal pw As String, ByVal clienteID As Integer)
            Me.GetElencoSoftwareClienteAsync(pw, clienteID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking GetElencoSoftwareCliente. The table is delivered through
        ''' GetElencoSoftwareClienteCompleted.
        ''' </summary>
        Public Overloads Sub GetElencoSoftwareClienteAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            If (Me.GetElencoSoftwareClienteOperationCompleted Is Nothing) Then
                Me.GetElencoSoftwareClienteOperationCompleted = AddressOf Me.OnGetElencoSoftwareClienteOperationCompleted
            End If
            ' The array has two elements here, matching the two parameters of the blocking method.
            Me.InvokeAsync("GetElencoSoftwareCliente", New Object() {pw, clienteID}, Me.GetElencoSoftwareClienteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for GetElencoSoftwareCliente.
        ''' </summary>
        Private Sub OnGetElencoSoftwareClienteOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetElencoSoftwareClienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The DataTable travels inside the forwarded Results array.
                RaiseEvent GetElencoSoftwareClienteCompleted(Me, New GetElencoSoftwareClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Six inputs are sent in declaration order: pw, titolo, data, lingua, testoBreve, testo.
        ''' The Integer result comes back from the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddNews", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Overloads Function AddNews(ByVal pw As String, ByVal titolo As String, ByVal data As Date, ByVal lingua As Integer, ByVal testoBreve As String, ByVal testo As String) As Integer
            ' Each element's position must match the parameter list; swapping testoBreve and testo
            ' would send each text under the other's element name.
            Dim results() As Object = Me.Invoke("AddNews", New Object() {pw, titolo, data, lingua, testoBreve, testo})
            ' Unboxes the Integer returned by the service; a Nothing element would become 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Overload without userState; it forwards Nothing.
        ''' </summary>
        Public Overloads Sub AddNewsAsync(ByVal pw As String, ByVal titolo As String, ByVal data As Date, ByVal lingua As Integer, ByVal testoBreve As String, ByVal testo As String)
            Me.AddNewsAsync(pw, titolo, data, lingua, testoBreve, testo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking AddNews. Its Integer result arrives through AddNewsCompleted.
        ''' </summary>
        Public Overloads Sub AddNewsAsync(ByVal pw As String, ByVal titolo As String, ByVal data As Date, ByVal lingua As Integer, ByVal testoBreve As String, ByVal testo As String, ByVal userState As Object)
            If (Me.AddNewsOperationCompleted Is Nothing) Then
                Me.AddNewsOperationCompleted = AddressOf Me.OnAddNewsOperationCompleted
            End If
            ' Same six values in the same order as the blocking AddNews.
            Me.InvokeAsync("AddNews", New Object() {pw, titolo, data, lingua, testoBreve, testo}, Me.AddNewsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for AddNews.
        ''' </summary>
        Private Sub OnAddNewsOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddNewsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args receive the Results array holding the Integer at index 0.
                RaiseEvent AddNewsCompleted(Me, New AddNewsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The date parameter here is named Data, capitalized, unlike data in AddNews. Because
        ''' element names follow parameter names, it is sent under that exact name, and XML names
        ''' are case-sensitive.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateNews", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Overloads Sub UpdateNews(ByVal pw As String, ByVal ID As Integer, ByVal titolo As String, ByVal Data As Date, ByVal lingua As Integer, ByVal testoBreve As String, ByVal testo As String)
            ' No reply value is read; success is signalled only by Invoke returning without an
            ' exception.
            Me.Invoke("UpdateNews", New Object() {pw, ID, titolo, Data, lingua, testoBreve, testo})
        End Sub
        
        ''' <summary>
        ''' Overload without userState; it forwards Nothing.
        ''' </summary>
        Public Overloads Sub UpdateNewsAsync(ByVal pw As String, ByVal ID As Integer, ByVal titolo As String, ByVal Data As Date, ByVal lingua As Integer, ByVal testoBreve As String, ByVal testo As String)
            Me.UpdateNewsAsync(pw, ID, titolo, Data, lingua, testoBreve, testo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking UpdateNews. It reports through UpdateNewsCompleted, which carries no
        ''' result.
        ''' </summary>
        Public Overloads Sub UpdateNewsAsync(ByVal pw As String, ByVal ID As Integer, ByVal titolo As String, ByVal Data As Date, ByVal lingua As Integer, ByVal testoBreve As String, ByVal testo As String, ByVal userState As Object)
            If (Me.UpdateNewsOperationCompleted Is Nothing) Then
                Me.UpdateNewsOperationCompleted = AddressOf Me.OnUpdateNewsOperationCompleted
            End If
            ' Seven values are sent, with ID in second position between pw and titolo.
            Me.InvokeAsync("UpdateNews", New Object() {pw, ID, titolo, Data, lingua, testoBreve, testo}, Me.UpdateNewsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for UpdateNews.
        ''' </summary>
        Private Sub OnUpdateNewsOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateNewsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The plain AsyncCompletedEventArgs is used since there is no result; a handler
                ' learns of failure only from Error.
                RaiseEvent UpdateNewsCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Deletes by ID and returns an Integer from the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteNews", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Overloads Function DeleteNews(ByVal pw As String, ByVal ID As Integer) As Integer
            ' The two-element array follows the declared order: pw, then ID.
            Dim results() As Object = Me.Invoke("DeleteNews", New Object() {pw, ID})
            ' Unboxes the Integer reply; a Nothing element would yield 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Overload without userState; it forwards Nothing.
        ''' </summary>
        Public Overloads Sub DeleteNewsAsync(ByVal pw As String, ByVal ID As Integer)
            Me.DeleteNewsAsync(pw, ID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking DeleteNews. The Integer result arrives through DeleteNewsCompleted.
        ''' </summary>
        Public Overloads Sub DeleteNewsAsync(ByVal pw As String, ByVal ID As Integer, ByVal userState As Object)
            If (Me.DeleteNewsOperationCompleted Is Nothing) Then
                Me.DeleteNewsOperationCompleted = AddressOf Me.OnDeleteNewsOperationCompleted
            End If
            ' Same name and argument order as the blocking DeleteNews.
            Me.InvokeAsync("DeleteNews", New Object() {pw, ID}, Me.DeleteNewsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for DeleteNews.
        ''' </summary>
        Private Sub OnDeleteNewsOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteNewsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The full Results array is forwarded into the typed args.
                RaiseEvent DeleteNewsCompleted(Me, New DeleteNewsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Five inputs, with the Boolean visualizza between data and testo; lingua comes last here,
        ''' unlike AddNews where it sits before the texts.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddComunicato", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Overloads Function AddComunicato(ByVal pw As String, ByVal data As Date, ByVal visualizza As Boolean, ByVal testo As String, ByVal lingua As Integer) As Integer
            ' Because parameter order differs from AddNews, copying an argument array from there
            ' would misplace values.
            Dim results() As Object = Me.Invoke("AddComunicato", New Object() {pw, data, visualizza, testo, lingua})
            ' Unboxes the Integer result; a Nothing element would give 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Overload without userState; it forwards Nothing.
        ''' </summary>
        Public Overloads Sub AddComunicatoAsync(ByVal pw As String, ByVal data As Date, ByVal visualizza As Boolean, ByVal testo As String, ByVal lingua As Integer)
            Me.AddComunicatoAsync(pw, data, visualizza, testo, lingua, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking AddComunicato, reported through AddComunicatoCompleted.
        ''' </summary>
        Public Overloads Sub AddComunicatoAsync(ByVal pw As String, ByVal data As Date, ByVal visualizza As Boolean, ByVal testo As String, ByVal lingua As Integer, ByVal userState As Object)
            If (Me.AddComunicatoOperationCompleted Is Nothing) Then
                Me.AddComunicatoOperationCompleted = AddressOf Me.OnAddComunicatoOperationCompleted
            End If
            ' The same five values in the same order as the blocking call.
            Me.InvokeAsync("AddComunicato", New Object() {pw, data, visualizza, testo, lingua}, Me.AddComunicatoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for AddComunicato.
        ''' </summary>
        Private Sub OnAddComunicatoOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddComunicatoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer result rides in the forwarded Results array.
                RaiseEvent AddComunicatoCompleted(Me, New AddComunicatoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Like AddComunicato but with ID inserted second. There is no return value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateComunicato", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Overloads Sub UpdateComunicato(ByVal pw As String, ByVal ID As Integer, ByVal data As Date, ByVal visualizza As Boolean, ByVal testo As String, ByVal lingua As Integer)
            ' Success means only that no exception was thrown; the reply is not read.
            Me.Invoke("UpdateComunicato", New Object() {pw, ID, data, visualizza, testo, lingua})
        End Sub
        
        ''' <summary>
        ''' Overload without userState; it forwards Nothing.
        ''' </summary>
        Public Overloads Sub UpdateComunicatoAsync(ByVal pw As String, ByVal ID As Integer, ByVal data As Date, ByVal visualizza As Boolean, ByVal testo As String, ByVal lingua As Integer)
            Me.UpdateComunicatoAsync(pw, ID, data, visualizza, testo, lingua, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking UpdateComunicato, reported through UpdateComunicatoCompleted.
        ''' </summary>
        Public Overloads Sub UpdateComunicatoAsync(ByVal pw As String, ByVal ID As Integer, ByVal data As Date, ByVal visualizza As Boolean, ByVal testo As String, ByVal lingua As Integer, ByVal userState As Object)
            If (Me.UpdateComunicatoOperationCompleted Is Nothing) Then
                Me.UpdateComunicatoOperationCompleted = AddressOf Me.OnUpdateComunicatoOperationCompleted
            End If
            ' Six values with ID second, mirroring the blocking method's parameter list.
            Me.InvokeAsync("UpdateComunicato", New Object() {pw, ID, data, visualizza, testo, lingua}, Me.UpdateComunicatoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for UpdateComunicato.
        ''' </summary>
        Private Sub OnUpdateComunicatoOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateComunicatoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The plain AsyncCompletedEventArgs is used, with no Results, because the
                ' operation returns nothing.
                RaiseEvent UpdateComunicatoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Deletes by ID and returns an Integer, following the same shape as DeleteNews.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteComunicato", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Overloads Function DeleteComunicato(ByVal pw As String, ByVal ID As Integer) As Integer
            ' The array is pw then ID, matching the parameter order.
            Dim results() As Object = Me.Invoke("DeleteComunicato", New Object() {pw, ID})
            ' Unboxes the Integer reply; a Nothing element would yield 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Overload without userState; it forwards Nothing.
        ''' </summary>
        Public Overloads Sub DeleteComunicatoAsync(ByVal pw As String, ByVal ID As Integer)
            Me.DeleteComunicatoAsync(pw, ID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking DeleteComunicato, reported through DeleteComunicatoCompleted.
        ''' </summary>
        Public Overloads Sub DeleteComunicatoAsync(ByVal pw As String, ByVal ID As Integer, ByVal userState As Object)
            If (Me.DeleteComunicatoOperationCompleted Is Nothing) Then
                Me.DeleteComunicatoOperationCompleted = AddressOf Me.OnDeleteComunicatoOperationCompleted
            End If
            ' Same name and argument order as the blocking DeleteComunicato.
            Me.InvokeAsync("DeleteComunicato", New Object() {pw, ID}, Me.DeleteComunicatoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for DeleteComunicato.
        ''' </summary>
        Private Sub OnDeleteComunicatoOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteComunicatoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args receive the Results array with the Integer at index 0.
                RaiseEvent DeleteComunicatoCompleted(Me, New DeleteComunicatoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Takes no inputs and returns nothing; the request wrapper element is sent with no
        ''' children.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/Scheduled_Hourly", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Overloads Sub Scheduled_Hourly()
            ' In Visual Basic an array's bound is its upper index, so Object(-1) has length 0.
            ' That yields an empty parameter list rather than Nothing, which is the form Invoke
            ' expects.
            Me.Invoke("Scheduled_Hourly", New Object(-1) {})
        End Sub
        
        ''' <summary>
        ''' Overload without userState; it forwards Nothing.
        ''' </summary>
        Public Overloads Sub Scheduled_HourlyAsync()
            Me.Scheduled_HourlyAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking Scheduled_Hourly, reported through Scheduled_HourlyCompleted.
        ''' </summary>
        Public Overloads Sub Scheduled_HourlyAsync(ByVal userState As Object)
            If (Me.Scheduled_HourlyOperationCompleted Is Nothing) Then
                Me.Scheduled_HourlyOperationCompleted = AddressOf Me.OnScheduled_HourlyOperationCompleted
            End If
            ' The same zero-length argument array as the blocking call.
            Me.InvokeAsync("Scheduled_Hourly", New Object(-1) {}, Me.Scheduled_HourlyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for Scheduled_Hourly.
        ''' </summary>
        Private Sub OnScheduled_HourlyOperationCompleted(ByVal arg As Object)
            If (Not (Me.Scheduled_HourlyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only Error, Cancelled and UserState are meaningful here, since there is no
                ' result.
                RaiseEvent Scheduled_HourlyCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same empty-argument, no-result shape as Scheduled_Hourly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/Scheduled_Daily", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Overloads Sub Scheduled_Daily()
            ' A zero-length array is passed because the web method declares no parameters.
            Me.Invoke("Scheduled_Daily", New Object(-1) {})
        End Sub
        
        Public Overloads Sub Scheduled_DailyAsync()
            Me.Scheduled_DailyAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking Scheduled_Daily; the cached delegate is created on first use.
        ''' </summary>
        Public Overloads Sub Scheduled_DailyAsync(ByVal userState As Object)
            If (Me.Scheduled_DailyOperationCompleted Is Nothing) Then
                Me.Scheduled_DailyOperationCompleted = AddressOf Me.OnScheduled_DailyOperationCompleted
            End If
            Me.InvokeAsync("Scheduled_Daily", New Object(-1) {}, Me.Scheduled_DailyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for Scheduled_Daily, raising an event with no result.
        ''' </summary>
        Private Sub OnScheduled_DailyOperationCompleted(ByVal arg As Object)
            If (Not (Me.Scheduled_DailyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Scheduled_DailyCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same empty-argument, no-result shape as Scheduled_Hourly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/Scheduled_Weekly", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Overloads Sub Scheduled_Weekly()
            Me.Invoke("Scheduled_Weekly", New Object(-1) {})
        End Sub
        
        Public Overloads Sub Scheduled_WeeklyAsync()
            Me.Scheduled_WeeklyAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking Scheduled_Weekly, reported through Scheduled_WeeklyCompleted.
        ''' </summary>
        Public Overloads Sub Scheduled_WeeklyAsync(ByVal userState As Object)
            If (Me.Scheduled_WeeklyOperationCompleted Is Nothing) Then
                Me.Scheduled_WeeklyOperationCompleted = AddressOf Me.OnScheduled_WeeklyOperationCompleted
            End If
            Me.InvokeAsync("Scheduled_Weekly", New Object(-1) {}, Me.Scheduled_WeeklyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for Scheduled_Weekly.
        ''' </summary>
        Private Sub OnScheduled_WeeklyOperationCompleted(ByVal arg As Object)
            If (Not (Me.Scheduled_WeeklyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent Scheduled_WeeklyCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same empty-argument, no-result shape as Scheduled_Hourly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/Scheduled_Monthly", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Overloads Sub Scheduled_Monthly()
            Me.Invoke("Scheduled_Monthly", New Object(-1) {})
        End Sub
        
        Public Overloads Sub Scheduled_MonthlyAsync()
            Me.Scheduled_MonthlyAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking Scheduled_Monthly, reported through Scheduled_MonthlyCompleted.
        ''' </summary>
        Public Overloads Sub Scheduled_MonthlyAsync(ByVal userState As Object)
            If (Me.Scheduled_MonthlyOperationCompleted Is Nothing) Then
                Me.Scheduled_MonthlyOperationCompleted = AddressOf Me.OnScheduled_MonthlyOperationCompleted
            End If
            Me.InvokeAsync("Scheduled_Monthly", New Object(-1) {}, Me.Scheduled_MonthlyOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for Scheduled_Monthly.
        ''' </summary>
        Private Sub OnScheduled_MonthlyOperationCompleted(ByVal arg As Object)
            If (Not (Me.Scheduled_MonthlyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' As with every operation that has no result, a handler detects failure only
                ' through the Error property.
                RaiseEvent Scheduled_MonthlyCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
