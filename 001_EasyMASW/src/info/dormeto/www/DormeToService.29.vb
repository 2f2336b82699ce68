' Exposes the operations of a remote order service as client methods, most of them in up to three
' shapes: a blocking call, an asynchronous start call and a private completion handler. A blocking
' call packs its arguments into an object array in parameter order. It then passes that array to
' the base class's Invoke with its own method name and converts the first element of the returned
' array to the declared type. On first use, the asynchronous start call caches a completion
' delegate in a field kept for that operation and starts the request with InvokeAsync. The handler
' then turns the base class's InvokeCompletedEventArgs into an event args object specific to that
' operation. Every request and reply is shaped by the SoapDocumentMethod attribute as a literal,
' wrapped XML document.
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
        ''' Starts the delete without blocking and reports the outcome only through the
        ''' DeleteAllArticoliOrdineCompleted event, never through a return value.
        ''' </summary>
        Public Overloads Sub DeleteAllArticoliOrdineAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
            ' The callback delegate is created only on the first asynchronous call and then kept
            ' in the field, so later calls on this instance reuse the same delegate instead of
            ' building a new one each time.
            If (Me.DeleteAllArticoliOrdineOperationCompleted Is Nothing) Then
                Me.DeleteAllArticoliOrdineOperationCompleted = AddressOf Me.OnDeleteAllArticoliOrdineOperationCompleted
            End If
            ' InvokeAsync returns at once and runs the request in the background, capturing the
            ' current synchronization context so the completion delegate runs there. In a Windows
            ' Forms or WPF app that means the event is raised on the calling UI thread. The base
            ' class keys pending calls by userState, so starting another call with the same state,
            ' Nothing included, before this one completes raises an InvalidOperationException.
            Me.InvokeAsync("DeleteAllArticoliOrdine", New Object() {pw, ordineID}, Me.DeleteAllArticoliOrdineOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteAllArticoliOrdineOperationCompleted(ByVal arg As Object)
            ' The test reads the hidden delegate field that VB creates for every event, named
            ' after the event plus Event. When no handler is attached, no event args are built and
            ' the reply is simply dropped.
            If (Not (Me.DeleteAllArticoliOrdineCompletedEvent) Is Nothing) Then
                ' arg is typed Object only because the callback is a SendOrPostCallback. The base
                ' class passes InvokeCompletedEventArgs here, and its Results, Error, Cancelled
                ' and UserState are forwarded unchanged.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteAllArticoliOrdineCompleted(Me, New DeleteAllArticoliOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Literal, wrapped style makes the request body a single element named after the
        ''' operation, with one child per parameter named after this method's own parameter names.
        ''' Renaming pw or ordineID therefore changes the XML the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ImportoTotaleArticoliOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ImportoTotaleArticoliOrdine(ByVal pw As String, ByVal ordineID As Integer) As Decimal
            ' Invoke finds the operation's serialization metadata by this exact method name and
            ' blocks the calling thread until the reply arrives or the Timeout property expires. A
            ' SOAP fault from the server surfaces here as a SoapException and a transport failure
            ' as a WebException.
            Dim results() As Object = Me.Invoke("ImportoTotaleArticoliOrdine", New Object() {pw, ordineID})
            ' results(0) holds the unwrapped return value. CType unboxes it to Decimal, and if the
            ' element were Nothing, VB's conversion would give 0 instead of throwing.
            Return CType(results(0),Decimal)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState, so only one such call can be
        ''' outstanding on this instance at a time.
        ''' </summary>
        Public Overloads Sub ImportoTotaleArticoliOrdineAsync(ByVal pw As String, ByVal ordineID As Integer)
            Me.ImportoTotaleArticoliOrdineAsync(pw, ordineID, Nothing)
        End Sub
        
        Public Overloads Sub ImportoTotaleArticoliOrdineAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
            If (Me.ImportoTotaleArticoliOrdineOperationCompleted Is Nothing) Then
                Me.ImportoTotaleArticoliOrdineOperationCompleted = AddressOf Me.OnImportoTotaleArticoliOrdineOperationCompleted
            End If
            Me.InvokeAsync("ImportoTotaleArticoliOrdine", New Object() {pw, ordineID}, Me.ImportoTotaleArticoliOrdineOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The typed args object receives the whole Results array, and reading the Decimal out of
        ''' it is left to that class; a failed call still raises the event, with Error set.
        ''' </summary>
        Private Sub OnImportoTotaleArticoliOrdineOperationCompleted(ByVal arg As Object)
            If (Not (Me.ImportoTotaleArticoliOrdineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ImportoTotaleArticoliOrdineCompleted(Me, New ImportoTotaleArticoliOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The second parameter is spelled ordineId with a lowercase d, and that spelling becomes
        ''' the request element name. It differs from the ordineID used by the operations above, so
        ''' each spelling must stay as it is.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SpedizioneRichiesta", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SpedizioneRichiesta(ByVal pw As String, ByVal ordineId As Integer) As Boolean
            Dim results() As Object = Me.Invoke("SpedizioneRichiesta", New Object() {pw, ordineId})
            ' Should results(0) ever be Nothing, VB's CType turns it into False, so False alone
            ' does not tell an empty reply from a real negative answer.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SpedizioneRichiestaAsync(ByVal pw As String, ByVal ordineId As Integer)
            Me.SpedizioneRichiestaAsync(pw, ordineId, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState comes back unchanged in the completion args, so a caller that fires several of
        ''' these checks at once can match each Boolean to its order.
        ''' </summary>
        Public Overloads Sub SpedizioneRichiestaAsync(ByVal pw As String, ByVal ordineId As Integer, ByVal userState As Object)
            If (Me.SpedizioneRichiestaOperationCompleted Is Nothing) Then
                Me.SpedizioneRichiestaOperationCompleted = AddressOf Me.OnSpedizioneRichiestaOperationCompleted
            End If
            Me.InvokeAsync("SpedizioneRichiesta", New Object() {pw, ordineId}, Me.SpedizioneRichiestaOperationCompleted, userState)
        End Sub
        
        Private Sub OnSpedizioneRichiestaOperationCompleted(ByVal arg As Object)
            If (Not (Me.SpedizioneRichiestaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SpedizioneRichiestaCompleted(Me, New SpedizioneRichiestaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Here the order number travels under the element name codice, taken from this parameter,
        ''' not under ordineID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetRiepilogoOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRiepilogoOrdine(ByVal pw As String, ByVal codice As Integer) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("GetRiepilogoOrdine", New Object() {pw, codice})
            ' XmlSerializer rebuilds the DataTable from the schema and rows embedded in the reply.
            ' A Nothing element converts to Nothing rather than to an empty table, so callers must
            ' check the result before reading Rows.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetRiepilogoOrdineAsync(ByVal pw As String, ByVal codice As Integer)
            Me.GetRiepilogoOrdineAsync(pw, codice, Nothing)
        End Sub
        
        Public Overloads Sub GetRiepilogoOrdineAsync(ByVal pw As String, ByVal codice As Integer, ByVal userState As Object)
            If (Me.GetRiepilogoOrdineOperationCompleted Is Nothing) Then
                Me.GetRiepilogoOrdineOperationCompleted = AddressOf Me.OnGetRiepilogoOrdineOperationCompleted
            End If
            Me.InvokeAsync("GetRiepilogoOrdine", New Object() {pw, codice}, Me.GetRiepilogoOrdineOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRiepilogoOrdineOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetRiepilogoOrdineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetRiepilogoOrdineCompleted(Me, New GetRiepilogoOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a client identifier instead of an order number; the Boolean reply is converted the
        ''' same way as the other flag queries.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IndirizzoDefinito", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IndirizzoDefinito(ByVal pw As String, ByVal idCliente As Integer) As Boolean
            Dim results() As Object = Me.Invoke("IndirizzoDefinito", New Object() {pw, idCliente})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub IndirizzoDefinitoAsync(ByVal pw As String, ByVal idCliente As Integer)
            Me.IndirizzoDefinitoAsync(pw, idCliente, Nothing)
        End Sub
        
        ''' <summary>
        ''' Reuses the cached delegate if an earlier call created it, because the field is shared by
        ''' every IndirizzoDefinito call on this instance.
        ''' </summary>
        Public Overloads Sub IndirizzoDefinitoAsync(ByVal pw As String, ByVal idCliente As Integer, ByVal userState As Object)
            If (Me.IndirizzoDefinitoOperationCompleted Is Nothing) Then
                Me.IndirizzoDefinitoOperationCompleted = AddressOf Me.OnIndirizzoDefinitoOperationCompleted
            End If
            Me.InvokeAsync("IndirizzoDefinito", New Object() {pw, idCliente}, Me.IndirizzoDefinitoOperationCompleted, userState)
        End Sub
        
        Private Sub OnIndirizzoDefinitoOperationCompleted(ByVal arg As Object)
            If (Not (Me.IndirizzoDefinitoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IndirizzoDefinitoCompleted(Me, New IndirizzoDefinitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The five values go out in this order. lang is written by XmlSerializer under its enum
        ''' member's XML name, so the server must accept the same names. indirizzoEmail is a single
        ''' string here, unlike the array taken by AddFattura.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddPreventivo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddPreventivo(ByVal pw As String, ByVal codicePrev As Integer, ByVal lang As TipoLingua, ByVal inviaEmail As Boolean, ByVal indirizzoEmail As String) As Integer
            ' The array must list the arguments in the same order as the method's parameters,
            ' because the base class pairs them by position with the metadata built from this
            ' signature.
            Dim results() As Object = Me.Invoke("AddPreventivo", New Object() {pw, codicePrev, lang, inviaEmail, indirizzoEmail})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards all five arguments plus a Nothing userState to the full overload below.
        ''' </summary>
        Public Overloads Sub AddPreventivoAsync(ByVal pw As String, ByVal codicePrev As Integer, ByVal lang As TipoLingua, ByVal inviaEmail As Boolean, ByVal indirizzoEmail As String)
            Me.AddPreventivoAsync(pw, codicePrev, lang, inviaEmail, indirizzoEmail, Nothing)
        End Sub
        
        Public Overloads Sub AddPreventivoAsync(ByVal pw As String, ByVal codicePrev As Integer, ByVal lang As TipoLingua, ByVal inviaEmail As Boolean, ByVal indirizzoEmail As String, ByVal userState As Object)
            If (Me.AddPreventivoOperationCompleted Is Nothing) Then
                Me.AddPreventivoOperationCompleted = AddressOf Me.OnAddPreventivoOperationCompleted
            End If
            Me.InvokeAsync("AddPreventivo", New Object() {pw, codicePrev, lang, inviaEmail, indirizzoEmail}, Me.AddPreventivoOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddPreventivoOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddPreventivoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddPreventivoCompleted(Me, New AddPreventivoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Variant that identifies the source by id alone; its Integer reply is unboxed from
        ''' results(0), and a Nothing element would give 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddPreventivo2", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddPreventivo2(ByVal pw As String, ByVal id As Integer) As Integer
            Dim results() As Object = Me.Invoke("AddPreventivo2", New Object() {pw, id})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub AddPreventivo2Async(ByVal pw As String, ByVal id As Integer)
            Me.AddPreventivo2Async(pw, id, Nothing)
        End Sub
        
        Public Overloads Sub AddPreventivo2Async(ByVal pw As String, ByVal id As Integer, ByVal userState As Object)
            If (Me.AddPreventivo2OperationCompleted Is Nothing) Then
                Me.AddPreventivo2OperationCompleted = AddressOf Me.OnAddPreventivo2OperationCompleted
            End If
            Me.InvokeAsync("AddPreventivo2", New Object() {pw, id}, Me.AddPreventivo2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion is delivered only to handlers attached by the time the reply arrives, so
        ''' attach handlers to AddPreventivo2Completed before calling AddPreventivo2Async.
        ''' </summary>
        Private Sub OnAddPreventivo2OperationCompleted(ByVal arg As Object)
            If (Not (Me.AddPreventivo2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddPreventivo2Completed(Me, New AddPreventivo2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsOrdineFatturato", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsOrdineFatturato(ByVal pw As String, ByVal codiceOrdine As Integer) As Boolean
            ' Sends pw and the order number under the element name codiceOrdine and reads the
            ' reply as a single Boolean.
            Dim results() As Object = Me.Invoke("IsOrdineFatturato", New Object() {pw, codiceOrdine})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub IsOrdineFatturatoAsync(ByVal pw As String, ByVal codiceOrdine As Integer)
            Me.IsOrdineFatturatoAsync(pw, codiceOrdine, Nothing)
        End Sub
        
        ''' <summary>
        ''' Each operation has its own delegate field and event, so an IsOrdineFatturato completion
        ''' never reaches handlers attached to another operation's event.
        ''' </summary>
        Public Overloads Sub IsOrdineFatturatoAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal userState As Object)
            If (Me.IsOrdineFatturatoOperationCompleted Is Nothing) Then
                Me.IsOrdineFatturatoOperationCompleted = AddressOf Me.OnIsOrdineFatturatoOperationCompleted
            End If
            Me.InvokeAsync("IsOrdineFatturato", New Object() {pw, codiceOrdine}, Me.IsOrdineFatturatoOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsOrdineFatturatoOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsOrdineFatturatoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsOrdineFatturatoCompleted(Me, New IsOrdineFatturatoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' indirizzoEmail is an array here, serialized as a wrapper element with one string child
        ''' per entry. For example, two addresses become two string elements inside indirizzoEmail.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddFattura", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddFattura(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal lang As TipoLingua, ByVal inviaEmail As Boolean, ByVal indirizzoEmail() As String) As Integer
            Dim results() As Object = Me.Invoke("AddFattura", New Object() {pw, codiceOrdine, lang, inviaEmail, indirizzoEmail})
            ' The Integer reply is taken from results(0) like the other add operations; this class
            ' does not interpret the value.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub AddFatturaAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal lang As TipoLingua, ByVal inviaEmail As Boolean, ByVal indirizzoEmail() As String)
            Me.AddFatturaAsync(pw, codiceOrdine, lang, inviaEmail, indirizzoEmail, Nothing)
        End Sub
        
        Public Overloads Sub AddFatturaAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal lang As TipoLingua, ByVal inviaEmail As Boolean, ByVal indirizzoEmail() As String, ByVal userState As Object)
            If (Me.AddFatturaOperationCompleted Is Nothing) Then
                Me.AddFatturaOperationCompleted = AddressOf Me.OnAddFatturaOperationCompleted
            End If
            Me.InvokeAsync("AddFattura", New Object() {pw, codiceOrdine, lang, inviaEmail, indirizzoEmail}, Me.AddFatturaOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddFatturaOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddFatturaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddFatturaCompleted(Me, New AddFatturaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' data is a Date that XmlSerializer writes as an XML dateTime with its time of day
        ''' included, so the time part of the value passed in also reaches the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddNotaDiCredito", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddNotaDiCredito(ByVal pw As String, ByVal liv As Integer, ByVal OrdineID As Integer, ByVal numero As Integer, ByVal data As Date) As Integer
            Dim results() As Object = Me.Invoke("AddNotaDiCredito", New Object() {pw, liv, OrdineID, numero, data})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub AddNotaDiCreditoAsync(ByVal pw As String, ByVal liv As Integer, ByVal OrdineID As Integer, ByVal numero As Integer, ByVal data As Date)
            Me.AddNotaDiCreditoAsync(pw, liv, OrdineID, numero, data, Nothing)
        End Sub
        
        ''' <summary>
        ''' All five values, including the Date, are packed in signature order; userState only
        ''' identifies this call in the completion event and is never sent to the server.
        ''' </summary>
        Public Overloads Sub AddNotaDiCreditoAsync(ByVal pw As String, ByVal liv As Integer, ByVal OrdineID As Integer, ByVal numero As Integer, ByVal data As Date, ByVal userState As Object)
            If (Me.AddNotaDiCreditoOperationCompleted Is Nothing) Then
                Me.AddNotaDiCreditoOperationCompleted = AddressOf Me.OnAddNotaDiCreditoOperationCompleted
            End If
            Me.InvokeAsync("AddNotaDiCredito", New Object() {pw, liv, OrdineID, numero, data}, Me.AddNotaDiCreditoOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddNotaDiCreditoOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddNotaDiCreditoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddNotaDiCreditoCompleted(Me, New AddNotaDiCreditoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The argument order pw, clienteID, codiceArticolo, ordineCorrente must stay matched
        ''' between the signature and the array built below. Swapping two Integer entries still
        ''' compiles but sends each value under the other's element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsArticoloOrdinato", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsArticoloOrdinato(ByVal pw As String, ByVal clienteID As Integer, ByVal codiceArticolo As Integer, ByVal ordineCorrente As Integer) As Boolean
            Dim results() As Object = Me.Invoke("IsArticoloOrdinato", New Object() {pw, clienteID, codiceArticolo, ordineCorrente})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub IsArticoloOrdinatoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal codiceArticolo As Integer, ByVal ordineCorrente As Integer)
            Me.IsArticoloOrdinatoAsync(pw, clienteID, codiceArticolo, ordineCorrente, Nothing)
        End Sub
        
        Public Overloads Sub IsArticoloOrdinatoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal codiceArticolo As Integer, ByVal ordineCorrente As Integer, ByVal userState As Object)
            If (Me.IsArticoloOrdinatoOperationCompleted Is Nothing) Then
                Me.IsArticoloOrdinatoOperationCompleted = AddressOf Me.OnIsArticoloOrdinatoOperationCompleted
            End If
            Me.InvokeAsync("IsArticoloOrdinato", New Object() {pw, clienteID, codiceArticolo, ordineCorrente}, Me.IsArticoloOrdinatoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured when the call started. With no synchronization context, as
        ''' in a console or service app, that is a thread pool thread, so handlers must not assume
        ''' they run on the caller's thread.
        ''' </summary>
        Private Sub OnIsArticoloOrdinatoOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsArticoloOrdinatoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsArticoloOrdinatoCompleted(Me, New IsArticoloOrdinatoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request shape as ImportoTotaleArticoliOrdine, a pw and an order number, but under a
        ''' different operation name. The reply is again unboxed to Decimal, giving 0 for a Nothing
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetTotaleOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTotaleOrdine(ByVal pw As String, ByVal codiceOrdine As Integer) As Decimal
            Dim results() As Object = Me.Invoke("GetTotaleOrdine", New Object() {pw, codiceOrdine})
            Return CType(results(0),Decimal)
        End Function
        
        Public Overloads Sub GetTotaleOrdineAsync(ByVal pw As String, ByVal codiceOrdine As Integer)
            Me.GetTotaleOrdineAsync(pw, codiceOrdine, Nothing)
        End Sub
        
        Public Overloads Sub GetTotaleOrdineAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal userState As Object)
            If (Me.GetTotaleOrdineOperationCompleted Is Nothing) Then
                Me.GetTotaleOrdineOperationCompleted = AddressOf Me.OnGetTotaleOrdineOperationCompleted
            End If
            Me.InvokeAsync("GetTotaleOrdine", New Object() {pw, codiceOrdine}, Me.GetTotaleOrdineOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTotaleOrdineOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTotaleOrdineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTotaleOrdineCompleted(Me, New GetTotaleOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the payment mode as a plain Integer code that this class passes through without
        ''' interpreting.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetModoPagamentoOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetModoPagamentoOrdine(ByVal pw As String, ByVal idOrdine As Integer) As Integer
            Dim results() As Object = Me.Invoke("GetModoPagamentoOrdine", New Object() {pw, idOrdine})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub GetModoPagamentoOrdineAsync(ByVal pw As String, ByVal idOrdine As Integer)
            Me.GetModoPagamentoOrdineAsync(pw, idOrdine, Nothing)
        End Sub
        
        ''' <summary>
        ''' Calling the base class's CancelAsync with this same userState makes the completion
        ''' handler run with Cancelled set and no usable result.
        ''' </summary>
        Public Overloads Sub GetModoPagamentoOrdineAsync(ByVal pw As String, ByVal idOrdine As Integer, ByVal userState As Object)
            If (Me.GetModoPagamentoOrdineOperationCompleted Is Nothing) Then
                Me.GetModoPagamentoOrdineOperationCompleted = AddressOf Me.OnGetModoPagamentoOrdineOperationCompleted
            End If
            Me.InvokeAsync("GetModoPagamentoOrdine", New Object() {pw, idOrdine}, Me.GetModoPagamentoOrdineOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetModoPagamentoOrdineOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetModoPagamentoOrdineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetModoPagamentoOrdineCompleted(Me, New GetModoPagamentoOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A Sub operation whose reply carries no return value, so only faults or transport errors
        ''' reach the caller, as exceptions. It takes MshopLogin and stringaEsito instead of pw, and
        ''' they are sent under those element names.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SellaServer2Server", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SellaServer2Server(ByVal MshopLogin As String, ByVal stringaEsito As String)
            ' The results array from Invoke is ignored, but the call still blocks until the server
            ' answers.
            Me.Invoke("SellaServer2Server", New Object() {MshopLogin, stringaEsito})
        End Sub
        
        Public Overloads Sub SellaServer2ServerAsync(ByVal MshopLogin As String, ByVal stringaEsito As String)
            Me.SellaServer2ServerAsync(MshopLogin, stringaEsito, Nothing)
        End Sub
        
        Public Overloads Sub SellaServer2ServerAsync(ByVal MshopLogin As String, ByVal stringaEsito As String, ByVal userState As Object)
            If (Me.SellaServer2ServerOperationCompleted Is Nothing) Then
                Me.SellaServer2ServerOperationCompleted = AddressOf Me.OnSellaServer2ServerOperationCompleted
            End If
            Me.InvokeAsync("SellaServer2Server", New Object() {MshopLogin, stringaEsito}, Me.SellaServer2ServerOperationCompleted, userState)
        End Sub
        
        Private Sub OnSellaServer2ServerOperationCompleted(ByVal arg As Object)
            If (Not (Me.SellaServer2ServerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no result to carry, the completion is reported through a plain
                ' AsyncCompletedEventArgs holding only the error, the cancel flag and the user
                ' state.
                RaiseEvent SellaServer2ServerCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the order id and an email without a pw argument and returns the server's String
        ''' reply. A Nothing reply element stays Nothing after CType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SellaRedirect", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SellaRedirect(ByVal idOrdine As Integer, ByVal email As String) As String
            Dim results() As Object = Me.Invoke("SellaRedirect", New Object() {idOrdine, email})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SellaRedirectAsync(ByVal idOrdine As Integer, ByVal email As String)
            Me.SellaRedirectAsync(idOrdine, email, Nothing)
        End Sub
        
        ''' <summary>
        ''' idOrdine comes first here, unlike the operations that start with pw, so the array below
        ''' mirrors that order.
        ''' </summary>
        Public Overloads Sub SellaRedirectAsync(ByVal idOrdine As Integer, ByVal email As String, ByVal userState As Object)
            If (Me.SellaRedirectOperationCompleted Is Nothing) Then
                Me.SellaRedirectOperationCompleted = AddressOf Me.OnSellaRedirectOperationCompleted
            End If
            Me.InvokeAsync("SellaRedirect", New Object() {idOrdine, email}, Me.SellaRedirectOperationCompleted, userState)
        End Sub
        
        Private Sub OnSellaRedirectOperationCompleted(ByVal arg As Object)
            If (Not (Me.SellaRedirectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SellaRedirectCompleted(Me, New SellaRedirectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same signature and conversion as SellaRedirect; only the operation name, and with it the
        ''' SOAP action and the wrapper element, differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SellaRedirectSRL", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SellaRedirectSRL(ByVal idOrdine As Integer, ByVal email As String) As String
            Dim results() As Object = Me.Invoke("SellaRedirectSRL", New Object() {idOrdine, email})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SellaRedirectSRLAsync(ByVal idOrdine As Integer, ByVal email As String)
            Me.SellaRedirectSRLAsync(idOrdine, email, Nothing)
        End Sub
        
        Public Overloads Sub SellaRedirectSRLAsync(ByVal idOrdine As Integer, ByVal email As String, ByVal userState As Object)
            If (Me.SellaRedirectSRLOperationCompleted Is Nothing) Then
                Me.SellaRedirectSRLOperationCompleted = AddressOf Me.OnSellaRedirectSRLOperationCompleted
            End If
            Me.InvokeAsync("SellaRedirectSRL", New Object() {idOrdine, email}, Me.SellaRedirectSRLOperationCompleted, userState)
        End Sub
        
        Private Sub OnSellaRedirectSRLOperationCompleted(ByVal arg As Object)
            If (Not (Me.SellaRedirectSRLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SellaRedirectSRLCompleted(Me, New SellaRedirectSRLCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ric is written as an XML boolean and otp as a sequence of string elements inside the otp
        ''' wrapper. The operation returns nothing, so the caller learns of a failure only through
        ''' an exception.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddOtp", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AddOtp(ByVal pw As String, ByVal ric As Boolean, ByVal otp() As String)
            ' The returned array is discarded. The call still waits for the server's empty reply
            ' and throws on a fault.
            Me.Invoke("AddOtp", New Object() {pw, ric, otp})
        End Sub
        
    End Class
    
End Namespace
