' Client-side proxy for a remote SOAP web service. Blocking methods pass their arguments to the
' inherited Invoke and, where the operation returns something, cast its first result to the
' declared type. Async overloads start the same request through InvokeAsync. Private handlers turn
' the library's InvokeCompletedEventArgs into public Completed events. Each operation keeps its
' own cached SendOrPostCallback field, set on first asynchronous use, and argument arrays are
' matched to the wire parameters by position, so their order must follow each method's parameter
' list.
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
        Public Overloads Sub UpdateAccountInfoAsync(ByVal pw As String, ByVal uid As String)
            ' Forwarding Nothing as userState means the UpdateAccountInfoCompleted event reports a
            ' Nothing UserState, so callers that start several requests at once cannot tell their
            ' completions apart through this overload.
            Me.UpdateAccountInfoAsync(pw, uid, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateAccountInfoAsync(ByVal pw As String, ByVal uid As String, ByVal userState As Object)
            ' The callback delegate is created only on the first asynchronous call and then reused
            ' by every later one, so repeated calls do not allocate a new delegate each time.
            If (Me.UpdateAccountInfoOperationCompleted Is Nothing) Then
                Me.UpdateAccountInfoOperationCompleted = AddressOf Me.OnUpdateAccountInfoOperationCompleted
            End If
            ' InvokeAsync returns at once. The string selects the SOAP method description by name,
            ' and {pw, uid} is serialized by position, so swapping the array order would send each
            ' value under the other's parameter. The userState comes back unchanged in the
            ' completion arguments.
            Me.InvokeAsync("UpdateAccountInfo", New Object() {pw, uid}, Me.UpdateAccountInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Target of the cached SendOrPostCallback; arg is typed Object only because that delegate
        ''' signature requires it, and the handler republishes the outcome as
        ''' UpdateAccountInfoCompleted.
        ''' </summary>
        Private Sub OnUpdateAccountInfoOperationCompleted(ByVal arg As Object)
            ' UpdateAccountInfoCompletedEvent is the hidden backing field Visual Basic creates for
            ' the event. It stays Nothing while no handler is attached, and then the outcome,
            ' including any Error, is discarded silently.
            If (Not (Me.UpdateAccountInfoCompletedEvent) Is Nothing) Then
                ' InvokeAsync passes an InvokeCompletedEventArgs to its callback, which is what
                ' makes this narrowing cast valid.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The operation yields no value, so only Error, Cancelled and UserState are
                ' copied. A failed request still raises this event instead of throwing, which
                ' means handlers must check Error themselves.
                RaiseEvent UpdateAccountInfoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateAccountPassword", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UpdateAccountPassword(ByVal pw As String, ByVal uid As String, ByVal upw As String)
            ' Blocks until the response arrives. The returned array is ignored because nothing is
            ' expected back, and a SOAP fault or transport error surfaces as an exception from
            ' Invoke that is not caught here.
            Me.Invoke("UpdateAccountPassword", New Object() {pw, uid, upw})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateAccountPasswordAsync(ByVal pw As String, ByVal uid As String, ByVal upw As String)
            ' Same as the four-argument overload with a Nothing userState.
            Me.UpdateAccountPasswordAsync(pw, uid, upw, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateAccountPasswordAsync(ByVal pw As String, ByVal uid As String, ByVal upw As String, ByVal userState As Object)
            ' Lazily binds the completion handler once; later calls on this instance reuse the
            ' same delegate.
            If (Me.UpdateAccountPasswordOperationCompleted Is Nothing) Then
                Me.UpdateAccountPasswordOperationCompleted = AddressOf Me.OnUpdateAccountPasswordOperationCompleted
            End If
            ' The argument order pw, uid, upw mirrors UpdateAccountPassword above, so both the
            ' blocking and asynchronous paths build identical requests.
            Me.InvokeAsync("UpdateAccountPassword", New Object() {pw, uid, upw}, Me.UpdateAccountPasswordOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateAccountPasswordOperationCompleted(ByVal arg As Object)
            ' No attached handler means no notification; the request still runs, but its outcome
            ' is lost.
            If (Not (Me.UpdateAccountPasswordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Plain AsyncCompletedEventArgs is used because there are no results to expose.
                RaiseEvent UpdateAccountPasswordCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetUserIDFromAccount", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserIDFromAccount(ByVal userID As String, ByVal pwAccount As String) As Integer
            ' Invoke returns the decoded response values as an object array, with the operation's
            ' return value in slot zero.
            Dim results() As Object = Me.Invoke("GetUserIDFromAccount", New Object() {userID, pwAccount})
            ' Under Visual Basic rules, CType of Nothing to Integer gives 0, so a response without
            ' a value would return 0 rather than fail. A value that cannot be converted raises
            ' InvalidCastException.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetUserIDFromAccountAsync(ByVal userID As String, ByVal pwAccount As String)
            ' Forwards with a Nothing userState.
            Me.GetUserIDFromAccountAsync(userID, pwAccount, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetUserIDFromAccountAsync(ByVal userID As String, ByVal pwAccount As String, ByVal userState As Object)
            ' Same lazy, one-time binding as the other asynchronous operations, kept in its own
            ' field so the handlers of different operations never mix.
            If (Me.GetUserIDFromAccountOperationCompleted Is Nothing) Then
                Me.GetUserIDFromAccountOperationCompleted = AddressOf Me.OnGetUserIDFromAccountOperationCompleted
            End If
            ' userID is sent before pwAccount, matching the blocking GetUserIDFromAccount.
            Me.InvokeAsync("GetUserIDFromAccount", New Object() {userID, pwAccount}, Me.GetUserIDFromAccountOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUserIDFromAccountOperationCompleted(ByVal arg As Object)
            ' Skips the work entirely when nobody listens for GetUserIDFromAccountCompleted.
            If (Not (Me.GetUserIDFromAccountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Unlike the void operations, the Results array is passed to
                ' GetUserIDFromAccountCompletedEventArgs so handlers can reach the returned
                ' Integer alongside Error, Cancelled and UserState.
                RaiseEvent GetUserIDFromAccountCompleted(Me, New GetUserIDFromAccountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetUserIDExternal", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserIDExternal(ByVal userID As String) As Integer
            ' Only userID is sent here, so the request array holds a single element.
            Dim results() As Object = Me.Invoke("GetUserIDExternal", New Object() {userID})
            ' As with the other Integer results, a missing value in slot zero becomes 0 after
            ' CType.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetUserIDExternalAsync(ByVal userID As String)
            ' Forwards with a Nothing userState.
            Me.GetUserIDExternalAsync(userID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetUserIDExternalAsync(ByVal userID As String, ByVal userState As Object)
            ' The delegate is cached per instance, so separate proxy instances each build their
            ' own on first use.
            If (Me.GetUserIDExternalOperationCompleted Is Nothing) Then
                Me.GetUserIDExternalOperationCompleted = AddressOf Me.OnGetUserIDExternalOperationCompleted
            End If
            ' The one-element array must still be an Object array because InvokeAsync takes its
            ' parameters in that form.
            Me.InvokeAsync("GetUserIDExternal", New Object() {userID}, Me.GetUserIDExternalOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUserIDExternalOperationCompleted(ByVal arg As Object)
            ' Nothing to raise when no handler is attached.
            If (Not (Me.GetUserIDExternalCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results travel with the event args, so the Integer is available only through
                ' GetUserIDExternalCompletedEventArgs, not from this method.
                RaiseEvent GetUserIDExternalCompleted(Me, New GetUserIDExternalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/InviaEmailCredenziali", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub InviaEmailCredenziali(ByVal pw As String, ByVal clienteID As Integer)
            ' clienteID is boxed into the Object array and written as an integer element. The
            ' response carries no return value, so the result of Invoke is dropped.
            Me.Invoke("InviaEmailCredenziali", New Object() {pw, clienteID})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub InviaEmailCredenzialiAsync(ByVal pw As String, ByVal clienteID As Integer)
            ' Forwards with a Nothing userState.
            Me.InviaEmailCredenzialiAsync(pw, clienteID, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub InviaEmailCredenzialiAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            ' Binds OnInviaEmailCredenzialiOperationCompleted the first time this operation runs
            ' asynchronously.
            If (Me.InviaEmailCredenzialiOperationCompleted Is Nothing) Then
                Me.InviaEmailCredenzialiOperationCompleted = AddressOf Me.OnInviaEmailCredenzialiOperationCompleted
            End If
            ' Arguments go in the order pw then clienteID, the same as the blocking call.
            Me.InvokeAsync("InviaEmailCredenziali", New Object() {pw, clienteID}, Me.InviaEmailCredenzialiOperationCompleted, userState)
        End Sub
        
        Private Sub OnInviaEmailCredenzialiOperationCompleted(ByVal arg As Object)
            ' The outcome is discarded when InviaEmailCredenzialiCompleted has no subscribers.
            If (Not (Me.InviaEmailCredenzialiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only status fields are forwarded because the operation returns nothing.
                RaiseEvent InviaEmailCredenzialiCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SetContatore", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetContatore(ByVal pw As String, ByVal id As Integer, ByVal descrizione As String)
            ' Sends pw, id and descrizione in that order. Any fault from the service propagates to
            ' the caller as an exception.
            Me.Invoke("SetContatore", New Object() {pw, id, descrizione})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetContatoreAsync(ByVal pw As String, ByVal id As Integer, ByVal descrizione As String)
            ' Forwards with a Nothing userState.
            Me.SetContatoreAsync(pw, id, descrizione, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetContatoreAsync(ByVal pw As String, ByVal id As Integer, ByVal descrizione As String, ByVal userState As Object)
            ' Lazily creates the SetContatore completion delegate so it exists before InvokeAsync
            ' needs it.
            If (Me.SetContatoreOperationCompleted Is Nothing) Then
                Me.SetContatoreOperationCompleted = AddressOf Me.OnSetContatoreOperationCompleted
            End If
            ' Uses the same argument order as SetContatore, so both paths produce identical
            ' messages.
            Me.InvokeAsync("SetContatore", New Object() {pw, id, descrizione}, Me.SetContatoreOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetContatoreOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the completion is ignored.
            If (Not (Me.SetContatoreCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error is the only way an asynchronous failure of SetContatore becomes visible to
                ' the caller.
                RaiseEvent SetContatoreCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ResetContatori", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ResetContatori(ByVal pw As String)
            ' The only argument is pw, so the request carries a single element. Nothing is
            ' returned.
            Me.Invoke("ResetContatori", New Object() {pw})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ResetContatoriAsync(ByVal pw As String)
            ' Forwards with a Nothing userState.
            Me.ResetContatoriAsync(pw, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ResetContatoriAsync(ByVal pw As String, ByVal userState As Object)
            ' The per-operation delegate is built once and then shared by all later
            ' ResetContatoriAsync calls on this instance.
            If (Me.ResetContatoriOperationCompleted Is Nothing) Then
                Me.ResetContatoriOperationCompleted = AddressOf Me.OnResetContatoriOperationCompleted
            End If
            ' A single-element array, matching the blocking ResetContatori.
            Me.InvokeAsync("ResetContatori", New Object() {pw}, Me.ResetContatoriOperationCompleted, userState)
        End Sub
        
        Private Sub OnResetContatoriOperationCompleted(ByVal arg As Object)
            ' No handler means the outcome is dropped.
            If (Not (Me.ResetContatoriCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The void operation exposes only Error, Cancelled and UserState.
                RaiseEvent ResetContatoriCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IscrizioneNewsletter", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub IscrizioneNewsletter(ByVal pw As String, ByVal email As String, ByVal lingua As TipoLingua)
            ' lingua is a TipoLingua value. XmlSerializer writes enum members by their names
            ' unless an XmlEnum attribute overrides them, so renaming a TipoLingua member changes
            ' what is sent.
            Me.Invoke("IscrizioneNewsletter", New Object() {pw, email, lingua})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IscrizioneNewsletterAsync(ByVal pw As String, ByVal email As String, ByVal lingua As TipoLingua)
            ' Forwards with a Nothing userState.
            Me.IscrizioneNewsletterAsync(pw, email, lingua, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IscrizioneNewsletterAsync(ByVal pw As String, ByVal email As String, ByVal lingua As TipoLingua, ByVal userState As Object)
            ' One-time binding of the IscrizioneNewsletter completion handler.
            If (Me.IscrizioneNewsletterOperationCompleted Is Nothing) Then
                Me.IscrizioneNewsletterOperationCompleted = AddressOf Me.OnIscrizioneNewsletterOperationCompleted
            End If
            ' Array order pw, email, lingua must stay in line with the blocking overload.
            Me.InvokeAsync("IscrizioneNewsletter", New Object() {pw, email, lingua}, Me.IscrizioneNewsletterOperationCompleted, userState)
        End Sub
        
        Private Sub OnIscrizioneNewsletterOperationCompleted(ByVal arg As Object)
            ' Skipped when there are no subscribers.
            If (Not (Me.IscrizioneNewsletterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No results exist for this operation, so only status fields are reported.
                RaiseEvent IscrizioneNewsletterCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/RimozioneNewsletter", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub RimozioneNewsletter(ByVal pw As String, ByVal email As String)
            ' Sends pw and email, and ignores the empty result array.
            Me.Invoke("RimozioneNewsletter", New Object() {pw, email})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RimozioneNewsletterAsync(ByVal pw As String, ByVal email As String)
            ' Forwards with a Nothing userState.
            Me.RimozioneNewsletterAsync(pw, email, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RimozioneNewsletterAsync(ByVal pw As String, ByVal email As String, ByVal userState As Object)
            ' Lazily binds the completion handler for RimozioneNewsletter.
            If (Me.RimozioneNewsletterOperationCompleted Is Nothing) Then
                Me.RimozioneNewsletterOperationCompleted = AddressOf Me.OnRimozioneNewsletterOperationCompleted
            End If
            ' Same two-argument order as the blocking call.
            Me.InvokeAsync("RimozioneNewsletter", New Object() {pw, email}, Me.RimozioneNewsletterOperationCompleted, userState)
        End Sub
        
        Private Sub OnRimozioneNewsletterOperationCompleted(ByVal arg As Object)
            ' The outcome is lost if no handler is attached.
            If (Not (Me.RimozioneNewsletterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Failures arrive only through Error on these args.
                RaiseEvent RimozioneNewsletterCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsIscrittoNewsletter", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsIscrittoNewsletter(ByVal pw As String, ByVal email As String) As Boolean
            ' The response's single value sits in slot zero of the returned array.
            Dim results() As Object = Me.Invoke("IsIscrittoNewsletter", New Object() {pw, email})
            ' CType of Nothing to Boolean gives False, so a response without a value reads as
            ' False rather than raising an error.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IsIscrittoNewsletterAsync(ByVal pw As String, ByVal email As String)
            ' Forwards with a Nothing userState.
            Me.IsIscrittoNewsletterAsync(pw, email, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IsIscrittoNewsletterAsync(ByVal pw As String, ByVal email As String, ByVal userState As Object)
            ' Caches the IsIscrittoNewsletter completion delegate on first use.
            If (Me.IsIscrittoNewsletterOperationCompleted Is Nothing) Then
                Me.IsIscrittoNewsletterOperationCompleted = AddressOf Me.OnIsIscrittoNewsletterOperationCompleted
            End If
            ' pw precedes email, as in the blocking version.
            Me.InvokeAsync("IsIscrittoNewsletter", New Object() {pw, email}, Me.IsIscrittoNewsletterOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsIscrittoNewsletterOperationCompleted(ByVal arg As Object)
            ' No subscribers, no event.
            If (Not (Me.IsIscrittoNewsletterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean travels inside Results, handed to
                ' IsIscrittoNewsletterCompletedEventArgs together with the status fields.
                RaiseEvent IsIscrittoNewsletterCompleted(Me, New IsIscrittoNewsletterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IscrittiNewsletter", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IscrittiNewsletter(ByVal pw As String, ByVal lingua As TipoLingua) As System.Data.DataTable
            ' The response is deserialized into a DataTable by the SOAP client's serializer before
            ' it reaches slot zero.
            Dim results() As Object = Me.Invoke("IscrittiNewsletter", New Object() {pw, lingua})
            ' Casting Nothing to DataTable yields Nothing, so callers must handle a Nothing table
            ' as well as an empty one.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub IscrittiNewsletterAsync(ByVal pw As String, ByVal lingua As TipoLingua)
            ' Forwards with a Nothing userState.
            Me.IscrittiNewsletterAsync(pw, lingua, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub IscrittiNewsletterAsync(ByVal pw As String, ByVal lingua As TipoLingua, ByVal userState As Object)
            ' Lazily binds the handler that builds IscrittiNewsletterCompletedEventArgs.
            If (Me.IscrittiNewsletterOperationCompleted Is Nothing) Then
                Me.IscrittiNewsletterOperationCompleted = AddressOf Me.OnIscrittiNewsletterOperationCompleted
            End If
            ' Sends pw and lingua in the same order as the blocking method.
            Me.InvokeAsync("IscrittiNewsletter", New Object() {pw, lingua}, Me.IscrittiNewsletterOperationCompleted, userState)
        End Sub
        
        Private Sub OnIscrittiNewsletterOperationCompleted(ByVal arg As Object)
            ' Without handlers the table is never surfaced.
            If (Not (Me.IscrittiNewsletterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The DataTable stays inside Results until the event args class exposes it.
                RaiseEvent IscrittiNewsletterCompleted(Me, New IscrittiNewsletterCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/InvioNewsLetter", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub InvioNewsLetter(ByVal pw As String, ByVal lingua As TipoLingua, ByVal subject As String, ByVal linkUrl As String)
            ' Four arguments go in the order pw, lingua, subject, linkUrl. Reordering them in this
            ' array would misassign the wire parameters even though the method signature still
            ' compiles.
            Me.Invoke("InvioNewsLetter", New Object() {pw, lingua, subject, linkUrl})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub InvioNewsLetterAsync(ByVal pw As String, ByVal lingua As TipoLingua, ByVal subject As String, ByVal linkUrl As String)
            ' Forwards with a Nothing userState.
            Me.InvioNewsLetterAsync(pw, lingua, subject, linkUrl, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub InvioNewsLetterAsync(ByVal pw As String, ByVal lingua As TipoLingua, ByVal subject As String, ByVal linkUrl As String, ByVal userState As Object)
            ' One-time creation of the InvioNewsLetter completion delegate.
            If (Me.InvioNewsLetterOperationCompleted Is Nothing) Then
                Me.InvioNewsLetterOperationCompleted = AddressOf Me.OnInvioNewsLetterOperationCompleted
            End If
            ' The argument array mirrors the blocking InvioNewsLetter exactly.
            Me.InvokeAsync("InvioNewsLetter", New Object() {pw, lingua, subject, linkUrl}, Me.InvioNewsLetterOperationCompleted, userState)
        End Sub
        
        Private Sub OnInvioNewsLetterOperationCompleted(ByVal arg As Object)
            ' The completion is dropped when InvioNewsLetterCompleted has no handler.
            If (Not (Me.InvioNewsLetterCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only status fields are reported, since no value is returned.
                RaiseEvent InvioNewsLetterCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetRiepilogoDatiRinnovi", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRiepilogoDatiRinnovi(ByVal pw As String, ByVal codiceCliente As Integer) As System.Data.DataTable
            ' codiceCliente is boxed with pw into the request array; the reply is a DataTable in
            ' slot zero.
            Dim results() As Object = Me.Invoke("GetRiepilogoDatiRinnovi", New Object() {pw, codiceCliente})
            ' Yields Nothing when the response holds no table, so check before reading rows.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetRiepilogoDatiRinnoviAsync(ByVal pw As String, ByVal codiceCliente As Integer)
            ' Forwards with a Nothing userState.
            Me.GetRiepilogoDatiRinnoviAsync(pw, codiceCliente, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetRiepilogoDatiRinnoviAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal userState As Object)
            ' Binds the GetRiepilogoDatiRinnovi handler on first asynchronous use.
            If (Me.GetRiepilogoDatiRinnoviOperationCompleted Is Nothing) Then
                Me.GetRiepilogoDatiRinnoviOperationCompleted = AddressOf Me.OnGetRiepilogoDatiRinnoviOperationCompleted
            End If
            ' The pw, codiceCliente order matches the blocking call.
            Me.InvokeAsync("GetRiepilogoDatiRinnovi", New Object() {pw, codiceCliente}, Me.GetRiepilogoDatiRinnoviOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRiepilogoDatiRinnoviOperationCompleted(ByVal arg As Object)
            ' Nothing is raised without subscribers.
            If (Not (Me.GetRiepilogoDatiRinnoviCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The table is carried through Results into
                ' GetRiepilogoDatiRinnoviCompletedEventArgs.
                RaiseEvent GetRiepilogoDatiRinnoviCompleted(Me, New GetRiepilogoDatiRinnoviCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddRinnovo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddRinnovo(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipoPagamento As Integer, ByVal costo As Decimal) As Integer
            ' costo is a Decimal, so the amount is serialized as an XML decimal without
            ' floating-point rounding on the client side.
            Dim results() As Object = Me.Invoke("AddRinnovo", New Object() {pw, codiceCliente, tipoPagamento, costo})
            ' An Integer result; a missing value becomes 0 under CType.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddRinnovoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipoPagamento As Integer, ByVal costo As Decimal)
            ' Forwards with a Nothing userState.
            Me.AddRinnovoAsync(pw, codiceCliente, tipoPagamento, costo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddRinnovoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal tipoPagamento As Integer, ByVal costo As Decimal, ByVal userState As Object)
            ' Caches the AddRinnovo completion delegate once per instance.
            If (Me.AddRinnovoOperationCompleted Is Nothing) Then
                Me.AddRinnovoOperationCompleted = AddressOf Me.OnAddRinnovoOperationCompleted
            End If
            ' The four values keep the order pw, codiceCliente, tipoPagamento, costo.
            Me.InvokeAsync("AddRinnovo", New Object() {pw, codiceCliente, tipoPagamento, costo}, Me.AddRinnovoOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddRinnovoOperationCompleted(ByVal arg As Object)
            ' Skipped when AddRinnovoCompleted has no handlers.
            If (Not (Me.AddRinnovoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The returned Integer is reachable only through AddRinnovoCompletedEventArgs.
                RaiseEvent AddRinnovoCompleted(Me, New AddRinnovoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddRinnovo2", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddRinnovo2(ByVal clienteID As Integer, ByVal email As String, ByVal tipoPagamento As Integer) As String
            ' Unlike most operations here, no pw is passed; the request starts with clienteID,
            ' then email and tipoPagamento.
            Dim results() As Object = Me.Invoke("AddRinnovo2", New Object() {clienteID, email, tipoPagamento})
            ' CType of Nothing to String stays Nothing, so a response without a value returns
            ' Nothing, not an empty string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddRinnovo2Async(ByVal clienteID As Integer, ByVal email As String, ByVal tipoPagamento As Integer)
            ' Forwards with a Nothing userState.
            Me.AddRinnovo2Async(clienteID, email, tipoPagamento, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddRinnovo2Async(ByVal clienteID As Integer, ByVal email As String, ByVal tipoPagamento As Integer, ByVal userState As Object)
            ' Lazily binds the AddRinnovo2 completion handler.
            If (Me.AddRinnovo2OperationCompleted Is Nothing) Then
                Me.AddRinnovo2OperationCompleted = AddressOf Me.OnAddRinnovo2OperationCompleted
            End If
            ' The argument order matches AddRinnovo2, not AddRinnovo, which begins with pw.
            Me.InvokeAsync("AddRinnovo2", New Object() {clienteID, email, tipoPagamento}, Me.AddRinnovo2OperationCompleted, userState)
        End Sub
        
        Private Sub OnAddRinnovo2OperationCompleted(ByVal arg As Object)
            ' No handler means the String result is discarded.
            If (Not (Me.AddRinnovo2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results are passed so AddRinnovo2CompletedEventArgs can expose the returned
                ' String.
                RaiseEvent AddRinnovo2Completed(Me, New AddRinnovo2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetOpzioniRinnovi", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOpzioniRinnovi(ByVal pw As String, ByVal codiceCliente As Integer) As System.Data.DataTable
            ' Returns the table that the service sends back for the given codiceCliente,
            ' deserialized into slot zero.
            Dim results() As Object = Me.Invoke("GetOpzioniRinnovi", New Object() {pw, codiceCliente})
            ' Nothing stays Nothing through this cast, so guard before use.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetOpzioniRinnoviAsync(ByVal pw As String, ByVal codiceCliente As Integer)
            ' Forwards with a Nothing userState.
            Me.GetOpzioniRinnoviAsync(pw, codiceCliente, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetOpzioniRinnoviAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal userState As Object)
            ' First use creates the GetOpzioniRinnovi callback; later calls reuse it.
            If (Me.GetOpzioniRinnoviOperationCompleted Is Nothing) Then
                Me.GetOpzioniRinnoviOperationCompleted = AddressOf Me.OnGetOpzioniRinnoviOperationCompleted
            End If
            ' Same two-argument order as the blocking method.
            Me.InvokeAsync("GetOpzioniRinnovi", New Object() {pw, codiceCliente}, Me.GetOpzioniRinnoviOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetOpzioniRinnoviOperationCompleted(ByVal arg As Object)
            ' The outcome is ignored when no handler listens.
            If (Not (Me.GetOpzioniRinnoviCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The DataTable reaches handlers through GetOpzioniRinnoviCompletedEventArgs.
                RaiseEvent GetOpzioniRinnoviCompleted(Me, New GetOpzioniRinnoviCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ModificaStatoRinnovo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ModificaStatoRinnovo(ByVal pw As String, ByVal codiceCliente As Integer, ByVal codiceArticolo As Integer, ByVal stato As Boolean) As Integer
            ' stato is sent as an XML boolean after the two Integer codes, in the order the
            ' parameters are declared.
            Dim results() As Object = Me.Invoke("ModificaStatoRinnovo", New Object() {pw, codiceCliente, codiceArticolo, stato})
            ' The Integer in slot zero is returned, with a missing value converted to 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ModificaStatoRinnovoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal codiceArticolo As Integer, ByVal stato As Boolean)
            ' Forwards with a Nothing userState.
            Me.ModificaStatoRinnovoAsync(pw, codiceCliente, codiceArticolo, stato, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ModificaStatoRinnovoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal codiceArticolo As Integer, ByVal stato As Boolean, ByVal userState As Object)
            ' Caches the completion delegate for ModificaStatoRinnovo on first asynchronous use.
            If (Me.ModificaStatoRinnovoOperationCompleted Is Nothing) Then
                Me.ModificaStatoRinnovoOperationCompleted = AddressOf Me.OnModificaStatoRinnovoOperationCompleted
            End If
            ' The four arguments go in the same order as the blocking ModificaStatoRinnovo, and
            ' userState is returned in the completion arguments.
            Me.InvokeAsync("ModificaStatoRinnovo", New Object() {pw, codiceCliente, codiceArticolo, stato}, Me.ModificaStatoRinnovoOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
