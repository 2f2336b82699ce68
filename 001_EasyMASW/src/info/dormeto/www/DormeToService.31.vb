' Calls remote SOAP operations through the inherited SoapHttpClientProtocol machinery. A blocking
' function packs its arguments in declared order into an Object array, passes it to Invoke under
' the operation's name and unboxes element 0 of the reply. Most operations also get two Async
' overloads that end in the one taking userState. That overload caches a completion callback in a
' member on first use and hands the same name and array to InvokeAsync. When the call finishes, a
' private handler rewraps the untyped result into a typed event-args object and raises the
' matching Completed event, so handlers must be attached before results arrive.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace info.dormeto.www
    
    Partial Public Class DormeToService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Starts GetDocumentoID without blocking and returns at once; the result reaches the
        ''' caller only through GetDocumentoIDCompleted. InvokeAsync finds the operation's SOAP
        ''' metadata by this name string, so the string must match the class's method called
        ''' GetDocumentoID exactly, and pw, clienteID, tipo and nome must stay in that method's
        ''' parameter order. userState comes back untouched in the event args, which lets a caller
        ''' with several calls in flight match each reply to its request. It is also the token
        ''' CancelAsync takes.
        ''' </summary>
        Public Overloads Sub GetDocumentoIDAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal tipo As TipoDoc, ByVal nome As String, ByVal userState As Object)
            ' The delegate is built once per proxy instance and reused by every later call, so
            ' this test is true only on the first asynchronous GetDocumentoID request.
            If (Me.GetDocumentoIDOperationCompleted Is Nothing) Then
                Me.GetDocumentoIDOperationCompleted = AddressOf Me.OnGetDocumentoIDOperationCompleted
            End If
            ' A failure of the remote call does not surface here; it is delivered to the
            ' completion handler through the Error property of the completion args.
            Me.InvokeAsync("GetDocumentoID", New Object() {pw, clienteID, tipo, nome}, Me.GetDocumentoIDOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the asynchronous GetDocumentoID call ends, posted to the synchronization
        ''' context that was current when InvokeAsync was called. In a forms application that is the
        ''' UI thread, so handlers may touch controls directly.
        ''' </summary>
        Private Sub OnGetDocumentoIDOperationCompleted(ByVal arg As Object)
            ' GetDocumentoIDCompletedEvent is the hidden delegate field VB keeps for the event;
            ' while it is Nothing nobody is listening, and the completed result is discarded
            ' without being wrapped.
            If (Not (Me.GetDocumentoIDCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its completion data over as an InvokeCompletedEventArgs boxed
                ' in Object, so this cast recovers Results, Error, Cancelled and UserState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All four values are forwarded untouched; when Error is set or Cancelled is True,
                ' Results holds no usable return value, so handlers check those two first.
                RaiseEvent GetDocumentoIDCompleted(Me, New GetDocumentoIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document/literal wrapped style puts one element named after the operation, in the given
        ''' request namespace, in the request body, with one child element per parameter carrying
        ''' the parameter's own name. Renaming pw or codiceDoc here therefore changes the message
        ''' the server receives. The first argument is sent as the SOAPAction header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetClienteFromDocumento", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetClienteFromDocumento(ByVal pw As String, ByVal codiceDoc As Integer) As Integer
            ' Invoke blocks the calling thread until the reply is read and throws, typically a
            ' SoapException, when the server answers with a fault, so callers handle exceptions
            ' rather than a status value. Values bind to parameters by array position.
            Dim results() As Object = Me.Invoke("GetClienteFromDocumento", New Object() {pw, codiceDoc})
            ' Element 0 of the reply array is the return value, with any ByRef parameters
            ' following it; this operation has none. Should results(0) be Nothing, CType(Nothing,
            ' Integer) yields 0 in VB, so a caller cannot tell a missing result from a real 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Shorthand overload passing Nothing as userState; calls started this way cannot be told
        ''' apart by userState in GetClienteFromDocumentoCompleted.
        ''' </summary>
        Public Overloads Sub GetClienteFromDocumentoAsync(ByVal pw As String, ByVal codiceDoc As Integer)
            Me.GetClienteFromDocumentoAsync(pw, codiceDoc, Nothing)
        End Sub
        
        ''' <summary>
        ''' The argument array is built at call time, so later changes to the caller's variables do
        ''' not affect the request already in flight.
        ''' </summary>
        Public Overloads Sub GetClienteFromDocumentoAsync(ByVal pw As String, ByVal codiceDoc As Integer, ByVal userState As Object)
            If (Me.GetClienteFromDocumentoOperationCompleted Is Nothing) Then
                Me.GetClienteFromDocumentoOperationCompleted = AddressOf Me.OnGetClienteFromDocumentoOperationCompleted
            End If
            ' This name string must equal the one given to Invoke in GetClienteFromDocumento,
            ' because InvokeAsync reads that method's SoapDocumentMethod metadata by name.
            Me.InvokeAsync("GetClienteFromDocumento", New Object() {pw, codiceDoc}, Me.GetClienteFromDocumentoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetClienteFromDocumentoOperationCompleted(ByVal arg As Object)
            ' Without a subscriber to GetClienteFromDocumentoCompleted the call still reaches the
            ' server, but its integer result is thrown away.
            If (Not (Me.GetClienteFromDocumentoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetClienteFromDocumentoCompleted(Me, New GetClienteFromDocumentoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' nuovaData is written as an XML dateTime, so its time of day travels with it, not only
        ''' the calendar day.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/UpdateDocumento", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateDocumento(ByVal pw As String, ByVal codiceDoc As Integer, ByVal nuovaData As Date) As Integer
            ' The three values must stay in the order pw, codiceDoc, nuovaData to line up with the
            ' parameters the attribute above describes.
            Dim results() As Object = Me.Invoke("UpdateDocumento", New Object() {pw, codiceDoc, nuovaData})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub UpdateDocumentoAsync(ByVal pw As String, ByVal codiceDoc As Integer, ByVal nuovaData As Date)
            Me.UpdateDocumentoAsync(pw, codiceDoc, nuovaData, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState travels with this request only and comes back in
        ''' UpdateDocumentoCompletedEventArgs; it is not part of the argument array and is never
        ''' sent to the server.
        ''' </summary>
        Public Overloads Sub UpdateDocumentoAsync(ByVal pw As String, ByVal codiceDoc As Integer, ByVal nuovaData As Date, ByVal userState As Object)
            If (Me.UpdateDocumentoOperationCompleted Is Nothing) Then
                Me.UpdateDocumentoOperationCompleted = AddressOf Me.OnUpdateDocumentoOperationCompleted
            End If
            Me.InvokeAsync("UpdateDocumento", New Object() {pw, codiceDoc, nuovaData}, Me.UpdateDocumentoOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateDocumentoOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateDocumentoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateDocumentoCompleted(Me, New UpdateDocumentoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' tipo is written by XmlSerializer according to how TipoDoc maps to XML, so a change to
        ''' that type's members changes the value the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDurataTipoDocumento", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDurataTipoDocumento(ByVal pw As String, ByVal tipo As TipoDoc) As Integer
            Dim results() As Object = Me.Invoke("GetDurataTipoDocumento", New Object() {pw, tipo})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub GetDurataTipoDocumentoAsync(ByVal pw As String, ByVal tipo As TipoDoc)
            Me.GetDurataTipoDocumentoAsync(pw, tipo, Nothing)
        End Sub
        
        Public Overloads Sub GetDurataTipoDocumentoAsync(ByVal pw As String, ByVal tipo As TipoDoc, ByVal userState As Object)
            If (Me.GetDurataTipoDocumentoOperationCompleted Is Nothing) Then
                Me.GetDurataTipoDocumentoOperationCompleted = AddressOf Me.OnGetDurataTipoDocumentoOperationCompleted
            End If
            ' The blocking and non-blocking forms send the identical two-element array, so they
            ' return the same answer; only the way it is delivered differs.
            Me.InvokeAsync("GetDurataTipoDocumento", New Object() {pw, tipo}, Me.GetDurataTipoDocumentoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDurataTipoDocumentoOperationCompleted(ByVal arg As Object)
            ' Checking for subscribers before casting avoids building event args that nobody would
            ' read.
            If (Not (Me.GetDurataTipoDocumentoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDurataTipoDocumentoCompleted(Me, New GetDurataTipoDocumentoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation sends no pw, and its parameter is named Tipo with a capital letter; XML
        ''' element names are case-sensitive, so that spelling is the child element name the server
        ''' sees.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetPercorsoDocumenti", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPercorsoDocumenti(ByVal Tipo As TipoDoc) As String
            Dim results() As Object = Me.Invoke("GetPercorsoDocumenti", New Object() {Tipo})
            ' A String result is cast without conversion, and an absent value comes back as
            ' Nothing, so callers test for Nothing before building a path from it.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetPercorsoDocumentiAsync(ByVal Tipo As TipoDoc)
            Me.GetPercorsoDocumentiAsync(Tipo, Nothing)
        End Sub
        
        Public Overloads Sub GetPercorsoDocumentiAsync(ByVal Tipo As TipoDoc, ByVal userState As Object)
            If (Me.GetPercorsoDocumentiOperationCompleted Is Nothing) Then
                Me.GetPercorsoDocumentiOperationCompleted = AddressOf Me.OnGetPercorsoDocumentiOperationCompleted
            End If
            Me.InvokeAsync("GetPercorsoDocumenti", New Object() {Tipo}, Me.GetPercorsoDocumentiOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPercorsoDocumentiOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPercorsoDocumentiCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPercorsoDocumentiCompleted(Me, New GetPercorsoDocumentiCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDocFilePath", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDocFilePath(ByVal pw As String, ByVal docID As Integer) As String
            ' docID is matched to the parameter of the same name, so the wire element uses this
            ' exact casing.
            Dim results() As Object = Me.Invoke("GetDocFilePath", New Object() {pw, docID})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetDocFilePathAsync(ByVal pw As String, ByVal docID As Integer)
            Me.GetDocFilePathAsync(pw, docID, Nothing)
        End Sub
        
        Public Overloads Sub GetDocFilePathAsync(ByVal pw As String, ByVal docID As Integer, ByVal userState As Object)
            If (Me.GetDocFilePathOperationCompleted Is Nothing) Then
                Me.GetDocFilePathOperationCompleted = AddressOf Me.OnGetDocFilePathOperationCompleted
            End If
            Me.InvokeAsync("GetDocFilePath", New Object() {pw, docID}, Me.GetDocFilePathOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDocFilePathOperationCompleted(ByVal arg As Object)
            ' Handlers attached after the call has finished miss this event, because the result is
            ' not kept anywhere for later retrieval.
            If (Not (Me.GetDocFilePathCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDocFilePathCompleted(Me, New GetDocFilePathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameter is spelled docId here, unlike docID in GetDocFilePath; since wrapped style
        ''' turns parameter names into element names, each must keep its own casing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/InviaDocumento", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InviaDocumento(ByVal pw As String, ByVal docId As Integer) As Boolean
            Dim results() As Object = Me.Invoke("InviaDocumento", New Object() {pw, docId})
            ' If the reply holds no value, CType(Nothing, Boolean) gives False, which reads the
            ' same as a False answer from the server.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub InviaDocumentoAsync(ByVal pw As String, ByVal docId As Integer)
            Me.InviaDocumentoAsync(pw, docId, Nothing)
        End Sub
        
        Public Overloads Sub InviaDocumentoAsync(ByVal pw As String, ByVal docId As Integer, ByVal userState As Object)
            If (Me.InviaDocumentoOperationCompleted Is Nothing) Then
                Me.InviaDocumentoOperationCompleted = AddressOf Me.OnInviaDocumentoOperationCompleted
            End If
            Me.InvokeAsync("InviaDocumento", New Object() {pw, docId}, Me.InviaDocumentoOperationCompleted, userState)
        End Sub
        
        Private Sub OnInviaDocumentoOperationCompleted(ByVal arg As Object)
            If (Not (Me.InviaDocumentoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InviaDocumentoCompleted(Me, New InviaDocumentoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four values go out in the order pw, liv, codiceOrdine, primoNumeroTabella. Swapping two
        ''' of the Integer arguments still compiles and still sends a valid message, so an order
        ''' mistake shows up only in the server's answer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/RiservaFattura", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RiservaFattura(ByVal pw As String, ByVal liv As Integer, ByVal codiceOrdine As Integer, ByVal primoNumeroTabella As Integer) As NumeroFattura
            Dim results() As Object = Me.Invoke("RiservaFattura", New Object() {pw, liv, codiceOrdine, primoNumeroTabella})
            ' XmlSerializer builds the NumeroFattura from the reply element's children by name; a
            ' reply without that element leaves results(0) as Nothing, and this cast then returns
            ' Nothing instead of throwing.
            Return CType(results(0),NumeroFattura)
        End Function
        
        Public Overloads Sub RiservaFatturaAsync(ByVal pw As String, ByVal liv As Integer, ByVal codiceOrdine As Integer, ByVal primoNumeroTabella As Integer)
            Me.RiservaFatturaAsync(pw, liv, codiceOrdine, primoNumeroTabella, Nothing)
        End Sub
        
        Public Overloads Sub RiservaFatturaAsync(ByVal pw As String, ByVal liv As Integer, ByVal codiceOrdine As Integer, ByVal primoNumeroTabella As Integer, ByVal userState As Object)
            If (Me.RiservaFatturaOperationCompleted Is Nothing) Then
                Me.RiservaFatturaOperationCompleted = AddressOf Me.OnRiservaFatturaOperationCompleted
            End If
            Me.InvokeAsync("RiservaFattura", New Object() {pw, liv, codiceOrdine, primoNumeroTabella}, Me.RiservaFatturaOperationCompleted, userState)
        End Sub
        
        Private Sub OnRiservaFatturaOperationCompleted(ByVal arg As Object)
            If (Not (Me.RiservaFatturaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RiservaFatturaCompleted(Me, New RiservaFatturaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends only pw; the whole answer is a single LimitiFatture object deserialized from the
        ''' response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetLimitiAnniFatture", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLimitiAnniFatture(ByVal pw As String) As LimitiFatture
            Dim results() As Object = Me.Invoke("GetLimitiAnniFatture", New Object() {pw})
            Return CType(results(0),LimitiFatture)
        End Function
        
        Public Overloads Sub GetLimitiAnniFattureAsync(ByVal pw As String)
            Me.GetLimitiAnniFattureAsync(pw, Nothing)
        End Sub
        
        Public Overloads Sub GetLimitiAnniFattureAsync(ByVal pw As String, ByVal userState As Object)
            If (Me.GetLimitiAnniFattureOperationCompleted Is Nothing) Then
                Me.GetLimitiAnniFattureOperationCompleted = AddressOf Me.OnGetLimitiAnniFattureOperationCompleted
            End If
            Me.InvokeAsync("GetLimitiAnniFatture", New Object() {pw}, Me.GetLimitiAnniFattureOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLimitiAnniFattureOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLimitiAnniFattureCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLimitiAnniFattureCompleted(Me, New GetLimitiAnniFattureCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' tipo, anno and mese are sent exactly as given, and nothing here checks their ranges.
        ''' mese = 13 or anno = 0 reaches the server unchanged, and its reply or fault decides the
        ''' outcome.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetFatture", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFatture(ByVal pw As String, ByVal tipo As TipoFatture, ByVal anno As Integer, ByVal mese As Integer) As DataTable
            Dim results() As Object = Me.Invoke("GetFatture", New Object() {pw, tipo, anno, mese})
            ' The DataTable reads itself from the response through its IXmlSerializable support,
            ' taking its columns and rows from the schema and data embedded in the reply.
            Return CType(results(0),DataTable)
        End Function
        
        Public Overloads Sub GetFattureAsync(ByVal pw As String, ByVal tipo As TipoFatture, ByVal anno As Integer, ByVal mese As Integer)
            Me.GetFattureAsync(pw, tipo, anno, mese, Nothing)
        End Sub
        
        Public Overloads Sub GetFattureAsync(ByVal pw As String, ByVal tipo As TipoFatture, ByVal anno As Integer, ByVal mese As Integer, ByVal userState As Object)
            If (Me.GetFattureOperationCompleted Is Nothing) Then
                Me.GetFattureOperationCompleted = AddressOf Me.OnGetFattureOperationCompleted
            End If
            Me.InvokeAsync("GetFatture", New Object() {pw, tipo, anno, mese}, Me.GetFattureOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetFattureOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetFattureCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetFattureCompleted(Me, New GetFattureCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetStatoRinnovo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetStatoRinnovo(ByVal pw As String, ByVal codiceCliente As Integer) As StatoRinnovo
            ' codiceCliente goes out as an int element, and XmlSerializer has already turned the
            ' reply element into a StatoRinnovo before the conversion below.
            Dim results() As Object = Me.Invoke("GetStatoRinnovo", New Object() {pw, codiceCliente})
            Return CType(CType(results(0),StatoRinnovo),StatoRinnovo)
        End Function
        
        Public Overloads Sub GetStatoRinnovoAsync(ByVal pw As String, ByVal codiceCliente As Integer)
            Me.GetStatoRinnovoAsync(pw, codiceCliente, Nothing)
        End Sub
        
        Public Overloads Sub GetStatoRinnovoAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal userState As Object)
            If (Me.GetStatoRinnovoOperationCompleted Is Nothing) Then
                Me.GetStatoRinnovoOperationCompleted = AddressOf Me.OnGetStatoRinnovoOperationCompleted
            End If
            Me.InvokeAsync("GetStatoRinnovo", New Object() {pw, codiceCliente}, Me.GetStatoRinnovoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetStatoRinnovoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetStatoRinnovoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetStatoRinnovoCompleted(Me, New GetStatoRinnovoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/DataScadenzaRinnovo", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DataScadenzaRinnovo(ByVal pw As String, ByVal clienteID As Integer) As Date
            Dim results() As Object = Me.Invoke("DataScadenzaRinnovo", New Object() {pw, clienteID})
            ' The Date comes from the XML dateTime in the reply. Should results(0) be Nothing,
            ' CType yields Date.MinValue rather than an error, so callers cannot tell that apart
            ' from a real minimum date.
            Return CType(results(0),Date)
        End Function
        
        Public Overloads Sub DataScadenzaRinnovoAsync(ByVal pw As String, ByVal clienteID As Integer)
            Me.DataScadenzaRinnovoAsync(pw, clienteID, Nothing)
        End Sub
        
        Public Overloads Sub DataScadenzaRinnovoAsync(ByVal pw As String, ByVal clienteID As Integer, ByVal userState As Object)
            If (Me.DataScadenzaRinnovoOperationCompleted Is Nothing) Then
                Me.DataScadenzaRinnovoOperationCompleted = AddressOf Me.OnDataScadenzaRinnovoOperationCompleted
            End If
            Me.InvokeAsync("DataScadenzaRinnovo", New Object() {pw, clienteID}, Me.DataScadenzaRinnovoOperationCompleted, userState)
        End Sub
        
        Private Sub OnDataScadenzaRinnovoOperationCompleted(ByVal arg As Object)
            If (Not (Me.DataScadenzaRinnovoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DataScadenzaRinnovoCompleted(Me, New DataScadenzaRinnovoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/GetDatiRinnovi", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDatiRinnovi(ByVal pw As String, ByVal codiceCliente As Integer) As DataTable
            ' As with GetFatture, the result is a DataTable; a reply without one gives Nothing, so
            ' callers check before reading its rows.
            Dim results() As Object = Me.Invoke("GetDatiRinnovi", New Object() {pw, codiceCliente})
            Return CType(results(0),DataTable)
        End Function
        
        Public Overloads Sub GetDatiRinnoviAsync(ByVal pw As String, ByVal codiceCliente As Integer)
            Me.GetDatiRinnoviAsync(pw, codiceCliente, Nothing)
        End Sub
        
        Public Overloads Sub GetDatiRinnoviAsync(ByVal pw As String, ByVal codiceCliente As Integer, ByVal userState As Object)
            If (Me.GetDatiRinnoviOperationCompleted Is Nothing) Then
                Me.GetDatiRinnoviOperationCompleted = AddressOf Me.OnGetDatiRinnoviOperationCompleted
            End If
            Me.InvokeAsync("GetDatiRinnovi", New Object() {pw, codiceCliente}, Me.GetDatiRinnoviOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDatiRinnoviOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDatiRinnoviCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDatiRinnoviCompleted(Me, New GetDatiRinnoviCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends an empty wrapper element and reads back a single Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/CheckConnection", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckConnection() As Boolean
            ' New Object(-1) {} gives an array whose upper bound is -1, that is Length 0. VB
            ' bounds are upper indices, so Object(0) would instead hold one element and send one
            ' argument too many.
            Dim results() As Object = Me.Invoke("CheckConnection", New Object(-1) {})
            ' A fault or network error throws from Invoke above; a reply without a value gives
            ' False here.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub CheckConnectionAsync()
            Me.CheckConnectionAsync(Nothing)
        End Sub
        
        Public Overloads Sub CheckConnectionAsync(ByVal userState As Object)
            If (Me.CheckConnectionOperationCompleted Is Nothing) Then
                Me.CheckConnectionOperationCompleted = AddressOf Me.OnCheckConnectionOperationCompleted
            End If
            ' The same empty array goes to InvokeAsync, so every CheckConnection request is
            ' identical apart from its userState.
            Me.InvokeAsync("CheckConnection", New Object(-1) {}, Me.CheckConnectionOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckConnectionOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckConnectionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckConnectionCompleted(Me, New CheckConnectionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' IsOrdineGrauito is spelled the same way in the SOAPAction, the operation name strings
        ''' and the method name. Invoke and InvokeAsync find the metadata by that name and the
        ''' server matches the action, so changing the spelling in one place alone breaks the call.
        ''' It is also one of the operations that sends no pw.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/IsOrdineGrauito", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsOrdineGrauito(ByVal ClienteID As Integer, ByVal idarticolo As Integer) As Boolean
            Dim results() As Object = Me.Invoke("IsOrdineGrauito", New Object() {ClienteID, idarticolo})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub IsOrdineGrauitoAsync(ByVal ClienteID As Integer, ByVal idarticolo As Integer)
            Me.IsOrdineGrauitoAsync(ClienteID, idarticolo, Nothing)
        End Sub
        
        Public Overloads Sub IsOrdineGrauitoAsync(ByVal ClienteID As Integer, ByVal idarticolo As Integer, ByVal userState As Object)
            If (Me.IsOrdineGrauitoOperationCompleted Is Nothing) Then
                Me.IsOrdineGrauitoOperationCompleted = AddressOf Me.OnIsOrdineGrauitoOperationCompleted
            End If
            Me.InvokeAsync("IsOrdineGrauito", New Object() {ClienteID, idarticolo}, Me.IsOrdineGrauitoOperationCompleted, userState)
        End Sub
        
        Private Sub OnIsOrdineGrauitoOperationCompleted(ByVal arg As Object)
            If (Not (Me.IsOrdineGrauitoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IsOrdineGrauitoCompleted(Me, New IsOrdineGrauitoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Login is the only operation here taking uid and pwd; the reply becomes a DatiOperatore
        ''' through XmlSerializer, or Nothing when the response holds no such element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/Login", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Login(ByVal uid As String, ByVal pwd As String) As DatiOperatore
            Dim results() As Object = Me.Invoke("Login", New Object() {uid, pwd})
            Return CType(results(0),DatiOperatore)
        End Function
        
        Public Overloads Sub LoginAsync(ByVal uid As String, ByVal pwd As String)
            Me.LoginAsync(uid, pwd, Nothing)
        End Sub
        
        Public Overloads Sub LoginAsync(ByVal uid As String, ByVal pwd As String, ByVal userState As Object)
            If (Me.LoginOperationCompleted Is Nothing) Then
                Me.LoginOperationCompleted = AddressOf Me.OnLoginOperationCompleted
            End If
            ' LoginCompleted is raised with the DatiOperatore result in its args; a server fault
            ' arrives there as Error instead of being thrown.
            Me.InvokeAsync("Login", New Object() {uid, pwd}, Me.LoginOperationCompleted, userState)
        End Sub
        
        Private Sub OnLoginOperationCompleted(ByVal arg As Object)
            If (Not (Me.LoginCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LoginCompleted(Me, New LoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.dormeto.biz/Logout", RequestNamespace:="http://www.dormeto.biz/", ResponseNamespace:="http://www.dormeto.biz/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Logout(ByVal pw As String, ByVal id As Integer) As Boolean
            ' pw and id are sent in that order; the Boolean reply is passed back as received, and
            ' a missing value reads as False.
            Dim results() As Object = Me.Invoke("Logout", New Object() {pw, id})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub LogoutAsync(ByVal pw As String, ByVal id As Integer)
            Me.LogoutAsync(pw, id, Nothing)
        End Sub
        
        Public Overloads Sub LogoutAsync(ByVal pw As String, ByVal id As Integer, ByVal userState As Object)
            If (Me.LogoutOperationCompleted Is Nothing) Then
                Me.LogoutOperationCompleted = AddressOf Me.OnLogoutOperationCompleted
            End If
            Me.InvokeAsync("Logout", New Object() {pw, id}, Me.LogoutOperationCompleted, userState)
        End Sub
        
        Private Sub OnLogoutOperationCompleted(ByVal arg As Object)
            ' The completion is dropped when LogoutCompleted has no handler, so code that must
            ' react once Logout finishes subscribes before calling LogoutAsync.
            If (Not (Me.LogoutCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the Boolean at index 0, the same value the blocking Logout
                ' returns.
                RaiseEvent LogoutCompleted(Me, New LogoutCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
