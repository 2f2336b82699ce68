' Calls remote SOAP operations for support tickets, customer feedback, software listings and
' download or update checks, and offers each operation in three forms. The blocking method puts
' its arguments into an object array in the same order as its parameters, passes the array and the
' operation name to Invoke on the SoapHttpClientProtocol base, and casts the first element of the
' reply to the declared type. The asynchronous overloads create their callback delegate once and
' keep it in a field for that operation, then pass the arguments, the callback and the caller's
' token to InvokeAsync. When a call ends, the callback wraps the raw outcome in typed event data
' and raises the matching Completed event, but only if a handler is attached.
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
        ''' Runs when an asynchronous TicketChangeVisibility call ends. The test reads the hidden
        ''' backing field that Visual Basic creates for the event, so no event data is built and
        ''' nothing is raised when no handler is subscribed.
        ''' </summary>
        Private Sub OnTicketChangeVisibilityOperationCompleted(ByVal arg As Object)
            If (Not (Me.TicketChangeVisibilityCompletedEvent) Is Nothing) Then
                ' The cast relies on the base class passing InvokeCompletedEventArgs to every
                ' callback registered through InvokeAsync. That object holds the reply array, any
                ' error, the cancel flag and the caller's token.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All four parts of the raw outcome are copied into the typed argument.
                ' Subscribers can then tell replies apart by the userState they supplied and check
                ' Error before they read any result.
                RaiseEvent TicketChangeVisibilityCompleted(Me, New TicketChangeVisibilityCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This attribute supplies the SOAP action and the request and response namespaces. Literal
        ''' use with the Wrapped style sends the arguments as child elements of one wrapper element
        ''' named after the operation, each one named after its parameter. Renaming pw or ticketID
        ''' therefore changes what goes on the wire, not only the Visual Basic signature.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketIsPubblico", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TicketIsPubblico(ByVal pw As String, ByVal ticketID As Integer) As Boolean
            ' Invoke finds this method's serialization metadata by the name given here, so the
            ' string must equal the method name that carries the attribute. A SOAP fault from the
            ' server comes back as an exception from this line, not as a return value.
            Dim results() As Object = Me.Invoke("TicketIsPubblico", New Object() {pw, ticketID})
            ' The wrapped response holds one value, so results(0) is the Boolean reply. Under
            ' Visual Basic conversion rules, CType turns Nothing into False.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState. A non-Nothing token must be unique among
        ''' calls still running on this instance, because the base class keys pending calls by that
        ''' token for CancelAsync. Nothing is never tracked that way, so several untokened calls can
        ''' run at once.
        ''' </summary>
        Public Overloads Sub TicketIsPubblicoAsync(ByVal pw As String, ByVal ticketID As Integer)
            Me.TicketIsPubblicoAsync(pw, ticketID, Nothing)
        End Sub
        
        Public Overloads Sub TicketIsPubblicoAsync(ByVal pw As String, ByVal ticketID As Integer, ByVal userState As Object)
            ' The delegate is created on first use and reused after that, so every asynchronous
            ' TicketIsPubblico call on this instance shares one callback object.
            If (Me.TicketIsPubblicoOperationCompleted Is Nothing) Then
                Me.TicketIsPubblicoOperationCompleted = AddressOf Me.OnTicketIsPubblicoOperationCompleted
            End If
            ' InvokeAsync returns at once. The reply arrives later through the stored delegate,
            ' posted to the synchronization context that was current when this call was made; from
            ' a Windows Forms caller, that is the UI thread.
            Me.InvokeAsync("TicketIsPubblico", New Object() {pw, ticketID}, Me.TicketIsPubblicoOperationCompleted, userState)
        End Sub
        
        Private Sub OnTicketIsPubblicoOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the finished call is simply dropped. Any error in it goes
            ' unobserved rather than being thrown.
            If (Not (Me.TicketIsPubblicoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array is handed to TicketIsPubblicoCompletedEventArgs unchanged,
                ' and that class reads the Boolean out of it.
                RaiseEvent TicketIsPubblicoCompleted(Me, New TicketIsPubblicoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' TicketClose is a Sub, so its wrapped response element holds no result. Only completion
        ''' or a fault tells the caller anything.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketClose", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub TicketClose(ByVal pw As String, ByVal idTicket As Integer)
            ' The array that Invoke returns is ignored because the operation has no return value.
            ' The call still blocks until the response or a fault arrives.
            Me.Invoke("TicketClose", New Object() {pw, idTicket})
        End Sub
        
        Public Overloads Sub TicketCloseAsync(ByVal pw As String, ByVal idTicket As Integer)
            ' Forwards to the three-argument overload with no caller token. Callers must not use
            ' the missing token to tell apart several TicketClose calls running at once.
            Me.TicketCloseAsync(pw, idTicket, Nothing)
        End Sub
        
        Public Overloads Sub TicketCloseAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal userState As Object)
            ' The callback is stored once, like the other operations' callbacks, so repeated
            ' TicketClose calls do not allocate new delegates.
            If (Me.TicketCloseOperationCompleted Is Nothing) Then
                Me.TicketCloseOperationCompleted = AddressOf Me.OnTicketCloseOperationCompleted
            End If
            ' The argument order pw then idTicket must match the parameter order of TicketClose
            ' above, since InvokeAsync maps array positions to that method's parameters.
            Me.InvokeAsync("TicketClose", New Object() {pw, idTicket}, Me.TicketCloseOperationCompleted, userState)
        End Sub
        
        Private Sub OnTicketCloseOperationCompleted(ByVal arg As Object)
            If (Not (Me.TicketCloseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' There is no result to carry, so the plain AsyncCompletedEventArgs is enough, and
                ' subscribers see only Error, Cancelled and UserState. The same holds for
                ' NotificaDatiAccount further down.
                RaiseEvent TicketCloseCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns an Integer whose meaning is decided by the server. This client passes it through
        ''' without checking it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketDelete", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TicketDelete(ByVal pw As String, ByVal ticketID As Integer) As Integer
            Dim results() As Object = Me.Invoke("TicketDelete", New Object() {pw, ticketID})
            ' CType turns results(0) into an Integer. A reply that deserialises to Nothing would
            ' become 0.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub TicketDeleteAsync(ByVal pw As String, ByVal ticketID As Integer)
            Me.TicketDeleteAsync(pw, ticketID, Nothing)
        End Sub
        
        ''' <summary>
        ''' The same lazy delegate setup as the other operations. The field keeps its value for the
        ''' life of the instance once it is set.
        ''' </summary>
        Public Overloads Sub TicketDeleteAsync(ByVal pw As String, ByVal ticketID As Integer, ByVal userState As Object)
            If (Me.TicketDeleteOperationCompleted Is Nothing) Then
                Me.TicketDeleteOperationCompleted = AddressOf Me.OnTicketDeleteOperationCompleted
            End If
            ' The single element ticketID goes in second place, after the password, matching the
            ' signature of TicketDelete.
            Me.InvokeAsync("TicketDelete", New Object() {pw, ticketID}, Me.TicketDeleteOperationCompleted, userState)
        End Sub
        
        Private Sub OnTicketDeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.TicketDeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' TicketDeleteCompletedEventArgs gets the raw results so that subscribers can read
                ' the Integer the server returned.
                RaiseEvent TicketDeleteCompleted(Me, New TicketDeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation takes three arguments. For example, clienteID 12 and softwareID 3 become
        ''' New Object(){pw, 12, 3}, and the server's yes-or-no reply comes back as results(0).
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsTicketGenerabile", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsTicketGenerabile(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer) As Boolean
            ' The array is untyped, so clienteID and softwareID swapped here would still compile.
            ' The server would then receive 3 as clienteID and 12 as softwareID.
            Dim results() As Object = Me.Invoke("IsTicketGenerabile", New Object() {pw, clienteID, softwareID})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub IsTicketGenerabileAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer)
            Me.IsTicketGenerabileAsync(pw, clienteID, softwareID, Nothing)
        End Sub
        
        ''' <summary>
        ''' The token-bearing overload, which the shorter one above calls with Nothing.
        ''' </summary>
        Public Overloads Sub IsTicketGenerabileAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer, ByVal userState As Object)
            If (Me.IsTicketGenerabileOperationCompleted Is Nothing) Then
                Me.IsTicketGenerabileOperationCompleted = AddressOf Me.OnIsTicketGenerabileOperationCompleted
            End If
            ' The arguments travel in the same order as in the blocking form. The callback field
            ' is used only for this operation.
            Me.InvokeAsync("IsTicketGenerabile", New Object() {pw, clienteID, softwareID}, Me.IsTicketGenerabileOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsTicketGenerabileOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsTicketGenerabileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean answer stays inside the Results array until a subscriber reads it
                ' through the typed argument.
                RaiseEvent IsTicketGenerabileCompleted(Me, New IsTicketGenerabileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Apart from its SOAP action, this differs from IsTicketGenerabile only in its third
        ''' parameter, TicketID. That parameter's element name on the wire follows the parameter
        ''' name exactly, including its capital T.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsTicketGenerabile2", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsTicketGenerabile2(ByVal pw As String, ByVal clienteID As Integer, ByVal TicketID As Integer) As Boolean
            ' TicketID takes the position that softwareID has in IsTicketGenerabile. Copying a
            ' call from one operation to the other without changing that value would send a
            ' software number as a ticket number.
            Dim results() As Object = Me.Invoke("IsTicketGenerabile2", New Object() {pw, clienteID, TicketID})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub IsTicketGenerabile2Async(ByVal pw As String, ByVal clienteID As Integer, ByVal TicketID As Integer)
            Me.IsTicketGenerabile2Async(pw, clienteID, TicketID, Nothing)
        End Sub
        
        ''' <summary>
        ''' Its own callback field keeps completions of this operation apart from those of
        ''' IsTicketGenerabile, even though the two share an argument layout.
        ''' </summary>
        Public Overloads Sub IsTicketGenerabile2Async(ByVal pw As String, ByVal clienteID As Integer, ByVal TicketID As Integer, ByVal userState As Object)
            If (Me.IsTicketGenerabile2OperationCompleted Is Nothing) Then
                Me.IsTicketGenerabile2OperationCompleted = AddressOf Me.OnIsTicketGenerabile2OperationCompleted
            End If
            Me.InvokeAsync("IsTicketGenerabile2", New Object() {pw, clienteID, TicketID}, Me.IsTicketGenerabile2OperationCompleted, userState)
        End Sub
        
        Private Sub OnIsTicketGenerabile2OperationCompleted(ByVal arg As Object)
            If (Not (Me.IsTicketGenerabile2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event raised is IsTicketGenerabile2Completed. Subscribers to
                ' IsTicketGenerabileCompleted never see these replies.
                RaiseEvent IsTicketGenerabile2Completed(Me, New IsTicketGenerabile2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a customer number and returns an Integer chosen by the server. No range is
        ''' enforced on the client side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetPrimoSoftwareAttivoCliente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPrimoSoftwareAttivoCliente(ByVal pw As String, ByVal clienteID As Integer) As Integer
            Dim results() As Object = Me.Invoke("GetPrimoSoftwareAttivoCliente", New Object() {pw, clienteID})
            ' CType produces the Integer directly from the deserialised reply. A missing value
            ' becomes 0.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub GetPrimoSoftwareAttivoClienteAsync(ByVal pw As String, ByVal clienteID As Integer)
            Me.GetPrimoSoftwareAttivoClienteAsync(pw, clienteID, Nothing)
        End Sub
        
        ''' <summary>
        ''' The asynchronous form takes the same two arguments, plus an optional token for matching
        ''' the reply.
        ''' </summary>
        Public Overloads Sub GetPrimoSoftwareAttivoClienteAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            If (Me.GetPrimoSoftwareAttivoClienteOperationCompleted Is Nothing) Then
                Me.GetPrimoSoftwareAttivoClienteOperationCompleted = AddressOf Me.OnGetPrimoSoftwareAttivoClienteOperationCompleted
            End If
            ' Only pw and clienteID are sent. The operation name string must stay equal to the
            ' blocking method's name so that InvokeAsync finds the same metadata.
            Me.InvokeAsync("GetPrimoSoftwareAttivoCliente", New Object() {pw, clienteID}, Me.GetPrimoSoftwareAttivoClienteOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPrimoSoftwareAttivoClienteOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPrimoSoftwareAttivoClienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed argument carries the raw results, and subscribers read the Integer
                ' through it.
                RaiseEvent GetPrimoSoftwareAttivoClienteCompleted(Me, New GetPrimoSoftwareAttivoClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This is the widest ticket call. It sends seven values as elements named pw, idTicket,
        ''' oggetto, idProdotto, versioneSW, tipo and stato, in that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketMainUpdate", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TicketMainUpdate(ByVal pw As String, ByVal idTicket As Integer, ByVal oggetto As String, ByVal idProdotto As Integer, ByVal versioneSW As String, ByVal tipo As Integer, ByVal stato As Integer) As Integer
            ' Each array position is bound to the parameter in the same position. With tipo 1 and
            ' stato 4, swapping the two here would compile silently and send stato 1 and tipo 4.
            Dim results() As Object = Me.Invoke("TicketMainUpdate", New Object() {pw, idTicket, oggetto, idProdotto, versioneSW, tipo, stato})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub TicketMainUpdateAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal oggetto As String, ByVal idProdotto As Integer, ByVal versioneSW As String, ByVal tipo As Integer, ByVal stato As Integer)
            Me.TicketMainUpdateAsync(pw, idTicket, oggetto, idProdotto, versioneSW, tipo, stato, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same seven values as the blocking form, plus the caller's token. A token already in use
        ''' by a pending call on this instance makes the base class reject the call.
        ''' </summary>
        Public Overloads Sub TicketMainUpdateAsync(ByVal pw As String, ByVal idTicket As Integer, ByVal oggetto As String, ByVal idProdotto As Integer, ByVal versioneSW As String, ByVal tipo As Integer, ByVal stato As Integer, ByVal userState As Object)
            If (Me.TicketMainUpdateOperationCompleted Is Nothing) Then
                Me.TicketMainUpdateOperationCompleted = AddressOf Me.OnTicketMainUpdateOperationCompleted
            End If
            ' The array order here must match the one in TicketMainUpdate, because both resolve to
            ' the same serialization metadata.
            Me.InvokeAsync("TicketMainUpdate", New Object() {pw, idTicket, oggetto, idProdotto, versioneSW, tipo, stato}, Me.TicketMainUpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnTicketMainUpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.TicketMainUpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Integer reply of TicketMainUpdate reaches subscribers through
                ' TicketMainUpdateCompletedEventArgs.
                RaiseEvent TicketMainUpdateCompleted(Me, New TicketMainUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a detail number and its text, sent as the elements idDetail and testo, and returns
        ''' an Integer set by the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketDetailUpdate", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TicketDetailUpdate(ByVal pw As String, ByVal idDetail As Integer, ByVal testo As String) As Integer
            ' The text is passed exactly as given. No trimming or length check happens before
            ' serialization.
            Dim results() As Object = Me.Invoke("TicketDetailUpdate", New Object() {pw, idDetail, testo})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub TicketDetailUpdateAsync(ByVal pw As String, ByVal idDetail As Integer, ByVal testo As String)
            Me.TicketDetailUpdateAsync(pw, idDetail, testo, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback field for this operation is filled on first use and shared by all later
        ''' calls.
        ''' </summary>
        Public Overloads Sub TicketDetailUpdateAsync(ByVal pw As String, ByVal idDetail As Integer, ByVal testo As String, ByVal userState As Object)
            If (Me.TicketDetailUpdateOperationCompleted Is Nothing) Then
                Me.TicketDetailUpdateOperationCompleted = AddressOf Me.OnTicketDetailUpdateOperationCompleted
            End If
            Me.InvokeAsync("TicketDetailUpdate", New Object() {pw, idDetail, testo}, Me.TicketDetailUpdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnTicketDetailUpdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.TicketDetailUpdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw results are wrapped so that the Integer reply can be read from the
                ' event.
                RaiseEvent TicketDetailUpdateCompleted(Me, New TicketDetailUpdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only a detail number after the password. The parameter is named detailID, so the
        ''' element on the wire is detailID, not idDetail as in TicketDetailUpdate.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TicketDetailDelete", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TicketDetailDelete(ByVal pw As String, ByVal detailID As Integer) As Integer
            ' The Integer reply is taken from results(0) on the next line. Faults come back as
            ' exceptions.
            Dim results() As Object = Me.Invoke("TicketDetailDelete", New Object() {pw, detailID})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub TicketDetailDeleteAsync(ByVal pw As String, ByVal detailID As Integer)
            Me.TicketDetailDeleteAsync(pw, detailID, Nothing)
        End Sub
        
        Public Overloads Sub TicketDetailDeleteAsync(ByVal pw As String, ByVal detailID As Integer, ByVal userState As Object)
            If (Me.TicketDetailDeleteOperationCompleted Is Nothing) Then
                Me.TicketDetailDeleteOperationCompleted = AddressOf Me.OnTicketDetailDeleteOperationCompleted
            End If
            ' The argument order is pw then detailID, the same as in the blocking method.
            Me.InvokeAsync("TicketDetailDelete", New Object() {pw, detailID}, Me.TicketDetailDeleteOperationCompleted, userState)
        End Sub
        
        Private Sub OnTicketDetailDeleteOperationCompleted(ByVal arg As Object)
            If (Not (Me.TicketDetailDeleteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises TicketDetailDeleteCompleted only when a handler is attached, as every
                ' completion handler here does.
                RaiseEvent TicketDetailDeleteCompleted(Me, New TicketDetailDeleteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The five ratings are Byte values in the range 0 to 255 and are sent as unsigned bytes.
        ''' With Option Strict Off, a caller passing an Integer such as 300 gets an implicit
        ''' narrowing that throws OverflowException before any request is made.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddFeedback", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddFeedback(ByVal pw As String, ByVal softwareRating As Byte, ByVal assistanceRating As Byte, ByVal manualsRating As Byte, ByVal otherRating As Byte, ByVal globalRating As Byte, ByVal softwareImprove As String, ByVal softwareDevelope As String, ByVal notes As String, ByVal userID As Integer) As Integer
            ' Ten values in signature order: password, five ratings, three free-text fields and
            ' userID. The Integer reply is taken from results(0).
            Dim results() As Object = Me.Invoke("AddFeedback", New Object() {pw, softwareRating, assistanceRating, manualsRating, otherRating, globalRating, softwareImprove, softwareDevelope, notes, userID})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards all ten values and adds Nothing as the token, so several feedback submissions
        ''' without tokens can be pending at once.
        ''' </summary>
        Public Overloads Sub AddFeedbackAsync(ByVal pw As String, ByVal softwareRating As Byte, ByVal assistanceRating As Byte, ByVal manualsRating As Byte, ByVal otherRating As Byte, ByVal globalRating As Byte, ByVal softwareImprove As String, ByVal softwareDevelope As String, ByVal notes As String, ByVal userID As Integer)
            Me.AddFeedbackAsync(pw, softwareRating, assistanceRating, manualsRating, otherRating, globalRating, softwareImprove, softwareDevelope, notes, userID, Nothing)
        End Sub
        
        Public Overloads Sub AddFeedbackAsync(ByVal pw As String, ByVal softwareRating As Byte, ByVal assistanceRating As Byte, ByVal manualsRating As Byte, ByVal otherRating As Byte, ByVal globalRating As Byte, ByVal softwareImprove As String, ByVal softwareDevelope As String, ByVal notes As String, ByVal userID As Integer, ByVal userState As Object)
            If (Me.AddFeedbackOperationCompleted Is Nothing) Then
                Me.AddFeedbackOperationCompleted = AddressOf Me.OnAddFeedbackOperationCompleted
            End If
            ' Any reordering of the ratings in this array would silently swap scores between
            ' fields, because all five share the Byte type.
            Me.InvokeAsync("AddFeedback", New Object() {pw, softwareRating, assistanceRating, manualsRating, otherRating, globalRating, softwareImprove, softwareDevelope, notes, userID}, Me.AddFeedbackOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddFeedbackOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddFeedbackCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' AddFeedbackCompletedEventArgs receives the raw reply, from which the server's
                ' Integer is read.
                RaiseEvent AddFeedbackCompleted(Me, New AddFeedbackCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes one feedback number and returns an Integer from the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetFeedbackPrivato", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetFeedbackPrivato(ByVal pw As String, ByVal feedbackID As Integer) As Integer
            ' The two-element array is pw followed by feedbackID.
            Dim results() As Object = Me.Invoke("SetFeedbackPrivato", New Object() {pw, feedbackID})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SetFeedbackPrivatoAsync(ByVal pw As String, ByVal feedbackID As Integer)
            Me.SetFeedbackPrivatoAsync(pw, feedbackID, Nothing)
        End Sub
        
        Public Overloads Sub SetFeedbackPrivatoAsync(ByVal pw As String, ByVal feedbackID As Integer, ByVal userState As Object)
            If (Me.SetFeedbackPrivatoOperationCompleted Is Nothing) Then
                Me.SetFeedbackPrivatoOperationCompleted = AddressOf Me.OnSetFeedbackPrivatoOperationCompleted
            End If
            ' Uses the callback for this operation, so only SetFeedbackPrivatoCompleted fires for
            ' these calls.
            Me.InvokeAsync("SetFeedbackPrivato", New Object() {pw, feedbackID}, Me.SetFeedbackPrivatoOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetFeedbackPrivatoOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetFeedbackPrivatoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetFeedbackPrivatoCompleted(Me, New SetFeedbackPrivatoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no arguments and returns an array. IsNullable false on the array items means that
        ''' item elements are not written or expected as nil.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDatiProgrammi", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDatiProgrammi() As <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> DatiSoftware()
            ' New Object(-1) {} is an empty array, since an upper bound of -1 gives zero elements,
            ' so the request wrapper carries no child elements.
            Dim results() As Object = Me.Invoke("GetDatiProgrammi", New Object(-1) {})
            ' CType to DatiSoftware() returns the deserialised array as is. If the reply has no
            ' array, the result is Nothing rather than an empty array, so callers check for both.
            Return CType(results(0),DatiSoftware())
        End Function
        
        Public Overloads Sub GetDatiProgrammiAsync()
            Me.GetDatiProgrammiAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' A parameterless operation still takes a token here, so that callers can tell overlapping
        ''' listing requests apart.
        ''' </summary>
        Public Overloads Sub GetDatiProgrammiAsync(ByVal userState As Object)
            If (Me.GetDatiProgrammiOperationCompleted Is Nothing) Then
                Me.GetDatiProgrammiOperationCompleted = AddressOf Me.OnGetDatiProgrammiOperationCompleted
            End If
            ' The same empty argument array as the blocking form. Only the name and the callback
            ' differ from the other operations.
            Me.InvokeAsync("GetDatiProgrammi", New Object(-1) {}, Me.GetDatiProgrammiOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDatiProgrammiOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDatiProgrammiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The array reply reaches subscribers through GetDatiProgrammiCompletedEventArgs.
                RaiseEvent GetDatiProgrammiCompleted(Me, New GetDatiProgrammiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the password and a Boolean flag and expects no result. Completion or a fault is
        ''' the only outcome.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/NotificaDatiAccount", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub NotificaDatiAccount(ByVal pw As String, ByVal sendPassportFile As Boolean)
            ' The return of Invoke is ignored because the response holds no value. The call blocks
            ' until the server answers.
            Me.Invoke("NotificaDatiAccount", New Object() {pw, sendPassportFile})
        End Sub
        
        Public Overloads Sub NotificaDatiAccountAsync(ByVal pw As String, ByVal sendPassportFile As Boolean)
            Me.NotificaDatiAccountAsync(pw, sendPassportFile, Nothing)
        End Sub
        
        Public Overloads Sub NotificaDatiAccountAsync(ByVal pw As String, ByVal sendPassportFile As Boolean, ByVal userState As Object)
            If (Me.NotificaDatiAccountOperationCompleted Is Nothing) Then
                Me.NotificaDatiAccountOperationCompleted = AddressOf Me.OnNotificaDatiAccountOperationCompleted
            End If
            ' The Boolean sendPassportFile is sent as the second element, after pw.
            Me.InvokeAsync("NotificaDatiAccount", New Object() {pw, sendPassportFile}, Me.NotificaDatiAccountOperationCompleted, userState)
        End Sub
        
        Private Sub OnNotificaDatiAccountOperationCompleted(ByVal arg As Object)
            If (Not (Me.NotificaDatiAccountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent NotificaDatiAccountCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Like GetDatiProgrammi this takes no arguments, but it returns a single DatiSoftware
        ''' instead of an array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetVersioneAutoupdate", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetVersioneAutoupdate() As DatiSoftware
            Dim results() As Object = Me.Invoke("GetVersioneAutoupdate", New Object(-1) {})
            ' CType casts the one deserialised object. Nothing comes back as Nothing if the reply
            ' has no element.
            Return CType(results(0),DatiSoftware)
        End Function
        
        Public Overloads Sub GetVersioneAutoupdateAsync()
            Me.GetVersioneAutoupdateAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetVersioneAutoupdateAsync(ByVal userState As Object)
            If (Me.GetVersioneAutoupdateOperationCompleted Is Nothing) Then
                Me.GetVersioneAutoupdateOperationCompleted = AddressOf Me.OnGetVersioneAutoupdateOperationCompleted
            End If
            ' The empty argument array matches the empty parameter list of the blocking method.
            Me.InvokeAsync("GetVersioneAutoupdate", New Object(-1) {}, Me.GetVersioneAutoupdateOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVersioneAutoupdateOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVersioneAutoupdateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GetVersioneAutoupdateCompletedEventArgs wraps the raw results so that
                ' subscribers can read the single DatiSoftware.
                RaiseEvent GetVersioneAutoupdateCompleted(Me, New GetVersioneAutoupdateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same argument layout as IsTicketGenerabile, password then customer number then software
        ''' number, but a separate SOAP action and reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsSoftwareScaricabile", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsSoftwareScaricabile(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer) As Boolean
            ' The Boolean answer is read from results(0) on the next line, and Nothing becomes
            ' False.
            Dim results() As Object = Me.Invoke("IsSoftwareScaricabile", New Object() {pw, clienteID, softwareID})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub IsSoftwareScaricabileAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer)
            Me.IsSoftwareScaricabileAsync(pw, clienteID, softwareID, Nothing)
        End Sub
        
        Public Overloads Sub IsSoftwareScaricabileAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer, ByVal userState As Object)
            If (Me.IsSoftwareScaricabileOperationCompleted Is Nothing) Then
                Me.IsSoftwareScaricabileOperationCompleted = AddressOf Me.OnIsSoftwareScaricabileOperationCompleted
            End If
            ' Arguments and token are passed on together. The stored callback routes the reply to
            ' IsSoftwareScaricabileCompleted.
            Me.InvokeAsync("IsSoftwareScaricabile", New Object() {pw, clienteID, softwareID}, Me.IsSoftwareScaricabileOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsSoftwareScaricabileOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsSoftwareScaricabileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean reply is carried in the typed argument rather than read here.
                RaiseEvent IsSoftwareScaricabileCompleted(Me, New IsSoftwareScaricabileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a customer number and returns a Boolean, following the same blocking pattern as
        ''' the other yes-or-no checks.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsClienteAggiornamento", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsClienteAggiornamento(ByVal pw As String, ByVal clienteID As Integer) As Boolean
            ' The two-element array is pw then clienteID.
            Dim results() As Object = Me.Invoke("IsClienteAggiornamento", New Object() {pw, clienteID})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub IsClienteAggiornamentoAsync(ByVal pw As String, ByVal clienteID As Integer)
            Me.IsClienteAggiornamentoAsync(pw, clienteID, Nothing)
        End Sub
        
        Public Overloads Sub IsClienteAggiornamentoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            ' The callback delegate is assigned once, here, and reused for every later
            ' IsClienteAggiornamento call on this instance.
            If (Me.IsClienteAggiornamentoOperationCompleted Is Nothing) Then
                Me.IsClienteAggiornamentoOperationCompleted = AddressOf Me.OnIsClienteAggiornamentoOperationCompleted
            End If
            ' The call returns at once. The outcome arrives later through the stored callback on
            ' the caller's synchronization context.
            Me.InvokeAsync("IsClienteAggiornamento", New Object() {pw, clienteID}, Me.IsClienteAggiornamentoOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
