' Client proxy that calls a remote SOAP service over HTTP. Each operation appears as a blocking
' function plus two Async subs, a completion handler and an event. Blocking calls go through the
' inherited Invoke, which serializes the argument array as a document/literal wrapped request and
' returns the response values; element 0 is converted to the declared return type. Async calls go
' through InvokeAsync with a callback delegate that is created on first use and kept in a
' per-operation field. When the call finishes, the handler turns the base-class result into the
' operation's Completed event with Results, Error, Cancelled and UserState. Every operation shown
' sends pw as its first argument.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace info.dormeto.www
    
    Partial Public Class DormeToService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Starts AddOtp without caller state by passing userState Nothing to the full overload.
        ''' The result therefore reaches code only through the AddOtpCompleted event, and handlers
        ''' cannot tell concurrent AddOtp calls apart by state.
        ''' </summary>
        Public Overloads Sub AddOtpAsync(ByVal pw As String, ByVal ric As Boolean, ByVal otp() As String)
            Me.AddOtpAsync(pw, ric, otp, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking AddOtp. The array order pw, ric, otp must match the parameter order the
        ''' service operation declares, because the base class maps array entries to parameters by
        ''' position, not by name.
        ''' </summary>
        Public Overloads Sub AddOtpAsync(ByVal pw As String, ByVal ric As Boolean, ByVal otp() As String, ByVal userState As Object)
            ' The callback delegate is built once and cached in AddOtpOperationCompleted. Later
            ' calls reuse it, so every pending AddOtp call funnels into the same handler and is
            ' told apart only by userState.
            If (Me.AddOtpOperationCompleted Is Nothing) Then
                Me.AddOtpOperationCompleted = AddressOf Me.OnAddOtpOperationCompleted
            End If
            ' InvokeAsync returns at once. The base class captures the current synchronization
            ' context here and posts the callback through it, so in a UI application the handler
            ' runs on the thread that started the call. The base class keys pending calls by
            ' userState, which CancelAsync can use to cancel one of them.
            Me.InvokeAsync("AddOtp", New Object() {pw, ric, otp}, Me.AddOtpOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class passes its completion data typed as Object. The cast below assumes it is
        ''' InvokeCompletedEventArgs and throws InvalidCastException if it is not.
        ''' </summary>
        Private Sub OnAddOtpOperationCompleted(ByVal arg As Object)
            ' AddOtpCompletedEvent is the hidden delegate field Visual Basic creates for the
            ' AddOtpCompleted event. Testing it first skips building event arguments when no
            ' handler is attached.
            If (Not (Me.AddOtpCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Unlike the other operations, AddOtp reports through plain
                ' AsyncCompletedEventArgs, which carries no Results. A handler can learn only
                ' whether the call failed, was cancelled, or which userState it had, never a
                ' returned value.
                RaiseEvent AddOtpCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking AddPromo. The attribute supplies the SOAPAction header and the request and
        ''' response wrapper namespaces. With Literal use and Wrapped style, the five parameters are
        ''' written as child elements of a single AddPromo element, named after the parameters and
        ''' in their order. The string passed to Invoke must equal this function's name, because the
        ''' base class looks up this attribute and the parameter list by that name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddPromo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddPromo(ByVal pw As String, ByVal codicePromo As String, ByVal tipoPerc As Boolean, ByVal valore As Double, ByVal dataScadenza As Date) As Integer
            ' Invoke sends the request on the calling thread and blocks until the response arrives
            ' or the request times out. Transport errors and SOAP faults surface here as
            ' exceptions, SoapException for a fault, so the return line never runs on failure.
            Dim results() As Object = Me.Invoke("AddPromo", New Object() {pw, codicePromo, tipoPerc, valore, dataScadenza})
            ' results holds the operation's return value at index 0, followed by any out values.
            ' If that element is Nothing, CType yields 0 under Visual Basic conversion rules, so a
            ' missing value looks like a real 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Same operation with userState Nothing; completion is reported only through
        ''' AddPromoCompleted.
        ''' </summary>
        Public Overloads Sub AddPromoAsync(ByVal pw As String, ByVal codicePromo As String, ByVal tipoPerc As Boolean, ByVal valore As Double, ByVal dataScadenza As Date)
            Me.AddPromoAsync(pw, codicePromo, tipoPerc, valore, dataScadenza, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking AddPromo. The argument array mirrors the blocking function's five
        ''' parameters in the same order, so a parameter added to one must be added at the same
        ''' position in the other.
        ''' </summary>
        Public Overloads Sub AddPromoAsync(ByVal pw As String, ByVal codicePromo As String, ByVal tipoPerc As Boolean, ByVal valore As Double, ByVal dataScadenza As Date, ByVal userState As Object)
            ' Lazily binds the shared completion callback, as for every operation in this class,
            ' so the field is non-Nothing after the first call.
            If (Me.AddPromoOperationCompleted Is Nothing) Then
                Me.AddPromoOperationCompleted = AddressOf Me.OnAddPromoOperationCompleted
            End If
            ' Date values such as dataScadenza are written as xs:dateTime. The DateTime Kind
            ' decides whether an offset is included, so the same clock time can reach the service
            ' in different forms.
            Me.InvokeAsync("AddPromo", New Object() {pw, codicePromo, tipoPerc, valore, dataScadenza}, Me.AddPromoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per finished AddPromo call, on the context captured when that call was
        ''' started.
        ''' </summary>
        Private Sub OnAddPromoOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddPromoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array is handed to AddPromoCompletedEventArgs unopened. Handlers
                ' should check Error and Cancelled before reading any result, since a failed call
                ' carries an exception instead of a value.
                RaiseEvent AddPromoCompleted(Me, New AddPromoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking UpdatePromo with four wrapped parameters. codicePromo and nuovoCodicePromo are
        ''' both strings, so swapping them at a call site compiles cleanly and sends them in the
        ''' wrong elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdatePromo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdatePromo(ByVal pw As String, ByVal codicePromo As String, ByVal nuovoCodicePromo As String, ByVal dataScadenza As Date) As Integer
            ' Argument order here must stay identical to the function signature and to the async
            ' version below, because the base class pairs values with parameters by position.
            Dim results() As Object = Me.Invoke("UpdatePromo", New Object() {pw, codicePromo, nuovoCodicePromo, dataScadenza})
            ' The Integer is taken from element 0 of the response; a Nothing value converts to 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' userState is Nothing, so results of overlapping UpdatePromo calls cannot be matched to
        ''' their requests.
        ''' </summary>
        Public Overloads Sub UpdatePromoAsync(ByVal pw As String, ByVal codicePromo As String, ByVal nuovoCodicePromo As String, ByVal dataScadenza As Date)
            Me.UpdatePromoAsync(pw, codicePromo, nuovoCodicePromo, dataScadenza, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking UpdatePromo; it shares one completion delegate across all calls.
        ''' </summary>
        Public Overloads Sub UpdatePromoAsync(ByVal pw As String, ByVal codicePromo As String, ByVal nuovoCodicePromo As String, ByVal dataScadenza As Date, ByVal userState As Object)
            ' Reuses the cached delegate after the first call instead of allocating a new one each
            ' time.
            If (Me.UpdatePromoOperationCompleted Is Nothing) Then
                Me.UpdatePromoOperationCompleted = AddressOf Me.OnUpdatePromoOperationCompleted
            End If
            ' Returns before any network traffic completes; failures arrive later in the event's
            ' Error property rather than as an exception here.
            Me.InvokeAsync("UpdatePromo", New Object() {pw, codicePromo, nuovoCodicePromo, dataScadenza}, Me.UpdatePromoOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdatePromoOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the result is silently dropped, including any error.
            If (Not (Me.UpdatePromoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded in that order, the order
                ' the event-argument constructor takes.
                RaiseEvent UpdatePromoCompleted(Me, New UpdatePromoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking DeletePromo, identified by pw and codicePromo only.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeletePromo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeletePromo(ByVal pw As String, ByVal codicePromo As String) As Integer
            ' A fault from the service, for example on an unknown code, surfaces as an exception
            ' from this call rather than as a return value.
            Dim results() As Object = Me.Invoke("DeletePromo", New Object() {pw, codicePromo})
            ' The Integer status or count comes from the first response value; Nothing becomes 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Passes userState Nothing to the full overload.
        ''' </summary>
        Public Overloads Sub DeletePromoAsync(ByVal pw As String, ByVal codicePromo As String)
            Me.DeletePromoAsync(pw, codicePromo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking DeletePromo; its two arguments are sent in the same order as the blocking
        ''' call.
        ''' </summary>
        Public Overloads Sub DeletePromoAsync(ByVal pw As String, ByVal codicePromo As String, ByVal userState As Object)
            ' First use binds OnDeletePromoOperationCompleted; later calls skip this branch.
            If (Me.DeletePromoOperationCompleted Is Nothing) Then
                Me.DeletePromoOperationCompleted = AddressOf Me.OnDeletePromoOperationCompleted
            End If
            ' The completion delegate and userState travel with the call, and the base class
            ' invokes the delegate when the response or an error arrives.
            Me.InvokeAsync("DeletePromo", New Object() {pw, codicePromo}, Me.DeletePromoOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeletePromoOperationCompleted(ByVal arg As Object)
            ' Checks the event's backing field so that no argument object is built when nothing
            ' listens.
            If (Not (Me.DeletePromoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw results for handlers of DeletePromoCompleted.
                RaiseEvent DeletePromoCompleted(Me, New DeletePromoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking GetDettaglioCarrello, which returns a DataTable deserialized from the response,
        ''' schema and rows together.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDettaglioCarrello", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDettaglioCarrello(ByVal pw As String, ByVal idCarrello As Integer) As System.Data.DataTable
            ' The two arguments, pw and idCarrello, are sent as wrapped elements in that order.
            Dim results() As Object = Me.Invoke("GetDettaglioCarrello", New Object() {pw, idCarrello})
            ' CType to DataTable passes Nothing through unchanged rather than producing an empty
            ' table, so callers must test for Nothing before reading Rows.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Convenience overload with no userState.
        ''' </summary>
        Public Overloads Sub GetDettaglioCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer)
            Me.GetDettaglioCarrelloAsync(pw, idCarrello, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking GetDettaglioCarrello; the resulting DataTable is delivered through the
        ''' completed event's results.
        ''' </summary>
        Public Overloads Sub GetDettaglioCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer, ByVal userState As Object)
            ' The delegate is cached per operation, so this handler is separate from the one for
            ' GetDettaglioModuliCarrello.
            If (Me.GetDettaglioCarrelloOperationCompleted Is Nothing) Then
                Me.GetDettaglioCarrelloOperationCompleted = AddressOf Me.OnGetDettaglioCarrelloOperationCompleted
            End If
            ' The operation name string must match the blocking function's name so the base class
            ' can find its serialization metadata.
            Me.InvokeAsync("GetDettaglioCarrello", New Object() {pw, idCarrello}, Me.GetDettaglioCarrelloOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDettaglioCarrelloOperationCompleted(ByVal arg As Object)
            ' The handler does nothing when no subscriber is attached.
            If (Not (Me.GetDettaglioCarrelloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The table, or Nothing, travels inside invokeArgs.Results to the event arguments.
                RaiseEvent GetDettaglioCarrelloCompleted(Me, New GetDettaglioCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking GetDettaglioModuliCarrello. It takes the same parameters as
        ''' GetDettaglioCarrello but names a different SOAP action and wrapper element, so the two
        ''' are not interchangeable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDettaglioModuliCarrello", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDettaglioModuliCarrello(ByVal pw As String, ByVal idCarrello As Integer) As System.Data.DataTable
            ' Sends pw and idCarrello positionally.
            Dim results() As Object = Me.Invoke("GetDettaglioModuliCarrello", New Object() {pw, idCarrello})
            ' Returns Nothing unchanged when the service sends no table.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' userState defaults to Nothing.
        ''' </summary>
        Public Overloads Sub GetDettaglioModuliCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer)
            Me.GetDettaglioModuliCarrelloAsync(pw, idCarrello, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking GetDettaglioModuliCarrello, following the same lazy delegate and
        ''' InvokeAsync pattern as the others.
        ''' </summary>
        Public Overloads Sub GetDettaglioModuliCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer, ByVal userState As Object)
            ' The cached callback makes repeated calls cheap and routes all of them to one
            ' handler.
            If (Me.GetDettaglioModuliCarrelloOperationCompleted Is Nothing) Then
                Me.GetDettaglioModuliCarrelloOperationCompleted = AddressOf Me.OnGetDettaglioModuliCarrelloOperationCompleted
            End If
            ' Passes the caller's userState through unchanged, and it is returned in the event
            ' arguments.
            Me.InvokeAsync("GetDettaglioModuliCarrello", New Object() {pw, idCarrello}, Me.GetDettaglioModuliCarrelloOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDettaglioModuliCarrelloOperationCompleted(ByVal arg As Object)
            ' Skips work when GetDettaglioModuliCarrelloCompleted has no handlers.
            If (Not (Me.GetDettaglioModuliCarrelloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards results and status to the typed event arguments.
                RaiseEvent GetDettaglioModuliCarrelloCompleted(Me, New GetDettaglioModuliCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking CreaCarrello, which sends only pw and returns an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CreaCarrello", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreaCarrello(ByVal pw As String) As Integer
            ' The single-element array still has to match the operation's one-parameter signature
            ' exactly.
            Dim results() As Object = Me.Invoke("CreaCarrello", New Object() {pw})
            ' A Nothing return element becomes 0 after CType.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Passes userState Nothing.
        ''' </summary>
        Public Overloads Sub CreaCarrelloAsync(ByVal pw As String)
            Me.CreaCarrelloAsync(pw, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking CreaCarrello. Starting several without distinct userState values leaves
        ''' handlers unable to tell which result belongs to which request.
        ''' </summary>
        Public Overloads Sub CreaCarrelloAsync(ByVal pw As String, ByVal userState As Object)
            ' Binds the completion handler only once.
            If (Me.CreaCarrelloOperationCompleted Is Nothing) Then
                Me.CreaCarrelloOperationCompleted = AddressOf Me.OnCreaCarrelloOperationCompleted
            End If
            ' Queues the call and returns immediately.
            Me.InvokeAsync("CreaCarrello", New Object() {pw}, Me.CreaCarrelloOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreaCarrelloOperationCompleted(ByVal arg As Object)
            ' Nothing is raised when there is no subscriber.
            If (Not (Me.CreaCarrelloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the Integer via CreaCarrelloCompletedEventArgs built from
                ' Results.
                RaiseEvent CreaCarrelloCompleted(Me, New CreaCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking AddArticoloCarrello. In wrapped literal style the element names come from the
        ''' parameter names, so the request carries an element literally named quantità, accented
        ''' letter included, and the service must expect that exact name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddArticoloCarrello", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddArticoloCarrello(ByVal pw As String, ByVal idCarrello As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer) As Integer
            ' The four values are sent in the order pw, idCarrello, idArticolo, quantità.
            ' idCarrello and idArticolo are both Integer, so swapping them compiles but sends the
            ' wrong ids.
            Dim results() As Object = Me.Invoke("AddArticoloCarrello", New Object() {pw, idCarrello, idArticolo, quantità})
            ' Returns the service's Integer, or 0 if the element is Nothing.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards to the full overload with userState Nothing.
        ''' </summary>
        Public Overloads Sub AddArticoloCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer)
            Me.AddArticoloCarrelloAsync(pw, idCarrello, idArticolo, quantità, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking AddArticoloCarrello with the same parameter order as the blocking call.
        ''' </summary>
        Public Overloads Sub AddArticoloCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer, ByVal idArticolo As Integer, ByVal quantità As Integer, ByVal userState As Object)
            ' Creates the callback delegate only on the first async call of this operation.
            If (Me.AddArticoloCarrelloOperationCompleted Is Nothing) Then
                Me.AddArticoloCarrelloOperationCompleted = AddressOf Me.OnAddArticoloCarrelloOperationCompleted
            End If
            ' Errors are not thrown here; they arrive later in the event's Error property.
            Me.InvokeAsync("AddArticoloCarrello", New Object() {pw, idCarrello, idArticolo, quantità}, Me.AddArticoloCarrelloOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddArticoloCarrelloOperationCompleted(ByVal arg As Object)
            ' Checks for subscribers first.
            If (Not (Me.AddArticoloCarrelloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds typed arguments from the raw completion data.
                RaiseEvent AddArticoloCarrelloCompleted(Me, New AddArticoloCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking AddArticoloModuloCarrello, which sends pw, idCarrello and idModulo.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddArticoloModuloCarrello", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddArticoloModuloCarrello(ByVal pw As String, ByVal idCarrello As Integer, ByVal idModulo As Integer) As Integer
            ' Positional argument array matching the signature above.
            Dim results() As Object = Me.Invoke("AddArticoloModuloCarrello", New Object() {pw, idCarrello, idModulo})
            ' Converts the first response value to Integer.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Passes userState Nothing.
        ''' </summary>
        Public Overloads Sub AddArticoloModuloCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer, ByVal idModulo As Integer)
            Me.AddArticoloModuloCarrelloAsync(pw, idCarrello, idModulo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking AddArticoloModuloCarrello.
        ''' </summary>
        Public Overloads Sub AddArticoloModuloCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer, ByVal idModulo As Integer, ByVal userState As Object)
            ' Caches OnAddArticoloModuloCarrelloOperationCompleted in its field on first use.
            If (Me.AddArticoloModuloCarrelloOperationCompleted Is Nothing) Then
                Me.AddArticoloModuloCarrelloOperationCompleted = AddressOf Me.OnAddArticoloModuloCarrelloOperationCompleted
            End If
            ' Starts the request; the base class later invokes the cached delegate.
            Me.InvokeAsync("AddArticoloModuloCarrello", New Object() {pw, idCarrello, idModulo}, Me.AddArticoloModuloCarrelloOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddArticoloModuloCarrelloOperationCompleted(ByVal arg As Object)
            ' Does nothing when no handler is attached.
            If (Not (Me.AddArticoloModuloCarrelloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes Results, Error, Cancelled and UserState on to handlers.
                RaiseEvent AddArticoloModuloCarrelloCompleted(Me, New AddArticoloModuloCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking DeleteArticoloCarrello, which identifies the row by both idCarrello and
        ''' idArticolo.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteArticoloCarrello", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteArticoloCarrello(ByVal pw As String, ByVal idCarrello As Integer, ByVal idArticolo As Integer) As Integer
            ' The order of idCarrello and idArticolo must match the operation's declared
            ' parameters.
            Dim results() As Object = Me.Invoke("DeleteArticoloCarrello", New Object() {pw, idCarrello, idArticolo})
            ' Nothing in element 0 becomes 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' userState Nothing overload.
        ''' </summary>
        Public Overloads Sub DeleteArticoloCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer, ByVal idArticolo As Integer)
            Me.DeleteArticoloCarrelloAsync(pw, idCarrello, idArticolo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking DeleteArticoloCarrello.
        ''' </summary>
        Public Overloads Sub DeleteArticoloCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer, ByVal idArticolo As Integer, ByVal userState As Object)
            ' Lazy, one-time binding of the completion handler.
            If (Me.DeleteArticoloCarrelloOperationCompleted Is Nothing) Then
                Me.DeleteArticoloCarrelloOperationCompleted = AddressOf Me.OnDeleteArticoloCarrelloOperationCompleted
            End If
            ' Queues the call with the caller's userState.
            Me.InvokeAsync("DeleteArticoloCarrello", New Object() {pw, idCarrello, idArticolo}, Me.DeleteArticoloCarrelloOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteArticoloCarrelloOperationCompleted(ByVal arg As Object)
            ' Avoids work when DeleteArticoloCarrelloCompleted has no subscribers.
            If (Not (Me.DeleteArticoloCarrelloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the completion data to handlers.
                RaiseEvent DeleteArticoloCarrelloCompleted(Me, New DeleteArticoloCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking DeleteCarrello, which sends pw and idCarrello.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteCarrello", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteCarrello(ByVal pw As String, ByVal idCarrello As Integer) As Integer
            ' A SOAP fault or transport error propagates from Invoke as an exception.
            Dim results() As Object = Me.Invoke("DeleteCarrello", New Object() {pw, idCarrello})
            ' Returns the Integer from the response, or 0 for Nothing.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Passes userState Nothing.
        ''' </summary>
        Public Overloads Sub DeleteCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer)
            Me.DeleteCarrelloAsync(pw, idCarrello, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking DeleteCarrello.
        ''' </summary>
        Public Overloads Sub DeleteCarrelloAsync(ByVal pw As String, ByVal idCarrello As Integer, ByVal userState As Object)
            ' The delegate field is filled on the first call and reused afterward.
            If (Me.DeleteCarrelloOperationCompleted Is Nothing) Then
                Me.DeleteCarrelloOperationCompleted = AddressOf Me.OnDeleteCarrelloOperationCompleted
            End If
            ' Returns immediately; the outcome arrives through DeleteCarrelloCompleted.
            Me.InvokeAsync("DeleteCarrello", New Object() {pw, idCarrello}, Me.DeleteCarrelloOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteCarrelloOperationCompleted(ByVal arg As Object)
            ' Raises the event only when a handler exists.
            If (Not (Me.DeleteCarrelloCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the raw results in DeleteCarrelloCompletedEventArgs.
                RaiseEvent DeleteCarrelloCompleted(Me, New DeleteCarrelloCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking GetDocumenti, keyed by an Integer codiceCliente, which returns a DataTable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDocumenti", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDocumenti(ByVal pw As String, ByVal codiceCliente As Integer) As System.Data.DataTable
            ' Sends pw and codiceCliente as wrapped elements.
            Dim results() As Object = Me.Invoke("GetDocumenti", New Object() {pw, codiceCliente})
            ' The table may be Nothing, and callers must check before use.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' userState Nothing overload.
        ''' </summary>
        Public Overloads Sub GetDocumentiAsync(ByVal pw As String, ByVal codiceCliente As Integer)
            Me.GetDocumentiAsync(pw, codiceCliente, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking GetDocumenti.
        ''' </summary>
        Public Overloads Sub GetDocumentiAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal userState As Object)
            ' One-time binding of OnGetDocumentiOperationCompleted.
            If (Me.GetDocumentiOperationCompleted Is Nothing) Then
                Me.GetDocumentiOperationCompleted = AddressOf Me.OnGetDocumentiOperationCompleted
            End If
            ' Queues GetDocumenti with the given state.
            Me.InvokeAsync("GetDocumenti", New Object() {pw, codiceCliente}, Me.GetDocumentiOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDocumentiOperationCompleted(ByVal arg As Object)
            ' No subscriber means no event and no argument allocation.
            If (Not (Me.GetDocumentiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The DataTable, or Nothing, is carried in Results.
                RaiseEvent GetDocumentiCompleted(Me, New GetDocumentiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking GetDocumento. It takes an Integer codiceDocumento and returns a DataTable,
        ''' unlike GetDocumentoID, which returns an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDocumento", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDocumento(ByVal pw As String, ByVal codiceDocumento As Integer) As System.Data.DataTable
            ' Sends pw and codiceDocumento.
            Dim results() As Object = Me.Invoke("GetDocumento", New Object() {pw, codiceDocumento})
            ' Nothing is passed through as Nothing.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Forwards with userState Nothing.
        ''' </summary>
        Public Overloads Sub GetDocumentoAsync(ByVal pw As String, ByVal codiceDocumento As Integer)
            Me.GetDocumentoAsync(pw, codiceDocumento, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking GetDocumento.
        ''' </summary>
        Public Overloads Sub GetDocumentoAsync(ByVal pw As String, ByVal codiceDocumento As Integer, ByVal userState As Object)
            ' Lazily caches the handler delegate.
            If (Me.GetDocumentoOperationCompleted Is Nothing) Then
                Me.GetDocumentoOperationCompleted = AddressOf Me.OnGetDocumentoOperationCompleted
            End If
            ' Starts the call and returns immediately.
            Me.InvokeAsync("GetDocumento", New Object() {pw, codiceDocumento}, Me.GetDocumentoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDocumentoOperationCompleted(ByVal arg As Object)
            ' Skips raising when no handler is attached.
            If (Not (Me.GetDocumentoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Typed event arguments built from the completion results.
                RaiseEvent GetDocumentoCompleted(Me, New GetDocumentoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking AddDocumento with six parameters. tipo is serialized by the XML serializer's
        ''' rules for TipoDoc, so its client-side definition must match the service's schema or the
        ''' request cannot be written or read correctly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddDocumento", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddDocumento(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipo As TipoDoc, ByVal nome As String, ByVal descrizione As String, ByVal dataDocumento As Date) As Integer
            ' The six values go in signature order. nome and descrizione are both strings, so
            ' swapping them at a call site compiles but sends each in the wrong element.
            Dim results() As Object = Me.Invoke("AddDocumento", New Object() {pw, codiceCliente, tipo, nome, descrizione, dataDocumento})
            ' The Integer comes from element 0 of the response; Nothing converts to 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' userState Nothing overload.
        ''' </summary>
        Public Overloads Sub AddDocumentoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipo As TipoDoc, ByVal nome As String, ByVal descrizione As String, ByVal dataDocumento As Date)
            Me.AddDocumentoAsync(pw, codiceCliente, tipo, nome, descrizione, dataDocumento, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking AddDocumento with the same six-value order.
        ''' </summary>
        Public Overloads Sub AddDocumentoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipo As TipoDoc, ByVal nome As String, ByVal descrizione As String, ByVal dataDocumento As Date, ByVal userState As Object)
            ' Binds the completion callback on first use only.
            If (Me.AddDocumentoOperationCompleted Is Nothing) Then
                Me.AddDocumentoOperationCompleted = AddressOf Me.OnAddDocumentoOperationCompleted
            End If
            ' dataDocumento is written as xs:dateTime, so its DateTime Kind decides whether an
            ' offset is sent.
            Me.InvokeAsync("AddDocumento", New Object() {pw, codiceCliente, tipo, nome, descrizione, dataDocumento}, Me.AddDocumentoOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddDocumentoOperationCompleted(ByVal arg As Object)
            ' Raises nothing when there is no subscriber.
            If (Not (Me.AddDocumentoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the results to AddDocumentoCompletedEventArgs.
                RaiseEvent AddDocumentoCompleted(Me, New AddDocumentoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking GetElencoDocumenti, filtered by a TipoDoc value, which returns a DataTable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetElencoDocumenti", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetElencoDocumenti(ByVal pw As String, ByVal tipo As TipoDoc) As System.Data.DataTable
            ' Sends pw and tipo.
            Dim results() As Object = Me.Invoke("GetElencoDocumenti", New Object() {pw, tipo})
            ' May return Nothing; callers must check before reading rows.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' userState Nothing overload.
        ''' </summary>
        Public Overloads Sub GetElencoDocumentiAsync(ByVal pw As String, ByVal tipo As TipoDoc)
            Me.GetElencoDocumentiAsync(pw, tipo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking GetElencoDocumenti.
        ''' </summary>
        Public Overloads Sub GetElencoDocumentiAsync(ByVal pw As String, ByVal tipo As TipoDoc, ByVal userState As Object)
            ' Caches the handler delegate on first call.
            If (Me.GetElencoDocumentiOperationCompleted Is Nothing) Then
                Me.GetElencoDocumentiOperationCompleted = AddressOf Me.OnGetElencoDocumentiOperationCompleted
            End If
            ' Queues the call with the caller's state.
            Me.InvokeAsync("GetElencoDocumenti", New Object() {pw, tipo}, Me.GetElencoDocumentiOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetElencoDocumentiOperationCompleted(ByVal arg As Object)
            ' Checks the event's backing field before doing any work.
            If (Not (Me.GetElencoDocumentiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the table, or Nothing, to handlers.
                RaiseEvent GetElencoDocumentiCompleted(Me, New GetElencoDocumentiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking DeleteDocumento, keyed by docID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteDocumento", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteDocumento(ByVal pw As String, ByVal docID As Integer) As Integer
            ' Sends pw and docID positionally.
            Dim results() As Object = Me.Invoke("DeleteDocumento", New Object() {pw, docID})
            ' Returns the service's Integer, or 0 for Nothing.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' userState Nothing overload.
        ''' </summary>
        Public Overloads Sub DeleteDocumentoAsync(ByVal pw As String, ByVal docID As Integer)
            Me.DeleteDocumentoAsync(pw, docID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking DeleteDocumento.
        ''' </summary>
        Public Overloads Sub DeleteDocumentoAsync(ByVal pw As String, ByVal docID As Integer, ByVal userState As Object)
            ' First-call binding of the completion delegate.
            If (Me.DeleteDocumentoOperationCompleted Is Nothing) Then
                Me.DeleteDocumentoOperationCompleted = AddressOf Me.OnDeleteDocumentoOperationCompleted
            End If
            ' Returns at once; success or failure is reported through DeleteDocumentoCompleted.
            Me.InvokeAsync("DeleteDocumento", New Object() {pw, docID}, Me.DeleteDocumentoOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteDocumentoOperationCompleted(ByVal arg As Object)
            ' Raises only when a handler exists.
            If (Not (Me.DeleteDocumentoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps Results, Error, Cancelled and UserState for handlers.
                RaiseEvent DeleteDocumentoCompleted(Me, New DeleteDocumentoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking GetDocumentoID, which sends clienteID, tipo and nome to look up an Integer. The
        ''' lookup key is the combination of all three values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDocumentoID", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDocumentoID(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As TipoDoc, ByVal nome As String) As Integer
            ' The four values are sent in signature order.
            Dim results() As Object = Me.Invoke("GetDocumentoID", New Object() {pw, clienteID, tipo, nome})
            ' A Nothing response becomes 0 after CType, so callers cannot tell it apart from a
            ' returned 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Starts GetDocumentoID without userState by forwarding Nothing to the overload that
        ''' accepts it.
        ''' </summary>
        Public Overloads Sub GetDocumentoIDAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As TipoDoc, ByVal nome As String)
            Me.GetDocumentoIDAsync(pw, clienteID, tipo, nome, Nothing)
        End Sub
        
    End Class
    
End Namespace
