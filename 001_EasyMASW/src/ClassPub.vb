Imports System.IO
Imports System.Net.Mail
Imports System.Resources

''' <summary>
''' State and helpers shared by the whole program.
''' </summary>
Public Module ClassPub

    ''' <summary>
    ''' True when the project has changes that are not saved yet.
    ''' </summary>
    Public FileModificato As Boolean

    ''' <summary>
    ''' Errors met while the program runs, listed to the user on request.
    ''' </summary>
    Public ElencoErrori As New List(Of System.Threading.ThreadExceptionEventArgs)

    Public Aggiornamenti As Class_Aggiornamenti_SenzaClickOnce

    ''' <summary>
    ''' The help file, relative to the program's folder (see ModuleMain.CaricaHelp).
    ''' </summary>
    Public HelpFile As String = String.Empty

    ''' <summary>
    ''' Number of the licence, printed on the report when known.
    ''' </summary>
    Public LicenseNumber As String

    ''' <summary>
    ''' Language code of English, as ClassTranslate names it.
    ''' </summary>
    Public eELanguage_RetrocompatibilityEN As String = "en"

    ''' <summary>
    ''' Resources of the program (the prompts that the code asks for by name).
    ''' </summary>
    Public ReadOnly Property rm As ResourceManager
        Get
            Return My.Resources.ResourceManager
        End Get
    End Property

    Private _barraNavigazione As ClassBarraNavigazione

    ''' <summary>
    ''' The status-bar command box's list of companion programs, made the first time the box
    ''' needs it.
    ''' </summary>
    Public ReadOnly Property BarraNavigazione As ClassBarraNavigazione
        Get
            If _barraNavigazione Is Nothing Then _barraNavigazione = New ClassBarraNavigazione
            Return _barraNavigazione
        End Get
    End Property

    ''' <summary>
    ''' Number from a value as the grids, text boxes and files give it: text with "." or "," as
    ''' decimal separator ("12,5" and "12.5" give 12.5; Val stops at the first character it cannot
    ''' read, so "12.5 m" gives 12.5), numbers as they are, and 0 for empty text, Nothing or DBNull.
    ''' </summary>
    Public Function Valr(ByVal value As Object) As Double
        If value Is Nothing OrElse IsDBNull(value) Then Return 0
        If TypeOf value Is String OrElse TypeOf value Is Char Then
            Return FileStandard.Utility.ClassUtility.ValR(CStr(value))
        End If
        Try
            Return CDbl(value)
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Colour of value on a rainbow scale from min (blue) to max (red). A value outside the range
    ''' takes the colour of the nearer end; an empty range gives blue.
    ''' </summary>
    Public Function MapRainbowColor(ByVal value As Double, ByVal min As Double, ByVal max As Double) As Color
        Dim t As Double = 0
        If max > min Then t = Math.Max(0, Math.Min(1, (value - min) / (max - min)))
        ' The hue runs from 240 (blue) through green and yellow to 0 (red).
        Dim h As Double = (1 - t) * 4
        Dim i As Integer = Math.Min(3, CInt(Math.Floor(h)))
        Dim f As Integer = CInt((h - i) * 255)
        Select Case i
            Case 0
                Return Color.FromArgb(255, f, 0)
            Case 1
                Return Color.FromArgb(255 - f, 255, 0)
            Case 2
                Return Color.FromArgb(0, 255, f)
            Case Else
                Return Color.FromArgb(0, 255 - f, 255)
        End Select
    End Function

    ''' <summary>
    ''' Opens the help file (HelpFile, in the program's folder) over owner.
    ''' </summary>
    Public Sub ShowHelp(ByVal owner As Form)
        Dim file As String = Application.StartupPath & HelpFile
        If HelpFile.Length > 0 AndAlso IO.File.Exists(file) Then
            Help.ShowHelp(owner, file)
        Else
            MessageBox.Show(owner, "Guida non trovata: " & file, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Opens the maker's online services in the browser (setting SitoWeb).
    ''' </summary>
    Public Sub ShowGeoApp()
        Process.Start(New ProcessStartInfo(My.Settings.SitoWeb) With {.UseShellExecute = True})
    End Sub

    ''' <summary>
    ''' Sends a message through the SMTP server of the setting ServerSmtp, with the file allegato
    ''' attached when it exists. Returns False when there is no recipient; a failure of the server
    ''' raises its exception.
    ''' </summary>
    Public Function SenEmail(ByVal da As String, ByVal a As String, ByVal oggetto As String, ByVal corpo As String, ByVal allegato As String) As Boolean
        If String.IsNullOrWhiteSpace(a) Then Return False
        Using msg As New MailMessage(da, a.Replace(";", ","), oggetto, corpo)
            If Not String.IsNullOrEmpty(allegato) AndAlso File.Exists(allegato) Then
                msg.Attachments.Add(New Attachment(allegato))
            End If
            Using client As New SmtpClient(My.Settings.ServerSmtp)
                client.Send(msg)
            End Using
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Shows the splash window with text as progress.
    ''' </summary>
    Public Sub showSplash(ByVal text As String)
        FormSplsh.InfoProgress = text
        FormSplsh.Show()
        FormSplsh.Refresh()
    End Sub

End Module
