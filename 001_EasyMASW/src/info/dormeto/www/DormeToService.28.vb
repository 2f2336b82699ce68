' Wraps a set of SOAP operations as methods of a SoapHttpClientProtocol proxy, each offered in a
' blocking form and an event-based asynchronous form. The blocking form passes the operation name
' and a positional argument array to Invoke, then casts the first result to the declared return
' type. The asynchronous form that takes a user state stores a completion callback in a
' per-operation field on first use and starts InvokeAsync with the same argument array; the
' shorter overload forwards Nothing as that state. When a call ends, the stored callback unpacks
' InvokeCompletedEventArgs into a typed args object and raises the matching Completed event, but
' only if a handler is attached.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace info.dormeto.www

    Partial Public Class DormeToService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Completion callback for the asynchronous ChiaviHWReteOrdinabili call, handed to
        ''' InvokeAsync by the method that starts it. ChiaviHWReteOrdinabiliCompletedEvent is the
        ''' hidden backing delegate that Visual Basic creates for the
        ''' ChiaviHWReteOrdinabiliCompleted event, so it is Nothing while no handler is attached. In
        ''' that case the outcome, including any error, is dropped and nothing is raised.
        ''' </summary>
        Private Sub OnChiaviHWReteOrdinabiliOperationCompleted(ByVal arg As Object)
            If (Not (Me.ChiaviHWReteOrdinabiliCompletedEvent) Is Nothing) Then
                ' The base class passes the outcome as Object. Casting it to
                ' InvokeCompletedEventArgs exposes the result array, the error, the cancellation
                ' flag and the caller's user state.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Failures are not thrown on this path; they travel in the Error field of the new
                ' args. Handlers therefore need to check Error and Cancelled before they read any
                ' result.
                RaiseEvent ChiaviHWReteOrdinabiliCompleted(Me, New ChiaviHWReteOrdinabiliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The attribute supplies the SOAP action and the request and response namespaces. With
        ''' Literal use and Wrapped style, the arguments are written as child elements of one
        ''' wrapper element named after the operation, in parameter order. Their .NET types decide
        ''' the XML types: Decimal for prezzo, Double for sconto and Boolean for aggiornabile.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddArticoloOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddArticoloOrdine(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer, ByVal prezzo As Decimal, ByVal sconto As Double, ByVal aggiornabile As Boolean) As Integer
            ' Invoke finds this method's SOAP metadata through the name string, so the string must
            ' stay identical to the method name. The array is matched by position and must have
            ' the same order and count as the signature, seven values here. The call blocks until
            ' the response arrives and throws on a SOAP fault or a transport failure.
            Dim results() As Object = Me.Invoke("AddArticoloOrdine", New Object() {pw, idOrdine, idArticolo, quantità, prezzo, sconto, aggiornabile})
            ' The first element of the result array holds the operation's return value. CType
            ' turns a Nothing element into 0 for Integer rather than failing, so a zero reply and
            ' a missing reply look the same to the caller.
            Return CType(results(0),Integer)
        End Function

        ''' <summary>
        ''' This convenience overload takes no user state and forwards Nothing. Completions from
        ''' several such calls therefore cannot be told apart by UserState.
        ''' </summary>
        Public Overloads Sub AddArticoloOrdineAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer, ByVal prezzo As Decimal, ByVal sconto As Double, ByVal aggiornabile As Boolean)
            Me.AddArticoloOrdineAsync(pw, idOrdine, idArticolo, quantità, prezzo, sconto, aggiornabile, Nothing)
        End Sub

        ''' <summary>
        ''' userState comes back unchanged in the UserState of the completion args. It is also the
        ''' key that CancelAsync matches when cancelling this particular call.
        ''' </summary>
        Public Overloads Sub AddArticoloOrdineAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer, ByVal prezzo As Decimal, ByVal sconto As Double, ByVal aggiornabile As Boolean, ByVal userState As Object)
            ' The callback delegate is created on first use and kept in this field. Later
            ' asynchronous calls of this operation reuse it instead of allocating a new delegate
            ' each time.
            If (Me.AddArticoloOrdineOperationCompleted Is Nothing) Then
                Me.AddArticoloOrdineOperationCompleted = AddressOf Me.OnAddArticoloOrdineOperationCompleted
            End If
            ' InvokeAsync returns at once while the request runs in the background. The stored
            ' callback is posted through the synchronization context captured when the call
            ' started, so in a UI the Completed event fires on the thread that began the call.
            Me.InvokeAsync("AddArticoloOrdine", New Object() {pw, idOrdine, idArticolo, quantità, prezzo, sconto, aggiornabile}, Me.AddArticoloOrdineOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Unpacks the outcome in the same way as the other callbacks, but builds
        ''' AddArticoloOrdineCompletedEventArgs, whose result slot carries the Integer reply.
        ''' </summary>
        Private Sub OnAddArticoloOrdineOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddArticoloOrdineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddArticoloOrdineCompleted(Me, New AddArticoloOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Shorter sibling of AddArticoloOrdine that sends only the password, order id, article id
        ''' and quantity. prezzo, sconto and aggiornabile are left out of the request element
        ''' entirely rather than sent as default values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddArticoloOrdine2", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddArticoloOrdine2(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer) As Integer
            ' Four positional values. The name string differs from AddArticoloOrdine only by the
            ' trailing 2 and must match this method's name exactly, or Invoke resolves the wrong
            ' metadata or none.
            Dim results() As Object = Me.Invoke("AddArticoloOrdine2", New Object() {pw, idOrdine, idArticolo, quantità})
            ' A Nothing first result would become 0 through CType.
            Return CType(results(0),Integer)
        End Function

        ''' <summary>
        ''' Forwards Nothing as the user state to the five-parameter overload.
        ''' </summary>
        Public Overloads Sub AddArticoloOrdine2Async(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer)
            Me.AddArticoloOrdine2Async(pw, idOrdine, idArticolo, quantità, Nothing)
        End Sub

        ''' <summary>
        ''' Starts the four-argument operation without blocking. Its outcome arrives through
        ''' AddArticoloOrdine2Completed.
        ''' </summary>
        Public Overloads Sub AddArticoloOrdine2Async(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer, ByVal userState As Object)
            ' This field belongs to this operation alone, so its callback never mixes with the
            ' AddArticoloOrdine completions even when both run at the same time.
            If (Me.AddArticoloOrdine2OperationCompleted Is Nothing) Then
                Me.AddArticoloOrdine2OperationCompleted = AddressOf Me.OnAddArticoloOrdine2OperationCompleted
            End If
            ' The argument array must mirror the one used by the blocking AddArticoloOrdine2,
            ' because both go through the same operation metadata.
            Me.InvokeAsync("AddArticoloOrdine2", New Object() {pw, idOrdine, idArticolo, quantità}, Me.AddArticoloOrdine2OperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raises AddArticoloOrdine2Completed only when a handler exists. The Integer reply is
        ''' reachable only through the Results array inside the typed args.
        ''' </summary>
        Private Sub OnAddArticoloOrdine2OperationCompleted(ByVal arg As Object)
            If (Not (Me.AddArticoloOrdine2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddArticoloOrdine2Completed(Me, New AddArticoloOrdine2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Three-argument operation taking a password, an order id and idModulo and returning an
        ''' Integer. Its shape matches the other three-Integer-argument operations, so the action
        ''' name is the only thing telling them apart on the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddArticoloModulo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddArticoloModulo(ByVal pw As String, ByVal idOrdine As Integer, ByVal idModulo As Integer) As Integer
            ' idModulo takes the third slot. Reordering the array without changing the signature
            ' would send the values under the wrong element names.
            Dim results() As Object = Me.Invoke("AddArticoloModulo", New Object() {pw, idOrdine, idModulo})
            Return CType(results(0),Integer)
        End Function

        ''' <summary>
        ''' Forwards Nothing as the user state to the four-parameter overload.
        ''' </summary>
        Public Overloads Sub AddArticoloModuloAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal idModulo As Integer)
            Me.AddArticoloModuloAsync(pw, idOrdine, idModulo, Nothing)
        End Sub

        Public Overloads Sub AddArticoloModuloAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal idModulo As Integer, ByVal userState As Object)
            ' The stored delegate is shared by all concurrent AddArticoloModulo calls on this
            ' proxy instance. Per-call data must therefore travel in userState, not in the
            ' callback.
            If (Me.AddArticoloModuloOperationCompleted Is Nothing) Then
                Me.AddArticoloModuloOperationCompleted = AddressOf Me.OnAddArticoloModuloOperationCompleted
            End If
            ' Returns immediately. Errors surface later in the Error field of the completion args
            ' instead of being thrown here.
            Me.InvokeAsync("AddArticoloModulo", New Object() {pw, idOrdine, idModulo}, Me.AddArticoloModuloOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raised only when a listener is attached, so a call started before any handler is added
        ''' finishes without notice.
        ''' </summary>
        Private Sub OnAddArticoloModuloOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddArticoloModuloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddArticoloModuloCompleted(Me, New AddArticoloModuloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Unlike the Integer and Boolean operations in this class, this one returns a
        ''' System.Data.DataTable. The proxy's XML serializer rebuilds it from the response body.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDettaglioOrdineModuli", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDettaglioOrdineModuli(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal codiceArticolo As Integer) As System.Data.DataTable
            ' The arguments are the password, codiceOrdine and codiceArticolo, in that order.
            Dim results() As Object = Me.Invoke("GetDettaglioOrdineModuli", New Object() {pw, codiceOrdine, codiceArticolo})
            ' CType of a Nothing result to DataTable gives Nothing, so callers must handle a
            ' missing table before they read its rows.
            Return CType(results(0),System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Forwards Nothing as the user state.
        ''' </summary>
        Public Overloads Sub GetDettaglioOrdineModuliAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal codiceArticolo As Integer)
            Me.GetDettaglioOrdineModuliAsync(pw, codiceOrdine, codiceArticolo, Nothing)
        End Sub

        ''' <summary>
        ''' Asynchronous form of GetDettaglioOrdineModuli. The table reaches the caller only through
        ''' the completion event, not as a return value.
        ''' </summary>
        Public Overloads Sub GetDettaglioOrdineModuliAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal codiceArticolo As Integer, ByVal userState As Object)
            ' The callback is created once and reused for every later call.
            If (Me.GetDettaglioOrdineModuliOperationCompleted Is Nothing) Then
                Me.GetDettaglioOrdineModuliOperationCompleted = AddressOf Me.OnGetDettaglioOrdineModuliOperationCompleted
            End If
            ' Uses the same three-element array as the blocking form.
            Me.InvokeAsync("GetDettaglioOrdineModuli", New Object() {pw, codiceOrdine, codiceArticolo}, Me.GetDettaglioOrdineModuliOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' The DataTable is delivered inside the Results array held by
        ''' GetDettaglioOrdineModuliCompletedEventArgs, and only when a handler is attached.
        ''' </summary>
        Private Sub OnGetDettaglioOrdineModuliOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDettaglioOrdineModuliCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDettaglioOrdineModuliCompleted(Me, New GetDettaglioOrdineModuliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Takes the same three arguments as GetDettaglioOrdineModuli but returns an Integer
        ''' instead of a table.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteDettaglioOrdineModuli", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteDettaglioOrdineModuli(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal codiceArticolo As Integer) As Integer
            ' Both identifiers are Integers, so swapping codiceOrdine and codiceArticolo in this
            ' array would compile and silently target other records.
            Dim results() As Object = Me.Invoke("DeleteDettaglioOrdineModuli", New Object() {pw, codiceOrdine, codiceArticolo})
            ' The reply is read from the first result slot; a Nothing slot would yield 0.
            Return CType(results(0),Integer)
        End Function

        ''' <summary>
        ''' Forwards Nothing as the user state.
        ''' </summary>
        Public Overloads Sub DeleteDettaglioOrdineModuliAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal codiceArticolo As Integer)
            Me.DeleteDettaglioOrdineModuliAsync(pw, codiceOrdine, codiceArticolo, Nothing)
        End Sub

        ''' <summary>
        ''' Starts the delete without blocking. The caller learns the Integer outcome only from
        ''' DeleteDettaglioOrdineModuliCompleted.
        ''' </summary>
        Public Overloads Sub DeleteDettaglioOrdineModuliAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal codiceArticolo As Integer, ByVal userState As Object)
            ' The callback is created lazily and stored for reuse.
            If (Me.DeleteDettaglioOrdineModuliOperationCompleted Is Nothing) Then
                Me.DeleteDettaglioOrdineModuliOperationCompleted = AddressOf Me.OnDeleteDettaglioOrdineModuliOperationCompleted
            End If
            Me.InvokeAsync("DeleteDettaglioOrdineModuli", New Object() {pw, codiceOrdine, codiceArticolo}, Me.DeleteDettaglioOrdineModuliOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Dropped silently when no handler is attached, so an asynchronous delete can finish with
        ''' no code observing its outcome.
        ''' </summary>
        Private Sub OnDeleteDettaglioOrdineModuliOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteDettaglioOrdineModuliCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteDettaglioOrdineModuliCompleted(Me, New DeleteDettaglioOrdineModuliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Its name and action differ from DeleteDettaglioOrdineModuli by a single letter, and its
        ''' third argument is codiceModulo rather than codiceArticolo. Calling the wrong one
        ''' compiles without complaint because the signatures match.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteDettaglioOrdineModulo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteDettaglioOrdineModulo(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal codiceModulo As Integer) As Integer
            ' The name string must end in Modulo to reach this operation's metadata.
            Dim results() As Object = Me.Invoke("DeleteDettaglioOrdineModulo", New Object() {pw, codiceOrdine, codiceModulo})
            Return CType(results(0),Integer)
        End Function

        ''' <summary>
        ''' Forwards Nothing as the user state.
        ''' </summary>
        Public Overloads Sub DeleteDettaglioOrdineModuloAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal codiceModulo As Integer)
            Me.DeleteDettaglioOrdineModuloAsync(pw, codiceOrdine, codiceModulo, Nothing)
        End Sub

        ''' <summary>
        ''' Asynchronous form that keeps its own callback field, separate from the plural Moduli
        ''' variant.
        ''' </summary>
        Public Overloads Sub DeleteDettaglioOrdineModuloAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal codiceModulo As Integer, ByVal userState As Object)
            ' The delegate is created only once and then reused.
            If (Me.DeleteDettaglioOrdineModuloOperationCompleted Is Nothing) Then
                Me.DeleteDettaglioOrdineModuloOperationCompleted = AddressOf Me.OnDeleteDettaglioOrdineModuloOperationCompleted
            End If
            Me.InvokeAsync("DeleteDettaglioOrdineModulo", New Object() {pw, codiceOrdine, codiceModulo}, Me.DeleteDettaglioOrdineModuloOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raises DeleteDettaglioOrdineModuloCompleted with the Integer reply carried in the
        ''' results.
        ''' </summary>
        Private Sub OnDeleteDettaglioOrdineModuloOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteDettaglioOrdineModuloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteDettaglioOrdineModuloCompleted(Me, New DeleteDettaglioOrdineModuloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns a Boolean. Its argument order is articoloID, clienteID, ordineID, unlike the
        ''' order-first layout of most other operations here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsArticoloOrdinabile", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsArticoloOrdinabile(ByVal pw As String, ByVal articoloID As Integer, ByVal clienteID As Integer, ByVal ordineID As Integer) As Boolean
            ' The four Integers are matched by position, so this order must stay aligned with the
            ' signature.
            Dim results() As Object = Me.Invoke("IsArticoloOrdinabile", New Object() {pw, articoloID, clienteID, ordineID})
            ' A Nothing first result converts to False under CType.
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' Forwards Nothing as the user state.
        ''' </summary>
        Public Overloads Sub IsArticoloOrdinabileAsync(ByVal pw As String, ByVal articoloID As Integer, ByVal clienteID As Integer, ByVal ordineID As Integer)
            Me.IsArticoloOrdinabileAsync(pw, articoloID, clienteID, ordineID, Nothing)
        End Sub

        ''' <summary>
        ''' Asynchronous form; the Boolean answer arrives through IsArticoloOrdinabileCompleted.
        ''' </summary>
        Public Overloads Sub IsArticoloOrdinabileAsync(ByVal pw As String, ByVal articoloID As Integer, ByVal clienteID As Integer, ByVal ordineID As Integer, ByVal userState As Object)
            If (Me.IsArticoloOrdinabileOperationCompleted Is Nothing) Then
                Me.IsArticoloOrdinabileOperationCompleted = AddressOf Me.OnIsArticoloOrdinabileOperationCompleted
            End If
            ' The array order must match the blocking form exactly.
            Me.InvokeAsync("IsArticoloOrdinabile", New Object() {pw, articoloID, clienteID, ordineID}, Me.IsArticoloOrdinabileOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Builds the typed args only when a listener exists.
        ''' </summary>
        Private Sub OnIsArticoloOrdinabileOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsArticoloOrdinabileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsArticoloOrdinabileCompleted(Me, New IsArticoloOrdinabileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Takes the same argument list as AddArticoloOrdine without aggiornabile, six values in
        ''' all. prezzo is Decimal and sconto is Double, as in AddArticoloOrdine.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateArticoloOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateArticoloOrdine(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer, ByVal prezzo As Decimal, ByVal sconto As Double) As Integer
            ' Six positional values; the count must equal the signature's.
            Dim results() As Object = Me.Invoke("UpdateArticoloOrdine", New Object() {pw, idOrdine, idArticolo, quantità, prezzo, sconto})
            Return CType(results(0),Integer)
        End Function

        ''' <summary>
        ''' Forwards Nothing as the user state to the seven-parameter overload.
        ''' </summary>
        Public Overloads Sub UpdateArticoloOrdineAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer, ByVal prezzo As Decimal, ByVal sconto As Double)
            Me.UpdateArticoloOrdineAsync(pw, idOrdine, idArticolo, quantità, prezzo, sconto, Nothing)
        End Sub

        ''' <summary>
        ''' Asynchronous update; the Integer reply comes through UpdateArticoloOrdineCompleted.
        ''' </summary>
        Public Overloads Sub UpdateArticoloOrdineAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer, ByVal prezzo As Decimal, ByVal sconto As Double, ByVal userState As Object)
            ' The callback is created once and reused.
            If (Me.UpdateArticoloOrdineOperationCompleted Is Nothing) Then
                Me.UpdateArticoloOrdineOperationCompleted = AddressOf Me.OnUpdateArticoloOrdineOperationCompleted
            End If
            Me.InvokeAsync("UpdateArticoloOrdine", New Object() {pw, idOrdine, idArticolo, quantità, prezzo, sconto}, Me.UpdateArticoloOrdineOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Unpacks the outcome into UpdateArticoloOrdineCompletedEventArgs.
        ''' </summary>
        Private Sub OnUpdateArticoloOrdineOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateArticoloOrdineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateArticoloOrdineCompleted(Me, New UpdateArticoloOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Four-argument variant that sends only the quantity change, with no price or discount
        ''' elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateArticoloOrdine2", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateArticoloOrdine2(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer) As Integer
            ' Must name UpdateArticoloOrdine2 exactly; dropping the 2 would reach the six-argument
            ' operation with too few values.
            Dim results() As Object = Me.Invoke("UpdateArticoloOrdine2", New Object() {pw, idOrdine, idArticolo, quantità})
            Return CType(results(0),Integer)
        End Function

        ''' <summary>
        ''' Forwards Nothing as the user state.
        ''' </summary>
        Public Overloads Sub UpdateArticoloOrdine2Async(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer)
            Me.UpdateArticoloOrdine2Async(pw, idOrdine, idArticolo, quantità, Nothing)
        End Sub

        ''' <summary>
        ''' Asynchronous form with its own callback field.
        ''' </summary>
        Public Overloads Sub UpdateArticoloOrdine2Async(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer, ByVal userState As Object)
            If (Me.UpdateArticoloOrdine2OperationCompleted Is Nothing) Then
                Me.UpdateArticoloOrdine2OperationCompleted = AddressOf Me.OnUpdateArticoloOrdine2OperationCompleted
            End If
            Me.InvokeAsync("UpdateArticoloOrdine2", New Object() {pw, idOrdine, idArticolo, quantità}, Me.UpdateArticoloOrdine2OperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raises UpdateArticoloOrdine2Completed only when a handler is attached.
        ''' </summary>
        Private Sub OnUpdateArticoloOrdine2OperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateArticoloOrdine2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateArticoloOrdine2Completed(Me, New UpdateArticoloOrdine2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns a Boolean for an order and article pair. A Nothing reply reads as False through
        ''' CType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsArticoloPresente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsArticoloPresente(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer) As Boolean
            ' Three positional values: the password, idOrdine and idArticolo.
            Dim results() As Object = Me.Invoke("IsArticoloPresente", New Object() {pw, idOrdine, idArticolo})
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' Forwards Nothing as the user state.
        ''' </summary>
        Public Overloads Sub IsArticoloPresenteAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer)
            Me.IsArticoloPresenteAsync(pw, idOrdine, idArticolo, Nothing)
        End Sub

        ''' <summary>
        ''' Asynchronous presence check; the answer arrives through IsArticoloPresenteCompleted.
        ''' </summary>
        Public Overloads Sub IsArticoloPresenteAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal userState As Object)
            If (Me.IsArticoloPresenteOperationCompleted Is Nothing) Then
                Me.IsArticoloPresenteOperationCompleted = AddressOf Me.OnIsArticoloPresenteOperationCompleted
            End If
            Me.InvokeAsync("IsArticoloPresente", New Object() {pw, idOrdine, idArticolo}, Me.IsArticoloPresenteOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Builds IsArticoloPresenteCompletedEventArgs from the base outcome.
        ''' </summary>
        Private Sub OnIsArticoloPresenteOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsArticoloPresenteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsArticoloPresenteCompleted(Me, New IsArticoloPresenteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The accented letter appears in the action, the method name and the Invoke string. All
        ''' three must use exactly the same characters, because the lookup is by exact name, and a
        ''' differently encoded à breaks the call at runtime.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/QuantitàOrdinata", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function QuantitàOrdinata(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer) As Integer
            ' The Integer quantity is read from the first result slot; a Nothing slot would read
            ' as 0.
            Dim results() As Object = Me.Invoke("QuantitàOrdinata", New Object() {pw, idOrdine, idArticolo})
            Return CType(results(0),Integer)
        End Function

        ''' <summary>
        ''' Forwards Nothing as the user state.
        ''' </summary>
        Public Overloads Sub QuantitàOrdinataAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer)
            Me.QuantitàOrdinataAsync(pw, idOrdine, idArticolo, Nothing)
        End Sub

        ''' <summary>
        ''' Asynchronous form; the stored callback and the event share the same accented prefix.
        ''' </summary>
        Public Overloads Sub QuantitàOrdinataAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal idArticolo As Integer, ByVal userState As Object)
            If (Me.QuantitàOrdinataOperationCompleted Is Nothing) Then
                Me.QuantitàOrdinataOperationCompleted = AddressOf Me.OnQuantitàOrdinataOperationCompleted
            End If
            Me.InvokeAsync("QuantitàOrdinata", New Object() {pw, idOrdine, idArticolo}, Me.QuantitàOrdinataOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Raises QuantitàOrdinataCompleted when a handler exists.
        ''' </summary>
        Private Sub OnQuantitàOrdinataOperationCompleted(ByVal arg As Object)
            If (Not (Me.QuantitàOrdinataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent QuantitàOrdinataCompleted(Me, New QuantitàOrdinataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Two-argument operation that returns a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AggiornaOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AggiornaOrdine(ByVal pw As String, ByVal ordineID As Integer) As Boolean
            ' Sends only the password and ordineID.
            Dim results() As Object = Me.Invoke("AggiornaOrdine", New Object() {pw, ordineID})
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' Forwards Nothing as the user state.
        ''' </summary>
        Public Overloads Sub AggiornaOrdineAsync(ByVal pw As String, ByVal ordineID As Integer)
            Me.AggiornaOrdineAsync(pw, ordineID, Nothing)
        End Sub

        ''' <summary>
        ''' Asynchronous form; the Boolean arrives through AggiornaOrdineCompleted.
        ''' </summary>
        Public Overloads Sub AggiornaOrdineAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
            If (Me.AggiornaOrdineOperationCompleted Is Nothing) Then
                Me.AggiornaOrdineOperationCompleted = AddressOf Me.OnAggiornaOrdineOperationCompleted
            End If
            Me.InvokeAsync("AggiornaOrdine", New Object() {pw, ordineID}, Me.AggiornaOrdineOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Skips building the args when nobody listens.
        ''' </summary>
        Private Sub OnAggiornaOrdineOperationCompleted(ByVal arg As Object)
            If (Not (Me.AggiornaOrdineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AggiornaOrdineCompleted(Me, New AggiornaOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' importoSconto is Decimal here, whereas the per-line sconto elsewhere is Double, so this
        ''' amount is serialized as an XML decimal.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ImpostaScontoArticoliMultipli", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ImpostaScontoArticoliMultipli(ByVal pw As String, ByVal ordineID As Integer, ByVal importoSconto As Decimal) As Boolean
            ' Three positional values: the password, ordineID and importoSconto.
            Dim results() As Object = Me.Invoke("ImpostaScontoArticoliMultipli", New Object() {pw, ordineID, importoSconto})
            Return CType(results(0),Boolean)
        End Function

        ''' <summary>
        ''' Forwards Nothing as the user state.
        ''' </summary>
        Public Overloads Sub ImpostaScontoArticoliMultipliAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal importoSconto As Decimal)
            Me.ImpostaScontoArticoliMultipliAsync(pw, ordineID, importoSconto, Nothing)
        End Sub

        ''' <summary>
        ''' Asynchronous form with its own lazily created callback.
        ''' </summary>
        Public Overloads Sub ImpostaScontoArticoliMultipliAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal importoSconto As Decimal, ByVal userState As Object)
            If (Me.ImpostaScontoArticoliMultipliOperationCompleted Is Nothing) Then
                Me.ImpostaScontoArticoliMultipliOperationCompleted = AddressOf Me.OnImpostaScontoArticoliMultipliOperationCompleted
            End If
            Me.InvokeAsync("ImpostaScontoArticoliMultipli", New Object() {pw, ordineID, importoSconto}, Me.ImpostaScontoArticoliMultipliOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Delivers the Boolean outcome inside ImpostaScontoArticoliMultipliCompletedEventArgs.
        ''' </summary>
        Private Sub OnImpostaScontoArticoliMultipliOperationCompleted(ByVal arg As Object)
            If (Not (Me.ImpostaScontoArticoliMultipliCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ImpostaScontoArticoliMultipliCompleted(Me, New ImpostaScontoArticoliMultipliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Removes one order line identified by ordineID and articoloID. The reply is an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteArticoloOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteArticoloOrdine(ByVal pw As String, ByVal ordineID As Integer, ByVal articoloID As Integer) As Integer
            ' The order id comes before the article id, matching the signature.
            Dim results() As Object = Me.Invoke("DeleteArticoloOrdine", New Object() {pw, ordineID, articoloID})
            Return CType(results(0),Integer)
        End Function

        ''' <summary>
        ''' Forwards Nothing as the user state.
        ''' </summary>
        Public Overloads Sub DeleteArticoloOrdineAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal articoloID As Integer)
            Me.DeleteArticoloOrdineAsync(pw, ordineID, articoloID, Nothing)
        End Sub

        ''' <summary>
        ''' Asynchronous delete; the outcome comes through DeleteArticoloOrdineCompleted.
        ''' </summary>
        Public Overloads Sub DeleteArticoloOrdineAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal articoloID As Integer, ByVal userState As Object)
            If (Me.DeleteArticoloOrdineOperationCompleted Is Nothing) Then
                Me.DeleteArticoloOrdineOperationCompleted = AddressOf Me.OnDeleteArticoloOrdineOperationCompleted
            End If
            Me.InvokeAsync("DeleteArticoloOrdine", New Object() {pw, ordineID, articoloID}, Me.DeleteArticoloOrdineOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Dropped silently if no handler is attached.
        ''' </summary>
        Private Sub OnDeleteArticoloOrdineOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteArticoloOrdineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteArticoloOrdineCompleted(Me, New DeleteArticoloOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Two-argument operation that returns an Integer for the whole order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteAllArticoliOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteAllArticoliOrdine(ByVal pw As String, ByVal ordineID As Integer) As Integer
            ' Only the password and ordineID are sent.
            Dim results() As Object = Me.Invoke("DeleteAllArticoliOrdine", New Object() {pw, ordineID})
            Return CType(results(0),Integer)
        End Function

        ''' <summary>
        ''' Forwards Nothing as the user state to the overload that takes one, which sets up the
        ''' callback in the same way as the others.
        ''' </summary>
        Public Overloads Sub DeleteAllArticoliOrdineAsync(ByVal pw As String, ByVal ordineID As Integer)
            Me.DeleteAllArticoliOrdineAsync(pw, ordineID, Nothing)
        End Sub

    End Class

End Namespace
