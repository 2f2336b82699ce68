Imports C1.Win.C1Ribbon
Imports GeoDropboxSDK.Model
Imports GeoDropBoxLogin
Imports GeoDropBoxLogin.classes

Friend Module Module_GeoDropBox
    Private ReadOnly _fakePadding As String = "        "
    ''' <summary>
    ''' Factory methods to create and add button to ribbon
    ''' </summary>
    ''' <param name="cMng">instance of controll manager</param>
    ''' <param name="ribbon">ribbon where button will be added</param>
    ''' <param name="addPadding">optional, will add padding behind button to make it similar as other ribbon controls</param>
    ''' <returns>returns newly created instance of customized ribbon item <see cref="CustomC1Button"/></returns>
    Public Function AttachToC1Ribbon(cMng As ControlsManager, ribbon As C1Ribbon, Optional addPadding As Boolean = True) As RibbonButton
        Dim button = GetC1RibbonButton(cMng)
        ribbon.ConfigToolBar.Items.Add(button)
        ' The label holds only spaces and adds empty width after the button so it lines up with
        ' the other ribbon controls.
        If addPadding Then ribbon.ConfigToolBar.Items.Add(New RibbonLabel(_fakePadding))
        Return button
    End Function

    ''' <summary>
    ''' Factory methods to create ribbon button. 
    ''' Instance of <see cref="CustomC1Button"/> with <see cref="ControlsManager"/> as parameter
    ''' </summary>
    ''' <param name="cMng">instance of controll manager</param>
    ''' <returns></returns>
    Public Function GetC1RibbonButton(cMng As ControlsManager) As RibbonButton
        Return New CustomC1Button(cMng)
    End Function

    Public Class CustomC1Button
        Inherits RibbonButton

        Private ReadOnly cMng As ControlsManager
        Public Sub New(cMng As ControlsManager)
            Me.cMng = cMng
            LargeImage = cMng.Manager.GetImage()
            ' The same image serves both sizes, so the button looks the same in large and small
            ' layouts.
            SmallImage = LargeImage
            Text = GeoDropBoxLogin.classes.Languages.GetNoUserString()

            AddHandler Me.cMng.Manager.CurrentUserChangedEvent, AddressOf Manager_CurrentUserChangedEvent
        End Sub

        Private Sub Manager_CurrentUserChangedEvent(sender As Object, e As Utente)
            ' The sender is cast to SDKManager, so this event must be raised by an SDKManager.
            Text = CType(sender, SDKManager).GetNameSurname().Trim()
            LargeImage = CType(sender, SDKManager).GetImage()
            SmallImage = LargeImage
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            ' The base handler runs first, so Click subscribers fire before the panel or login
            ' form opens.
            MyBase.OnClick(e)
            Select Case cMng.Logged
                Case True
                    ' The panel's left edge goes at the ribbon's screen X plus its width.
                    Dim left = Ribbon.PointToScreen(Ribbon.Location).X + Ribbon.Width
                    Dim top = 25
                    ' The base offset is 25, plus 25 more when the quick access toolbar shows.
                    ' Example: screen Y 100 with the toolbar visible gives top = 150.
                    If Ribbon.Qat.Visible Then top += 25
                    top += Ribbon.PointToScreen(Ribbon.Location).Y
                    cMng.ShowLoggedPanel(left, top)
                Case False
                    cMng.ShowLoginForm()
            End Select
        End Sub
    End Class
End Module
