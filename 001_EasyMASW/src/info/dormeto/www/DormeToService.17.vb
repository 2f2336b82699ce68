' Calls operations of a remote SOAP web service over HTTP, offering each operation both as a
' blocking method and as an event-based asynchronous pair. A blocking method passes the operation
' name and an argument array to the base class's Invoke, which sends a document/literal wrapped
' request, waits for the reply and returns the output values, with the return value at index 0. A
' short async overload forwards Nothing as userState to the full overload. The full overload
' creates a completion delegate once, keeps it in a field and hands it to InvokeAsync. When the
' call ends, the base class calls the private On...Completed handler, which wraps the outcome in
' event args and raises the public Completed event only if something is subscribed. Each name
' string passed to Invoke or InvokeAsync must match the name of a method on this class that
' carries the SOAP attribute, because the base class reads the request layout from that method.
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
        
        '''<remarks/>
        Public Overloads Sub SetIscrizioneNewsletterClienteAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal iscritto As Boolean, ByVal userState As Object)
            ' The completion delegate is built only on the first async call for this operation and
            ' then kept in the field, so later calls reuse one delegate instead of allocating a
            ' new one each time.
            If (Me.SetIscrizioneNewsletterClienteOperationCompleted Is Nothing) Then
                ' AddressOf binds the delegate to this instance, so the completion goes to the
                ' private handler below, which turns the raw result into event args before any
                ' subscriber sees it.
                Me.SetIscrizioneNewsletterClienteOperationCompleted = AddressOf Me.OnSetIscrizioneNewsletterClienteOperationCompleted
            End If
            ' The base class resolves this name to a method of this class and maps the array by
            ' position onto that method's parameters, so the three values must stay in the order
            ' pw, clienteID, iscritto. Control returns at once; the outcome arrives later through
            ' the delegate. Pending calls are tracked by userState, so calls that overlap need
            ' distinct userState values.
            Me.InvokeAsync("SetIscrizioneNewsletterCliente", New Object() {pw, clienteID, iscritto}, Me.SetIscrizioneNewsletterClienteOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class calls this through the synchronization context captured when the call
        ''' started, so in a Windows Forms or WPF app it runs on the UI thread and handlers may
        ''' touch controls directly.
        ''' </summary>
        Private Sub OnSetIscrizioneNewsletterClienteOperationCompleted(ByVal arg As Object)
            ' Visual Basic creates the hidden field SetIscrizioneNewsletterClienteCompletedEvent
            ' for the event; it is Nothing while no handler is attached, and then the outcome,
            ' including any error, is dropped without notice.
            If (Not (Me.SetIscrizioneNewsletterClienteCompletedEvent) Is Nothing) Then
                ' The cast gives typed access to Error, Cancelled and UserState, which the plain
                ' Object parameter does not expose.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This operation yields no return value, so plain AsyncCompletedEventArgs is
                ' enough: it carries only the error, the cancelled flag and the caller's
                ' userState, which lets a handler tell concurrent calls apart.
                RaiseEvent SetIscrizioneNewsletterClienteCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsClienteNewsletter", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsClienteNewsletter(ByVal pw As String, ByVal clienteID As Integer) As Boolean
            ' Invoke blocks the calling thread until the HTTP response arrives. A SOAP fault
            ' surfaces as a SoapException and a transport failure as a WebException, so in those
            ' cases control never reaches the return line.
            Dim results() As Object = Me.Invoke("IsClienteNewsletter", New Object() {pw, clienteID})
            ' results(0) is the deserialized return value; if it were Nothing, CType would give
            ' False, because Visual Basic converts Nothing to the default of a value type.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IsClienteNewsletterAsync(ByVal pw As String, ByVal clienteID As Integer)
            ' With Nothing as userState, a handler sees UserState = Nothing and cannot tell
            ' overlapping calls to this operation apart.
            Me.IsClienteNewsletterAsync(pw, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IsClienteNewsletterAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            If (Me.IsClienteNewsletterOperationCompleted Is Nothing) Then
                Me.IsClienteNewsletterOperationCompleted = AddressOf Me.OnIsClienteNewsletterOperationCompleted
            End If
            ' The string must equal the blocking method's name, IsClienteNewsletter, because the
            ' base class reads the SOAP action and parameter list from that method; renaming one
            ' without the other fails only at run time.
            Me.InvokeAsync("IsClienteNewsletter", New Object() {pw, clienteID}, Me.IsClienteNewsletterOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsClienteNewsletterOperationCompleted(ByVal arg As Object)
            ' Checking for subscribers first avoids building an args object that nobody would
            ' receive.
            If (Not (Me.IsClienteNewsletterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Unlike the handler for SetIscrizioneNewsletterCliente, this one forwards the
                ' whole Results array, so the typed args can expose the Boolean answer next to
                ' Error, Cancelled and UserState.
                RaiseEvent IsClienteNewsletterCompleted(Me, New IsClienteNewsletterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ElencoDestinatariSms", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ElencoDestinatariSms(ByVal pw As String, ByVal lingua As TipoLingua) As System.Data.DataTable
            ' lingua is a TipoLingua enum, and the XML serializer writes it as enum text rather
            ' than as a number, so client and server must agree on the member mapping.
            Dim results() As Object = Me.Invoke("ElencoDestinatariSms", New Object() {pw, lingua})
            ' The table is rebuilt from the schema and rows in the response. If the response holds
            ' no table, results(0) is Nothing and CType returns Nothing without throwing, so
            ' callers should check before reading rows.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ElencoDestinatariSmsAsync(ByVal pw As String, ByVal lingua As TipoLingua)
            ' Short form for callers who run one call at a time and need no state back in the
            ' completion event.
            Me.ElencoDestinatariSmsAsync(pw, lingua, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ElencoDestinatariSmsAsync(ByVal pw As String, ByVal lingua As TipoLingua, ByVal userState As Object)
            If (Me.ElencoDestinatariSmsOperationCompleted Is Nothing) Then
                Me.ElencoDestinatariSmsOperationCompleted = AddressOf Me.OnElencoDestinatariSmsOperationCompleted
            End If
            ' Two values, pw and lingua, go out asynchronously; the reply table reaches
            ' subscribers only through ElencoDestinatariSmsCompletedEventArgs.
            Me.InvokeAsync("ElencoDestinatariSms", New Object() {pw, lingua}, Me.ElencoDestinatariSmsOperationCompleted, userState)
        End Sub
        
        Private Sub OnElencoDestinatariSmsOperationCompleted(ByVal arg As Object)
            ' Same subscriber check as the other handlers: without a handler on
            ' ElencoDestinatariSmsCompleted, the downloaded table is discarded.
            If (Not (Me.ElencoDestinatariSmsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args receive the raw Results array, which holds the DataTable at index
                ' 0 when the call succeeded.
                RaiseEvent ElencoDestinatariSmsCompleted(Me, New ElencoDestinatariSmsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddSms", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddSms(ByVal pw As String, ByVal smsID As String, ByVal numDestinatari As Integer, ByVal testoMessaggio As String, ByVal smsInviati As Integer, ByVal numSmsConcatenati As Integer) As Integer
            ' Six values are sent in declaration order: pw, smsID, numDestinatari, testoMessaggio,
            ' smsInviati, numSmsConcatenati. Swapping two of the Integer arguments would still
            ' compile and serialize, so such a mistake would show only in what the server stores.
            Dim results() As Object = Me.Invoke("AddSms", New Object() {pw, smsID, numDestinatari, testoMessaggio, smsInviati, numSmsConcatenati})
            ' The server's Integer reply is unboxed here; a Nothing result would become 0, which a
            ' caller could not tell apart from a real 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddSmsAsync(ByVal pw As String, ByVal smsID As String, ByVal numDestinatari As Integer, ByVal testoMessaggio As String, ByVal smsInviati As Integer, ByVal numSmsConcatenati As Integer)
            ' Passes Nothing as userState, then follows the same path as the full overload.
            Me.AddSmsAsync(pw, smsID, numDestinatari, testoMessaggio, smsInviati, numSmsConcatenati, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddSmsAsync(ByVal pw As String, ByVal smsID As String, ByVal numDestinatari As Integer, ByVal testoMessaggio As String, ByVal smsInviati As Integer, ByVal numSmsConcatenati As Integer, ByVal userState As Object)
            ' The delegate field starts as Nothing on a new instance, so this branch runs exactly
            ' once for AddSms on each proxy object.
            If (Me.AddSmsOperationCompleted Is Nothing) Then
                Me.AddSmsOperationCompleted = AddressOf Me.OnAddSmsOperationCompleted
            End If
            ' The array must carry the same six values in the same order as the blocking AddSms,
            ' since both are mapped onto that method's parameter list.
            Me.InvokeAsync("AddSms", New Object() {pw, smsID, numDestinatari, testoMessaggio, smsInviati, numSmsConcatenati}, Me.AddSmsOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddSmsOperationCompleted(ByVal arg As Object)
            ' AddSmsCompletedEvent is the compiler-made backing field of AddSmsCompleted; testing
            ' it avoids raising an event with no handlers.
            If (Not (Me.AddSmsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into AddSmsCompletedEventArgs
                ' so a handler receives the Integer reply together with the caller's token.
                RaiseEvent AddSmsCompleted(Me, New AddSmsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddFaq", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddFaq(ByVal pw As String, ByVal prodotto As Integer, ByVal tipo As Integer, ByVal versioneSw As String, ByVal domanda As String, ByVal risposta As String, ByVal privato As Boolean, ByVal lingua As Integer) As Integer
            ' Eight values are sent. prodotto, tipo and lingua are plain Integers, not enums, so
            ' the client checks no range, and a value such as -1 goes out unchanged.
            Dim results() As Object = Me.Invoke("AddFaq", New Object() {pw, prodotto, tipo, versioneSw, domanda, risposta, privato, lingua})
            ' Integer reply from the server; a Nothing result converts to 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddFaqAsync(ByVal pw As String, ByVal prodotto As Integer, ByVal tipo As Integer, ByVal versioneSw As String, ByVal domanda As String, ByVal risposta As String, ByVal privato As Boolean, ByVal lingua As Integer)
            ' Adds Nothing as the ninth argument, so the completion cannot be matched to this
            ' particular call.
            Me.AddFaqAsync(pw, prodotto, tipo, versioneSw, domanda, risposta, privato, lingua, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddFaqAsync(ByVal pw As String, ByVal prodotto As Integer, ByVal tipo As Integer, ByVal versioneSw As String, ByVal domanda As String, ByVal risposta As String, ByVal privato As Boolean, ByVal lingua As Integer, ByVal userState As Object)
            If (Me.AddFaqOperationCompleted Is Nothing) Then
                ' Binds the handler once; later AddFaqAsync calls reuse the same delegate.
                Me.AddFaqOperationCompleted = AddressOf Me.OnAddFaqOperationCompleted
            End If
            ' The argument order must mirror the blocking AddFaq exactly, with privato as the
            ' seventh value and lingua as the eighth.
            Me.InvokeAsync("AddFaq", New Object() {pw, prodotto, tipo, versioneSw, domanda, risposta, privato, lingua}, Me.AddFaqOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddFaqOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddFaqCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer reply sits inside the Results array forwarded here, not in a
                ' separate argument.
                RaiseEvent AddFaqCompleted(Me, New AddFaqCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateFaq", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateFaq(ByVal pw As String, ByVal id As Integer, ByVal prodottoID As Integer, ByVal data As Date, ByVal tipo As Integer, ByVal versione As String, ByVal domanda As String, ByVal risposta As String, ByVal privato As Boolean, ByVal lingua As Integer) As Integer
            ' Ten values are sent, including data as an XML date-time value; id, prodottoID, tipo
            ' and lingua are all Integers, so their order is the easiest thing to break unnoticed.
            Dim results() As Object = Me.Invoke("UpdateFaq", New Object() {pw, id, prodottoID, data, tipo, versione, domanda, risposta, privato, lingua})
            ' Converts the boxed reply to Integer; a Nothing reply would yield 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UpdateFaqAsync(ByVal pw As String, ByVal id As Integer, ByVal prodottoID As Integer, ByVal data As Date, ByVal tipo As Integer, ByVal versione As String, ByVal domanda As String, ByVal risposta As String, ByVal privato As Boolean, ByVal lingua As Integer)
            ' Forwards all ten values plus Nothing as userState to the full overload.
            Me.UpdateFaqAsync(pw, id, prodottoID, data, tipo, versione, domanda, risposta, privato, lingua, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateFaqAsync(ByVal pw As String, ByVal id As Integer, ByVal prodottoID As Integer, ByVal data As Date, ByVal tipo As Integer, ByVal versione As String, ByVal domanda As String, ByVal risposta As String, ByVal privato As Boolean, ByVal lingua As Integer, ByVal userState As Object)
            If (Me.UpdateFaqOperationCompleted Is Nothing) Then
                Me.UpdateFaqOperationCompleted = AddressOf Me.OnUpdateFaqOperationCompleted
            End If
            ' The ten-element array has to match the blocking UpdateFaq both in count and in
            ' position, or the base class maps values onto the wrong parameters.
            Me.InvokeAsync("UpdateFaq", New Object() {pw, id, prodottoID, data, tipo, versione, domanda, risposta, privato, lingua}, Me.UpdateFaqOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateFaqOperationCompleted(ByVal arg As Object)
            ' No handler attached to UpdateFaqCompleted means the server reply is ignored.
            If (Not (Me.UpdateFaqCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateFaqCompleted(Me, New UpdateFaqCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteFaq", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteFaq(ByVal pw As String, ByVal ticketID As Integer) As Integer
            ' With the wrapped parameter style, each parameter is sent as an element named after
            ' it, so renaming ticketID here would change the request the server receives even
            ' though the Visual Basic call sites still compile.
            Dim results() As Object = Me.Invoke("DeleteFaq", New Object() {pw, ticketID})
            ' Integer reply from the server; Nothing would become 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeleteFaqAsync(ByVal pw As String, ByVal ticketID As Integer)
            Me.DeleteFaqAsync(pw, ticketID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteFaqAsync(ByVal pw As String, ByVal ticketID As Integer, ByVal userState As Object)
            If (Me.DeleteFaqOperationCompleted Is Nothing) Then
                Me.DeleteFaqOperationCompleted = AddressOf Me.OnDeleteFaqOperationCompleted
            End If
            ' Two values, pw and ticketID, go out; the result comes back through
            ' DeleteFaqOperationCompleted.
            Me.InvokeAsync("DeleteFaq", New Object() {pw, ticketID}, Me.DeleteFaqOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteFaqOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteFaqCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' DeleteFaqCompletedEventArgs gets the raw Results array, from which the Integer
                ' reply can be read.
                RaiseEvent DeleteFaqCompleted(Me, New DeleteFaqCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetFaq", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFaq(ByVal pw As String, ByVal minData As Date) As System.Data.DataTable
            ' minData is a Date sent as an XML date-time value; the call blocks until the table
            ' comes back.
            Dim results() As Object = Me.Invoke("GetFaq", New Object() {pw, minData})
            ' Returns Nothing, without an exception, if the reply contains no table.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetFaqAsync(ByVal pw As String, ByVal minData As Date)
            ' Forwards to the full GetFaqAsync with Nothing as userState.
            Me.GetFaqAsync(pw, minData, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetFaqAsync(ByVal pw As String, ByVal minData As Date, ByVal userState As Object)
            If (Me.GetFaqOperationCompleted Is Nothing) Then
                ' Created once per proxy instance, like the other completion delegates.
                Me.GetFaqOperationCompleted = AddressOf Me.OnGetFaqOperationCompleted
            End If
            ' pw and minData must stay in this order to match the blocking GetFaq.
            Me.InvokeAsync("GetFaq", New Object() {pw, minData}, Me.GetFaqOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetFaqOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetFaqCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The table travels inside the Results array handed to GetFaqCompletedEventArgs.
                RaiseEvent GetFaqCompleted(Me, New GetFaqCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketGetElenco", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TicketGetElenco(ByVal pw As String, ByVal stato As StatoTicket) As System.Data.DataTable
            ' stato is a StatoTicket enum and is written as enum text, unlike newState in
            ' TicketChangeState, which travels as a raw Integer.
            Dim results() As Object = Me.Invoke("TicketGetElenco", New Object() {pw, stato})
            ' A missing table gives Nothing rather than an exception.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TicketGetElencoAsync(ByVal pw As String, ByVal stato As StatoTicket)
            Me.TicketGetElencoAsync(pw, stato, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TicketGetElencoAsync(ByVal pw As String, ByVal stato As StatoTicket, ByVal userState As Object)
            If (Me.TicketGetElencoOperationCompleted Is Nothing) Then
                Me.TicketGetElencoOperationCompleted = AddressOf Me.OnTicketGetElencoOperationCompleted
            End If
            ' Sends pw and stato without blocking; the table arrives later in
            ' TicketGetElencoCompletedEventArgs.
            Me.InvokeAsync("TicketGetElenco", New Object() {pw, stato}, Me.TicketGetElencoOperationCompleted, userState)
        End Sub
        
        Private Sub OnTicketGetElencoOperationCompleted(ByVal arg As Object)
            ' Skips the event when no code has subscribed to TicketGetElencoCompleted.
            If (Not (Me.TicketGetElencoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TicketGetElencoCompleted(Me, New TicketGetElencoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketGetElencoUtente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TicketGetElencoUtente(ByVal pw As String, ByVal stato As StatoTicket, ByVal clienteID As Integer) As System.Data.DataTable
            ' Three values go out in the order pw, stato, clienteID, so the enum is second and the
            ' Integer third.
            Dim results() As Object = Me.Invoke("TicketGetElencoUtente", New Object() {pw, stato, clienteID})
            ' Callers must handle a Nothing table, which CType passes through unchanged.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TicketGetElencoUtenteAsync(ByVal pw As String, ByVal stato As StatoTicket, ByVal clienteID As Integer)
            Me.TicketGetElencoUtenteAsync(pw, stato, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TicketGetElencoUtenteAsync(ByVal pw As String, ByVal stato As StatoTicket, ByVal clienteID As Integer, ByVal userState As Object)
            If (Me.TicketGetElencoUtenteOperationCompleted Is Nothing) Then
                Me.TicketGetElencoUtenteOperationCompleted = AddressOf Me.OnTicketGetElencoUtenteOperationCompleted
            End If
            ' The array must keep the same three-value order as the blocking
            ' TicketGetElencoUtente.
            Me.InvokeAsync("TicketGetElencoUtente", New Object() {pw, stato, clienteID}, Me.TicketGetElencoUtenteOperationCompleted, userState)
        End Sub
        
        Private Sub OnTicketGetElencoUtenteOperationCompleted(ByVal arg As Object)
            If (Not (Me.TicketGetElencoUtenteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards Results together with the error, the cancelled flag and userState to
                ' the typed args.
                RaiseEvent TicketGetElencoUtenteCompleted(Me, New TicketGetElencoUtenteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketGetElencoDettaglioUtente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TicketGetElencoDettaglioUtente(ByVal pw As String, ByVal ticketID As Integer) As System.Data.DataTable
            ' Only pw and ticketID are sent; the reply is a DataTable.
            Dim results() As Object = Me.Invoke("TicketGetElencoDettaglioUtente", New Object() {pw, ticketID})
            ' Nothing passes through CType unchanged for a reference type such as DataTable.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TicketGetElencoDettaglioUtenteAsync(ByVal pw As String, ByVal ticketID As Integer)
            Me.TicketGetElencoDettaglioUtenteAsync(pw, ticketID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TicketGetElencoDettaglioUtenteAsync(ByVal pw As String, ByVal ticketID As Integer, ByVal userState As Object)
            If (Me.TicketGetElencoDettaglioUtenteOperationCompleted Is Nothing) Then
                Me.TicketGetElencoDettaglioUtenteOperationCompleted = AddressOf Me.OnTicketGetElencoDettaglioUtenteOperationCompleted
            End If
            ' Starts the call without blocking; the completion goes to the handler bound above.
            Me.InvokeAsync("TicketGetElencoDettaglioUtente", New Object() {pw, ticketID}, Me.TicketGetElencoDettaglioUtenteOperationCompleted, userState)
        End Sub
        
        Private Sub OnTicketGetElencoDettaglioUtenteOperationCompleted(ByVal arg As Object)
            If (Not (Me.TicketGetElencoDettaglioUtenteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' TicketGetElencoDettaglioUtenteCompletedEventArgs receives the raw Results array
                ' holding the table.
                RaiseEvent TicketGetElencoDettaglioUtenteCompleted(Me, New TicketGetElencoDettaglioUtenteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketNew", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TicketNew(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As Integer, ByVal oggetto As String, ByVal prodottoID As Integer, ByVal versioneSw As String, ByVal testo As String, ByVal pathFile1 As String, ByVal pathFile2 As String, ByVal pathFile3 As String) As Integer
            ' Ten values go out. pathFile1 to pathFile3 are sent only as text strings: this call
            ' transfers no file contents, so the paths must already mean something to the server.
            Dim results() As Object = Me.Invoke("TicketNew", New Object() {pw, clienteID, tipo, oggetto, prodottoID, versioneSw, testo, pathFile1, pathFile2, pathFile3})
            ' Integer reply from the server; a Nothing reply would yield 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TicketNewAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As Integer, ByVal oggetto As String, ByVal prodottoID As Integer, ByVal versioneSw As String, ByVal testo As String, ByVal pathFile1 As String, ByVal pathFile2 As String, ByVal pathFile3 As String)
            ' Appends Nothing as the eleventh argument and forwards to the full overload.
            Me.TicketNewAsync(pw, clienteID, tipo, oggetto, prodottoID, versioneSw, testo, pathFile1, pathFile2, pathFile3, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TicketNewAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As Integer, ByVal oggetto As String, ByVal prodottoID As Integer, ByVal versioneSw As String, ByVal testo As String, ByVal pathFile1 As String, ByVal pathFile2 As String, ByVal pathFile3 As String, ByVal userState As Object)
            If (Me.TicketNewOperationCompleted Is Nothing) Then
                Me.TicketNewOperationCompleted = AddressOf Me.OnTicketNewOperationCompleted
            End If
            ' The order must match the blocking TicketNew: clienteID second, tipo third,
            ' prodottoID fifth, all Integers that would swap without any compiler warning.
            Me.InvokeAsync("TicketNew", New Object() {pw, clienteID, tipo, oggetto, prodottoID, versioneSw, testo, pathFile1, pathFile2, pathFile3}, Me.TicketNewOperationCompleted, userState)
        End Sub
        
        Private Sub OnTicketNewOperationCompleted(ByVal arg As Object)
            If (Not (Me.TicketNewCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer reply reaches subscribers through TicketNewCompletedEventArgs.
                RaiseEvent TicketNewCompleted(Me, New TicketNewCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketAppendIssue", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TicketAppendIssue(ByVal pw As String, ByVal idTicket As Integer, ByVal testo As String, ByVal pathFile1 As String, ByVal pathFile2 As String, ByVal pathFile3 As String) As Integer
            ' Six values are sent, with idTicket second and the three path strings last, again as
            ' plain text only.
            Dim results() As Object = Me.Invoke("TicketAppendIssue", New Object() {pw, idTicket, testo, pathFile1, pathFile2, pathFile3})
            ' Converts the boxed Integer reply; Nothing would become 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TicketAppendIssueAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal testo As String, ByVal pathFile1 As String, ByVal pathFile2 As String, ByVal pathFile3 As String)
            Me.TicketAppendIssueAsync(pw, idTicket, testo, pathFile1, pathFile2, pathFile3, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TicketAppendIssueAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal testo As String, ByVal pathFile1 As String, ByVal pathFile2 As String, ByVal pathFile3 As String, ByVal userState As Object)
            If (Me.TicketAppendIssueOperationCompleted Is Nothing) Then
                Me.TicketAppendIssueOperationCompleted = AddressOf Me.OnTicketAppendIssueOperationCompleted
            End If
            ' Same six-value order as the blocking TicketAppendIssue.
            Me.InvokeAsync("TicketAppendIssue", New Object() {pw, idTicket, testo, pathFile1, pathFile2, pathFile3}, Me.TicketAppendIssueOperationCompleted, userState)
        End Sub
        
        Private Sub OnTicketAppendIssueOperationCompleted(ByVal arg As Object)
            If (Not (Me.TicketAppendIssueCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises TicketAppendIssueCompleted with the Results array only when a handler is
                ' attached.
                RaiseEvent TicketAppendIssueCompleted(Me, New TicketAppendIssueCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketAppendAnswer", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TicketAppendAnswer(ByVal pw As String, ByVal idTicket As Integer, ByVal testo As String, ByVal pathFile1 As String, ByVal pathFile2 As String, ByVal pathFile3 As String, ByVal operatore As Integer, ByVal chiudi As Boolean) As Integer
            ' Eight values are sent: the six used by TicketAppendIssue, then operatore as an
            ' Integer and chiudi as a Boolean at the end.
            Dim results() As Object = Me.Invoke("TicketAppendAnswer", New Object() {pw, idTicket, testo, pathFile1, pathFile2, pathFile3, operatore, chiudi})
            ' The Integer reply is unboxed; Nothing would give 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TicketAppendAnswerAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal testo As String, ByVal pathFile1 As String, ByVal pathFile2 As String, ByVal pathFile3 As String, ByVal operatore As Integer, ByVal chiudi As Boolean)
            Me.TicketAppendAnswerAsync(pw, idTicket, testo, pathFile1, pathFile2, pathFile3, operatore, chiudi, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TicketAppendAnswerAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal testo As String, ByVal pathFile1 As String, ByVal pathFile2 As String, ByVal pathFile3 As String, ByVal operatore As Integer, ByVal chiudi As Boolean, ByVal userState As Object)
            If (Me.TicketAppendAnswerOperationCompleted Is Nothing) Then
                Me.TicketAppendAnswerOperationCompleted = AddressOf Me.OnTicketAppendAnswerOperationCompleted
            End If
            ' The array keeps operatore seventh and chiudi eighth, matching the blocking
            ' TicketAppendAnswer.
            Me.InvokeAsync("TicketAppendAnswer", New Object() {pw, idTicket, testo, pathFile1, pathFile2, pathFile3, operatore, chiudi}, Me.TicketAppendAnswerOperationCompleted, userState)
        End Sub
        
        Private Sub OnTicketAppendAnswerOperationCompleted(ByVal arg As Object)
            If (Not (Me.TicketAppendAnswerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' TicketAppendAnswerCompletedEventArgs gets the Results array, from which the
                ' Integer reply can be read.
                RaiseEvent TicketAppendAnswerCompleted(Me, New TicketAppendAnswerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketChangeState", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TicketChangeState(ByVal pw As String, ByVal idTicket As Integer, ByVal newState As Integer) As Integer
            ' newState is a plain Integer, not a StatoTicket, so the client applies no enum
            ' mapping and sends the number as given.
            Dim results() As Object = Me.Invoke("TicketChangeState", New Object() {pw, idTicket, newState})
            ' Integer reply from the server; a Nothing reply converts to 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TicketChangeStateAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal newState As Integer)
            Me.TicketChangeStateAsync(pw, idTicket, newState, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TicketChangeStateAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal newState As Integer, ByVal userState As Object)
            If (Me.TicketChangeStateOperationCompleted Is Nothing) Then
                Me.TicketChangeStateOperationCompleted = AddressOf Me.OnTicketChangeStateOperationCompleted
            End If
            ' Three values, pw, idTicket, newState, in the same order as the blocking method.
            Me.InvokeAsync("TicketChangeState", New Object() {pw, idTicket, newState}, Me.TicketChangeStateOperationCompleted, userState)
        End Sub
        
        Private Sub OnTicketChangeStateOperationCompleted(ByVal arg As Object)
            If (Not (Me.TicketChangeStateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The outcome reaches TicketChangeStateCompleted subscribers together with the
                ' caller's userState.
                RaiseEvent TicketChangeStateCompleted(Me, New TicketChangeStateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketChangeVisibility", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TicketChangeVisibility(ByVal pw As String, ByVal idTicket As Integer, ByVal pubblico As Boolean) As Integer
            ' pubblico is a Boolean sent as XML true or false, after pw and idTicket.
            Dim results() As Object = Me.Invoke("TicketChangeVisibility", New Object() {pw, idTicket, pubblico})
            ' Integer reply; Nothing would become 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TicketChangeVisibilityAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal pubblico As Boolean)
            ' Forwards to the full overload with Nothing as userState.
            Me.TicketChangeVisibilityAsync(pw, idTicket, pubblico, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TicketChangeVisibilityAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal pubblico As Boolean, ByVal userState As Object)
            If (Me.TicketChangeVisibilityOperationCompleted Is Nothing) Then
                ' The delegate is created on the first call only and then reused.
                Me.TicketChangeVisibilityOperationCompleted = AddressOf Me.OnTicketChangeVisibilityOperationCompleted
            End If
            ' The outcome of this call reaches the delegate stored in
            ' TicketChangeVisibilityOperationCompleted.
            Me.InvokeAsync("TicketChangeVisibility", New Object() {pw, idTicket, pubblico}, Me.TicketChangeVisibilityOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
