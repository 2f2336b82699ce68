' Wraps a set of SOAP operations on one remote service as ordinary .NET calls: licence requests
' that block or unblock a machine by four hardware strings, record a software version and exchange
' activation byte blobs, plus order calls that update, convert, advance, list and count orders.
' Most operations come in three forms: a blocking method that hands its arguments to Invoke and
' casts the first returned element, an Async overload that defaults the user state to Nothing, and
' an Async overload that queues the call through InvokeAsync. The full Async overload creates the
' per-operation completion callback on first use. When a queued call ends, a private handler turns
' the framework's InvokeCompletedEventArgs into that operation's event arguments and raises its
' Completed event. The object array passed to Invoke or InvokeAsync must list the arguments in the
' same order as the method's parameters, because the framework maps them by position onto the
' elements of the wrapped request.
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
        ''' Only the overload taking a user state appears for this operation; the callback it
        ''' installs is kept on the instance, so every later call reuses the same delegate instead
        ''' of building a new one.
        ''' </summary>
        Public Overloads Sub GetMaxCambiLicenzeAsync(ByVal pass As String, ByVal userState As Object)
            If (Me.GetMaxCambiLicenzeOperationCompleted Is Nothing) Then
                Me.GetMaxCambiLicenzeOperationCompleted = AddressOf Me.OnGetMaxCambiLicenzeOperationCompleted
            End If
            ' InvokeAsync finds the serialization mapping through a method of this class with the
            ' same name, so this string must match that method's name exactly; the one-element
            ' array means the service receives only the pass string.
            Me.InvokeAsync("GetMaxCambiLicenze", New Object() {pass}, Me.GetMaxCambiLicenzeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the queued call ends, on the synchronization context captured when the call
        ''' started (for example the UI thread of a Windows Forms app), so handlers can update
        ''' controls directly.
        ''' </summary>
        Private Sub OnGetMaxCambiLicenzeOperationCompleted(ByVal arg As Object)
            ' The test reads the backing delegate field that Visual Basic generates for the event
            ' with the Event suffix; with no subscriber, the cast and the event arguments are
            ' skipped and the result is dropped.
            If (Not (Me.GetMaxCambiLicenzeCompletedEvent) Is Nothing) Then
                ' The framework passes an InvokeCompletedEventArgs through the Object parameter,
                ' so this narrowing cast holds; it carries the raw Results array, any Error, the
                ' Cancelled flag and the caller's UserState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is handed over rather than one element, so the typed
                ' event arguments decide how the returned value is read; a failed or cancelled
                ' call still raises the event, with Error or Cancelled set.
                RaiseEvent GetMaxCambiLicenzeCompleted(Me, New GetMaxCambiLicenzeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document/literal with wrapped parameters means the arguments go out as child elements of
        ''' one BloccaPC element in the dormeto.biz namespace, in the order of the parameters
        ''' below. Each element is named after its parameter, so renaming a parameter changes what
        ''' the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/BloccaPC", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub BloccaPC(ByVal pw As String, ByVal swID As Integer, ByVal hw1 As String, ByVal hw2 As String, ByVal hw3 As String, ByVal hw4 As String)
            ' Invoke blocks until the response arrives. A SOAP fault from the service is thrown to
            ' the caller as a SoapException and a transport failure as a WebException. The
            ' returned array is ignored because the operation has no return value.
            Me.Invoke("BloccaPC", New Object() {pw, swID, hw1, hw2, hw3, hw4})
        End Sub
        
        ''' <summary>
        ''' Passing Nothing as the user state works for one call at a time, but with several
        ''' BloccaPC calls outstanding the handler cannot tell which one finished.
        ''' </summary>
        Public Overloads Sub BloccaPCAsync(ByVal pw As String, ByVal swID As Integer, ByVal hw1 As String, ByVal hw2 As String, ByVal hw3 As String, ByVal hw4 As String)
            Me.BloccaPCAsync(pw, swID, hw1, hw2, hw3, hw4, Nothing)
        End Sub
        
        Public Overloads Sub BloccaPCAsync(ByVal pw As String, ByVal swID As Integer, ByVal hw1 As String, ByVal hw2 As String, ByVal hw3 As String, ByVal hw4 As String, ByVal userState As Object)
            If (Me.BloccaPCOperationCompleted Is Nothing) Then
                Me.BloccaPCOperationCompleted = AddressOf Me.OnBloccaPCOperationCompleted
            End If
            ' Under the literal XmlSerializer defaults, a hardware string that is Nothing is left
            ' out of the request, so the service sees a missing element rather than an empty one.
            Me.InvokeAsync("BloccaPC", New Object() {pw, swID, hw1, hw2, hw3, hw4}, Me.BloccaPCOperationCompleted, userState)
        End Sub
        
        Private Sub OnBloccaPCOperationCompleted(ByVal arg As Object)
            If (Not (Me.BloccaPCCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only Error, Cancelled and UserState are forwarded, and Results is left out
                ' because BloccaPC returns nothing. A handler must check e.Error itself to learn
                ' that the service refused the call.
                RaiseEvent BloccaPCCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request shape as BloccaPC, except the second element is named swId. XML names are
        ''' case-sensitive, so this element differs from BloccaPC's swID, and each spelling is what
        ''' its own service operation receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/SbloccaPC", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SbloccaPC(ByVal pw As String, ByVal swId As Integer, ByVal hw1 As String, ByVal hw2 As String, ByVal hw3 As String, ByVal hw4 As String)
            ' Swapping two hw strings in this array would send each value under the other's
            ' element name without any compile error, since all four parameters are String.
            Me.Invoke("SbloccaPC", New Object() {pw, swId, hw1, hw2, hw3, hw4})
        End Sub
        
        Public Overloads Sub SbloccaPCAsync(ByVal pw As String, ByVal swId As Integer, ByVal hw1 As String, ByVal hw2 As String, ByVal hw3 As String, ByVal hw4 As String)
            Me.SbloccaPCAsync(pw, swId, hw1, hw2, hw3, hw4, Nothing)
        End Sub
        
        Public Overloads Sub SbloccaPCAsync(ByVal pw As String, ByVal swId As Integer, ByVal hw1 As String, ByVal hw2 As String, ByVal hw3 As String, ByVal hw4 As String, ByVal userState As Object)
            If (Me.SbloccaPCOperationCompleted Is Nothing) Then
                Me.SbloccaPCOperationCompleted = AddressOf Me.OnSbloccaPCOperationCompleted
            End If
            ' Shares only the base class with the BloccaPC path: each operation keeps its own
            ' callback delegate and its own event, so handlers for one never fire for the other.
            Me.InvokeAsync("SbloccaPC", New Object() {pw, swId, hw1, hw2, hw3, hw4}, Me.SbloccaPCOperationCompleted, userState)
        End Sub
        
        Private Sub OnSbloccaPCOperationCompleted(ByVal arg As Object)
            If (Not (Me.SbloccaPCCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' As with the other void operations, completion carries no data; success shows
                ' only as e.Error being Nothing and e.Cancelled being False.
                RaiseEvent SbloccaPCCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' All four arguments go out as elements in parameter order, and the three Integer values
        ''' are written as plain decimal text; for example, a swVersion of 305 is sent as the
        ''' element text 305.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ImpostaUltimaVersione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub ImpostaUltimaVersione(ByVal pw As String, ByVal clienteID As Integer, ByVal swId As Integer, ByVal swVersion As Integer)
            Me.Invoke("ImpostaUltimaVersione", New Object() {pw, clienteID, swId, swVersion})
        End Sub
        
        Public Overloads Sub ImpostaUltimaVersioneAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal swId As Integer, ByVal swVersion As Integer)
            Me.ImpostaUltimaVersioneAsync(pw, clienteID, swId, swVersion, Nothing)
        End Sub
        
        Public Overloads Sub ImpostaUltimaVersioneAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal swId As Integer, ByVal swVersion As Integer, ByVal userState As Object)
            If (Me.ImpostaUltimaVersioneOperationCompleted Is Nothing) Then
                Me.ImpostaUltimaVersioneOperationCompleted = AddressOf Me.OnImpostaUltimaVersioneOperationCompleted
            End If
            Me.InvokeAsync("ImpostaUltimaVersione", New Object() {pw, clienteID, swId, swVersion}, Me.ImpostaUltimaVersioneOperationCompleted, userState)
        End Sub
        
        Private Sub OnImpostaUltimaVersioneOperationCompleted(ByVal arg As Object)
            If (Not (Me.ImpostaUltimaVersioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ImpostaUltimaVersioneCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The byte array argument and the return value are both marked base64Binary, so each
        ''' travels as base64 text inside its element. Every 3 bytes become 4 characters, so a
        ''' 30-byte blob is sent as 40 characters, and the reply is decoded back to bytes before
        ''' Invoke returns.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/RichiestaAttivazione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RichiestaAttivazione(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal b() As Byte) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' results(0) holds the deserialized return element; later positions would hold only
            ' ByRef parameters, and this method has none.
            Dim results() As Object = Me.Invoke("RichiestaAttivazione", New Object() {b})
            ' If the response carries no return element, results(0) is Nothing and so is the
            ' returned array, so callers should test for Nothing before reading it.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub RichiestaAttivazioneAsync(ByVal b() As Byte)
            Me.RichiestaAttivazioneAsync(b, Nothing)
        End Sub
        
        Public Overloads Sub RichiestaAttivazioneAsync(ByVal b() As Byte, ByVal userState As Object)
            If (Me.RichiestaAttivazioneOperationCompleted Is Nothing) Then
                Me.RichiestaAttivazioneOperationCompleted = AddressOf Me.OnRichiestaAttivazioneOperationCompleted
            End If
            ' The array reference is what gets queued, and the request may be written after this
            ' method returns, so changing the bytes in b right after the call may alter what is
            ' sent.
            Me.InvokeAsync("RichiestaAttivazione", New Object() {b}, Me.RichiestaAttivazioneOperationCompleted, userState)
        End Sub
        
        Private Sub OnRichiestaAttivazioneOperationCompleted(ByVal arg As Object)
            If (Not (Me.RichiestaAttivazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The reply bytes reach the handler only through the typed event arguments built
                ' from Results; those arguments are also created for a failed or cancelled call.
                RaiseEvent RichiestaAttivazioneCompleted(Me, New RichiestaAttivazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' A single string goes out as the only child of the wrapped request, and nothing is read
        ''' from the response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TestRichiestaAttivazione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub TestRichiestaAttivazione(ByVal path As String)
            Me.Invoke("TestRichiestaAttivazione", New Object() {path})
        End Sub
        
        Public Overloads Sub TestRichiestaAttivazioneAsync(ByVal path As String)
            Me.TestRichiestaAttivazioneAsync(path, Nothing)
        End Sub
        
        Public Overloads Sub TestRichiestaAttivazioneAsync(ByVal path As String, ByVal userState As Object)
            If (Me.TestRichiestaAttivazioneOperationCompleted Is Nothing) Then
                Me.TestRichiestaAttivazioneOperationCompleted = AddressOf Me.OnTestRichiestaAttivazioneOperationCompleted
            End If
            Me.InvokeAsync("TestRichiestaAttivazione", New Object() {path}, Me.TestRichiestaAttivazioneOperationCompleted, userState)
        End Sub
        
        Private Sub OnTestRichiestaAttivazioneOperationCompleted(ByVal arg As Object)
            If (Not (Me.TestRichiestaAttivazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' As with BloccaPC, the handler learns the outcome only from e.Error and
                ' e.Cancelled.
                RaiseEvent TestRichiestaAttivazioneCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The request blob is base64 text as for RichiestaAttivazione, but the reply is declared
        ''' as StatoAttivazione, so XmlSerializer builds that object from the response element using
        ''' the type's own serialization mapping.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetStatoAttivazione", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStatoAttivazione(<System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal b() As Byte) As StatoAttivazione
            Dim results() As Object = Me.Invoke("GetStatoAttivazione", New Object() {b})
            ' The serializer has already produced the StatoAttivazione value, so this CType is a
            ' plain cast and runs no conversion.
            Return CType(results(0),StatoAttivazione)
        End Function
        
        Public Overloads Sub GetStatoAttivazioneAsync(ByVal b() As Byte)
            Me.GetStatoAttivazioneAsync(b, Nothing)
        End Sub
        
        ''' <summary>
        ''' Neither an empty nor a Nothing array is rejected here; the request is queued as given,
        ''' and any complaint from the service comes back as e.Error.
        ''' </summary>
        Public Overloads Sub GetStatoAttivazioneAsync(ByVal b() As Byte, ByVal userState As Object)
            If (Me.GetStatoAttivazioneOperationCompleted Is Nothing) Then
                Me.GetStatoAttivazioneOperationCompleted = AddressOf Me.OnGetStatoAttivazioneOperationCompleted
            End If
            Me.InvokeAsync("GetStatoAttivazione", New Object() {b}, Me.GetStatoAttivazioneOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStatoAttivazioneOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStatoAttivazioneCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStatoAttivazioneCompleted(Me, New GetStatoAttivazioneCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return type is a DataTable, which writes its XML schema along with its rows, so the
        ''' columns of the result are rebuilt from the response itself rather than from any local
        ''' definition.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetHardKeys", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetHardKeys(ByVal pw As String, ByVal clienteID As Integer) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("GetHardKeys", New Object() {pw, clienteID})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetHardKeysAsync(ByVal pw As String, ByVal clienteID As Integer)
            Me.GetHardKeysAsync(pw, clienteID, Nothing)
        End Sub
        
        Public Overloads Sub GetHardKeysAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            If (Me.GetHardKeysOperationCompleted Is Nothing) Then
                Me.GetHardKeysOperationCompleted = AddressOf Me.OnGetHardKeysOperationCompleted
            End If
            Me.InvokeAsync("GetHardKeys", New Object() {pw, clienteID}, Me.GetHardKeysOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetHardKeysOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetHardKeysCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetHardKeysCompleted(Me, New GetHardKeysCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DeleteOrdiniApertiCliente", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteOrdiniApertiCliente(ByVal pw As String, ByVal clienteID As Integer) As Integer
            Dim results() As Object = Me.Invoke("DeleteOrdiniApertiCliente", New Object() {pw, clienteID})
            ' results(0) holds a boxed Integer read from an xs:int element, so CType only unboxes
            ' it; Option Strict Off would also let this CType convert a numeric String, but the
            ' serializer already yields an Integer.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub DeleteOrdiniApertiClienteAsync(ByVal pw As String, ByVal clienteID As Integer)
            Me.DeleteOrdiniApertiClienteAsync(pw, clienteID, Nothing)
        End Sub
        
        Public Overloads Sub DeleteOrdiniApertiClienteAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            If (Me.DeleteOrdiniApertiClienteOperationCompleted Is Nothing) Then
                Me.DeleteOrdiniApertiClienteOperationCompleted = AddressOf Me.OnDeleteOrdiniApertiClienteOperationCompleted
            End If
            Me.InvokeAsync("DeleteOrdiniApertiCliente", New Object() {pw, clienteID}, Me.DeleteOrdiniApertiClienteOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteOrdiniApertiClienteOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteOrdiniApertiClienteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteOrdiniApertiClienteCompleted(Me, New DeleteOrdiniApertiClienteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The money fields are Decimal and so keep exact values such as 12.50, while aliquotaIVA
        ''' is a Double. data is a Date written as xs:dateTime, with a time-zone offset or Z only
        ''' when its Kind is Local or Utc.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateOrdine(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal data As Date, ByVal promo As String, ByVal spedizione As Integer, ByVal speseSped As Decimal, ByVal altreSpese As Decimal, ByVal aliquotaIVA As Double, ByVal preventivo As Boolean, ByVal modoPagamento As Integer, ByVal spesePagam As Decimal, ByVal idIndirizzo As Integer, ByVal descrAltreSpese As String, ByVal note As String) As Integer
            ' Reordering this array would quietly swap values between parameters of the same type,
            ' such as speseSped, altreSpese and spesePagam, all Decimal, or promo, descrAltreSpese
            ' and note, all String.
            Dim results() As Object = Me.Invoke("UpdateOrdine", New Object() {pw, codiceOrdine, data, promo, spedizione, speseSped, altreSpese, aliquotaIVA, preventivo, modoPagamento, spesePagam, idIndirizzo, descrAltreSpese, note})
            ' A SOAP fault never reaches this line because Invoke throws first; on success the
            ' reply element is unboxed to the Integer returned.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub UpdateOrdineAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal data As Date, ByVal promo As String, ByVal spedizione As Integer, ByVal speseSped As Decimal, ByVal altreSpese As Decimal, ByVal aliquotaIVA As Double, ByVal preventivo As Boolean, ByVal modoPagamento As Integer, ByVal spesePagam As Decimal, ByVal idIndirizzo As Integer, ByVal descrAltreSpese As String, ByVal note As String)
            Me.UpdateOrdineAsync(pw, codiceOrdine, data, promo, spedizione, speseSped, altreSpese, aliquotaIVA, preventivo, modoPagamento, spesePagam, idIndirizzo, descrAltreSpese, note, Nothing)
        End Sub
        
        Public Overloads Sub UpdateOrdineAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal data As Date, ByVal promo As String, ByVal spedizione As Integer, ByVal speseSped As Decimal, ByVal altreSpese As Decimal, ByVal aliquotaIVA As Double, ByVal preventivo As Boolean, ByVal modoPagamento As Integer, ByVal spesePagam As Decimal, ByVal idIndirizzo As Integer, ByVal descrAltreSpese As String, ByVal note As String, ByVal userState As Object)
            If (Me.UpdateOrdineOperationCompleted Is Nothing) Then
                Me.UpdateOrdineOperationCompleted = AddressOf Me.OnUpdateOrdineOperationCompleted
            End If
            ' The parameter list repeats the synchronous form plus userState. A new parameter must
            ' be added to all three forms and to both object arrays in the same position, or the
            ' values will no longer line up with the element names.
            Me.InvokeAsync("UpdateOrdine", New Object() {pw, codiceOrdine, data, promo, spedizione, speseSped, altreSpese, aliquotaIVA, preventivo, modoPagamento, spesePagam, idIndirizzo, descrAltreSpese, note}, Me.UpdateOrdineOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateOrdineOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateOrdineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateOrdineCompleted(Me, New UpdateOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends only a password and an order code and returns the Boolean reply; no order data is
        ''' changed locally.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/TrasformaPreventivo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TrasformaPreventivo(ByVal pw As String, ByVal codiceOrdine As Integer) As Boolean
            Dim results() As Object = Me.Invoke("TrasformaPreventivo", New Object() {pw, codiceOrdine})
            ' The reply element is read as xs:boolean, so the text true or 1 both become True
            ' before CType unboxes it.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub TrasformaPreventivoAsync(ByVal pw As String, ByVal codiceOrdine As Integer)
            Me.TrasformaPreventivoAsync(pw, codiceOrdine, Nothing)
        End Sub
        
        Public Overloads Sub TrasformaPreventivoAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal userState As Object)
            If (Me.TrasformaPreventivoOperationCompleted Is Nothing) Then
                Me.TrasformaPreventivoOperationCompleted = AddressOf Me.OnTrasformaPreventivoOperationCompleted
            End If
            Me.InvokeAsync("TrasformaPreventivo", New Object() {pw, codiceOrdine}, Me.TrasformaPreventivoOperationCompleted, userState)
        End Sub
        
        Private Sub OnTrasformaPreventivoOperationCompleted(ByVal arg As Object)
            If (Not (Me.TrasformaPreventivoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TrasformaPreventivoCompleted(Me, New TrasformaPreventivoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' liv is sent before codiceOrdine, and the reply is deserialized into
        ''' CambiamentoStatoOrdine by that type's own mapping.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IncrementoStatoOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IncrementoStatoOrdine(ByVal pw As String, ByVal liv As Integer, ByVal codiceOrdine As Integer) As CambiamentoStatoOrdine
            Dim results() As Object = Me.Invoke("IncrementoStatoOrdine", New Object() {pw, liv, codiceOrdine})
            Return CType(results(0),CambiamentoStatoOrdine)
        End Function
        
        Public Overloads Sub IncrementoStatoOrdineAsync(ByVal pw As String, ByVal liv As Integer, ByVal codiceOrdine As Integer)
            Me.IncrementoStatoOrdineAsync(pw, liv, codiceOrdine, Nothing)
        End Sub
        
        Public Overloads Sub IncrementoStatoOrdineAsync(ByVal pw As String, ByVal liv As Integer, ByVal codiceOrdine As Integer, ByVal userState As Object)
            If (Me.IncrementoStatoOrdineOperationCompleted Is Nothing) Then
                Me.IncrementoStatoOrdineOperationCompleted = AddressOf Me.OnIncrementoStatoOrdineOperationCompleted
            End If
            Me.InvokeAsync("IncrementoStatoOrdine", New Object() {pw, liv, codiceOrdine}, Me.IncrementoStatoOrdineOperationCompleted, userState)
        End Sub
        
        Private Sub OnIncrementoStatoOrdineOperationCompleted(ByVal arg As Object)
            If (Not (Me.IncrementoStatoOrdineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed event arguments receive Results unchanged, so the
                ' CambiamentoStatoOrdine value is read from them by the handler, not here.
                RaiseEvent IncrementoStatoOrdineCompleted(Me, New IncrementoStatoOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' As with GetHardKeys, the reply DataTable is rebuilt from the schema and rows in the
        ''' response; codiceOrdine selects which order the service reports on.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDettaglioOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDettaglioOrdine(ByVal pw As String, ByVal codiceOrdine As Integer) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("GetDettaglioOrdine", New Object() {pw, codiceOrdine})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub GetDettaglioOrdineAsync(ByVal pw As String, ByVal codiceOrdine As Integer)
            Me.GetDettaglioOrdineAsync(pw, codiceOrdine, Nothing)
        End Sub
        
        Public Overloads Sub GetDettaglioOrdineAsync(ByVal pw As String, ByVal codiceOrdine As Integer, ByVal userState As Object)
            If (Me.GetDettaglioOrdineOperationCompleted Is Nothing) Then
                Me.GetDettaglioOrdineOperationCompleted = AddressOf Me.OnGetDettaglioOrdineOperationCompleted
            End If
            Me.InvokeAsync("GetDettaglioOrdine", New Object() {pw, codiceOrdine}, Me.GetDettaglioOrdineOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDettaglioOrdineOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDettaglioOrdineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDettaglioOrdineCompleted(Me, New GetDettaglioOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This method and the two below name their key ordineID, while UpdateOrdine and the other
        ''' order calls use codiceOrdine; these names are the element names on the wire, so they
        ''' cannot be unified without changing what the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CountArticoliOrdine", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CountArticoliOrdine(ByVal pw As String, ByVal ordineID As Integer) As Integer
            Dim results() As Object = Me.Invoke("CountArticoliOrdine", New Object() {pw, ordineID})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub CountArticoliOrdineAsync(ByVal pw As String, ByVal ordineID As Integer)
            Me.CountArticoliOrdineAsync(pw, ordineID, Nothing)
        End Sub
        
        Public Overloads Sub CountArticoliOrdineAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
            If (Me.CountArticoliOrdineOperationCompleted Is Nothing) Then
                Me.CountArticoliOrdineOperationCompleted = AddressOf Me.OnCountArticoliOrdineOperationCompleted
            End If
            Me.InvokeAsync("CountArticoliOrdine", New Object() {pw, ordineID}, Me.CountArticoliOrdineOperationCompleted, userState)
        End Sub
        
        Private Sub OnCountArticoliOrdineOperationCompleted(ByVal arg As Object)
            If (Not (Me.CountArticoliOrdineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CountArticoliOrdineCompleted(Me, New CountArticoliOrdineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same pw and ordineID elements as CountArticoliOrdine; the requests differ only
        ''' in the action URI given in the attribute and the wrapper element named after the method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ChiaviHWSingoleOrdinabili", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ChiaviHWSingoleOrdinabili(ByVal pw As String, ByVal ordineID As Integer) As Integer
            Dim results() As Object = Me.Invoke("ChiaviHWSingoleOrdinabili", New Object() {pw, ordineID})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub ChiaviHWSingoleOrdinabiliAsync(ByVal pw As String, ByVal ordineID As Integer)
            Me.ChiaviHWSingoleOrdinabiliAsync(pw, ordineID, Nothing)
        End Sub
        
        Public Overloads Sub ChiaviHWSingoleOrdinabiliAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
            If (Me.ChiaviHWSingoleOrdinabiliOperationCompleted Is Nothing) Then
                Me.ChiaviHWSingoleOrdinabiliOperationCompleted = AddressOf Me.OnChiaviHWSingoleOrdinabiliOperationCompleted
            End If
            Me.InvokeAsync("ChiaviHWSingoleOrdinabili", New Object() {pw, ordineID}, Me.ChiaviHWSingoleOrdinabiliOperationCompleted, userState)
        End Sub
        
        Private Sub OnChiaviHWSingoleOrdinabiliOperationCompleted(ByVal arg As Object)
            If (Not (Me.ChiaviHWSingoleOrdinabiliCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ChiaviHWSingoleOrdinabiliCompleted(Me, New ChiaviHWSingoleOrdinabiliCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Counterpart of ChiaviHWSingoleOrdinabili with the same two elements, whose Integer reply
        ''' is unboxed by CType in the same way.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/ChiaviHWReteOrdinabili", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ChiaviHWReteOrdinabili(ByVal pw As String, ByVal ordineID As Integer) As Integer
            Dim results() As Object = Me.Invoke("ChiaviHWReteOrdinabili", New Object() {pw, ordineID})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub ChiaviHWReteOrdinabiliAsync(ByVal pw As String, ByVal ordineID As Integer)
            Me.ChiaviHWReteOrdinabiliAsync(pw, ordineID, Nothing)
        End Sub
        
        Public Overloads Sub ChiaviHWReteOrdinabiliAsync(ByVal pw As String, ByVal ordineID As Integer, ByVal userState As Object)
            ' The delegate is created on first use and reused afterwards; AddressOf binds it to
            ' this instance, so a completion is delivered to the same proxy that started the call.
            If (Me.ChiaviHWReteOrdinabiliOperationCompleted Is Nothing) Then
                Me.ChiaviHWReteOrdinabiliOperationCompleted = AddressOf Me.OnChiaviHWReteOrdinabiliOperationCompleted
            End If
            ' The call is queued and this method returns at once; the caller sees nothing of the
            ' result until the completion callback runs.
            Me.InvokeAsync("ChiaviHWReteOrdinabili", New Object() {pw, ordineID}, Me.ChiaviHWReteOrdinabiliOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
