' Wraps a SOAP web service client and keeps its credential setting in step with its endpoint
' address. The constructor reads the address from application settings and turns on default
' credentials only when that address is a local file-system service. The shadowed Url and
' UseDefaultCredentials properties share a flag that records whether the credential choice came
' from the caller. Moving from a local address to a remote one drops default credentials unless
' the caller set them. The class also declares completion events for the service's asynchronous
' operations.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace info.dormeto.www
    
    Partial Public Class DormeToService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' True once the credential choice counts as deliberate; while it is false, the Url setter
        ''' may switch default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.EasyMASW_info_dormeto_www_DormeToService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must follow the previous line, because assigning UseDefaultCredentials
                ' through the shadowed setter marks the choice as explicit, and this line clears
                ' that mark so the choice still counts as automatic.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' With a remote starting address the flag is set, so a later change of Url never
                ' clears credentials on its own.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Only a change from a local address to a remote one, with an automatic credential
                ' choice, turns credentials off; local to local, or remote to local, leaves them
                ' unchanged.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any caller assignment pins the choice, so later Url changes keep it.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event GetterziNumeriCompleted As GetterziNumeriCompletedEventHandler
        
        Public Event GetAttivazioniCompleted As GetAttivazioniCompletedEventHandler
        
        Public Event DeleteAttivazioneCompleted As DeleteAttivazioneCompletedEventHandler
        
        Public Event AttivazioneSoftwareDisponibileCompleted As AttivazioneSoftwareDisponibileCompletedEventHandler
        
        Public Event DisabilitaAttivazioneSWConChiaveHWCompleted As DisabilitaAttivazioneSWConChiaveHWCompletedEventHandler
        
        Public Event AbilitaAttivazioneSWConChiaveHWCompleted As AbilitaAttivazioneSWConChiaveHWCompletedEventHandler
        
        Public Event EliminaChiaveHWCompleted As EliminaChiaveHWCompletedEventHandler
        
        Public Event InvioNewsLetterTestCompleted As InvioNewsLetterTestCompletedEventHandler
        
        Public Event InvioNewsLetterSingleCompleted As InvioNewsLetterSingleCompletedEventHandler
        
        Public Event ReadHtmlPageCompleted As ReadHtmlPageCompletedEventHandler
        
        Public Event DeleteFormNewsletterDaElencoCompleted As DeleteFormNewsletterDaElencoCompletedEventHandler
        
        Public Event SetIscrizioneNewsletterClienteCompleted As SetIscrizioneNewsletterClienteCompletedEventHandler
        
        Public Event IsClienteNewsletterCompleted As IsClienteNewsletterCompletedEventHandler
        
        Public Event ElencoDestinatariSmsCompleted As ElencoDestinatariSmsCompletedEventHandler
        
        Public Event AddSmsCompleted As AddSmsCompletedEventHandler
        
        Public Event AddFaqCompleted As AddFaqCompletedEventHandler
        
        Public Event UpdateFaqCompleted As UpdateFaqCompletedEventHandler
        
        Public Event DeleteFaqCompleted As DeleteFaqCompletedEventHandler
        
        Public Event GetFaqCompleted As GetFaqCompletedEventHandler
        
        Public Event TicketGetElencoCompleted As TicketGetElencoCompletedEventHandler
        
        Public Event TicketGetElencoUtenteCompleted As TicketGetElencoUtenteCompletedEventHandler
        
    End Class
    
End Namespace
