Option Strict On
Option Explicit On

Namespace My

    ''' <summary>
    ''' Addresses of the servers and sites the program reaches. The servers default to this
    ''' machine.
    ''' </summary>
    Partial Public NotInheritable Class MySettings

        ''' <summary>
        ''' Base address of the update server (Dormeto.Updater asks it for the manifests).
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://localhost/updates")>
        Public ReadOnly Property ServerAggiornamenti() As String
            Get
                Return CType(Me("ServerAggiornamenti"), String)
            End Get
        End Property

        ''' <summary>
        ''' SMTP server that sends the program's e-mail.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("localhost")>
        Public ReadOnly Property ServerSmtp() As String
            Get
                Return CType(Me("ServerSmtp"), String)
            End Get
        End Property

        ''' <summary>
        ''' The maker's site, opened in the browser.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.dormeto.info/")>
        Public ReadOnly Property SitoWeb() As String
            Get
                Return CType(Me("SitoWeb"), String)
            End Get
        End Property
    End Class
End Namespace
