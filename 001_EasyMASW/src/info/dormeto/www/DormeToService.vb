Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace info.dormeto.www
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="DormeToServiceSoap", [Namespace]:="http://www.soapservice.example/")>  _
    Partial Public Class DormeToService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each web method gets one private SendOrPostCallback, which is the one-argument delegate
        ''' type that SynchronizationContext.Post and Send accept. These are instance fields, so
        ''' every DormeToService object holds its own set, and each field is Nothing until it is
        ''' assigned. Because the class is Partial, every part of DormeToService can reach these
        ''' private fields, not just this file. Each field pairs with one public event below: drop
        ''' OperationCompleted and add Completed, so GetterziNumeriOperationCompleted goes with
        ''' GetterziNumeriCompleted. When adding or removing an operation, change the field and the
        ''' event together and keep their shared prefix identical. Handlers attached to these events
        ''' are referenced by this object, so a subscriber stays reachable until it removes its
        ''' handler or the proxy itself is released.
        ''' </summary>
        Private GetterziNumeriOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' A SendOrPostCallback wraps a Sub that takes one Object argument and returns nothing. Any
        ''' method stored in this field, or in any field below, must have that shape and must cast
        ''' the Object argument to the type it expects. A wrong cast fails only when the callback
        ''' runs, not at compile time.
        ''' </summary>
        Private GetAttivazioniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegates are immutable, so assigning this field replaces whatever it held. It never
        ''' collects several targets the way an event does. Holding more than one target in a single
        ''' field would take an explicit Delegate.Combine, which returns a new delegate rather than
        ''' changing the old one.
        ''' </summary>
        Private DeleteAttivazioneOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' A plain delegate field cannot be used with AddHandler or RaiseEvent, and being Private
        ''' it is invisible outside this class. Code outside can therefore react to an operation
        ''' only through a public event, never by reaching one of these fields.
        ''' </summary>
        Private AttivazioneSoftwareDisponibileOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' DisabilitaAttivazioneSWConChiaveHW and AbilitaAttivazioneSWConChiaveHW, on the next
        ''' field, differ only in their leading letters. A text replacement that adds or removes the
        ''' leading Dis on one would give both fields the same name and cause a duplicate
        ''' declaration error.
        ''' </summary>
        Private DisabilitaAttivazioneSWConChiaveHWOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AbilitaAttivazioneSWConChiaveHWOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EliminaChiaveHW is its own field. The HardKey and HardwareKey fields further down share
        ''' nothing with it in this class, so changing it leaves them untouched.
        ''' </summary>
        Private EliminaChiaveHWOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' InvioNewsLetterTest, InvioNewsLetterSingle and InvioNewsLetter further down are three
        ''' separate fields. Visual Basic ignores case, so a new member spelled
        ''' InvioNewsletterOperationCompleted, with a lower-case l, would clash with the existing
        ''' InvioNewsLetter field instead of adding a fourth one.
        ''' </summary>
        Private InvioNewsLetterTestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InvioNewsLetterSingleOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' A callback from this field may be passed to SynchronizationContext.Post on a context
        ''' bound to one thread, such as a Windows Forms UI context. It then runs on that thread
        ''' after the work already queued there, and a slow callback holds up everything queued
        ''' behind it.
        ''' </summary>
        Private ReadHtmlPageOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' DeleteFormNewsletterDaElenco, SetIscrizioneNewsletterCliente and IsClienteNewsletter
        ''' have no shared storage with IscrizioneNewsletter, RimozioneNewsletter,
        ''' IsIscrittoNewsletter or IscrittiNewsletter declared later. Similar words in their names
        ''' do not make them share a callback.
        ''' </summary>
        Private DeleteFormNewsletterDaElencoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetIscrizioneNewsletterClienteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsClienteNewsletterOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' ElencoDestinatariSms and AddSms each hold their own delegate. Two delegates built from
        ''' the same method and the same target compare equal with Equals. For that reason, equality
        ''' alone cannot tell which of two such fields a delegate was read from.
        ''' </summary>
        Private ElencoDestinatariSmsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddSmsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The Faq operations use four independent fields: AddFaq, UpdateFaq, DeleteFaq and GetFaq.
        ''' Renaming one of them means renaming its event and its event handler type as well, but
        ''' the other three stay as they are.
        ''' </summary>
        Private AddFaqOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateFaqOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteFaqOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetFaqOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' TicketGetElenco is a prefix of TicketGetElencoUtente and of
        ''' TicketGetElencoDettaglioUtente, the next two fields. A rename done by plain text
        ''' replacement would hit all three, so match whole identifiers only.
        ''' </summary>
        Private TicketGetElencoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TicketGetElencoUtenteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Its event, TicketGetElencoDettaglioUtenteCompleted, is the first event declared below.
        ''' Visual Basic gives each event declared this way a hidden backing field named after the
        ''' event with Event appended, here TicketGetElencoDettaglioUtenteCompletedEvent. No other
        ''' member in any part of this class may use that name.
        ''' </summary>
        Private TicketGetElencoDettaglioUtenteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with TicketNewCompleted. The base class's InvokeAsync takes a SendOrPostCallback
        ''' as its callback argument, so this is the field type such a call would pass. When the
        ''' call finishes, the callback receives an InvokeCompletedEventArgs that carries Results,
        ''' Error, Cancelled and UserState.
        ''' </summary>
        Private TicketNewOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' TicketAppendIssue and TicketAppendAnswer are separate operations with separate events. A
        ''' handler on TicketAppendIssueCompleted never runs for an answer completion, and a handler
        ''' on TicketAppendAnswerCompleted never runs for an issue completion.
        ''' </summary>
        Private TicketAppendIssueOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TicketAppendAnswerOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' TicketChangeState and TicketChangeVisibility pair with TicketChangeStateCompleted and
        ''' TicketChangeVisibilityCompleted. Each event is multicast, so its handlers run in the
        ''' order they were attached. If the first of three handlers throws, the second and third
        ''' are not called for that completion.
        ''' </summary>
        Private TicketChangeStateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TicketChangeVisibilityOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with TicketIsPubblicoCompleted. In Visual Basic, RaiseEvent on an event with no
        ''' handlers attached does nothing, so a completion that nobody subscribed to passes without
        ''' error.
        ''' </summary>
        Private TicketIsPubblicoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' TicketClose and TicketDelete pair with TicketCloseCompleted and TicketDeleteCompleted.
        ''' Subscribing to one of these events does not deliver completions of the other operation.
        ''' </summary>
        Private TicketCloseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TicketDeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with IsTicketGenerabileCompleted. Attaching the same handler twice with AddHandler
        ''' makes it run twice for each completion. A single RemoveHandler then removes only one of
        ''' the two attachments, so the handler keeps running once per completion until it is
        ''' removed a second time.
        ''' </summary>
        Private IsTicketGenerabileOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' IsTicketGenerabile and IsTicketGenerabile2 are separate members with separate events. A
        ''' handler added to one event is not called for the other.
        ''' </summary>
        Private IsTicketGenerabile2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with GetPrimoSoftwareAttivoClienteCompleted. AddHandler with AddressOf accepts any
        ''' method whose parameters can receive the delegate's arguments. A single method taking two
        ''' Object parameters can therefore be attached to several of these events at once, for
        ''' example to log every completion.
        ''' </summary>
        Private GetPrimoSoftwareAttivoClienteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' TicketMainUpdate, TicketDetailUpdate and TicketDetailDelete have events declared in the
        ''' same order below. The order of declarations has no effect at run time, so a new field or
        ''' event can be placed anywhere in the class.
        ''' </summary>
        Private TicketMainUpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TicketDetailUpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TicketDetailDeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' AddFeedback and SetFeedbackPrivato pair with AddFeedbackCompleted and
        ''' SetFeedbackPrivatoCompleted. A Public Event lets outside code only add and remove
        ''' handlers. Only code inside this class, in any of its parts, can raise the event.
        ''' </summary>
        Private AddFeedbackOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetFeedbackPrivatoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with GetDatiProgrammiCompleted. RaiseEvent works only in the class that declares
        ''' the event, so even a derived class cannot raise it directly. A subclass that must
        ''' trigger it has to call a member of this class that raises it.
        ''' </summary>
        Private GetDatiProgrammiOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with NotificaDatiAccountCompleted. The name of its handler type follows the same
        ''' pattern as the event, with EventHandler added: NotificaDatiAccountCompletedEventHandler.
        ''' </summary>
        Private NotificaDatiAccountOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetVersioneAutoupdate, IsSoftwareScaricabile and IsClienteAggiornamento sit together
        ''' here, and their events follow in the same order below. That makes it easy to check by
        ''' eye that each field in this stretch has an event.
        ''' </summary>
        Private GetVersioneAutoupdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsSoftwareScaricabileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsClienteAggiornamentoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetEmailsIta pairs with GetEmailsItaCompleted. The next field, GetRecapitiLingua, begins
        ''' with the text GetRecapiti, so a prefix search meant for the GetRecapiti and GetRecapiti2
        ''' fields further down will also match it.
        ''' </summary>
        Private GetEmailsItaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRecapitiLinguaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' SendContact and EmailContact, declared later, both contain the word Contact but pair
        ''' with different events, SendContactCompleted and EmailContactCompleted.
        ''' </summary>
        Private SendContactOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetElencoCollaboratori is a prefix of GetElencoCollaboratoriPerTipo, and
        ''' GetDatiCollaboratori is a prefix of GetDatiCollaboratoriValutazioni. Each of the four
        ''' has its own field and event, so renaming one safely needs whole-word matching.
        ''' </summary>
        Private GetElencoCollaboratoriOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetElencoCollaboratoriPerTipoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDatiCollaboratoriOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDatiCollaboratoriValutazioniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetOrdiniCollaboratori begins with the same text as the GetOrdini field near the end of
        ''' the list. They are distinct identifiers paired with distinct events,
        ''' GetOrdiniCollaboratoriCompleted and GetOrdiniCompleted.
        ''' </summary>
        Private GetOrdiniCollaboratoriOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The seven fields from AddOrdinePagatoCollab to DeleteOrdineRivCollab all end in Collab
        ''' before OperationCompleted. That suffix is part of each name and must appear in the event
        ''' too, as in AddOrdinePagatoCollabCompleted.
        ''' </summary>
        Private AddOrdinePagatoCollabOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ImportoMaturatoCollabOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AzzeraPagamentiCollabOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUltimoPagamentoCollabOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' AddOrdineRivCollab, QueryOrdineRivCollab and DeleteOrdineRivCollab are three operations
        ''' with three events. Subscribing to QueryOrdineRivCollabCompleted says nothing about
        ''' completions of the add or delete calls.
        ''' </summary>
        Private AddOrdineRivCollabOperationCompleted As System.Threading.SendOrPostCallback
        
        Private QueryOrdineRivCollabOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteOrdineRivCollabOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The seven fields from AddPartecipanteFormazione to UpdateFormazione each pair with a
        ''' same-prefix event below. AddPartecipanteFormazione and AddFormazione are different
        ''' strings, so a text search for AddFormazione does not find the participant field.
        ''' </summary>
        Private AddPartecipanteFormazioneOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeletePartecipanteFormazioneOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsIscrittoFormazioneOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' FormazionePostiRimanenti starts with its group word rather than with a verb, unlike its
        ''' neighbours. A search for fields by a verb prefix such as Get or Is will miss it.
        ''' </summary>
        Private FormazionePostiRimanentiOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetPartecipantiFormazione uses Partecipanti, while AddPartecipanteFormazione and
        ''' DeletePartecipanteFormazione use Partecipante. Its event keeps the same plural form,
        ''' GetPartecipantiFormazioneCompleted.
        ''' </summary>
        Private GetPartecipantiFormazioneOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddFormazioneOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateFormazioneOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' SetClienteOperatore, IsClienteOperatore, IsOrdineOperatore, GetOperatoreCliente and
        ''' GetLivelloOperatore are five separate fields. SetClienteOperatore and
        ''' GetOperatoreCliente put the same two words in opposite order. Nothing here links them as
        ''' a getter and setter; each has its own event.
        ''' </summary>
        Private SetClienteOperatoreOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetLanguageForNation sits among the Operatore fields only by position. It pairs with
        ''' GetLanguageForNationCompleted and shares no name part with its neighbours.
        ''' </summary>
        Private GetLanguageForNationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsClienteOperatoreOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsOrdineOperatoreOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetOperatoreClienteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLivelloOperatoreOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Visual Basic identifiers ignore case, so this name clashes with any member spelled
        ''' GetDatiCliente in any part of this partial class. Keep the spelling exactly as the event
        ''' GetDatiCLienteCompleted has it.
        ''' </summary>
        Private GetDatiCLienteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Register and UnRegister pair with RegisterCompleted and UnRegisterCompleted. The capital
        ''' R inside UnRegister makes no difference to the compiler, which ignores case. Keeping the
        ''' spelling as written keeps text searches and the event name in step.
        ''' </summary>
        Private RegisterOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with GetVersioneSoftwareAttivabileCompleted. It stands between Register and
        ''' UnRegister but shares no callback with them.
        ''' </summary>
        Private GetVersioneSoftwareAttivabileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UnRegisterOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' CreateRegistrationCode and CreateMultipleRegistrationCode are distinct operations. A
        ''' handler on CreateRegistrationCodeCompleted does not run when
        ''' CreateMultipleRegistrationCode completes, and the reverse also holds.
        ''' </summary>
        Private CreateRegistrationCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateMultipleRegistrationCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with GetIntestazioneLicenzaCompleted. It is one of several fields with Licenza or
        ''' Licenze in the name, and each of those keeps its own singular or plural spelling in its
        ''' event.
        ''' </summary>
        Private GetIntestazioneLicenzaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' SetHardKey and SetHardKey2, and CheckHardKey and CheckHardKey2, are each separate
        ''' operations with their own callback field and their own Completed event. Subscribing to
        ''' the unnumbered event does not cover the numbered one.
        ''' </summary>
        Private SetHardKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetHardKey2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckHardKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckHardKey2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' ResetHardKey has no numbered companion among these fields, unlike SetHardKey and
        ''' CheckHardKey. Its single event is ResetHardKeyCompleted.
        ''' </summary>
        Private ResetHardKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' UploadRUFile and UploadRuFile would be the same identifier to Visual Basic. Keep the
        ''' letters as written so that text searches agree with the event UploadRUFileCompleted.
        ''' </summary>
        Private UploadRUFileOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetInfoLicenze uses the plural Licenze, while GetIntestazioneLicenza above uses Licenza.
        ''' The event follows the field exactly: GetInfoLicenzeCompleted.
        ''' </summary>
        Private GetInfoLicenzeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetUtilizziImpropri and IsClienteSenzaAttivazioni pair with GetUtilizziImpropriCompleted
        ''' and IsClienteSenzaAttivazioniCompleted. Neither shares a callback with the activation
        ''' fields elsewhere in the list.
        ''' </summary>
        Private GetUtilizziImpropriOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsClienteSenzaAttivazioniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with LicenseExistsCompleted. Its name uses License, so a search for Licenza or
        ''' Licenze skips it.
        ''' </summary>
        Private LicenseExistsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' CreaContrattoLicenza and InviaContratto are separate operations. InviaContrattoCompleted
        ''' fires only for InviaContratto, not for the contract creation call before it.
        ''' </summary>
        Private CreaContrattoLicenzaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InviaContrattoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' SetSoftwareTempo, IsLicenzaTempo, GetScadenzaLicenzaTempo and DeleteLicenzaTempo end in
        ''' Tempo, and GetVersioneLicenza sits among them without that suffix. All five are
        ''' independent fields with independent events.
        ''' </summary>
        Private SetSoftwareTempoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsLicenzaTempoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVersioneLicenzaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetScadenzaLicenzaTempoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteLicenzaTempoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetElencoSoftwareCliente begins with GetElencoSoftware, the name of a separate field
        ''' further down. A rename of GetElencoSoftware needs whole-word matching so that this field
        ''' is not changed too.
        ''' </summary>
        Private GetElencoSoftwareClienteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' AddNews, UpdateNews and DeleteNews are declared here, and GetNews is declared much
        ''' later. Declaration order does not matter, and the four fields pair with four distinct
        ''' events.
        ''' </summary>
        Private AddNewsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateNewsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteNewsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' AddComunicato, UpdateComunicato and DeleteComunicato pair with AddComunicatoCompleted,
        ''' UpdateComunicatoCompleted and DeleteComunicatoCompleted. They have no link to the News
        ''' fields just above.
        ''' </summary>
        Private AddComunicatoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateComunicatoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteComunicatoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The underscore is part of the name, and the matching events keep it as well, from
        ''' Scheduled_HourlyCompleted through Scheduled_MonthlyCompleted.
        ''' </summary>
        Private Scheduled_HourlyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' An underscore inside an identifier is an ordinary character. Only an underscore at the
        ''' end of a line after a space continues the line, so names such as Scheduled_Daily are
        ''' unaffected.
        ''' </summary>
        Private Scheduled_DailyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Scheduled_WeeklyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Scheduled_MonthlyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with AddUsoSoftwareCompleted. It is separate from the software-listing fields
        ''' further down.
        ''' </summary>
        Private AddUsoSoftwareOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' AddProvince, AddComuni and AddNazioni are separate from GetProvince and GetComuni
        ''' declared later. Each pair of fields has its own events, and no field serves both
        ''' directions.
        ''' </summary>
        Private AddProvinceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddComuniOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddNazioniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with SendMailTipCompleted. It is separate from the Email fields near the end of
        ''' the class.
        ''' </summary>
        Private SendMailTipOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The 2 is part of the identifier GetLinguaCliente2, and its event is
        ''' GetLinguaCliente2Completed. A name may contain digits but may not begin with one.
        ''' </summary>
        Private GetLinguaCliente2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' RichiestaAssistenza and EmailAssistenza, declared later, pair with
        ''' RichiestaAssistenzaCompleted and EmailAssistenzaCompleted. A handler on one does not
        ''' cover the other.
        ''' </summary>
        Private RichiestaAssistenzaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with AddLogPublicCompleted.
        ''' </summary>
        Private AddLogPublicOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetNewsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with SetStatoAccountCompleted. It opens a run of account fields that continues
        ''' through InviaEmailCredenziali, each with its own event.
        ''' </summary>
        Private SetStatoAccountOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' IsAccountAttivo, IsAccountEsistente, IsUserIDEsistente and IsAccountValido are four
        ''' yes-or-no style names with four separate fields and events. Their completions must each
        ''' be handled on their own event.
        ''' </summary>
        Private IsAccountAttivoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsAccountEsistenteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsUserIDEsistenteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsAccountValidoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' InviaEmailAttivazioneAccount and InviaEmailConfermaAttivazioneAccount both contain
        ''' AttivazioneAccount. A search for that text finds both, while a search for
        ''' InviaEmailAttivazione finds only the first.
        ''' </summary>
        Private InviaEmailAttivazioneAccountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InviaEmailConfermaAttivazioneAccountOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with GetAccountCompleted. GetAccount is a prefix of GetAccountExternalPass,
        ''' declared near the end, so a rename must match whole words.
        ''' </summary>
        Private GetAccountOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' UpdateAccountInfo and UpdateAccountPassword are separate fields. Completion of one does
        ''' not raise the other's event.
        ''' </summary>
        Private UpdateAccountInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateAccountPasswordOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetUserIDFromAccount and GetUserIDExternal are separate from GetAccountExternalPass and
        ''' CreateAccountExternal declared later, although three of those four names contain
        ''' External.
        ''' </summary>
        Private GetUserIDFromAccountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUserIDExternalOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with InviaEmailCredenzialiCompleted. It is unrelated in storage to
        ''' GetCredenzialiCliente2, declared later.
        ''' </summary>
        Private InviaEmailCredenzialiOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' SetContatore uses the singular and ResetContatori the plural. Their events are
        ''' SetContatoreCompleted and ResetContatoriCompleted.
        ''' </summary>
        Private SetContatoreOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ResetContatoriOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' IscrizioneNewsletter and RimozioneNewsletter pair with IscrizioneNewsletterCompleted and
        ''' RimozioneNewsletterCompleted.
        ''' </summary>
        Private IscrizioneNewsletterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RimozioneNewsletterOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' IsIscrittoNewsletter and IscrittiNewsletter, the next field, differ only by the Is
        ''' prefix and one vowel. Check the event name, IsIscrittoNewsletterCompleted or
        ''' IscrittiNewsletterCompleted, before attaching a handler.
        ''' </summary>
        Private IsIscrittoNewsletterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IscrittiNewsletterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InvioNewsLetterOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetRiepilogoDatiRinnovi contains DatiRinnovi, the same text as in GetDatiRinnovi
        ''' declared later. A search for DatiRinnovi finds both fields.
        ''' </summary>
        Private GetRiepilogoDatiRinnoviOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' AddRinnovo and AddRinnovo2 are separate operations with AddRinnovoCompleted and
        ''' AddRinnovo2Completed. A handler on the unnumbered event does not receive completions of
        ''' the numbered one.
        ''' </summary>
        Private AddRinnovoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddRinnovo2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with GetOpzioniRinnoviCompleted.
        ''' </summary>
        Private GetOpzioniRinnoviOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' ModificaStatoRinnovo and GetStatoRinnovo, declared later, both contain StatoRinnovo.
        ''' They remain separate fields with separate events.
        ''' </summary>
        Private ModificaStatoRinnovoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetListaClientiLicenzeScadute starts with GetListaClienti, the name of another field
        ''' further down. Whole-word matching keeps a rename of either one from touching the other.
        ''' </summary>
        Private GetListaClientiLicenzeScaduteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with GetCostoClientiNonRinnovabiliCompleted.
        ''' </summary>
        Private GetCostoClientiNonRinnovabiliOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' AggiornaScadenzaSoftware and AggiornaTipoLicenzaSoftware share the Aggiorna prefix with
        ''' AggiornaOrdine further down, but each has its own event.
        ''' </summary>
        Private AggiornaScadenzaSoftwareOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AggiornaTipoLicenzaSoftwareOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetElencoSoftware is a prefix of GetElencoSoftwareCliente above. Its event is
        ''' GetElencoSoftwareCompleted.
        ''' </summary>
        Private GetElencoSoftwareOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with TrasferisciLicenzeOrdineCompleted.
        ''' </summary>
        Private TrasferisciLicenzeOrdineOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' UltimaVersioneSoftware and ImpostaUltimaVersione, declared later, share the words
        ''' UltimaVersione. They are separate fields with separate events.
        ''' </summary>
        Private UltimaVersioneSoftwareOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' UpdateSoftware is a prefix of UpdateSoftwareLang on the next line. A text replacement of
        ''' UpdateSoftware would also rename the Lang field and its event unless whole words are
        ''' matched.
        ''' </summary>
        Private UpdateSoftwareOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateSoftwareLangOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' UpdateListino is a prefix of UpdateListinoModuli and UpdateListinoPacchetti. All three
        ''' are separate fields, and AddListinoModuli is a fourth.
        ''' </summary>
        Private UpdateListinoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddListinoModuliOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateListinoModuliOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' CodiceModuloDisponibile and CodiceClienteDisponibile, declared later, share their start
        ''' and end but pair with different events.
        ''' </summary>
        Private CodiceModuloDisponibileOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' UpdateScontoSingoliListino and UpdateScontoPacchettiListino, two fields below, differ
        ''' only in the middle word. Their events are UpdateScontoSingoliListinoCompleted and
        ''' UpdateScontoPacchettiListinoCompleted.
        ''' </summary>
        Private UpdateScontoSingoliListinoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateListinoPacchettiOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateScontoPacchettiListinoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' DeleteArticolo is a prefix of DeleteArticoloOrdine and DeleteArticoloCarrello, both
        ''' declared later. All three are independent fields with independent events.
        ''' </summary>
        Private DeleteArticoloOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with CreaPacchettoSoftwareCompleted.
        ''' </summary>
        Private CreaPacchettoSoftwareOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' AddChangeLog, UpdateChangeLog and DeleteChangeLog are prefixes of AddChangeLogDetail,
        ''' UpdateChangeLogDetail and DeleteChangeLogDetail. That makes six separate fields, and
        ''' each rename needs whole-word matching.
        ''' </summary>
        Private AddChangeLogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateChangeLogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteChangeLogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddChangeLogDetailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateChangeLogDetailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteChangeLogDetailOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' SetKey, GetKey and GetKey3 pair with SetKeyCompleted, GetKeyCompleted and
        ''' GetKey3Completed. GetKey is a prefix of GetKey3.
        ''' </summary>
        Private SetKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetKey3OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with SendPassportCompleted.
        ''' </summary>
        Private SendPassportOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' CreaActivationSetup and RemoveAllSetupActivation put the words Activation and Setup in
        ''' opposite orders. A search for one word pair does not find the other.
        ''' </summary>
        Private CreaActivationSetupOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetActivationPath and GetRelativeActivationPath both contain ActivationPath, but neither
        ''' is a prefix of the other. Each has its own event.
        ''' </summary>
        Private GetActivationPathOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRelativeActivationPathOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with AssemblaGsSentryCompleted.
        ''' </summary>
        Private AssemblaGsSentryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RemoveAllSetupActivationOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' HasHardwareKey is a prefix of HasHardwareKeyType on the next line. Their events are
        ''' HasHardwareKeyCompleted and HasHardwareKeyTypeCompleted.
        ''' </summary>
        Private HasHardwareKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HasHardwareKeyTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetListaSoftwareHardKey and GetHardKeys, declared later, both contain HardKey, as do the
        ''' SetHardKey and CheckHardKey fields. Each is its own field.
        ''' </summary>
        Private GetListaSoftwareHardKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' ElencoModuliAcquistati is a prefix of ElencoModuliAcquistatiSoftware.
        ''' GetTabellaModuliAcquistati contains the same words after a different start, and all of
        ''' them pair with separate events.
        ''' </summary>
        Private ElencoSoftwareAcquistatiOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ElencoModuliAcquistatiOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTabellaModuliAcquistatiOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EliminaModulo and AggiungiModulo pair with EliminaModuloCompleted and
        ''' AggiungiModuloCompleted.
        ''' </summary>
        Private EliminaModuloOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AggiungiModuloOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' ElencoModuliAcquistabili and ElencoModuliAcquistati differ only after Acquist. Check the
        ''' exact ending before attaching to their events.
        ''' </summary>
        Private ElencoModuliAcquistabiliOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ElencoSoftwareEspandibiliOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ElencoModuliAcquistatiSoftwareOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' ContaLicenzeRilasciate and GetMaxCambiLicenze pair with ContaLicenzeRilasciateCompleted
        ''' and GetMaxCambiLicenzeCompleted.
        ''' </summary>
        Private ContaLicenzeRilasciateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetMaxCambiLicenzeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' BloccaPC and SbloccaPC are separate from BloccoCliente and SbloccaCliente further down.
        ''' BloccoCliente uses Blocco rather than Blocca, so a search for Blocca misses it.
        ''' </summary>
        Private BloccaPCOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SbloccaPCOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with ImpostaUltimaVersioneCompleted.
        ''' </summary>
        Private ImpostaUltimaVersioneOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' RichiestaAttivazione is contained at the end of TestRichiestaAttivazione, the next
        ''' field. A search for RichiestaAttivazione finds both, and each pairs with its own event.
        ''' </summary>
        Private RichiestaAttivazioneOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TestRichiestaAttivazioneOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetStatoAttivazione and GetHardKeys pair with GetStatoAttivazioneCompleted and
        ''' GetHardKeysCompleted.
        ''' </summary>
        Private GetStatoAttivazioneOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetHardKeysOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with DeleteOrdiniApertiClienteCompleted.
        ''' </summary>
        Private DeleteOrdiniApertiClienteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' UpdateOrdine, TrasformaPreventivo and IncrementoStatoOrdine are three separate fields
        ''' whose events follow in the same order below.
        ''' </summary>
        Private UpdateOrdineOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TrasformaPreventivoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IncrementoStatoOrdineOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetDettaglioOrdine is a prefix of GetDettaglioOrdineModuli, declared a few fields later.
        ''' A rename must match whole words.
        ''' </summary>
        Private GetDettaglioOrdineOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CountArticoliOrdineOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' ChiaviHWSingoleOrdinabili and ChiaviHWReteOrdinabili differ only in the middle word.
        ''' Their events are ChiaviHWSingoleOrdinabiliCompleted and ChiaviHWReteOrdinabiliCompleted.
        ''' </summary>
        Private ChiaviHWSingoleOrdinabiliOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ChiaviHWReteOrdinabiliOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' AddArticoloOrdine and AddArticoloOrdine2 are separate operations. Each one's completion
        ''' raises only its own event.
        ''' </summary>
        Private AddArticoloOrdineOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddArticoloOrdine2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' AddArticoloModulo is a prefix of AddArticoloModuloCarrello, declared later, so
        ''' whole-word matching is needed to rename it.
        ''' </summary>
        Private AddArticoloModuloOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDettaglioOrdineModuliOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' DeleteDettaglioOrdineModuli and DeleteDettaglioOrdineModulo differ only in the last
        ''' letter of the operation name. Their events are DeleteDettaglioOrdineModuliCompleted and
        ''' DeleteDettaglioOrdineModuloCompleted, and attaching to the wrong one leaves the intended
        ''' completion unseen.
        ''' </summary>
        Private DeleteDettaglioOrdineModuliOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteDettaglioOrdineModuloOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' IsArticoloOrdinabile and IsArticoloOrdinato, declared later, differ only in their
        ''' endings. They pair with different events.
        ''' </summary>
        Private IsArticoloOrdinabileOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' UpdateArticoloOrdine and UpdateArticoloOrdine2 each keep their own callback and event.
        ''' </summary>
        Private UpdateArticoloOrdineOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateArticoloOrdine2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with IsArticoloPresenteCompleted.
        ''' </summary>
        Private IsArticoloPresenteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The accented à is part of the identifier, so the file must stay in an encoding that
        ''' preserves it. If the character is lost or replaced, this field no longer matches the
        ''' event QuantitàOrdinataCompleted.
        ''' </summary>
        Private QuantitàOrdinataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with AggiornaOrdineCompleted. It is separate from UpdateOrdine above.
        ''' </summary>
        Private AggiornaOrdineOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with ImpostaScontoArticoliMultipliCompleted.
        ''' </summary>
        Private ImpostaScontoArticoliMultipliOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' DeleteArticoloOrdine and DeleteAllArticoliOrdine on the next line differ by All and by
        ''' singular versus plural. Their events are DeleteArticoloOrdineCompleted and
        ''' DeleteAllArticoliOrdineCompleted.
        ''' </summary>
        Private DeleteArticoloOrdineOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteAllArticoliOrdineOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' ImportoTotaleArticoliOrdine and GetTotaleOrdine, declared later, both contain Totale and
        ''' Ordine. They remain distinct fields with distinct events.
        ''' </summary>
        Private ImportoTotaleArticoliOrdineOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' SpedizioneRichiesta, GetRiepilogoOrdine and IndirizzoDefinito pair with
        ''' SpedizioneRichiestaCompleted, GetRiepilogoOrdineCompleted and
        ''' IndirizzoDefinitoCompleted.
        ''' </summary>
        Private SpedizioneRichiestaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRiepilogoOrdineOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IndirizzoDefinitoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' AddPreventivo and AddPreventivo2 are separate operations. The digit is part of the
        ''' second name and of its event, AddPreventivo2Completed.
        ''' </summary>
        Private AddPreventivoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddPreventivo2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' IsOrdineFatturato, AddFattura and AddNotaDiCredito pair with IsOrdineFatturatoCompleted,
        ''' AddFatturaCompleted and AddNotaDiCreditoCompleted.
        ''' </summary>
        Private IsOrdineFatturatoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddFatturaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddNotaDiCreditoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsArticoloOrdinatoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTotaleOrdineOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with GetModoPagamentoOrdineCompleted.
        ''' </summary>
        Private GetModoPagamentoOrdineOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' SellaServer2Server has a digit in the middle of the name, and its event keeps it:
        ''' SellaServer2ServerCompleted.
        ''' </summary>
        Private SellaServer2ServerOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' SellaRedirect is a prefix of SellaRedirectSRL on the next line. Their events are
        ''' SellaRedirectCompleted and SellaRedirectSRLCompleted.
        ''' </summary>
        Private SellaRedirectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SellaRedirectSRLOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with AddOtpCompleted.
        ''' </summary>
        Private AddOtpOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' AddPromo, UpdatePromo and DeletePromo pair with AddPromoCompleted, UpdatePromoCompleted
        ''' and DeletePromoCompleted.
        ''' </summary>
        Private AddPromoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdatePromoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeletePromoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetDettaglioCarrello and GetDettaglioModuliCarrello pair with separate events. Neither
        ''' shares a callback with GetDettaglioOrdine.
        ''' </summary>
        Private GetDettaglioCarrelloOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDettaglioModuliCarrelloOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' CreaCarrello and DeleteCarrello, declared later, pair with CreaCarrelloCompleted and
        ''' DeleteCarrelloCompleted.
        ''' </summary>
        Private CreaCarrelloOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' AddArticoloCarrello and AddArticoloModuloCarrello are separate fields, and each
        ''' completion raises only its own event.
        ''' </summary>
        Private AddArticoloCarrelloOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddArticoloModuloCarrelloOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' DeleteArticoloCarrello begins with DeleteArticolo, the name of another field above.
        ''' Whole-word matching keeps them apart.
        ''' </summary>
        Private DeleteArticoloCarrelloOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteCarrelloOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetDocumenti and GetDocumento on the next line differ only in the last letter.
        ''' GetDocumento is also a prefix of GetDocumentoID, so there are three separate fields with
        ''' three separate events.
        ''' </summary>
        Private GetDocumentiOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDocumentoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' AddDocumento, DeleteDocumento and UpdateDocumento pair with AddDocumentoCompleted,
        ''' DeleteDocumentoCompleted and UpdateDocumentoCompleted.
        ''' </summary>
        Private AddDocumentoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with GetElencoDocumentiCompleted.
        ''' </summary>
        Private GetElencoDocumentiOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteDocumentoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDocumentoIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with GetClienteFromDocumentoCompleted. It begins with GetCliente, the name of
        ''' another field further down.
        ''' </summary>
        Private GetClienteFromDocumentoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateDocumentoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetDurataTipoDocumento, GetPercorsoDocumenti and GetDocFilePath pair with
        ''' GetDurataTipoDocumentoCompleted, GetPercorsoDocumentiCompleted and
        ''' GetDocFilePathCompleted.
        ''' </summary>
        Private GetDurataTipoDocumentoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPercorsoDocumentiOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDocFilePathOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with InviaDocumentoCompleted. It is separate from the InviaEmail fields.
        ''' </summary>
        Private InviaDocumentoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' RiservaFattura, GetLimitiAnniFatture and GetFatture pair with separate events.
        ''' GetFatture is not a prefix of the other two names.
        ''' </summary>
        Private RiservaFatturaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLimitiAnniFattureOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetFattureOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetStatoRinnovo and DataScadenzaRinnovo pair with GetStatoRinnovoCompleted and
        ''' DataScadenzaRinnovoCompleted.
        ''' </summary>
        Private GetStatoRinnovoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DataScadenzaRinnovoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with GetDatiRinnoviCompleted.
        ''' </summary>
        Private GetDatiRinnoviOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with CheckConnectionCompleted.
        ''' </summary>
        Private CheckConnectionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The name is spelled Grauito, and its event IsOrdineGrauitoCompleted uses the same
        ''' letters. The AddOrdineGratuito events near the end of the class spell the word
        ''' differently, so a search for one spelling does not find the other.
        ''' </summary>
        Private IsOrdineGrauitoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Login and Logout pair with LoginCompleted and LogoutCompleted. The base class's
        ''' CancelAsync(userState) cancels a pending asynchronous call started with the same
        ''' userState, and that call then completes with Cancelled set to True.
        ''' </summary>
        Private LoginOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LogoutOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' IsOperatoreConnesso and SetStatoConnessione are separate fields. A handler on
        ''' SetStatoConnessioneCompleted does not run when IsOperatoreConnesso completes.
        ''' </summary>
        Private IsOperatoreConnessoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetStatoConnessioneOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' CheckMainPwd and GetDatiConnessioni pair with CheckMainPwdCompleted and
        ''' GetDatiConnessioniCompleted.
        ''' </summary>
        Private CheckMainPwdOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDatiConnessioniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' ReadDataSet and GetFullTable pair with ReadDataSetCompleted and GetFullTableCompleted.
        ''' The base SoapHttpClientProtocol does not promise that its instance members are thread
        ''' safe. Calls on one proxy object from several threads therefore need the caller's own
        ''' coordination.
        ''' </summary>
        Private ReadDataSetOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetFullTableOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' EmailUtenti, EmailContact, EmailNewsletter, EmailAssistenza and EmailRegistrazione are
        ''' five separate fields with five separate events.
        ''' </summary>
        Private EmailUtentiOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EmailContactOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EmailNewsletterOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EmailAssistenzaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EmailRegistrazioneOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' UpdateSetting pairs with UpdateSettingCompleted. It is separate from the field that
        ''' follows.
        ''' </summary>
        Private UpdateSettingOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateDormeToOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetRegioni, GetProvince and GetComuni pair with GetRegioniCompleted,
        ''' GetProvinceCompleted and GetComuniCompleted. They are separate from the Add fields for
        ''' the same kinds of data declared earlier.
        ''' </summary>
        Private GetRegioniOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProvinceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetComuniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' CercaComuni is a prefix of CercaComuniByCap on the next line. Whole-word matching is
        ''' needed to rename either one.
        ''' </summary>
        Private CercaComuniOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CercaComuniByCapOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetCap and IsZonaPostale pair with GetCapCompleted and IsZonaPostaleCompleted. GetCap is
        ''' also contained in no other field name apart from itself.
        ''' </summary>
        Private GetCapOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsZonaPostaleOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' BloccoCliente and SbloccaCliente use different verb forms, Blocco and Sblocca. A search
        ''' for one form does not find the other.
        ''' </summary>
        Private BloccoClienteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SbloccaClienteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The 2 is part of GetCredenzialiCliente2, and its event is
        ''' GetCredenzialiCliente2Completed.
        ''' </summary>
        Private GetCredenzialiCliente2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetCliente is a prefix of GetClienteFromDocumento and GetClienteFromOrdine. Each of the
        ''' three has its own field and event.
        ''' </summary>
        Private GetClienteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with CodiceClienteDisponibileCompleted.
        ''' </summary>
        Private CodiceClienteDisponibileOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' AddCliente is a prefix of AddClienteSenzaCodice on the next line. Their events are
        ''' AddClienteCompleted and AddClienteSenzaCodiceCompleted.
        ''' </summary>
        Private AddClienteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddClienteSenzaCodiceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateClienteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetListaClienti is a prefix of GetListaClientiOperatore and of
        ''' GetListaClientiLicenzeScadute. All three are separate fields with separate events.
        ''' </summary>
        Private GetListaClientiOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetListaClientiOperatoreOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' DeleteCliente and IsClienteEliminabile pair with DeleteClienteCompleted and
        ''' IsClienteEliminabileCompleted. Completing one does not raise the other's event.
        ''' </summary>
        Private DeleteClienteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IsClienteEliminabileOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' IsClienteItaliano, InviaEmailCliente and GetClientiCompleanno pair with
        ''' IsClienteItalianoCompleted, InviaEmailClienteCompleted and
        ''' GetClientiCompleannoCompleted.
        ''' </summary>
        Private IsClienteItalianoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InviaEmailClienteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetClientiCompleannoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' AddIndirizzo, UpdateIndirizzo and DeleteIndirizzo pair with AddIndirizzoCompleted,
        ''' UpdateIndirizzoCompleted and DeleteIndirizzoCompleted.
        ''' </summary>
        Private AddIndirizzoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetIndirizzi is a prefix of GetIndirizziSintetici on the next line. Each has its own
        ''' event.
        ''' </summary>
        Private GetIndirizziOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetIndirizziSinteticiOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateIndirizzoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteIndirizzoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with TipiIndirizzoDisponibiliCompleted.
        ''' </summary>
        Private TipiIndirizzoDisponibiliOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The accented à is part of this identifier too, and it must survive the file encoding to
        ''' keep this field paired with GetLocalitàCompletaCompleted.
        ''' </summary>
        Private GetLocalitàCompletaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetRecapiti is a prefix of GetRecapiti2 and of GetRecapitiLingua. All three are separate
        ''' fields.
        ''' </summary>
        Private GetRecapitiOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRecapiti2OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' UpdateRecapito, AddRecapito and DeleteRecapito pair with UpdateRecapitoCompleted,
        ''' AddRecapitoCompleted and DeleteRecapitoCompleted.
        ''' </summary>
        Private UpdateRecapitoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddRecapitoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetAccountExternalPass and CreateAccountExternal pair with
        ''' GetAccountExternalPassCompleted and CreateAccountExternalCompleted.
        ''' </summary>
        Private GetAccountExternalPassOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateAccountExternalOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteRecapitoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' HasRecapito, HasMobilePhone, HasEmail, HasFax and HasTelephone are five separate fields.
        ''' A handler on one of their events does not see completions of the others.
        ''' </summary>
        Private HasRecapitoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HasMobilePhoneOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HasEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HasFaxOperationCompleted As System.Threading.SendOrPostCallback
        
        Private HasTelephoneOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' CercaCliente is a prefix of CercaClienteOperatore on the next line. Their events are
        ''' CercaClienteCompleted and CercaClienteOperatoreCompleted.
        ''' </summary>
        Private CercaClienteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CercaClienteOperatoreOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetOrdine and GetOrdini, a few fields down, differ only in the last letter, and each is
        ''' a prefix of longer names. Whole-word matching is needed to rename either.
        ''' </summary>
        Private GetOrdineOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetClienteFromOrdine and GetStatoOrdine pair with GetClienteFromOrdineCompleted and
        ''' GetStatoOrdineCompleted.
        ''' </summary>
        Private GetClienteFromOrdineOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetStatoOrdineOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetOrdiniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with GetCodiceUltimoOrdineCompleted.
        ''' </summary>
        Private GetCodiceUltimoOrdineOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetListaOrdini is a prefix of GetListaOrdiniOperatori on the next line. Their events are
        ''' GetListaOrdiniCompleted and GetListaOrdiniOperatoriCompleted.
        ''' </summary>
        Private GetListaOrdiniOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The class carries DesignerCategory("code"), so Visual Studio opens it in the code editor
        ''' rather than a component designer. The attribute does not change behaviour at run time.
        ''' </summary>
        Private GetListaOrdiniOperatoriOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Event TicketGetElencoDettaglioUtenteCompleted As TicketGetElencoDettaglioUtenteCompletedEventHandler
        
        '''<remarks/>
        Public Event TicketNewCompleted As TicketNewCompletedEventHandler
        
        '''<remarks/>
        Public Event TicketAppendIssueCompleted As TicketAppendIssueCompletedEventHandler
        
        '''<remarks/>
        Public Event TicketAppendAnswerCompleted As TicketAppendAnswerCompletedEventHandler
        
        '''<remarks/>
        Public Event TicketChangeStateCompleted As TicketChangeStateCompletedEventHandler
        
        '''<remarks/>
        Public Event TicketChangeVisibilityCompleted As TicketChangeVisibilityCompletedEventHandler
        
        '''<remarks/>
        Public Event TicketIsPubblicoCompleted As TicketIsPubblicoCompletedEventHandler
        
        '''<remarks/>
        Public Event TicketCloseCompleted As TicketCloseCompletedEventHandler
        
        '''<remarks/>
        Public Event TicketDeleteCompleted As TicketDeleteCompletedEventHandler
        
        '''<remarks/>
        Public Event IsTicketGenerabileCompleted As IsTicketGenerabileCompletedEventHandler
        
        '''<remarks/>
        Public Event IsTicketGenerabile2Completed As IsTicketGenerabile2CompletedEventHandler
        
        '''<remarks/>
        Public Event GetPrimoSoftwareAttivoClienteCompleted As GetPrimoSoftwareAttivoClienteCompletedEventHandler
        
        '''<remarks/>
        Public Event TicketMainUpdateCompleted As TicketMainUpdateCompletedEventHandler
        
        '''<remarks/>
        Public Event TicketDetailUpdateCompleted As TicketDetailUpdateCompletedEventHandler
        
        '''<remarks/>
        Public Event TicketDetailDeleteCompleted As TicketDetailDeleteCompletedEventHandler
        
        '''<remarks/>
        Public Event AddFeedbackCompleted As AddFeedbackCompletedEventHandler
        
        '''<remarks/>
        Public Event SetFeedbackPrivatoCompleted As SetFeedbackPrivatoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDatiProgrammiCompleted As GetDatiProgrammiCompletedEventHandler
        
        '''<remarks/>
        Public Event NotificaDatiAccountCompleted As NotificaDatiAccountCompletedEventHandler
        
        '''<remarks/>
        Public Event GetVersioneAutoupdateCompleted As GetVersioneAutoupdateCompletedEventHandler
        
        '''<remarks/>
        Public Event IsSoftwareScaricabileCompleted As IsSoftwareScaricabileCompletedEventHandler
        
        '''<remarks/>
        Public Event IsClienteAggiornamentoCompleted As IsClienteAggiornamentoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetEmailsItaCompleted As GetEmailsItaCompletedEventHandler
        
        '''<remarks/>
        Public Event GetRecapitiLinguaCompleted As GetRecapitiLinguaCompletedEventHandler
        
        '''<remarks/>
        Public Event SendContactCompleted As SendContactCompletedEventHandler
        
        '''<remarks/>
        Public Event GetElencoCollaboratoriCompleted As GetElencoCollaboratoriCompletedEventHandler
        
        '''<remarks/>
        Public Event GetElencoCollaboratoriPerTipoCompleted As GetElencoCollaboratoriPerTipoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDatiCollaboratoriCompleted As GetDatiCollaboratoriCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDatiCollaboratoriValutazioniCompleted As GetDatiCollaboratoriValutazioniCompletedEventHandler
        
        '''<remarks/>
        Public Event GetOrdiniCollaboratoriCompleted As GetOrdiniCollaboratoriCompletedEventHandler
        
        '''<remarks/>
        Public Event AddOrdinePagatoCollabCompleted As AddOrdinePagatoCollabCompletedEventHandler
        
        '''<remarks/>
        Public Event ImportoMaturatoCollabCompleted As ImportoMaturatoCollabCompletedEventHandler
        
        '''<remarks/>
        Public Event AzzeraPagamentiCollabCompleted As AzzeraPagamentiCollabCompletedEventHandler
        
        '''<remarks/>
        Public Event GetUltimoPagamentoCollabCompleted As GetUltimoPagamentoCollabCompletedEventHandler
        
        '''<remarks/>
        Public Event AddOrdineRivCollabCompleted As AddOrdineRivCollabCompletedEventHandler
        
        '''<remarks/>
        Public Event QueryOrdineRivCollabCompleted As QueryOrdineRivCollabCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteOrdineRivCollabCompleted As DeleteOrdineRivCollabCompletedEventHandler
        
        '''<remarks/>
        Public Event AddPartecipanteFormazioneCompleted As AddPartecipanteFormazioneCompletedEventHandler
        
        '''<remarks/>
        Public Event DeletePartecipanteFormazioneCompleted As DeletePartecipanteFormazioneCompletedEventHandler
        
        '''<remarks/>
        Public Event IsIscrittoFormazioneCompleted As IsIscrittoFormazioneCompletedEventHandler
        
        '''<remarks/>
        Public Event FormazionePostiRimanentiCompleted As FormazionePostiRimanentiCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPartecipantiFormazioneCompleted As GetPartecipantiFormazioneCompletedEventHandler
        
        '''<remarks/>
        Public Event AddFormazioneCompleted As AddFormazioneCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateFormazioneCompleted As UpdateFormazioneCompletedEventHandler
        
        '''<remarks/>
        Public Event SetClienteOperatoreCompleted As SetClienteOperatoreCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLanguageForNationCompleted As GetLanguageForNationCompletedEventHandler
        
        '''<remarks/>
        Public Event IsClienteOperatoreCompleted As IsClienteOperatoreCompletedEventHandler
        
        '''<remarks/>
        Public Event IsOrdineOperatoreCompleted As IsOrdineOperatoreCompletedEventHandler
        
        '''<remarks/>
        Public Event GetOperatoreClienteCompleted As GetOperatoreClienteCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLivelloOperatoreCompleted As GetLivelloOperatoreCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDatiCLienteCompleted As GetDatiCLienteCompletedEventHandler
        
        '''<remarks/>
        Public Event RegisterCompleted As RegisterCompletedEventHandler
        
        '''<remarks/>
        Public Event GetVersioneSoftwareAttivabileCompleted As GetVersioneSoftwareAttivabileCompletedEventHandler
        
        '''<remarks/>
        Public Event UnRegisterCompleted As UnRegisterCompletedEventHandler
        
        '''<remarks/>
        Public Event CreateRegistrationCodeCompleted As CreateRegistrationCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event CreateMultipleRegistrationCodeCompleted As CreateMultipleRegistrationCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetIntestazioneLicenzaCompleted As GetIntestazioneLicenzaCompletedEventHandler
        
        '''<remarks/>
        Public Event SetHardKeyCompleted As SetHardKeyCompletedEventHandler
        
        '''<remarks/>
        Public Event SetHardKey2Completed As SetHardKey2CompletedEventHandler
        
        '''<remarks/>
        Public Event CheckHardKeyCompleted As CheckHardKeyCompletedEventHandler
        
        '''<remarks/>
        Public Event CheckHardKey2Completed As CheckHardKey2CompletedEventHandler
        
        '''<remarks/>
        Public Event ResetHardKeyCompleted As ResetHardKeyCompletedEventHandler
        
        '''<remarks/>
        Public Event UploadRUFileCompleted As UploadRUFileCompletedEventHandler
        
        '''<remarks/>
        Public Event GetInfoLicenzeCompleted As GetInfoLicenzeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetUtilizziImpropriCompleted As GetUtilizziImpropriCompletedEventHandler
        
        '''<remarks/>
        Public Event IsClienteSenzaAttivazioniCompleted As IsClienteSenzaAttivazioniCompletedEventHandler
        
        '''<remarks/>
        Public Event LicenseExistsCompleted As LicenseExistsCompletedEventHandler
        
        '''<remarks/>
        Public Event CreaContrattoLicenzaCompleted As CreaContrattoLicenzaCompletedEventHandler
        
        '''<remarks/>
        Public Event InviaContrattoCompleted As InviaContrattoCompletedEventHandler
        
        '''<remarks/>
        Public Event SetSoftwareTempoCompleted As SetSoftwareTempoCompletedEventHandler
        
        '''<remarks/>
        Public Event IsLicenzaTempoCompleted As IsLicenzaTempoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetVersioneLicenzaCompleted As GetVersioneLicenzaCompletedEventHandler
        
        '''<remarks/>
        Public Event GetScadenzaLicenzaTempoCompleted As GetScadenzaLicenzaTempoCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteLicenzaTempoCompleted As DeleteLicenzaTempoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetElencoSoftwareClienteCompleted As GetElencoSoftwareClienteCompletedEventHandler
        
        '''<remarks/>
        Public Event AddNewsCompleted As AddNewsCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateNewsCompleted As UpdateNewsCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteNewsCompleted As DeleteNewsCompletedEventHandler
        
        '''<remarks/>
        Public Event AddComunicatoCompleted As AddComunicatoCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateComunicatoCompleted As UpdateComunicatoCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteComunicatoCompleted As DeleteComunicatoCompletedEventHandler
        
        '''<remarks/>
        Public Event Scheduled_HourlyCompleted As Scheduled_HourlyCompletedEventHandler
        
        '''<remarks/>
        Public Event Scheduled_DailyCompleted As Scheduled_DailyCompletedEventHandler
        
        '''<remarks/>
        Public Event Scheduled_WeeklyCompleted As Scheduled_WeeklyCompletedEventHandler
        
        '''<remarks/>
        Public Event Scheduled_MonthlyCompleted As Scheduled_MonthlyCompletedEventHandler
        
        '''<remarks/>
        Public Event AddUsoSoftwareCompleted As AddUsoSoftwareCompletedEventHandler
        
        '''<remarks/>
        Public Event AddProvinceCompleted As AddProvinceCompletedEventHandler
        
        '''<remarks/>
        Public Event AddComuniCompleted As AddComuniCompletedEventHandler
        
        '''<remarks/>
        Public Event AddNazioniCompleted As AddNazioniCompletedEventHandler
        
        '''<remarks/>
        Public Event SendMailTipCompleted As SendMailTipCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLinguaCliente2Completed As GetLinguaCliente2CompletedEventHandler
        
        '''<remarks/>
        Public Event RichiestaAssistenzaCompleted As RichiestaAssistenzaCompletedEventHandler
        
        '''<remarks/>
        Public Event AddLogPublicCompleted As AddLogPublicCompletedEventHandler
        
        '''<remarks/>
        Public Event GetNewsCompleted As GetNewsCompletedEventHandler
        
        '''<remarks/>
        Public Event SetStatoAccountCompleted As SetStatoAccountCompletedEventHandler
        
        '''<remarks/>
        Public Event IsAccountAttivoCompleted As IsAccountAttivoCompletedEventHandler
        
        '''<remarks/>
        Public Event IsAccountEsistenteCompleted As IsAccountEsistenteCompletedEventHandler
        
        '''<remarks/>
        Public Event IsUserIDEsistenteCompleted As IsUserIDEsistenteCompletedEventHandler
        
        '''<remarks/>
        Public Event IsAccountValidoCompleted As IsAccountValidoCompletedEventHandler
        
        '''<remarks/>
        Public Event InviaEmailAttivazioneAccountCompleted As InviaEmailAttivazioneAccountCompletedEventHandler
        
        '''<remarks/>
        Public Event InviaEmailConfermaAttivazioneAccountCompleted As InviaEmailConfermaAttivazioneAccountCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAccountCompleted As GetAccountCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateAccountInfoCompleted As UpdateAccountInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateAccountPasswordCompleted As UpdateAccountPasswordCompletedEventHandler
        
        '''<remarks/>
        Public Event GetUserIDFromAccountCompleted As GetUserIDFromAccountCompletedEventHandler
        
        '''<remarks/>
        Public Event GetUserIDExternalCompleted As GetUserIDExternalCompletedEventHandler
        
        '''<remarks/>
        Public Event InviaEmailCredenzialiCompleted As InviaEmailCredenzialiCompletedEventHandler
        
        '''<remarks/>
        Public Event SetContatoreCompleted As SetContatoreCompletedEventHandler
        
        '''<remarks/>
        Public Event ResetContatoriCompleted As ResetContatoriCompletedEventHandler
        
        '''<remarks/>
        Public Event IscrizioneNewsletterCompleted As IscrizioneNewsletterCompletedEventHandler
        
        '''<remarks/>
        Public Event RimozioneNewsletterCompleted As RimozioneNewsletterCompletedEventHandler
        
        '''<remarks/>
        Public Event IsIscrittoNewsletterCompleted As IsIscrittoNewsletterCompletedEventHandler
        
        '''<remarks/>
        Public Event IscrittiNewsletterCompleted As IscrittiNewsletterCompletedEventHandler
        
        '''<remarks/>
        Public Event InvioNewsLetterCompleted As InvioNewsLetterCompletedEventHandler
        
        '''<remarks/>
        Public Event GetRiepilogoDatiRinnoviCompleted As GetRiepilogoDatiRinnoviCompletedEventHandler
        
        '''<remarks/>
        Public Event AddRinnovoCompleted As AddRinnovoCompletedEventHandler
        
        '''<remarks/>
        Public Event AddRinnovo2Completed As AddRinnovo2CompletedEventHandler
        
        '''<remarks/>
        Public Event GetOpzioniRinnoviCompleted As GetOpzioniRinnoviCompletedEventHandler
        
        '''<remarks/>
        Public Event ModificaStatoRinnovoCompleted As ModificaStatoRinnovoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetListaClientiLicenzeScaduteCompleted As GetListaClientiLicenzeScaduteCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCostoClientiNonRinnovabiliCompleted As GetCostoClientiNonRinnovabiliCompletedEventHandler
        
        '''<remarks/>
        Public Event AggiornaScadenzaSoftwareCompleted As AggiornaScadenzaSoftwareCompletedEventHandler
        
        '''<remarks/>
        Public Event AggiornaTipoLicenzaSoftwareCompleted As AggiornaTipoLicenzaSoftwareCompletedEventHandler
        
        '''<remarks/>
        Public Event GetElencoSoftwareCompleted As GetElencoSoftwareCompletedEventHandler
        
        '''<remarks/>
        Public Event TrasferisciLicenzeOrdineCompleted As TrasferisciLicenzeOrdineCompletedEventHandler
        
        '''<remarks/>
        Public Event UltimaVersioneSoftwareCompleted As UltimaVersioneSoftwareCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateSoftwareCompleted As UpdateSoftwareCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateSoftwareLangCompleted As UpdateSoftwareLangCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateListinoCompleted As UpdateListinoCompletedEventHandler
        
        '''<remarks/>
        Public Event AddListinoModuliCompleted As AddListinoModuliCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateListinoModuliCompleted As UpdateListinoModuliCompletedEventHandler
        
        '''<remarks/>
        Public Event CodiceModuloDisponibileCompleted As CodiceModuloDisponibileCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateScontoSingoliListinoCompleted As UpdateScontoSingoliListinoCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateListinoPacchettiCompleted As UpdateListinoPacchettiCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateScontoPacchettiListinoCompleted As UpdateScontoPacchettiListinoCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteArticoloCompleted As DeleteArticoloCompletedEventHandler
        
        '''<remarks/>
        Public Event CreaPacchettoSoftwareCompleted As CreaPacchettoSoftwareCompletedEventHandler
        
        '''<remarks/>
        Public Event AddChangeLogCompleted As AddChangeLogCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateChangeLogCompleted As UpdateChangeLogCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteChangeLogCompleted As DeleteChangeLogCompletedEventHandler
        
        '''<remarks/>
        Public Event AddChangeLogDetailCompleted As AddChangeLogDetailCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateChangeLogDetailCompleted As UpdateChangeLogDetailCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteChangeLogDetailCompleted As DeleteChangeLogDetailCompletedEventHandler
        
        '''<remarks/>
        Public Event SetKeyCompleted As SetKeyCompletedEventHandler
        
        '''<remarks/>
        Public Event GetKeyCompleted As GetKeyCompletedEventHandler
        
        '''<remarks/>
        Public Event GetKey3Completed As GetKey3CompletedEventHandler
        
        '''<remarks/>
        Public Event SendPassportCompleted As SendPassportCompletedEventHandler
        
        '''<remarks/>
        Public Event CreaActivationSetupCompleted As CreaActivationSetupCompletedEventHandler
        
        '''<remarks/>
        Public Event GetActivationPathCompleted As GetActivationPathCompletedEventHandler
        
        '''<remarks/>
        Public Event GetRelativeActivationPathCompleted As GetRelativeActivationPathCompletedEventHandler
        
        '''<remarks/>
        Public Event AssemblaGsSentryCompleted As AssemblaGsSentryCompletedEventHandler
        
        '''<remarks/>
        Public Event RemoveAllSetupActivationCompleted As RemoveAllSetupActivationCompletedEventHandler
        
        '''<remarks/>
        Public Event HasHardwareKeyCompleted As HasHardwareKeyCompletedEventHandler
        
        '''<remarks/>
        Public Event HasHardwareKeyTypeCompleted As HasHardwareKeyTypeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetListaSoftwareHardKeyCompleted As GetListaSoftwareHardKeyCompletedEventHandler
        
        '''<remarks/>
        Public Event ElencoSoftwareAcquistatiCompleted As ElencoSoftwareAcquistatiCompletedEventHandler
        
        '''<remarks/>
        Public Event ElencoModuliAcquistatiCompleted As ElencoModuliAcquistatiCompletedEventHandler
        
        '''<remarks/>
        Public Event GetTabellaModuliAcquistatiCompleted As GetTabellaModuliAcquistatiCompletedEventHandler
        
        '''<remarks/>
        Public Event EliminaModuloCompleted As EliminaModuloCompletedEventHandler
        
        '''<remarks/>
        Public Event AggiungiModuloCompleted As AggiungiModuloCompletedEventHandler
        
        '''<remarks/>
        Public Event ElencoModuliAcquistabiliCompleted As ElencoModuliAcquistabiliCompletedEventHandler
        
        '''<remarks/>
        Public Event ElencoSoftwareEspandibiliCompleted As ElencoSoftwareEspandibiliCompletedEventHandler
        
        '''<remarks/>
        Public Event ElencoModuliAcquistatiSoftwareCompleted As ElencoModuliAcquistatiSoftwareCompletedEventHandler
        
        '''<remarks/>
        Public Event ContaLicenzeRilasciateCompleted As ContaLicenzeRilasciateCompletedEventHandler
        
        '''<remarks/>
        Public Event GetMaxCambiLicenzeCompleted As GetMaxCambiLicenzeCompletedEventHandler
        
        '''<remarks/>
        Public Event BloccaPCCompleted As BloccaPCCompletedEventHandler
        
        '''<remarks/>
        Public Event SbloccaPCCompleted As SbloccaPCCompletedEventHandler
        
        '''<remarks/>
        Public Event ImpostaUltimaVersioneCompleted As ImpostaUltimaVersioneCompletedEventHandler
        
        '''<remarks/>
        Public Event RichiestaAttivazioneCompleted As RichiestaAttivazioneCompletedEventHandler
        
        '''<remarks/>
        Public Event TestRichiestaAttivazioneCompleted As TestRichiestaAttivazioneCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStatoAttivazioneCompleted As GetStatoAttivazioneCompletedEventHandler
        
        '''<remarks/>
        Public Event GetHardKeysCompleted As GetHardKeysCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteOrdiniApertiClienteCompleted As DeleteOrdiniApertiClienteCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateOrdineCompleted As UpdateOrdineCompletedEventHandler
        
        '''<remarks/>
        Public Event TrasformaPreventivoCompleted As TrasformaPreventivoCompletedEventHandler
        
        '''<remarks/>
        Public Event IncrementoStatoOrdineCompleted As IncrementoStatoOrdineCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDettaglioOrdineCompleted As GetDettaglioOrdineCompletedEventHandler
        
        '''<remarks/>
        Public Event CountArticoliOrdineCompleted As CountArticoliOrdineCompletedEventHandler
        
        '''<remarks/>
        Public Event ChiaviHWSingoleOrdinabiliCompleted As ChiaviHWSingoleOrdinabiliCompletedEventHandler
        
        '''<remarks/>
        Public Event ChiaviHWReteOrdinabiliCompleted As ChiaviHWReteOrdinabiliCompletedEventHandler
        
        '''<remarks/>
        Public Event AddArticoloOrdineCompleted As AddArticoloOrdineCompletedEventHandler
        
        '''<remarks/>
        Public Event AddArticoloOrdine2Completed As AddArticoloOrdine2CompletedEventHandler
        
        '''<remarks/>
        Public Event AddArticoloModuloCompleted As AddArticoloModuloCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDettaglioOrdineModuliCompleted As GetDettaglioOrdineModuliCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteDettaglioOrdineModuliCompleted As DeleteDettaglioOrdineModuliCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteDettaglioOrdineModuloCompleted As DeleteDettaglioOrdineModuloCompletedEventHandler
        
        '''<remarks/>
        Public Event IsArticoloOrdinabileCompleted As IsArticoloOrdinabileCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateArticoloOrdineCompleted As UpdateArticoloOrdineCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateArticoloOrdine2Completed As UpdateArticoloOrdine2CompletedEventHandler
        
        '''<remarks/>
        Public Event IsArticoloPresenteCompleted As IsArticoloPresenteCompletedEventHandler
        
        '''<remarks/>
        Public Event QuantitàOrdinataCompleted As QuantitàOrdinataCompletedEventHandler
        
        '''<remarks/>
        Public Event AggiornaOrdineCompleted As AggiornaOrdineCompletedEventHandler
        
        '''<remarks/>
        Public Event ImpostaScontoArticoliMultipliCompleted As ImpostaScontoArticoliMultipliCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteArticoloOrdineCompleted As DeleteArticoloOrdineCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteAllArticoliOrdineCompleted As DeleteAllArticoliOrdineCompletedEventHandler
        
        '''<remarks/>
        Public Event ImportoTotaleArticoliOrdineCompleted As ImportoTotaleArticoliOrdineCompletedEventHandler
        
        '''<remarks/>
        Public Event SpedizioneRichiestaCompleted As SpedizioneRichiestaCompletedEventHandler
        
        '''<remarks/>
        Public Event GetRiepilogoOrdineCompleted As GetRiepilogoOrdineCompletedEventHandler
        
        '''<remarks/>
        Public Event IndirizzoDefinitoCompleted As IndirizzoDefinitoCompletedEventHandler
        
        '''<remarks/>
        Public Event AddPreventivoCompleted As AddPreventivoCompletedEventHandler
        
        '''<remarks/>
        Public Event AddPreventivo2Completed As AddPreventivo2CompletedEventHandler
        
        '''<remarks/>
        Public Event IsOrdineFatturatoCompleted As IsOrdineFatturatoCompletedEventHandler
        
        '''<remarks/>
        Public Event AddFatturaCompleted As AddFatturaCompletedEventHandler
        
        '''<remarks/>
        Public Event AddNotaDiCreditoCompleted As AddNotaDiCreditoCompletedEventHandler
        
        '''<remarks/>
        Public Event IsArticoloOrdinatoCompleted As IsArticoloOrdinatoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetTotaleOrdineCompleted As GetTotaleOrdineCompletedEventHandler
        
        '''<remarks/>
        Public Event GetModoPagamentoOrdineCompleted As GetModoPagamentoOrdineCompletedEventHandler
        
        '''<remarks/>
        Public Event SellaServer2ServerCompleted As SellaServer2ServerCompletedEventHandler
        
        '''<remarks/>
        Public Event SellaRedirectCompleted As SellaRedirectCompletedEventHandler
        
        '''<remarks/>
        Public Event SellaRedirectSRLCompleted As SellaRedirectSRLCompletedEventHandler
        
        '''<remarks/>
        Public Event AddOtpCompleted As AddOtpCompletedEventHandler
        
        '''<remarks/>
        Public Event AddPromoCompleted As AddPromoCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdatePromoCompleted As UpdatePromoCompletedEventHandler
        
        '''<remarks/>
        Public Event DeletePromoCompleted As DeletePromoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDettaglioCarrelloCompleted As GetDettaglioCarrelloCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDettaglioModuliCarrelloCompleted As GetDettaglioModuliCarrelloCompletedEventHandler
        
        '''<remarks/>
        Public Event CreaCarrelloCompleted As CreaCarrelloCompletedEventHandler
        
        '''<remarks/>
        Public Event AddArticoloCarrelloCompleted As AddArticoloCarrelloCompletedEventHandler
        
        '''<remarks/>
        Public Event AddArticoloModuloCarrelloCompleted As AddArticoloModuloCarrelloCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteArticoloCarrelloCompleted As DeleteArticoloCarrelloCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteCarrelloCompleted As DeleteCarrelloCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDocumentiCompleted As GetDocumentiCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDocumentoCompleted As GetDocumentoCompletedEventHandler
        
        '''<remarks/>
        Public Event AddDocumentoCompleted As AddDocumentoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetElencoDocumentiCompleted As GetElencoDocumentiCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteDocumentoCompleted As DeleteDocumentoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDocumentoIDCompleted As GetDocumentoIDCompletedEventHandler
        
        '''<remarks/>
        Public Event GetClienteFromDocumentoCompleted As GetClienteFromDocumentoCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateDocumentoCompleted As UpdateDocumentoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDurataTipoDocumentoCompleted As GetDurataTipoDocumentoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPercorsoDocumentiCompleted As GetPercorsoDocumentiCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDocFilePathCompleted As GetDocFilePathCompletedEventHandler
        
        '''<remarks/>
        Public Event InviaDocumentoCompleted As InviaDocumentoCompletedEventHandler
        
        '''<remarks/>
        Public Event RiservaFatturaCompleted As RiservaFatturaCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLimitiAnniFattureCompleted As GetLimitiAnniFattureCompletedEventHandler
        
        '''<remarks/>
        Public Event GetFattureCompleted As GetFattureCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStatoRinnovoCompleted As GetStatoRinnovoCompletedEventHandler
        
        '''<remarks/>
        Public Event DataScadenzaRinnovoCompleted As DataScadenzaRinnovoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDatiRinnoviCompleted As GetDatiRinnoviCompletedEventHandler
        
        '''<remarks/>
        Public Event CheckConnectionCompleted As CheckConnectionCompletedEventHandler
        
        '''<remarks/>
        Public Event IsOrdineGrauitoCompleted As IsOrdineGrauitoCompletedEventHandler
        
        '''<remarks/>
        Public Event LoginCompleted As LoginCompletedEventHandler
        
        '''<remarks/>
        Public Event LogoutCompleted As LogoutCompletedEventHandler
        
        '''<remarks/>
        Public Event IsOperatoreConnessoCompleted As IsOperatoreConnessoCompletedEventHandler
        
        '''<remarks/>
        Public Event SetStatoConnessioneCompleted As SetStatoConnessioneCompletedEventHandler
        
        '''<remarks/>
        Public Event CheckMainPwdCompleted As CheckMainPwdCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDatiConnessioniCompleted As GetDatiConnessioniCompletedEventHandler
        
        '''<remarks/>
        Public Event ReadDataSetCompleted As ReadDataSetCompletedEventHandler
        
        '''<remarks/>
        Public Event GetFullTableCompleted As GetFullTableCompletedEventHandler
        
        '''<remarks/>
        Public Event EmailUtentiCompleted As EmailUtentiCompletedEventHandler
        
        '''<remarks/>
        Public Event EmailContactCompleted As EmailContactCompletedEventHandler
        
        '''<remarks/>
        Public Event EmailNewsletterCompleted As EmailNewsletterCompletedEventHandler
        
        '''<remarks/>
        Public Event EmailAssistenzaCompleted As EmailAssistenzaCompletedEventHandler
        
        '''<remarks/>
        Public Event EmailRegistrazioneCompleted As EmailRegistrazioneCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateSettingCompleted As UpdateSettingCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateDormeToCompleted As UpdateDormeToCompletedEventHandler
        
        '''<remarks/>
        Public Event GetRegioniCompleted As GetRegioniCompletedEventHandler
        
        '''<remarks/>
        Public Event GetProvinceCompleted As GetProvinceCompletedEventHandler
        
        '''<remarks/>
        Public Event GetComuniCompleted As GetComuniCompletedEventHandler
        
        '''<remarks/>
        Public Event CercaComuniCompleted As CercaComuniCompletedEventHandler
        
        '''<remarks/>
        Public Event CercaComuniByCapCompleted As CercaComuniByCapCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCapCompleted As GetCapCompletedEventHandler
        
        '''<remarks/>
        Public Event IsZonaPostaleCompleted As IsZonaPostaleCompletedEventHandler
        
        '''<remarks/>
        Public Event BloccoClienteCompleted As BloccoClienteCompletedEventHandler
        
        '''<remarks/>
        Public Event SbloccaClienteCompleted As SbloccaClienteCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCredenzialiCliente2Completed As GetCredenzialiCliente2CompletedEventHandler
        
        '''<remarks/>
        Public Event GetClienteCompleted As GetClienteCompletedEventHandler
        
        '''<remarks/>
        Public Event CodiceClienteDisponibileCompleted As CodiceClienteDisponibileCompletedEventHandler
        
        '''<remarks/>
        Public Event AddClienteCompleted As AddClienteCompletedEventHandler
        
        '''<remarks/>
        Public Event AddClienteSenzaCodiceCompleted As AddClienteSenzaCodiceCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateClienteCompleted As UpdateClienteCompletedEventHandler
        
        '''<remarks/>
        Public Event GetListaClientiCompleted As GetListaClientiCompletedEventHandler
        
        '''<remarks/>
        Public Event GetListaClientiOperatoreCompleted As GetListaClientiOperatoreCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteClienteCompleted As DeleteClienteCompletedEventHandler
        
        '''<remarks/>
        Public Event IsClienteEliminabileCompleted As IsClienteEliminabileCompletedEventHandler
        
        '''<remarks/>
        Public Event IsClienteItalianoCompleted As IsClienteItalianoCompletedEventHandler
        
        '''<remarks/>
        Public Event InviaEmailClienteCompleted As InviaEmailClienteCompletedEventHandler
        
        '''<remarks/>
        Public Event GetClientiCompleannoCompleted As GetClientiCompleannoCompletedEventHandler
        
        '''<remarks/>
        Public Event AddIndirizzoCompleted As AddIndirizzoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetIndirizziCompleted As GetIndirizziCompletedEventHandler
        
        '''<remarks/>
        Public Event GetIndirizziSinteticiCompleted As GetIndirizziSinteticiCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateIndirizzoCompleted As UpdateIndirizzoCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteIndirizzoCompleted As DeleteIndirizzoCompletedEventHandler
        
        '''<remarks/>
        Public Event TipiIndirizzoDisponibiliCompleted As TipiIndirizzoDisponibiliCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLocalitàCompletaCompleted As GetLocalitàCompletaCompletedEventHandler
        
        '''<remarks/>
        Public Event GetRecapitiCompleted As GetRecapitiCompletedEventHandler
        
        '''<remarks/>
        Public Event GetRecapiti2Completed As GetRecapiti2CompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateRecapitoCompleted As UpdateRecapitoCompletedEventHandler
        
        '''<remarks/>
        Public Event AddRecapitoCompleted As AddRecapitoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAccountExternalPassCompleted As GetAccountExternalPassCompletedEventHandler
        
        '''<remarks/>
        Public Event CreateAccountExternalCompleted As CreateAccountExternalCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteRecapitoCompleted As DeleteRecapitoCompletedEventHandler
        
        '''<remarks/>
        Public Event HasRecapitoCompleted As HasRecapitoCompletedEventHandler
        
        '''<remarks/>
        Public Event HasMobilePhoneCompleted As HasMobilePhoneCompletedEventHandler
        
        '''<remarks/>
        Public Event HasEmailCompleted As HasEmailCompletedEventHandler
        
        '''<remarks/>
        Public Event HasFaxCompleted As HasFaxCompletedEventHandler
        
        '''<remarks/>
        Public Event HasTelephoneCompleted As HasTelephoneCompletedEventHandler
        
        '''<remarks/>
        Public Event CercaClienteCompleted As CercaClienteCompletedEventHandler
        
        '''<remarks/>
        Public Event CercaClienteOperatoreCompleted As CercaClienteOperatoreCompletedEventHandler
        
        '''<remarks/>
        Public Event GetOrdineCompleted As GetOrdineCompletedEventHandler
        
        '''<remarks/>
        Public Event GetClienteFromOrdineCompleted As GetClienteFromOrdineCompletedEventHandler
        
        '''<remarks/>
        Public Event GetStatoOrdineCompleted As GetStatoOrdineCompletedEventHandler
        
        '''<remarks/>
        Public Event GetOrdiniCompleted As GetOrdiniCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCodiceUltimoOrdineCompleted As GetCodiceUltimoOrdineCompletedEventHandler
        
        '''<remarks/>
        Public Event GetListaOrdiniCompleted As GetListaOrdiniCompletedEventHandler
        
        '''<remarks/>
        Public Event GetListaOrdiniOperatoriCompleted As GetListaOrdiniOperatoriCompletedEventHandler
        
        '''<remarks/>
        Public Event IsOrdineRinnovoCompleted As IsOrdineRinnovoCompletedEventHandler
        
        '''<remarks/>
        Public Event AddOrdineCompleted As AddOrdineCompletedEventHandler
        
        '''<remarks/>
        Public Event AddOrdineModuliCompleted As AddOrdineModuliCompletedEventHandler
        
        '''<remarks/>
        Public Event IsOrdineModuliCompleted As IsOrdineModuliCompletedEventHandler
        
        '''<remarks/>
        Public Event AddOrdineGratuitoCompleted As AddOrdineGratuitoCompletedEventHandler
        
        '''<remarks/>
        Public Event AddOrdineGratuito2Completed As AddOrdineGratuito2CompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteOrdineCompleted As DeleteOrdineCompletedEventHandler
        
    End Class
    
End Namespace
