' Client-side proxy for a remote SOAP web service. Each remote operation is exposed in three
' forms. A blocking method calls Invoke and casts the first element of the response array. A pair
' of Async overloads queues the same call through InvokeAsync. A private handler turns the
' completion into a typed event. Arguments are packed into an Object array in declared parameter
' order, and the base class serializes them as a document/literal wrapped message. Each operation
' keeps one cached callback delegate, created on its first async call and reused after that.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace info.dormeto.www

    Partial Public Class DormeToService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Completion callback for ModificaStatoRinnovo calls. It takes Object because
        ''' SendOrPostCallback has a single Object parameter. The base class posts it to the context
        ''' captured when InvokeAsync ran, so a call started on a UI thread raises its event on that
        ''' thread.
        ''' </summary>
        Private Sub OnModificaStatoRinnovoOperationCompleted(ByVal arg As Object)
            ' ModificaStatoRinnovoCompletedEvent is the backing delegate field VB creates for the
            ' ModificaStatoRinnovoCompleted event. It is Nothing while no handler is attached, and
            ' then the outcome, including any Error, is not reported and no event args are built.
            If (Not (Me.ModificaStatoRinnovoCompletedEvent) Is Nothing) Then
                ' The base class hands InvokeCompletedEventArgs to this callback, so the cast
                ' matches for calls started through InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results goes across whole and unconverted, with Error, Cancelled and the
                ' caller's userState, so subscribers can tell a failed or cancelled call from a
                ' finished one.
                RaiseEvent ModificaStatoRinnovoCompleted(Me, New ModificaStatoRinnovoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The first argument is the SOAPAction header value. Literal use with Wrapped style puts
        ''' one element named after the operation in RequestNamespace, with one child per parameter
        ''' named exactly as the VB parameter. Renaming pw or reordering parameters therefore
        ''' changes the message the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetListaClientiLicenzeScadute", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetListaClientiLicenzeScadute(ByVal pw As String) As System.Data.DataTable
            ' Invoke blocks until the reply arrives. A SOAP fault surfaces as SoapException and a
            ' transport failure as WebException. The name string must equal this method's name,
            ' because the base class finds the attribute and parameter metadata by that name.
            Dim results() As Object = Me.Invoke("GetListaClientiLicenzeScadute", New Object() {pw})
            ' The response array holds the return value at index zero; the cast gives Nothing if
            ' the reply carried no table.
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Passing Nothing as userState means this call cannot be picked out by state in the
        ''' completed event or cancelled individually.
        ''' </summary>
        Public Overloads Sub GetListaClientiLicenzeScaduteAsync(ByVal pw As String)
            Me.GetListaClientiLicenzeScaduteAsync(pw, Nothing)
        End Sub

        ''' <summary>
        ''' userState reaches the completed event's UserState untouched and is the key that
        ''' CancelAsync uses. Calls running at the same time that need telling apart should each get
        ''' their own object.
        ''' </summary>
        Public Overloads Sub GetListaClientiLicenzeScaduteAsync(ByVal pw As String, ByVal userState As Object)
            ' The delegate is built only on the first async call of this operation on this proxy
            ' instance; later calls reuse the cached one rather than allocating.
            If (Me.GetListaClientiLicenzeScaduteOperationCompleted Is Nothing) Then
                Me.GetListaClientiLicenzeScaduteOperationCompleted = AddressOf Me.OnGetListaClientiLicenzeScaduteOperationCompleted
            End If
            ' InvokeAsync returns at once. It looks up the synchronous
            ' GetListaClientiLicenzeScadute by this name, so both paths send the same message
            ' shape and the async path depends on that method keeping its attribute.
            Me.InvokeAsync("GetListaClientiLicenzeScadute", New Object() {pw}, Me.GetListaClientiLicenzeScaduteOperationCompleted, userState)
        End Sub

        Private Sub OnGetListaClientiLicenzeScaduteOperationCompleted(ByVal arg As Object)
            ' With no subscriber the returned DataTable is discarded, and only attaching a handler
            ' before completion makes it reachable.
            If (Not (Me.GetListaClientiLicenzeScaduteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetListaClientiLicenzeScaduteCompleted(Me, New GetListaClientiLicenzeScaduteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same wrapped literal binding as the other operations; clienteID is written as an xs:int
        ''' child after pw.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetCostoClientiNonRinnovabili", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetCostoClientiNonRinnovabili(ByVal pw As String, ByVal clienteID As Integer) As System.Data.DataTable
            ' Array order must mirror the parameter list, pw then clienteID, because the
            ' serializer pairs values with parameters by position.
            Dim results() As Object = Me.Invoke("GetCostoClientiNonRinnovabili", New Object() {pw, clienteID})
            ' A reply without a table element gives Nothing here, so callers should test for
            ' Nothing before reading rows.
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' Forwards with Nothing as userState, so the completion event cannot be told apart from
        ''' other calls by state.
        ''' </summary>
        Public Overloads Sub GetCostoClientiNonRinnovabiliAsync(ByVal pw As String, ByVal clienteID As Integer)
            Me.GetCostoClientiNonRinnovabiliAsync(pw, clienteID, Nothing)
        End Sub

        ''' <summary>
        ''' Shares the proxy's single cached delegate for this operation with every other call of it
        ''' on the same instance.
        ''' </summary>
        Public Overloads Sub GetCostoClientiNonRinnovabiliAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            If (Me.GetCostoClientiNonRinnovabiliOperationCompleted Is Nothing) Then
                Me.GetCostoClientiNonRinnovabiliOperationCompleted = AddressOf Me.OnGetCostoClientiNonRinnovabiliOperationCompleted
            End If
            ' Same two-element array as the blocking call; a change to one must be mirrored in the
            ' other.
            Me.InvokeAsync("GetCostoClientiNonRinnovabili", New Object() {pw, clienteID}, Me.GetCostoClientiNonRinnovabiliOperationCompleted, userState)
        End Sub

        Private Sub OnGetCostoClientiNonRinnovabiliOperationCompleted(ByVal arg As Object)
            ' Skips raising when nothing is subscribed, so a failed call made only for its side
            ' effects goes unnoticed.
            If (Not (Me.GetCostoClientiNonRinnovabiliCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCostoClientiNonRinnovabiliCompleted(Me, New GetCostoClientiNonRinnovabiliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The operation returns an xs:boolean and takes four wrapped parameters in the order pw,
        ''' clienteID, softwareID, newD.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AggiornaScadenzaSoftware", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function AggiornaScadenzaSoftware(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer, ByVal newD As String) As Boolean
            Dim results() As Object = Me.Invoke("AggiornaScadenzaSoftware", New Object() {pw, clienteID, softwareID, newD})
            ' CType on Nothing yields False in VB, so an empty reply reads the same as a False
            ' result. For example, results(0) = Nothing gives False.
            Return CType(results(0), Boolean)
        End Function

        Public Overloads Sub AggiornaScadenzaSoftwareAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer, ByVal newD As String)
            Me.AggiornaScadenzaSoftwareAsync(pw, clienteID, softwareID, newD, Nothing)
        End Sub

        ''' <summary>
        ''' Both overloads feed the same InvokeAsync call; userState is only carried through to the
        ''' event, never sent to the server.
        ''' </summary>
        Public Overloads Sub AggiornaScadenzaSoftwareAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer, ByVal newD As String, ByVal userState As Object)
            If (Me.AggiornaScadenzaSoftwareOperationCompleted Is Nothing) Then
                Me.AggiornaScadenzaSoftwareOperationCompleted = AddressOf Me.OnAggiornaScadenzaSoftwareOperationCompleted
            End If
            ' Argument layout pw, clienteID, softwareID, newD must match AggiornaScadenzaSoftware
            ' exactly, or serialization pairs values with the wrong elements.
            Me.InvokeAsync("AggiornaScadenzaSoftware", New Object() {pw, clienteID, softwareID, newD}, Me.AggiornaScadenzaSoftwareOperationCompleted, userState)
        End Sub

        Private Sub OnAggiornaScadenzaSoftwareOperationCompleted(ByVal arg As Object)
            ' Handlers added after the reply has been processed do not receive this call's result.
            If (Not (Me.AggiornaScadenzaSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AggiornaScadenzaSoftwareCompleted(Me, New AggiornaScadenzaSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AggiornaTipoLicenzaSoftware", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function AggiornaTipoLicenzaSoftware(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer, ByVal TipoLicenza As String) As Boolean
            Dim results() As Object = Me.Invoke("AggiornaTipoLicenzaSoftware", New Object() {pw, clienteID, softwareID, TipoLicenza})
            ' Same Boolean conversion as the other update operation: a missing value becomes
            ' False.
            Return CType(results(0), Boolean)
        End Function

        Public Overloads Sub AggiornaTipoLicenzaSoftwareAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer, ByVal TipoLicenza As String)
            Me.AggiornaTipoLicenzaSoftwareAsync(pw, clienteID, softwareID, TipoLicenza, Nothing)
        End Sub

        Public Overloads Sub AggiornaTipoLicenzaSoftwareAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal softwareID As Integer, ByVal TipoLicenza As String, ByVal userState As Object)
            If (Me.AggiornaTipoLicenzaSoftwareOperationCompleted Is Nothing) Then
                Me.AggiornaTipoLicenzaSoftwareOperationCompleted = AddressOf Me.OnAggiornaTipoLicenzaSoftwareOperationCompleted
            End If
            ' The third and fourth elements are positional: swapping softwareID and clienteID
            ' still compiles, since both are Integer, but targets a different record.
            Me.InvokeAsync("AggiornaTipoLicenzaSoftware", New Object() {pw, clienteID, softwareID, TipoLicenza}, Me.AggiornaTipoLicenzaSoftwareOperationCompleted, userState)
        End Sub

        Private Sub OnAggiornaTipoLicenzaSoftwareOperationCompleted(ByVal arg As Object)
            If (Not (Me.AggiornaTipoLicenzaSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AggiornaTipoLicenzaSoftwareCompleted(Me, New AggiornaTipoLicenzaSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetElencoSoftware", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetElencoSoftware(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As TipoStatoSoftware) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("GetElencoSoftware", New Object() {pw, clienteID, tipo})
            ' The result is a DataTable, converted the same way as the other table-returning
            ' operations.
            Return CType(results(0), System.Data.DataTable)
        End Function

        Public Overloads Sub GetElencoSoftwareAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As TipoStatoSoftware)
            Me.GetElencoSoftwareAsync(pw, clienteID, tipo, Nothing)
        End Sub

        Public Overloads Sub GetElencoSoftwareAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As TipoStatoSoftware, ByVal userState As Object)
            If (Me.GetElencoSoftwareOperationCompleted Is Nothing) Then
                Me.GetElencoSoftwareOperationCompleted = AddressOf Me.OnGetElencoSoftwareOperationCompleted
            End If
            ' tipo is boxed into the Object array, and the serializer still writes it by name from
            ' the parameter's declared type.
            Me.InvokeAsync("GetElencoSoftware", New Object() {pw, clienteID, tipo}, Me.GetElencoSoftwareOperationCompleted, userState)
        End Sub

        Private Sub OnGetElencoSoftwareOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetElencoSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetElencoSoftwareCompleted(Me, New GetElencoSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TrasferisciLicenzeOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function TrasferisciLicenzeOrdine(ByVal pw As String, ByVal liv As Integer, ByVal ordineID As Integer, ByVal nuovoClienteID As Integer, ByVal operatoreID As Integer) As Integer
            Dim results() As Object = Me.Invoke("TrasferisciLicenzeOrdine", New Object() {pw, liv, ordineID, nuovoClienteID, operatoreID})
            ' CType on Nothing gives 0 for Integer, so an empty reply reads as 0.
            Return CType(results(0), Integer)
        End Function

        Public Overloads Sub TrasferisciLicenzeOrdineAsync(ByVal pw As String, ByVal liv As Integer, ByVal ordineID As Integer, ByVal nuovoClienteID As Integer, ByVal operatoreID As Integer)
            Me.TrasferisciLicenzeOrdineAsync(pw, liv, ordineID, nuovoClienteID, operatoreID, Nothing)
        End Sub

        Public Overloads Sub TrasferisciLicenzeOrdineAsync(ByVal pw As String, ByVal liv As Integer, ByVal ordineID As Integer, ByVal nuovoClienteID As Integer, ByVal operatoreID As Integer, ByVal userState As Object)
            If (Me.TrasferisciLicenzeOrdineOperationCompleted Is Nothing) Then
                Me.TrasferisciLicenzeOrdineOperationCompleted = AddressOf Me.OnTrasferisciLicenzeOrdineOperationCompleted
            End If
            ' Same five-value array as the blocking call, with userState kept on the client only.
            Me.InvokeAsync("TrasferisciLicenzeOrdine", New Object() {pw, liv, ordineID, nuovoClienteID, operatoreID}, Me.TrasferisciLicenzeOrdineOperationCompleted, userState)
        End Sub

        Private Sub OnTrasferisciLicenzeOrdineOperationCompleted(ByVal arg As Object)
            If (Not (Me.TrasferisciLicenzeOrdineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TrasferisciLicenzeOrdineCompleted(Me, New TrasferisciLicenzeOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' UltimaVersioneSoftware is the only operation in this class that sends no pw argument;
        ''' its single parameter is swId.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UltimaVersioneSoftware", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UltimaVersioneSoftware(ByVal swId As Integer) As Integer
            ' The array holds only swId, wrapped in the operation element.
            Dim results() As Object = Me.Invoke("UltimaVersioneSoftware", New Object() {swId})
            ' The reply's integer is unboxed here; an absent value converts to 0.
            Return CType(results(0), Integer)
        End Function

        Public Overloads Sub UltimaVersioneSoftwareAsync(ByVal swId As Integer)
            Me.UltimaVersioneSoftwareAsync(swId, Nothing)
        End Sub

        Public Overloads Sub UltimaVersioneSoftwareAsync(ByVal swId As Integer, ByVal userState As Object)
            If (Me.UltimaVersioneSoftwareOperationCompleted Is Nothing) Then
                Me.UltimaVersioneSoftwareOperationCompleted = AddressOf Me.OnUltimaVersioneSoftwareOperationCompleted
            End If
            ' The async path also omits pw and matches the one-parameter signature above.
            Me.InvokeAsync("UltimaVersioneSoftware", New Object() {swId}, Me.UltimaVersioneSoftwareOperationCompleted, userState)
        End Sub

        Private Sub OnUltimaVersioneSoftwareOperationCompleted(ByVal arg As Object)
            If (Not (Me.UltimaVersioneSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UltimaVersioneSoftwareCompleted(Me, New UltimaVersioneSoftwareCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Sub operation: the server sends an empty response element, so nothing is read from it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateSoftware", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Sub UpdateSoftware(ByVal pw As String, ByVal ProdottoID As Integer, ByVal Nome As String, ByVal UltimoAggiornamento As Date, ByVal CategoriaID As Integer, ByVal Ver_major As Integer, ByVal Ver_minor As Integer, ByVal Ver_build As Integer, ByVal Ver_revision As Integer, ByVal UrlDownload As String, ByVal UrlUpdate As String, ByVal novità As Boolean)
            ' The returned array is ignored; a server-side failure still throws from Invoke as a
            ' SoapException.
            Me.Invoke("UpdateSoftware", New Object() {pw, ProdottoID, Nome, UltimoAggiornamento, CategoriaID, Ver_major, Ver_minor, Ver_build, Ver_revision, UrlDownload, UrlUpdate, novità})
        End Sub

        Public Overloads Sub UpdateSoftwareAsync(ByVal pw As String, ByVal ProdottoID As Integer, ByVal Nome As String, ByVal UltimoAggiornamento As Date, ByVal CategoriaID As Integer, ByVal Ver_major As Integer, ByVal Ver_minor As Integer, ByVal Ver_build As Integer, ByVal Ver_revision As Integer, ByVal UrlDownload As String, ByVal UrlUpdate As String, ByVal novità As Boolean)
            Me.UpdateSoftwareAsync(pw, ProdottoID, Nome, UltimoAggiornamento, CategoriaID, Ver_major, Ver_minor, Ver_build, Ver_revision, UrlDownload, UrlUpdate, novità, Nothing)
        End Sub

        ''' <summary>
        ''' Thirteen parameters, the last being userState; the first twelve go to the server in
        ''' declared order.
        ''' </summary>
        Public Overloads Sub UpdateSoftwareAsync(ByVal pw As String, ByVal ProdottoID As Integer, ByVal Nome As String, ByVal UltimoAggiornamento As Date, ByVal CategoriaID As Integer, ByVal Ver_major As Integer, ByVal Ver_minor As Integer, ByVal Ver_build As Integer, ByVal Ver_revision As Integer, ByVal UrlDownload As String, ByVal UrlUpdate As String, ByVal novità As Boolean, ByVal userState As Object)
            If (Me.UpdateSoftwareOperationCompleted Is Nothing) Then
                Me.UpdateSoftwareOperationCompleted = AddressOf Me.OnUpdateSoftwareOperationCompleted
            End If
            ' Twelve-element array in the same order as UpdateSoftware; adding a parameter means
            ' updating this array, the blocking call's array and every overload together.
            Me.InvokeAsync("UpdateSoftware", New Object() {pw, ProdottoID, Nome, UltimoAggiornamento, CategoriaID, Ver_major, Ver_minor, Ver_build, Ver_revision, UrlDownload, UrlUpdate, novità}, Me.UpdateSoftwareOperationCompleted, userState)
        End Sub

        Private Sub OnUpdateSoftwareOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateSoftwareCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no return value, plain AsyncCompletedEventArgs is used and
                ' invokeArgs.Results is not passed on.
                RaiseEvent UpdateSoftwareCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateSoftwareLang", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Sub UpdateSoftwareLang(ByVal pw As String, ByVal softwareID As Integer, ByVal linguaID As Integer, ByVal [alias] As String, ByVal descrizione As String, ByVal linkManuale As String)
            ' Sub operation: only failures are visible, as exceptions thrown from Invoke.
            Me.Invoke("UpdateSoftwareLang", New Object() {pw, softwareID, linguaID, [alias], descrizione, linkManuale})
        End Sub

        Public Overloads Sub UpdateSoftwareLangAsync(ByVal pw As String, ByVal softwareID As Integer, ByVal linguaID As Integer, ByVal [alias] As String, ByVal descrizione As String, ByVal linkManuale As String)
            Me.UpdateSoftwareLangAsync(pw, softwareID, linguaID, [alias], descrizione, linkManuale, Nothing)
        End Sub

        Public Overloads Sub UpdateSoftwareLangAsync(ByVal pw As String, ByVal softwareID As Integer, ByVal linguaID As Integer, ByVal [alias] As String, ByVal descrizione As String, ByVal linkManuale As String, ByVal userState As Object)
            If (Me.UpdateSoftwareLangOperationCompleted Is Nothing) Then
                Me.UpdateSoftwareLangOperationCompleted = AddressOf Me.OnUpdateSoftwareLangOperationCompleted
            End If
            Me.InvokeAsync("UpdateSoftwareLang", New Object() {pw, softwareID, linguaID, [alias], descrizione, linkManuale}, Me.UpdateSoftwareLangOperationCompleted, userState)
        End Sub

        Private Sub OnUpdateSoftwareLangOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateSoftwareLangCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Subscribers learn only Error, Cancelled and UserState, since the operation
                ' returns nothing.
                RaiseEvent UpdateSoftwareLangCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateListino", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Sub UpdateListino(ByVal pw As String, ByVal ArticoloID As Integer, ByVal prezzo As Decimal, ByVal sconto As Double, ByVal scadenzaSconto As Date, ByVal scontoAcqMultipli As Double, ByVal attivo As Boolean, ByVal ordinabile As Boolean, ByVal visibileSito As Boolean, ByVal internazionale As Boolean)
            ' Ten-element array: pw, ArticoloID, the price and discount values, scadenzaSconto,
            ' then the four flags attivo, ordinabile, visibileSito, internazionale. Swapping any
            ' two of the flags compiles but sets different options.
            Me.Invoke("UpdateListino", New Object() {pw, ArticoloID, prezzo, sconto, scadenzaSconto, scontoAcqMultipli, attivo, ordinabile, visibileSito, internazionale})
        End Sub

        Public Overloads Sub UpdateListinoAsync(ByVal pw As String, ByVal ArticoloID As Integer, ByVal prezzo As Decimal, ByVal sconto As Double, ByVal scadenzaSconto As Date, ByVal scontoAcqMultipli As Double, ByVal attivo As Boolean, ByVal ordinabile As Boolean, ByVal visibileSito As Boolean, ByVal internazionale As Boolean)
            Me.UpdateListinoAsync(pw, ArticoloID, prezzo, sconto, scadenzaSconto, scontoAcqMultipli, attivo, ordinabile, visibileSito, internazionale, Nothing)
        End Sub

        Public Overloads Sub UpdateListinoAsync(ByVal pw As String, ByVal ArticoloID As Integer, ByVal prezzo As Decimal, ByVal sconto As Double, ByVal scadenzaSconto As Date, ByVal scontoAcqMultipli As Double, ByVal attivo As Boolean, ByVal ordinabile As Boolean, ByVal visibileSito As Boolean, ByVal internazionale As Boolean, ByVal userState As Object)
            If (Me.UpdateListinoOperationCompleted Is Nothing) Then
                Me.UpdateListinoOperationCompleted = AddressOf Me.OnUpdateListinoOperationCompleted
            End If
            ' Keeps the same ten-value order as UpdateListino; userState is not included in the
            ' array.
            Me.InvokeAsync("UpdateListino", New Object() {pw, ArticoloID, prezzo, sconto, scadenzaSconto, scontoAcqMultipli, attivo, ordinabile, visibileSito, internazionale}, Me.UpdateListinoOperationCompleted, userState)
        End Sub

        Private Sub OnUpdateListinoOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateListinoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' No result is returned, so the event args carry only status and userState.
                RaiseEvent UpdateListinoCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/AddListinoModuli", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Sub AddListinoModuli(ByVal pw As String, ByVal moduloID As Integer, ByVal articoloID As Integer, ByVal prezzo As Double, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String)
            ' moduloID comes before articoloID; both are Integer, so this order is not checked by
            ' the compiler.
            Me.Invoke("AddListinoModuli", New Object() {pw, moduloID, articoloID, prezzo, descrIT, descrEN, descrES, descrFR, descrRO})
        End Sub

        Public Overloads Sub AddListinoModuliAsync(ByVal pw As String, ByVal moduloID As Integer, ByVal articoloID As Integer, ByVal prezzo As Double, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String)
            Me.AddListinoModuliAsync(pw, moduloID, articoloID, prezzo, descrIT, descrEN, descrES, descrFR, descrRO, Nothing)
        End Sub

        Public Overloads Sub AddListinoModuliAsync(ByVal pw As String, ByVal moduloID As Integer, ByVal articoloID As Integer, ByVal prezzo As Double, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String, ByVal userState As Object)
            If (Me.AddListinoModuliOperationCompleted Is Nothing) Then
                Me.AddListinoModuliOperationCompleted = AddressOf Me.OnAddListinoModuliOperationCompleted
            End If
            ' Same nine values as AddListinoModuli, forwarded in the same order.
            Me.InvokeAsync("AddListinoModuli", New Object() {pw, moduloID, articoloID, prezzo, descrIT, descrEN, descrES, descrFR, descrRO}, Me.AddListinoModuliOperationCompleted, userState)
        End Sub

        Private Sub OnAddListinoModuliOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddListinoModuliCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddListinoModuliCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateListinoModuli", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Sub UpdateListinoModuli(ByVal pw As String, ByVal moduloID As Integer, ByVal prezzo As Double, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String)
            ' Eight values, with the descriptions again in IT, EN, ES, FR, RO order.
            Me.Invoke("UpdateListinoModuli", New Object() {pw, moduloID, prezzo, descrIT, descrEN, descrES, descrFR, descrRO})
        End Sub

        Public Overloads Sub UpdateListinoModuliAsync(ByVal pw As String, ByVal moduloID As Integer, ByVal prezzo As Double, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String)
            Me.UpdateListinoModuliAsync(pw, moduloID, prezzo, descrIT, descrEN, descrES, descrFR, descrRO, Nothing)
        End Sub

        Public Overloads Sub UpdateListinoModuliAsync(ByVal pw As String, ByVal moduloID As Integer, ByVal prezzo As Double, ByVal descrIT As String, ByVal descrEN As String, ByVal descrES As String, ByVal descrFR As String, ByVal descrRO As String, ByVal userState As Object)
            If (Me.UpdateListinoModuliOperationCompleted Is Nothing) Then
                Me.UpdateListinoModuliOperationCompleted = AddressOf Me.OnUpdateListinoModuliOperationCompleted
            End If
            ' The async call keeps the eight-value layout of UpdateListinoModuli.
            Me.InvokeAsync("UpdateListinoModuli", New Object() {pw, moduloID, prezzo, descrIT, descrEN, descrES, descrFR, descrRO}, Me.UpdateListinoModuliOperationCompleted, userState)
        End Sub

        Private Sub OnUpdateListinoModuliOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateListinoModuliCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateListinoModuliCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CodiceModuloDisponibile", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CodiceModuloDisponibile(ByVal pw As String) As Integer
            Dim results() As Object = Me.Invoke("CodiceModuloDisponibile", New Object() {pw})
            ' A missing value converts to 0, the same as for the other Integer operations.
            Return CType(results(0), Integer)
        End Function

        Public Overloads Sub CodiceModuloDisponibileAsync(ByVal pw As String)
            Me.CodiceModuloDisponibileAsync(pw, Nothing)
        End Sub

        Public Overloads Sub CodiceModuloDisponibileAsync(ByVal pw As String, ByVal userState As Object)
            If (Me.CodiceModuloDisponibileOperationCompleted Is Nothing) Then
                Me.CodiceModuloDisponibileOperationCompleted = AddressOf Me.OnCodiceModuloDisponibileOperationCompleted
            End If
            ' Single-element array; the Integer result reaches subscribers through the typed
            ' completed event.
            Me.InvokeAsync("CodiceModuloDisponibile", New Object() {pw}, Me.CodiceModuloDisponibileOperationCompleted, userState)
        End Sub

        Private Sub OnCodiceModuloDisponibileOperationCompleted(ByVal arg As Object)
            If (Not (Me.CodiceModuloDisponibileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args receive the raw Results array, so the Integer reaches subscribers
                ' through that class.
                RaiseEvent CodiceModuloDisponibileCompleted(Me, New CodiceModuloDisponibileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateScontoSingoliListino", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Sub UpdateScontoSingoliListino(ByVal pw As String, ByVal scadenzaSconto As Date)
            ' Sub operation: nothing is read back, and server failures throw from Invoke.
            Me.Invoke("UpdateScontoSingoliListino", New Object() {pw, scadenzaSconto})
        End Sub

        Public Overloads Sub UpdateScontoSingoliListinoAsync(ByVal pw As String, ByVal scadenzaSconto As Date)
            ' Forwards with Nothing as userState.
            Me.UpdateScontoSingoliListinoAsync(pw, scadenzaSconto, Nothing)
        End Sub

        Public Overloads Sub UpdateScontoSingoliListinoAsync(ByVal pw As String, ByVal scadenzaSconto As Date, ByVal userState As Object)
            If (Me.UpdateScontoSingoliListinoOperationCompleted Is Nothing) Then
                Me.UpdateScontoSingoliListinoOperationCompleted = AddressOf Me.OnUpdateScontoSingoliListinoOperationCompleted
            End If
            ' Caches and reuses this operation's completion delegate like the other async pairs,
            ' then queues the two-value request.
            Me.InvokeAsync("UpdateScontoSingoliListino", New Object() {pw, scadenzaSconto}, Me.UpdateScontoSingoliListinoOperationCompleted, userState)
        End Sub

    End Class

End Namespace
