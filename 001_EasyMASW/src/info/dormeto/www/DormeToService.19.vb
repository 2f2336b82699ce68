' Exposes remote SOAP operations as methods on a client proxy that inherits
' SoapHttpClientProtocol. Every operation with a blocking method here also has two Async overloads
' and a private completion callback. The blocking method calls Invoke and casts element 0 of the
' reply. The short Async overload forwards Nothing as userState to the long one, which lazily
' creates a per-operation callback delegate, stores it in a field and hands it to InvokeAsync.
' When the call finishes, the callback repackages the InvokeCompletedEventArgs into a Completed
' event, but only if a handler is attached. The operation name string, the argument array order
' and the SoapDocumentMethod attribute must all stay in step with the method signature and the
' service contract.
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
        ''' Completion callback for the IsClienteAggiornamento async call. The base class posts it
        ''' through the AsyncOperation captured when the call started, so a call begun on a UI
        ''' thread gets its event back on that same thread rather than on the network thread.
        ''' </summary>
        Private Sub OnIsClienteAggiornamentoOperationCompleted(ByVal arg As Object)
            ' Not binds looser than Is, so this reads as Not (x Is Nothing).
            ' IsClienteAggiornamentoCompletedEvent is the backing field VB creates for the event,
            ' and it stays Nothing until a handler is attached. With no listener the outcome is
            ' dropped without notice, including any Error.
            If (Not (Me.IsClienteAggiornamentoCompletedEvent) Is Nothing) Then
                ' The argument arrives typed as Object because SendOrPostCallback takes a single
                ' Object. The cast recovers the Results, Error, Cancelled and UserState that the
                ' base class collected for this call.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four values are passed on in a fixed order. When Error is set or Cancelled
                ' is True, the Results array holds no usable return value, so event handlers must
                ' check those two first.
                RaiseEvent IsClienteAggiornamentoCompleted(Me, New IsClienteAggiornamentoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action string becomes the SOAPAction header, and both namespaces qualify the XML
        ''' elements. With Literal use and Wrapped style, the parameters go out as child elements of
        ''' one element named after the operation. A mismatch with the service schema shows up only
        ''' at run time, as a fault or as empty results.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetEmailsIta", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetEmailsIta(ByVal pw As String) As String
            ' Invoke finds this method's metadata by the name string and serializes the array by
            ' position against the parameter list. It then sends the request and blocks until the
            ' reply arrives. A SOAP fault is thrown as SoapException and a transport failure as
            ' WebException. If the method is renamed without also changing this string, the lookup
            ' fails.
            Dim results() As Object = Me.Invoke("GetEmailsIta", New Object() {pw})
            ' Element 0 of the reply array is the operation's return value; any ByRef parameters
            ' would follow it, and this operation has none. CType to String leaves a nil element
            ' as Nothing, so callers should not assume a non-empty string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' With Nothing as userState, the Completed event cannot tell overlapping GetEmailsIta
        ''' calls apart, and they share a single null key for CancelAsync. Use the overload that
        ''' takes userState whenever more than one call can be outstanding at once.
        ''' </summary>
        Public Overloads Sub GetEmailsItaAsync(ByVal pw As String)
            Me.GetEmailsItaAsync(pw, Nothing)
        End Sub
        
        Public Overloads Sub GetEmailsItaAsync(ByVal pw As String, ByVal userState As Object)
            ' The delegate is built on the first async call and cached in the field, so later
            ' calls reuse the same SendOrPostCallback instance. The check-then-assign is not
            ' locked, but two racing threads would only each build an equivalent delegate.
            If (Me.GetEmailsItaOperationCompleted Is Nothing) Then
                Me.GetEmailsItaOperationCompleted = AddressOf Me.OnGetEmailsItaOperationCompleted
            End If
            ' InvokeAsync returns at once. OnGetEmailsItaOperationCompleted runs later, when the
            ' reply, a fault or a cancellation arrives. userState is echoed back in the event args
            ' and is the key that CancelAsync uses to abort this particular call.
            Me.InvokeAsync("GetEmailsIta", New Object() {pw}, Me.GetEmailsItaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Follows the same pattern as the IsClienteAggiornamento callback. It raises
        ''' GetEmailsItaCompleted only when a handler is attached, passing the raw Results array to
        ''' GetEmailsItaCompletedEventArgs along with the error, cancel flag and user state.
        ''' </summary>
        Private Sub OnGetEmailsItaOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetEmailsItaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetEmailsItaCompleted(Me, New GetEmailsItaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' lingua is an enum, and XmlSerializer writes enum members by name, not by number. Member
        ''' names on this side must therefore match the names in the service schema, or the request
        ''' carries a value the service cannot read.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetRecapitiLingua", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRecapitiLingua(ByVal pw As String, ByVal lingua As TipoLingua) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("GetRecapitiLingua", New Object() {pw, lingua})
            ' The DataTable comes back serialized with its schema and is rebuilt on the client. A
            ' nil reply casts to Nothing rather than to an empty table, so callers should test for
            ' Nothing before they touch Rows or Columns.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetRecapitiLinguaAsync(ByVal pw As String, ByVal lingua As TipoLingua)
            Me.GetRecapitiLinguaAsync(pw, lingua, Nothing)
        End Sub
        
        ''' <summary>
        ''' The order pw, lingua in this array must match the parameter order of the blocking
        ''' GetRecapitiLingua. InvokeAsync serializes the array by position against that method's
        ''' signature, not against this overload's.
        ''' </summary>
        Public Overloads Sub GetRecapitiLinguaAsync(ByVal pw As String, ByVal lingua As TipoLingua, ByVal userState As Object)
            If (Me.GetRecapitiLinguaOperationCompleted Is Nothing) Then
                Me.GetRecapitiLinguaOperationCompleted = AddressOf Me.OnGetRecapitiLinguaOperationCompleted
            End If
            Me.InvokeAsync("GetRecapitiLingua", New Object() {pw, lingua}, Me.GetRecapitiLinguaOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRecapitiLinguaOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetRecapitiLinguaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetRecapitiLinguaCompleted(Me, New GetRecapitiLinguaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Declared as a Sub, so the reply carries no return value and nothing is read from
        ''' Invoke's result. contattoTel is serialized as an XML boolean. The remaining arguments
        ''' are strings sent exactly as given, with no client-side check for empty or Nothing
        ''' values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SendContact", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SendContact(ByVal pw As String, ByVal dormetoEmail As String, ByVal nome As String, ByVal email As String, ByVal oggetto As String, ByVal contattoTel As Boolean, ByVal telefono As String, ByVal orario As String)
            ' The eight values are matched by position only. Swapping two String arguments, for
            ' example nome and email, still compiles and sends without error but delivers each
            ' value to the other field. Keep this array in the signature's order whenever
            ' parameters change.
            Me.Invoke("SendContact", New Object() {pw, dormetoEmail, nome, email, oggetto, contattoTel, telefono, orario})
        End Sub
        
        Public Overloads Sub SendContactAsync(ByVal pw As String, ByVal dormetoEmail As String, ByVal nome As String, ByVal email As String, ByVal oggetto As String, ByVal contattoTel As Boolean, ByVal telefono As String, ByVal orario As String)
            Me.SendContactAsync(pw, dormetoEmail, nome, email, oggetto, contattoTel, telefono, orario, Nothing)
        End Sub
        
        Public Overloads Sub SendContactAsync(ByVal pw As String, ByVal dormetoEmail As String, ByVal nome As String, ByVal email As String, ByVal oggetto As String, ByVal contattoTel As Boolean, ByVal telefono As String, ByVal orario As String, ByVal userState As Object)
            If (Me.SendContactOperationCompleted Is Nothing) Then
                Me.SendContactOperationCompleted = AddressOf Me.OnSendContactOperationCompleted
            End If
            ' The same eight-element array is built as in the blocking SendContact, plus
            ' userState. Any change to the parameter list must be made in all three SendContact
            ' methods together, or the async path sends a different shape from the blocking one.
            Me.InvokeAsync("SendContact", New Object() {pw, dormetoEmail, nome, email, oggetto, contattoTel, telefono, orario}, Me.SendContactOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendContactOperationCompleted(ByVal arg As Object)
            If (Not (Me.SendContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' An operation with no return value has no typed args class, so the plain
                ' AsyncCompletedEventArgs carries only Error, Cancelled and UserState.
                ' invokeArgs.Results is deliberately not passed on here.
                RaiseEvent SendContactCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetElencoCollaboratori", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetElencoCollaboratori(ByVal pw As String) As System.Data.DataTable
            ' Takes pw alone, like GetEmailsIta, but the reply is deserialized as a DataTable. A
            ' nil reply again casts to Nothing rather than to an empty table.
            Dim results() As Object = Me.Invoke("GetElencoCollaboratori", New Object() {pw})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetElencoCollaboratoriAsync(ByVal pw As String)
            Me.GetElencoCollaboratoriAsync(pw, Nothing)
        End Sub
        
        Public Overloads Sub GetElencoCollaboratoriAsync(ByVal pw As String, ByVal userState As Object)
            If (Me.GetElencoCollaboratoriOperationCompleted Is Nothing) Then
                Me.GetElencoCollaboratoriOperationCompleted = AddressOf Me.OnGetElencoCollaboratoriOperationCompleted
            End If
            Me.InvokeAsync("GetElencoCollaboratori", New Object() {pw}, Me.GetElencoCollaboratoriOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetElencoCollaboratoriOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetElencoCollaboratoriCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetElencoCollaboratoriCompleted(Me, New GetElencoCollaboratoriCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' tipo is a plain Integer here, unlike the TipoTabellaCollaboratore enum taken by
        ''' GetDatiCollaboratori. Any number, including zero or a negative value, is sent unchanged,
        ''' and the client performs no range check.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetElencoCollaboratoriPerTipo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetElencoCollaboratoriPerTipo(ByVal pw As String, ByVal tipo As Integer) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("GetElencoCollaboratoriPerTipo", New Object() {pw, tipo})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetElencoCollaboratoriPerTipoAsync(ByVal pw As String, ByVal tipo As Integer)
            Me.GetElencoCollaboratoriPerTipoAsync(pw, tipo, Nothing)
        End Sub
        
        Public Overloads Sub GetElencoCollaboratoriPerTipoAsync(ByVal pw As String, ByVal tipo As Integer, ByVal userState As Object)
            If (Me.GetElencoCollaboratoriPerTipoOperationCompleted Is Nothing) Then
                Me.GetElencoCollaboratoriPerTipoOperationCompleted = AddressOf Me.OnGetElencoCollaboratoriPerTipoOperationCompleted
            End If
            Me.InvokeAsync("GetElencoCollaboratoriPerTipo", New Object() {pw, tipo}, Me.GetElencoCollaboratoriPerTipoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetElencoCollaboratoriPerTipoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetElencoCollaboratoriPerTipoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetElencoCollaboratoriPerTipoCompleted(Me, New GetElencoCollaboratoriPerTipoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDatiCollaboratori", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDatiCollaboratori(ByVal pw As String, ByVal idCollab As Integer, ByVal tipo As TipoTabellaCollaboratore) As System.Data.DataTable
            ' The triple pw, idCollab, tipo is sent in this order, the same order used by
            ' GetOrdiniCollaboratori. Because tipo is an enum, an undefined numeric value cast to
            ' TipoTabellaCollaboratore fails during XML serialization, before any request goes
            ' out.
            Dim results() As Object = Me.Invoke("GetDatiCollaboratori", New Object() {pw, idCollab, tipo})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetDatiCollaboratoriAsync(ByVal pw As String, ByVal idCollab As Integer, ByVal tipo As TipoTabellaCollaboratore)
            Me.GetDatiCollaboratoriAsync(pw, idCollab, tipo, Nothing)
        End Sub
        
        Public Overloads Sub GetDatiCollaboratoriAsync(ByVal pw As String, ByVal idCollab As Integer, ByVal tipo As TipoTabellaCollaboratore, ByVal userState As Object)
            If (Me.GetDatiCollaboratoriOperationCompleted Is Nothing) Then
                Me.GetDatiCollaboratoriOperationCompleted = AddressOf Me.OnGetDatiCollaboratoriOperationCompleted
            End If
            Me.InvokeAsync("GetDatiCollaboratori", New Object() {pw, idCollab, tipo}, Me.GetDatiCollaboratoriOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDatiCollaboratoriOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDatiCollaboratoriCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDatiCollaboratoriCompleted(Me, New GetDatiCollaboratoriCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDatiCollaboratoriValutazioni", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDatiCollaboratoriValutazioni(ByVal pw As String, ByVal idCollab As Integer, ByVal tipo As TipoTabellaCollaboratore, ByVal DataIniziale As Date, ByVal DataFinale As Date) As System.Data.DataTable
            ' DataIniziale and DataFinale are serialized as xsd:dateTime, including any time of
            ' day they carry. The client does not check that the start precedes the end, so a
            ' reversed range is sent exactly as given.
            Dim results() As Object = Me.Invoke("GetDatiCollaboratoriValutazioni", New Object() {pw, idCollab, tipo, DataIniziale, DataFinale})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetDatiCollaboratoriValutazioniAsync(ByVal pw As String, ByVal idCollab As Integer, ByVal tipo As TipoTabellaCollaboratore, ByVal DataIniziale As Date, ByVal DataFinale As Date)
            Me.GetDatiCollaboratoriValutazioniAsync(pw, idCollab, tipo, DataIniziale, DataFinale, Nothing)
        End Sub
        
        Public Overloads Sub GetDatiCollaboratoriValutazioniAsync(ByVal pw As String, ByVal idCollab As Integer, ByVal tipo As TipoTabellaCollaboratore, ByVal DataIniziale As Date, ByVal DataFinale As Date, ByVal userState As Object)
            If (Me.GetDatiCollaboratoriValutazioniOperationCompleted Is Nothing) Then
                Me.GetDatiCollaboratoriValutazioniOperationCompleted = AddressOf Me.OnGetDatiCollaboratoriValutazioniOperationCompleted
            End If
            ' The argument order is pw, idCollab, tipo, DataIniziale, DataFinale, mirroring the
            ' blocking method. Swapping the two Date values compiles and serializes without any
            ' error.
            Me.InvokeAsync("GetDatiCollaboratoriValutazioni", New Object() {pw, idCollab, tipo, DataIniziale, DataFinale}, Me.GetDatiCollaboratoriValutazioniOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDatiCollaboratoriValutazioniOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDatiCollaboratoriValutazioniCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDatiCollaboratoriValutazioniCompleted(Me, New GetDatiCollaboratoriValutazioniCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetOrdiniCollaboratori", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOrdiniCollaboratori(ByVal pw As String, ByVal idCollab As Integer, ByVal tipo As TipoTabellaCollaboratore) As System.Data.DataTable
            ' Takes the same argument set as GetDatiCollaboratori but targets a different
            ' operation name and action, so only the name string and the attribute tell the two
            ' calls apart on the wire.
            Dim results() As Object = Me.Invoke("GetOrdiniCollaboratori", New Object() {pw, idCollab, tipo})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetOrdiniCollaboratoriAsync(ByVal pw As String, ByVal idCollab As Integer, ByVal tipo As TipoTabellaCollaboratore)
            Me.GetOrdiniCollaboratoriAsync(pw, idCollab, tipo, Nothing)
        End Sub
        
        Public Overloads Sub GetOrdiniCollaboratoriAsync(ByVal pw As String, ByVal idCollab As Integer, ByVal tipo As TipoTabellaCollaboratore, ByVal userState As Object)
            If (Me.GetOrdiniCollaboratoriOperationCompleted Is Nothing) Then
                Me.GetOrdiniCollaboratoriOperationCompleted = AddressOf Me.OnGetOrdiniCollaboratoriOperationCompleted
            End If
            Me.InvokeAsync("GetOrdiniCollaboratori", New Object() {pw, idCollab, tipo}, Me.GetOrdiniCollaboratoriOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetOrdiniCollaboratoriOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetOrdiniCollaboratoriCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetOrdiniCollaboratoriCompleted(Me, New GetOrdiniCollaboratoriCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddOrdinePagatoCollab", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddOrdinePagatoCollab(ByVal pw As String, ByVal ordineID As Integer, ByVal collabID As Integer, ByVal dataPagam As Date) As Integer
            Dim results() As Object = Me.Invoke("AddOrdinePagatoCollab", New Object() {pw, ordineID, collabID, dataPagam})
            ' CType of a boxed Integer unboxes it. Under VB conversion rules a nil element becomes
            ' 0, so a zero result cannot be told apart from a missing one by the return value
            ' alone.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub AddOrdinePagatoCollabAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal collabID As Integer, ByVal dataPagam As Date)
            Me.AddOrdinePagatoCollabAsync(pw, ordineID, collabID, dataPagam, Nothing)
        End Sub
        
        Public Overloads Sub AddOrdinePagatoCollabAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal collabID As Integer, ByVal dataPagam As Date, ByVal userState As Object)
            If (Me.AddOrdinePagatoCollabOperationCompleted Is Nothing) Then
                Me.AddOrdinePagatoCollabOperationCompleted = AddressOf Me.OnAddOrdinePagatoCollabOperationCompleted
            End If
            ' ordineID, collabID and dataPagam are sent in signature order. Both IDs are Integers,
            ' so passing them swapped goes unnoticed at compile time and at send time.
            Me.InvokeAsync("AddOrdinePagatoCollab", New Object() {pw, ordineID, collabID, dataPagam}, Me.AddOrdinePagatoCollabOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddOrdinePagatoCollabOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddOrdinePagatoCollabCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddOrdinePagatoCollabCompleted(Me, New AddOrdinePagatoCollabCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ImportoMaturatoCollab", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ImportoMaturatoCollab(ByVal pw As String, ByVal collabID As Integer) As Double
            Dim results() As Object = Me.Invoke("ImportoMaturatoCollab", New Object() {pw, collabID})
            ' The return value is read as a Double. A nil element converts to 0.0, so a zero
            ' amount and an absent value look the same to the caller.
            Return CType(results(0),Double)
        End Function
        
        Public Overloads Sub ImportoMaturatoCollabAsync(ByVal pw As String, ByVal collabID As Integer)
            Me.ImportoMaturatoCollabAsync(pw, collabID, Nothing)
        End Sub
        
        Public Overloads Sub ImportoMaturatoCollabAsync(ByVal pw As String, ByVal collabID As Integer, ByVal userState As Object)
            If (Me.ImportoMaturatoCollabOperationCompleted Is Nothing) Then
                Me.ImportoMaturatoCollabOperationCompleted = AddressOf Me.OnImportoMaturatoCollabOperationCompleted
            End If
            Me.InvokeAsync("ImportoMaturatoCollab", New Object() {pw, collabID}, Me.ImportoMaturatoCollabOperationCompleted, userState)
        End Sub
        
        Private Sub OnImportoMaturatoCollabOperationCompleted(ByVal arg As Object)
            If (Not (Me.ImportoMaturatoCollabCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ImportoMaturatoCollabCompleted(Me, New ImportoMaturatoCollabCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AzzeraPagamentiCollab", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AzzeraPagamentiCollab(ByVal pw As String, ByVal collabID As Integer) As Boolean
            Dim results() As Object = Me.Invoke("AzzeraPagamentiCollab", New Object() {pw, collabID})
            ' The reply's boolean is returned as is. A nil element would convert to False, the
            ' same as an explicit False, so only an exception reliably signals that the call
            ' itself failed.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub AzzeraPagamentiCollabAsync(ByVal pw As String, ByVal collabID As Integer)
            Me.AzzeraPagamentiCollabAsync(pw, collabID, Nothing)
        End Sub
        
        Public Overloads Sub AzzeraPagamentiCollabAsync(ByVal pw As String, ByVal collabID As Integer, ByVal userState As Object)
            If (Me.AzzeraPagamentiCollabOperationCompleted Is Nothing) Then
                Me.AzzeraPagamentiCollabOperationCompleted = AddressOf Me.OnAzzeraPagamentiCollabOperationCompleted
            End If
            Me.InvokeAsync("AzzeraPagamentiCollab", New Object() {pw, collabID}, Me.AzzeraPagamentiCollabOperationCompleted, userState)
        End Sub
        
        Private Sub OnAzzeraPagamentiCollabOperationCompleted(ByVal arg As Object)
            If (Not (Me.AzzeraPagamentiCollabCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AzzeraPagamentiCollabCompleted(Me, New AzzeraPagamentiCollabCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetUltimoPagamentoCollab", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUltimoPagamentoCollab(ByVal pw As String, ByVal collabID As Integer) As Date
            Dim results() As Object = Me.Invoke("GetUltimoPagamentoCollab", New Object() {pw, collabID})
            ' Date is a value type, so a nil reply converts to the default Date and never to
            ' Nothing. Callers cannot tell an absent value from that minimum date using the return
            ' value alone.
            Return CType(results(0),Date)
        End Function
        
        Public Overloads Sub GetUltimoPagamentoCollabAsync(ByVal pw As String, ByVal collabID As Integer)
            Me.GetUltimoPagamentoCollabAsync(pw, collabID, Nothing)
        End Sub
        
        Public Overloads Sub GetUltimoPagamentoCollabAsync(ByVal pw As String, ByVal collabID As Integer, ByVal userState As Object)
            If (Me.GetUltimoPagamentoCollabOperationCompleted Is Nothing) Then
                Me.GetUltimoPagamentoCollabOperationCompleted = AddressOf Me.OnGetUltimoPagamentoCollabOperationCompleted
            End If
            Me.InvokeAsync("GetUltimoPagamentoCollab", New Object() {pw, collabID}, Me.GetUltimoPagamentoCollabOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUltimoPagamentoCollabOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUltimoPagamentoCollabCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUltimoPagamentoCollabCompleted(Me, New GetUltimoPagamentoCollabCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddOrdineRivCollab", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddOrdineRivCollab(ByVal pw As String, ByVal ordineID As Integer, ByVal collabID As Integer) As Integer
            ' AddOrdineRivCollab, QueryOrdineRivCollab and DeleteOrdineRivCollab all key on
            ' ordineID. Only this add call also sends collabID, and it returns an Integer read
            ' from element 0.
            Dim results() As Object = Me.Invoke("AddOrdineRivCollab", New Object() {pw, ordineID, collabID})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub AddOrdineRivCollabAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal collabID As Integer)
            Me.AddOrdineRivCollabAsync(pw, ordineID, collabID, Nothing)
        End Sub
        
        Public Overloads Sub AddOrdineRivCollabAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal collabID As Integer, ByVal userState As Object)
            If (Me.AddOrdineRivCollabOperationCompleted Is Nothing) Then
                Me.AddOrdineRivCollabOperationCompleted = AddressOf Me.OnAddOrdineRivCollabOperationCompleted
            End If
            Me.InvokeAsync("AddOrdineRivCollab", New Object() {pw, ordineID, collabID}, Me.AddOrdineRivCollabOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddOrdineRivCollabOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddOrdineRivCollabCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddOrdineRivCollabCompleted(Me, New AddOrdineRivCollabCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/QueryOrdineRivCollab", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function QueryOrdineRivCollab(ByVal pw As String, ByVal ordineID As Integer) As Integer
            Dim results() As Object = Me.Invoke("QueryOrdineRivCollab", New Object() {pw, ordineID})
            ' Takes only ordineID and returns an Integer. As with the other Integer results, a nil
            ' element converts to 0.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub QueryOrdineRivCollabAsync(ByVal pw As String, ByVal ordineID As Integer)
            Me.QueryOrdineRivCollabAsync(pw, ordineID, Nothing)
        End Sub
        
        Public Overloads Sub QueryOrdineRivCollabAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
            If (Me.QueryOrdineRivCollabOperationCompleted Is Nothing) Then
                Me.QueryOrdineRivCollabOperationCompleted = AddressOf Me.OnQueryOrdineRivCollabOperationCompleted
            End If
            Me.InvokeAsync("QueryOrdineRivCollab", New Object() {pw, ordineID}, Me.QueryOrdineRivCollabOperationCompleted, userState)
        End Sub
        
        Private Sub OnQueryOrdineRivCollabOperationCompleted(ByVal arg As Object)
            If (Not (Me.QueryOrdineRivCollabCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent QueryOrdineRivCollabCompleted(Me, New QueryOrdineRivCollabCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteOrdineRivCollab", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DeleteOrdineRivCollab(ByVal pw As String, ByVal ordineID As Integer)
            ' A Sub, so Invoke's result array is discarded. Success is signalled only by the
            ' absence of an exception: a fault raises SoapException, and a normal reply returns
            ' with nothing to inspect.
            Me.Invoke("DeleteOrdineRivCollab", New Object() {pw, ordineID})
        End Sub
        
        Public Overloads Sub DeleteOrdineRivCollabAsync(ByVal pw As String, ByVal ordineID As Integer)
            Me.DeleteOrdineRivCollabAsync(pw, ordineID, Nothing)
        End Sub
        
        Public Overloads Sub DeleteOrdineRivCollabAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
            If (Me.DeleteOrdineRivCollabOperationCompleted Is Nothing) Then
                Me.DeleteOrdineRivCollabOperationCompleted = AddressOf Me.OnDeleteOrdineRivCollabOperationCompleted
            End If
            ' The async delete reports only completion, error or cancellation. Callers who need to
            ' confirm the outcome must check Error in DeleteOrdineRivCollabCompleted, or call
            ' QueryOrdineRivCollab afterwards.
            Me.InvokeAsync("DeleteOrdineRivCollab", New Object() {pw, ordineID}, Me.DeleteOrdineRivCollabOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteOrdineRivCollabOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteOrdineRivCollabCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Like SendContact, this void operation raises the base AsyncCompletedEventArgs
                ' and ignores invokeArgs.Results, which carries no return value for a Sub.
                RaiseEvent DeleteOrdineRivCollabCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
