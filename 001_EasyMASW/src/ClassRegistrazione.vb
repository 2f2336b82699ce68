''' <summary>
''' The licence of the program. The edition comes from the licence object (DormetoLicenseWP):
''' without a valid licence the program runs as DEMO, with DEMO's limits.
''' </summary>
Public Module ClassRegistrazione

    Public Enum EVersion
        DEMO
        TRIAL
        BASIC
        FULL
    End Enum

    ''' <summary>
    ''' The licence client, made and initialised by ModuleMain.Main.
    ''' </summary>
    Public LicenzaGPA_WP As DormetoLicenseWP.Class_WPActivation

    ''' <summary>
    ''' The edition in force. The licence reports a valid licence with a non-zero state; without
    ''' one, days of trial left make it TRIAL, else DEMO.
    ''' </summary>
    Public Function VersioneGPA_WP() As EVersion
        If LicenzaGPA_WP Is Nothing Then Return EVersion.DEMO
        Dim uScr As Short
        Dim flg120 As Boolean
        Dim flgSaveUSR As Boolean
        LicenzaGPA_WP.CheckUpdateUserCor("", uScr, flg120, flgSaveUSR)
        If uScr <> 0 Then Return EVersion.FULL
        If LicenzaGPA_WP.CountDown > 0 Then Return EVersion.TRIAL
        Return EVersion.DEMO
    End Function

    ''' <summary>
    ''' True when the program runs as DEMO.
    ''' </summary>
    Public ReadOnly Property DEMO As Boolean
        Get
            Return VersioneGPA_WP() = EVersion.DEMO
        End Get
    End Property

    ''' <summary>
    ''' True for the editions on trial (DEMO and TRIAL), whose limited functions stay locked.
    ''' </summary>
    Public Function VersioneDiprovaGPA_WP(ByVal s As String) As Boolean
        Dim v As EVersion = VersioneGPA_WP()
        Return v = EVersion.DEMO OrElse v = EVersion.TRIAL
    End Function

    ''' <summary>
    ''' Opens the window where the user enters a licence key; the licence checks it.
    ''' </summary>
    Public Sub MostraFinestraAttivazioneGPA_WP(ByVal language As String)
        Using f As New DialogAttivazione
            f.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Shows the program's name, version and edition.
    ''' </summary>
    Public Sub MostraAbout()
        MessageBox.Show(Application.ProductName & vbCrLf &
                        "Versione " & Application.ProductVersion & vbCrLf &
                        "Edizione " & VersioneGPA_WP().ToString(),
                        Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Module
