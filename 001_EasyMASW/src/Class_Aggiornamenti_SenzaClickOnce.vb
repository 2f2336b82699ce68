Imports Dormeto.Updater

''' <summary>
''' The program's registry names and the version check shown in the status bar. Updates come
''' from the update server of the setting ServerAggiornamenti (see UpdaterFlow), not from
''' ClickOnce.
''' </summary>
Public Class Class_Aggiornamenti_SenzaClickOnce

    Private ReadOnly _productID As Integer
    Private ReadOnly _keyReg As String
    Private _warningText As String = String.Empty

    ''' <summary>
    ''' productName names the program's settings in the registry; productId is the program's
    ''' number for the translation and licence services. The executable's name is not needed:
    ''' MaswUpdater finds the installation by itself.
    ''' </summary>
    Public Sub New(ByVal exeName As String, ByVal productName As String, ByVal productId As Integer)
        _keyReg = productName
        _productID = productId
    End Sub

    Public ReadOnly Property ProductID As Integer
        Get
            Return _productID
        End Get
    End Property

    ''' <summary>
    ''' Application name of the program's settings (GetSetting, SaveSetting).
    ''' </summary>
    Public ReadOnly Property KeyReg As String
        Get
            Return _keyReg
        End Get
    End Property

    ''' <summary>
    ''' Section of the general settings under KeyReg.
    ''' </summary>
    Public ReadOnly Property KeySectionSettings As String
        Get
            Return "Settings"
        End Get
    End Property

    ''' <summary>
    ''' Text of the warning pane: the newer version on offer, empty when there is none.
    ''' </summary>
    Public ReadOnly Property WarningText As String
        Get
            Return _warningText
        End Get
    End Property

    ''' <summary>
    ''' Shows the running version in paneInfo and asks the update server for a newer one. When
    ''' there is one, paneWarning shows it and buttonVersion offers it; when the server does not
    ''' answer, nothing is offered. Returns at once: the answer fills the panes later.
    ''' </summary>
    Public Async Sub Start(ByVal paneInfo As C1.Win.Ribbon.RibbonButton, ByVal paneWarning As C1.Win.Ribbon.RibbonButton,
                           ByVal buttonVersion As C1.Win.Ribbon.RibbonButton, ByVal language As String, ByVal owner As Form)
        paneInfo.Text = String.Format(UpdaterStrings.Tr("Version {0}", language), Application.ProductVersion)
        _warningText = String.Empty
        Try
            Dim updater As MaswUpdater = UpdaterFlow.NewUpdater()
            Dim remote As String = Await UpdaterFlow.LatestVersionAsync(updater)
            If updater.IsNewer(remote) Then
                _warningText = String.Format(UpdaterStrings.Tr("Version {0} is available", language), remote)
                paneWarning.Text = _warningText
                paneWarning.Visible = True
                buttonVersion.ToolTip = _warningText
            End If
        Catch
            ' No update server answers: no update is offered.
        End Try
    End Sub

End Class
