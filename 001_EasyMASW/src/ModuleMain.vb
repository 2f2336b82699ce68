Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.Win32
Imports Dormeto.Translation


''' <summary>
''' Main starts the program: it hooks assembly resolution, registers the Explorer file associations,
''' handles a command-line switch that only opens a PDF and exits, sets up translation, the help
''' path and licensing, then runs the MDI form. Salva writes the shared Progetto to a .mswx file
''' through ModuleMswx, while Apri reads .mswx through ModuleMswx.Open or older .dd/.easymasw files
''' through a BinaryFormatter whose binder limits the readable types. After each successful save or
''' load, FileModificato is cleared and ProgettoSalvato becomes a clone of Progetto. The grid steps
''' pass between the file and the MDI text boxes in both directions.
''' </summary>
Module ModuleMain

    ''' <summary>
    ''' Project currently open; Apri replaces it with a new instance and Salva writes it and may set
    ''' its FileName.
    ''' </summary>
    Public Progetto As ClassProgetto
    ''' <summary>
    ''' Clone of Progetto taken after each successful save or load, so it matches what was last
    ''' written or read.
    ''' </summary>
    Public ProgettoSalvato As ClassProgetto

    ' Import P/Invoke richiesto per notificare il sistema delle modifiche alle
    ' associazioni di file. Permette al sistema operativo di aggiornare Esplora Risorse
    ' e altre componenti senza riavvio.
    Private Declare Sub SHChangeNotify Lib "shell32.dll" (ByVal wEventId As Integer, ByVal uFlags As UInteger,
                                                       ByVal dwItem1 As IntPtr, ByVal dwItem2 As IntPtr)
    'SHCNE_ASSOCCHANGED = &H8000000

    Sub Main()
        ' Any runtime error during startup jumps to the empty label at the end, so Main simply
        ' returns without a message.
        On Error GoTo err_apertura_dati


        ' Assemblies split into app-local DLLs (DormetoFramework split layout).
        AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf ResolveAssemblyBySimpleName


        ' Created first because its ProductID and KeyReg are needed by the translation and licence
        ' set-up further down.
        Aggiornamenti = New Class_Aggiornamenti_SenzaClickOnce("easymasw_64", "Easy_Masw", 34)
        ' Left empty here; CaricaHelp fills it once the language is known.
        HelpFile = String.Empty

        Application.EnableVisualStyles()

        'registra associazioni di file (.easymasw, .dd, .mswx) in Esplora Risorse
        RegistraAssociazioniFile()

        ' The first element is the executable path; it never matches the switch, so it passes
        ' through harmlessly.
        Dim args As String() = System.Environment.GetCommandLineArgs()
        For Each arg As String In args

            ' Only the part before the first '#' is the switch, lowercased; e.g. "-Vedi Manuale
            ' PDF#C:\doc\m.pdf" gives "-vedi manuale pdf", and the file is the part after the '#'.
            Select Case arg.Split("#")(0).ToLower
                Case "-vedi manuale pdf"

                    Dim filePdf As String = arg.Split("#")(1)
                    ' Usa il percorso completo di cmd.exe
                    Dim sysDir As String = Environment.GetFolderPath(Environment.SpecialFolder.System)
                    Dim cmdPath As String = Path.Combine(sysDir, "cmd.exe")
                    ' The empty quoted pair is the window title that "start" expects before a
                    ' quoted path, so the PDF opens in its associated viewer.
                    Process.Start(New ProcessStartInfo(cmdPath, "/c start """" """ & filePdf & """"))

                    ' End stops the process at once, so in this mode no splash, licence or main
                    ' window ever appears.
                    Application.Exit()
                    End
            End Select
        Next

        'inizializza translate
        ClassTranslate.Translate.init(Aggiornamenti.ProductID, Application.StartupPath & "\Languages" + "\lng_translations.db", "lng_translations.db")
        ' The language code chosen by the translator is mapped to a CLS_LNG constant; an unknown
        ' code falls back to the Italian one.
        Dim lngSS As String = "it"
        Select Case ClassTranslate.Translate.CurrentLanguage
            Case "it"
                lngSS = CLS_LNG_IT
            Case "en"
                lngSS = CLS_LNG_EN
            Case "fr"
                lngSS = CLS_LNG_FR
            Case "es"
                lngSS = CLS_LNG_ES
            Case Else
                lngSS = CLS_LNG_IT
        End Select
        'effettua modifiche sul file di help
        CaricaHelp(lngSS)

        'inizializza licenza
        LicenzaGPA_WP = New DormetoLicenseWP.Class_WPActivation()
        ' The licence object receives the same language and product ID as the translation layer.
        With LicenzaGPA_WP
            .Init(Aggiornamenti.ProductID, lngSS, URLPATH)
            .version = Application.ProductVersion
            .KeyRegSoft_DTR = 7
            .keysoft = Aggiornamenti.KeyReg
        End With

        'Carica splash
        showSplash("")

        ' Translation debugging and checking are switched off only after the splash has been
        ' requested.
        ClassTranslate.Translate.DebugMode = False
        ClassTranslate.Translate.CheckTranslate = False
        ' Lets pending window messages run, so the splash can paint before the main form loads.
        Application.DoEvents()

        ' Error list starts empty before the message loop; Apri and CommonPostLoad reset it again
        ' on each load.
        ElencoErrori = New List(Of Threading.ThreadExceptionEventArgs)
        ' Blocks until the MDI form closes; Exit Sub then keeps control from reaching the error
        ' label.
        Application.Run(MDI)
        Exit Sub

' Error target for On Error: nothing is done here, so a startup failure ends Main silently.
err_apertura_dati:

    End Sub


    ''' <summary>
    ''' Builds a help path relative to the install folder, not an absolute one; only it, en, fr and
    ''' es are kept (case-insensitive), anything else becomes en. E.g. product "Easy_Masw" with "FR"
    ''' gives "\help\teoricmanual\easy_masw_fr.chm".
    ''' </summary>
    Public Sub CaricaHelp(lngSS As String)
        Dim help_chm As String = Application.ProductName.Replace(".exe", "")
        Select Case lngSS.ToLower
            Case "it", "en", "fr", "es"
                lngSS = lngSS.ToLower
            Case Else
                lngSS = "en"
        End Select

        ' The whole path, folder included, is lowercased.
        HelpFile = ("\help\TeoricManual\" & help_chm & "_" & lngSS & ".chm").ToLower
    End Sub

    ''' <summary>
    ''' Returns an absolute path, trying the requested language first, then _it, then _en; when none
    ''' exists, the _en path is still returned.
    ''' </summary>
    Private Function ResolveLocalChm(ByVal appName As String, ByVal lngSS As String) As String
        Dim baseDir = Application.StartupPath & "\help\TeoricManual\"
        Dim chm = baseDir & appName & "_" & lngSS & ".chm"
        If Not File.Exists(chm) Then chm = baseDir & appName & "_it.chm"
        If Not File.Exists(chm) Then chm = baseDir & appName & "_en.chm"
        Return chm.ToLower()
    End Function

    ''' <summary>
    ''' Sends a HEAD request and treats only a final 200 as reachable; a timeout, DNS failure or any
    ''' other exception yields False.
    ''' </summary>
    Private Function HelpUrlReachable(url As String) As Boolean
        Try
            Using client As New Net.Http.HttpClient()
                ' Caps the wait at three seconds, because the call below blocks the calling thread
                ' until a reply or the timeout.
                client.Timeout = TimeSpan.FromSeconds(3)
                Using req = New Net.Http.HttpRequestMessage(Net.Http.HttpMethod.Head, url)
                    Using resp = client.SendAsync(req).GetAwaiter().GetResult()
                        Return resp.StatusCode = Net.HttpStatusCode.OK
                    End Using
                End Using
            End Using
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' File association registration with Windows Explorer
    ''' (HKEY_CURRENT_USER only, no admin required). Ensures that Explorer
    ''' displays a custom document icon for .easymasw, .dd and .mswx files
    ''' and that a double-click launches EasyMASW with the clicked file
    ''' passed as command-line argument.
    '''
    ''' The icon is taken from the external file icona_19.ico found in the
    ''' application startup folder, or from the EXE itself if that file
    ''' is missing.
    ''' </summary>
    Private Sub RegistraAssociazioniFile()
        Try
            Dim exePath As String = Application.ExecutablePath
            ' External icon path is checked beside the executable, not in the current directory.
            Dim icoFile As String = Path.Combine(Application.StartupPath, "icona_19.ico")

            ' Icona per la classe di documento: preferiamo il file .ico esterno
            ' se presente, altrimenti usiamo la risorsa Win32 incorporata in EXE.
            Dim docIcon As String = If(File.Exists(icoFile),
                                       """" & icoFile & """",
                                       """" & exePath & """")

            ' Comando aperto su doppio click: passa l'intero argomento.
            Dim openCmd As String = """" & exePath & """ ""%1"""

            ' Each EnsureAssoc result is combined with a non-short-circuit Or and evaluated first,
            ' so all three extensions are always checked and written.
            Dim anyChanged As Boolean = False

            ' .easymasw  => EasyMASW.file
            anyChanged = EnsureAssoc(".easymasw", "EasyMASW.file", "EasyMASW Progetto",
                                     docIcon, openCmd) Or anyChanged
            ' .dd        => EasyMASW.dd
            anyChanged = EnsureAssoc(".dd", "EasyMASW.dd", "EasyMASW Progetto",
                                     docIcon, openCmd) Or anyChanged
            ' .mswx      => EasyMASW.mswx
            anyChanged = EnsureAssoc(".mswx", "EasyMASW.mswx", "EasyMASW Progetto",
                                     docIcon, openCmd) Or anyChanged

            ' Notifica a Explorer solo se qualcosa è realmente cambiato
            ' (evita un broadcast inutile ad ogni avvio).
            If anyChanged Then
                ' Flags 0 with both item pointers zero: the association-change event carries no
                ' items, it only makes the shell reload its associations.
                SHChangeNotify(&H8000000, 0, IntPtr.Zero, IntPtr.Zero)
            End If
        Catch
            ' Non bloccante: nessuna eccezione deve impedire l'avvio.
        End Try
    End Sub

    ''' <summary>
    ''' Garantisce che l'estensione sia associata a progId (descrizione,
    ''' DefaultIcon=iconRef, shell\open\command=cmd) in HKEY_CURRENT_USER.
    ''' Scrive solo se il valore attuale differisce. Ritorna True se ha
    ''' apportato una modifica.
    ''' </summary>
    Private Function EnsureAssoc(ByVal ext As String,
                                 ByVal progId As String,
                                 ByVal descr As String,
                                 ByVal iconRef As String,
                                 ByVal cmd As String) As Boolean
        Dim changed As Boolean = False
        ' CreateSubKey opens the key or creates it, so a first run on a fresh profile needs no
        ' separate existence check.
        Using classes = My.Computer.Registry.CurrentUser.CreateSubKey("Software\Classes")
            Using pid = classes.CreateSubKey(ext)
                ' A missing default value reads as "", which differs from progId, so it is written
                ' and counted as a change.
                If CType(pid.GetValue("", ""), String) <> progId Then
                    pid.SetValue("", progId)
                    changed = True
                End If
            End Using
            Using keyApp = classes.CreateSubKey(progId)
                If CType(keyApp.GetValue("", ""), String) <> descr Then
                    keyApp.SetValue("", descr)
                    changed = True
                End If
                ' Icon and open command sit under the progId key, not under the extension key.
                Using di = keyApp.CreateSubKey("DefaultIcon")
                    If CType(di.GetValue("", ""), String) <> iconRef Then
                        di.SetValue("", iconRef)
                        changed = True
                    End If
                End Using
                Using shell = keyApp.CreateSubKey("shell\open\command")
                    If CType(shell.GetValue("", ""), String) <> cmd Then
                        shell.SetValue("", cmd)
                        changed = True
                    End If
                End Using
            End Using
        End Using
        ' True if any of the four values was written during this call.
        Return changed
    End Function

    ''' <summary>
    ''' Shows a dialog when the project has no name, ConNome is set, or the current file is not
    ''' .mswx; e.g. "C:\a\prova.dd" proposes "prova" and is saved as prova.mswx. Returns the dialog
    ''' result on cancel, Abort on a write error and OK on success.
    ''' </summary>
    Function Salva(Optional ConNome As Boolean = False) As DialogResult
        Dim Fname As String = ""
        Dim GiaInFormatoMswx As Boolean = False
        Fname = Progetto.FileName
        GiaInFormatoMswx = (Fname.Length > 0 AndAlso Fname.ToLower.EndsWith(".mswx"))

        If Fname.Length = 0 OrElse ConNome OrElse GiaInFormatoMswx = False Then
            Dim objSaveFileDialog As New SaveFileDialog
            With objSaveFileDialog
                .Filter = "Easy_Masw File (*.mswx)|*.mswx"
                .DefaultExt = "mswx"
                .AddExtension = True
                If Fname.Length > 0 Then .FileName = Path.GetFileNameWithoutExtension(Fname)
            End With
            Dim result As DialogResult = objSaveFileDialog.ShowDialog()
            If result <> vbOK Then
                Return result
            Else
                ' Called only when a name was just chosen in the dialog; a silent save to an
                ' existing .mswx does not reach this call.
                MDI.SalvaContestoAttuale(True)
                Fname = objSaveFileDialog.FileName
                ' Adds .mswx if the typed name lacks it, so the file always matches the format
                ' check above on the next save.
                If Fname.ToLower.EndsWith(".mswx") = False Then Fname += ".mswx"
                ' The new name is stored before writing, so it stays on the project even if the
                ' write below fails.
                Progetto.FileName = Fname
            End If
        End If
        ' Grid steps are read from the MDI text boxes and saved together with the project.
        Dim passoX As Single = Valr(MDI.getTextPassoX.Text)
        Dim passoY As Single = Valr(MDI.getTextPassoY.Text)
        Try
            ' A clone of the shared ClassColori instance is handed to the writer.
            ModuleMswx.Save(Progetto, ClassColori.getIstanza.Clone, passoX, passoY, Fname)
            ' Marked as saved only after the write returned without an exception.
            FileModificato = False
            ProgettoSalvato = CType(Progetto.Clone, ClassProgetto)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Console.WriteLine("Save Mswx file ERROR: " & ex.Message)
            Return DialogResult.Abort
        End Try

        Return vbOK
    End Function


    ''' <summary>
    ''' Apre un progetto: i file .mswx sono letti da ModuleMswx.Open, gli
    ''' altri formati con il BinaryFormatter legacy.
    ''' </summary>
    Function Apri(Optional Fname As String = "", Optional Path As String = "") As DialogResult
        ' Starts as OK, so a call that supplies Fname skips the dialog and returns OK when loading
        ' succeeds.
        Dim ris As DialogResult = DialogResult.OK
        Dim FileStreamRead As FileStream
        If Fname.Length = 0 Then
            Dim objOpenFileDialog As New OpenFileDialog
            With objOpenFileDialog
                .Filter = "Easy_Masw File(*.mswx;*.easymasw;*.dd)|*.mswx;*.easymasw;*.dd"
                If Path.Length > 0 Then .InitialDirectory = Path
                ris = .ShowDialog()
                ' Cancel aborts before any state changes; the current project stays loaded.
                If ris = vbCancel Then Return ris
                Fname = objOpenFileDialog.FileName
            End With
        End If
        ' Estensione confrontata senza distinzione tra maiuscole e minuscole.
        Dim lowerExt As String = IO.Path.GetExtension(Fname).ToLower()

        ' Only .mswx has its own branch; every other extension, including an unknown one, goes to
        ' the BinaryFormatter path below.
        Select Case lowerExt
            ' ----- mswx branch -----
            Case ".mswx"
                Try
                    ' Open either returns the project, colours and grid steps together or throws,
                    ' leaving Progetto untouched on failure.
                    Dim load As ModuleMswx.MswxLoadResult = ModuleMswx.Open(Fname)
                    Progetto = load.Progetto
                    Try
                        ' A colour failure is ignored and the current colours stay in use.
                        ClassColori.setIstanza(load.Colori)
                    Catch
                    End Try
                    CommonPostLoad(load.PassoX, load.PassoY, Fname)
                Catch ex As Exception
                    Console.WriteLine("Loading Mswx file ERROR: " & ex.Message)
                    MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return DialogResult.Abort
                End Try
                ' Returns here, so the peaking conversion and trace-cut defaults further down run
                ' only for legacy files.
                Return ris
        End Select

        ' ----- .dd / .easymasw / fallback branch (still BinaryFormatter) -----
        Dim HTable As Hashtable = Nothing
        ' Opened outside the Try, so a missing or locked file throws straight to the caller
        ' instead of showing the message box.
        FileStreamRead = New FileStream(Fname, FileMode.Open, FileAccess.Read)

        Try
            Dim VBinaryFormat As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter

            ' Every type named in the stream passes through this binder, which renames legacy
            ' types and rejects those not allowed.
            VBinaryFormat.Binder = New Version1ToVersion2DeserializationBinder

            ' The stream is expected to hold a Hashtable keyed by ClassConstants names plus
            ' "_passoX" and "_passoY".
            HTable = VBinaryFormat.Deserialize(FileStreamRead)
            Progetto = New ClassProgetto
            Progetto = HTable(ClassConstants.CLS_PROGETTO)
            Try
                ' Colours are optional; a missing or wrong entry leaves the current colours.
                ClassColori.setIstanza(CType(HTable(ClassConstants.CLS_COLORI), ClassColori))
            Catch ex As Exception
            End Try
            ' passo griglia a file
            Try
                ' A file without these keys gives Nothing, which converts to 0 for the grid step.
                Dim passoX As Single = HTable.Item("_passoX")
                Dim passoY As Single = HTable.Item("_passoY")
                MDI.getTextPassoX.Text = passoX
                MDI.getTextPassoY.Text = passoY
                'salvo nel control ClassSpettri
                MDI.ControlSpettri1.CDrawSpettri.SetStepGrid(passoX, passoY)
                MDI.ControlInversione1.CDrawInversione.SetStepGrid(passoX, passoY)
            Catch ex As Exception
            End Try
            Progetto.FileName = Fname
            FileModificato = False
        Catch exS As SerializationException
            Console.WriteLine("Loading .dd/.easymasw file ERROR: " & exS.Message)
            MessageBox.Show(exS.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return DialogResult.Abort
        Finally
            ' Runs on every exit from the Try, including the Abort return, so the file handle is
            ' always released.
            FileStreamRead.Close()

        End Try
        Application.DoEvents()

        'Crea vecchio peaking, oggi non vedi fase
        If Progetto.Spettri.VectorPeaking.Count > 0 AndAlso TypeOf Progetto.Spettri.VectorPeaking(0) Is ClassSpettri.NodePeacking Then
            ' Only the first element's type is checked, so the list is taken to be all
            ' NodePeacking; each becomes a NodePick with 0 as third argument and its ymin and ymax
            ' copied.
            Dim NuovoPeaking As New ArrayList
            For Each vct As ClassSpettri.NodePeacking In Progetto.Spettri.VectorPeaking
                Dim NodePick As New ClassSpettri.NodePick(vct.x, vct.y, 0)
                NodePick.ymin = vct.ymin
                NodePick.ymax = vct.ymax

                NuovoPeaking.Add(NodePick)
            Next
            Progetto.Spettri.VectorPeaking = NuovoPeaking
        End If

        'istanziazione per versione < 16
        'modello sintetico e dati generali
        If (Progetto.ModelloSintetico Is Nothing) Then _
            Progetto.ModelloSintetico = New ClassModelloSintetico

        ' Older files may lack these parts; fresh defaults keep later code from meeting Nothing.
        If (Progetto.DatiGenerali Is Nothing) Then _
        Progetto.DatiGenerali = New ClassDatiGenerali

        ' MaxTime is recomputed for each trace, so after the loop it reflects the last trace; e.g.
        ' interval 0.001 and 2000 samples give 2.0.
        For Each Traccia As ClassInputDati.ClassTraccia In Progetto.InputDati.TracceElaborazione
            Progetto.InputDati.MaxTime = Progetto.InputDati.SampleInterval * Traccia.Samples.Count
            If Traccia.Ritaglio Is Nothing Then Traccia.Ritaglio = New ClassInputDati.ClassRitaglioTraccia(0, 0)
            ' A cut of 0..0 means uncut and is widened to the whole trace, 0..MaxTime, using the
            ' value just computed for this trace.
            If Traccia.Ritaglio.MinTime = Traccia.Ritaglio.MaxTime AndAlso Traccia.Ritaglio.MaxTime = 0 Then
                Traccia.Ritaglio.MinTime = 0
                Traccia.Ritaglio.MaxTime = Progetto.InputDati.MaxTime
            End If
        Next
        'per compatibilita versioni precedenti effettuo check soil class
        Select Case Progetto.CategoriaSuolo.ClassificazioneSecondo
            ' Values 0 and 2 reload the same table and 1 reloads the NTC2018 one; any other value
            ' keeps the loaded category as is.
            Case 0
                Progetto.CategoriaSuolo.LoadTerrenoCategoria()
            Case 1
                Progetto.CategoriaSuolo.LoadTerrenoCategoriaNTC2018()
            Case 2
                Progetto.CategoriaSuolo.LoadTerrenoCategoria()
        End Select

        ' Snapshot taken after all migration steps, so the upgraded project counts as unmodified.
        ProgettoSalvato = CType(Progetto.Clone, ClassProgetto)

        'inizializzo lista errori
        ElencoErrori = New List(Of Threading.ThreadExceptionEventArgs)

        ' Reaches here only on success and returns OK.
        Return ris
    End Function

    ''' <summary>
    ''' Inizializzazione comune dopo il caricamento di un file .mswx:
    ''' passo griglia, nome file, valori di default e categoria suolo.
    ''' </summary>
    Private Sub CommonPostLoad(passoX As Single, passoY As Single, Fname As String)
        ' Grid-step failures are ignored; the project still loads with the current grid.
        Try
            MDI.getTextPassoX.Text = passoX
            MDI.getTextPassoY.Text = passoY
            MDI.ControlSpettri1.CDrawSpettri.SetStepGrid(passoX, passoY)
            MDI.ControlInversione1.CDrawInversione.SetStepGrid(passoX, passoY)
        Catch ex As Exception
        End Try
        ' Name and clean state are set only after ModuleMswx.Open succeeded.
        Progetto.FileName = Fname
        FileModificato = False

        ' Same default filling as in the legacy path, for files that lack these parts.
        If (Progetto.ModelloSintetico Is Nothing) Then _
            Progetto.ModelloSintetico = New ClassModelloSintetico

        If (Progetto.DatiGenerali Is Nothing) Then _
        Progetto.DatiGenerali = New ClassDatiGenerali

        ' Same category mapping as the legacy path: 0 and 2 share one table, 1 uses NTC2018.
        Select Case Progetto.CategoriaSuolo.ClassificazioneSecondo
            Case 0
                Progetto.CategoriaSuolo.LoadTerrenoCategoria()
            Case 1
                Progetto.CategoriaSuolo.LoadTerrenoCategoriaNTC2018()
            Case 2
                Progetto.CategoriaSuolo.LoadTerrenoCategoria()
        End Select

        ' Snapshot after the defaults are filled, matching the legacy path.
        ProgettoSalvato = CType(Progetto.Clone, ClassProgetto)

        ElencoErrori = New List(Of Threading.ThreadExceptionEventArgs)
    End Sub


    ''' <summary>
    ''' Translates legacy type names to their current ones, then accepts a type only if TipoAmmesso
    ''' allows it.
    ''' </summary>
    Public NotInheritable Class Version1ToVersion2DeserializationBinder
        Inherits SerializationBinder
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            Dim typeToDeserialize As Type = Nothing


            Dim currentAssembly As String = Assembly.GetExecutingAssembly().FullName

            ' In this case we are always using the current assembly

            If (typeName = "DormetoGeologia.ClassTerreno" Or typeName = "DormetoGeologia.ClassFaseTerreno" Or typeName = "DormetoGeologia.ClassStratoTerreno" Or typeName = "DormetoGeologia.Class_StratoVp" Or typeName = "DormetoGeologia.Class_StratoVs" Or typeName = "DormetoGeologia.Class_StratoDen") Then


                If typeName = "DormetoGeologia.ClassTerreno" Then
                    ' Both ClassTerreno and ClassFaseTerreno map to RockSoil; the assembly part
                    ' changes only if it contains this exact text, otherwise it is kept.
                    assemblyName = assemblyName.Replace("ClassProgetto, Version=1.0.0.0", "Geo_138 ,Version=1.0.0.0")
                    typeName = typeName.Replace("DormetoGeologia.ClassTerreno", "Geo_138.Models.Geology.RockSoil")

                ElseIf typeName = "DormetoGeologia.ClassFaseTerreno" Then
                    assemblyName = assemblyName.Replace("ClassProgetto, Version=1.0.0.0", "Geo_138 ,Version=1.0.0.0")
                    typeName = typeName.Replace("DormetoGeologia.ClassFaseTerreno", "Geo_138.Models.Geology.RockSoil")

                ElseIf typeName = "DormetoGeologia.ClassStratoTerreno" Then
                    ' The four stratum types all map to GeoStratum, again only when the assembly
                    ' text matches exactly.
                    assemblyName = assemblyName.Replace("Dormeto_141, Version=1.0.0.0", "Geo_138, Version=1.0.0.0")
                    typeName = typeName.Replace("DormetoGeologia.ClassStratoTerreno", "Geo_138.Models.Geology.GeoStratum")

                ElseIf typeName = "DormetoGeologia.Class_StratoVp" Then
                    assemblyName = assemblyName.Replace("Dormeto_141, Version=1.0.0.0", "Geo_138, Version=1.0.0.0")
                    typeName = typeName.Replace("DormetoGeologia.Class_StratoVp", "Geo_138.Models.Geology.GeoStratum")

                ElseIf typeName = "DormetoGeologia.Class_StratoVs" Then
                    assemblyName = assemblyName.Replace("Dormeto_141, Version=1.0.0.0", "Geo_138, Version=1.0.0.0")
                    typeName = typeName.Replace("DormetoGeologia.Class_StratoVs", "Geo_138.Models.Geology.GeoStratum")

                ElseIf typeName = "DormetoGeologia.Class_StratoDen" Then
                    assemblyName = assemblyName.Replace("Dormeto_141, Version=1.0.0.0", "Geo_138, Version=1.0.0.0")
                    typeName = typeName.Replace("DormetoGeologia.Class_StratoDen", "Geo_138.Models.Geology.GeoStratum")

                End If
            End If

            ' EColorSet is bound to the type in this program whatever assembly the file names.
            If typeName = "easymasw.EColorSet" Then
                typeToDeserialize = GetType(EColorSet)
            Else
                ' If the named assembly is not loaded, the AssemblyResolve handler set in Main
                ' runs and maps Geo_138 to Geo_Materiali or loads a DLL from the startup folder;
                ' an unknown type gives Nothing.
                typeToDeserialize = Type.GetType(String.Format("{0}, {1}", typeName, assemblyName))
            End If
            ' Only the program's own types and plain framework data (values, collections, drawing)
            ' are read; any other type in a file stops the load.
            If typeToDeserialize Is Nothing OrElse Not TipoAmmesso(typeToDeserialize) Then
                ' The message is the type name, which Apri's catch then shows to the user.
                Throw New SerializationException(typeName)
            End If
            Return typeToDeserialize
        End Function

        ''' <summary>
        ''' Arrays are judged by their element type and generics by every type argument; delegates
        ''' are refused; enums, String, Object and System value types pass, as do
        ''' System.Collections, System.Collections.Generic and System.Drawing. E.g. List(Of
        ''' ClassProgetto) passes when ClassProgetto is in the exe.
        ''' </summary>
        Private Shared Function TipoAmmesso(t As Type) As Boolean
            If t.IsArray Then Return TipoAmmesso(t.GetElementType())
            If t.IsGenericType AndAlso Not Array.TrueForAll(t.GetGenericArguments(), AddressOf TipoAmmesso) Then Return False
            If GetType([Delegate]).IsAssignableFrom(t) Then Return False
            If t.IsEnum OrElse t Is GetType(String) OrElse t Is GetType(Object) OrElse (t.IsValueType AndAlso t.Namespace = "System") Then Return True
            If t.Namespace = "System.Collections" OrElse t.Namespace = "System.Collections.Generic" OrElse t.Namespace = "System.Drawing" Then Return True
            ' The program's own assemblies are the exe and the DLLs beside it.
            Dim cartella As String = IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location)
            ' The assembly test uses only the simple name: any assembly whose name matches a DLL
            ' beside the executable is accepted.
            Return t.Assembly Is Assembly.GetExecutingAssembly() OrElse IO.File.Exists(IO.Path.Combine(cartella, t.Assembly.GetName().Name & ".dll"))
        End Function
    End Class

    ''' <summary>
    ''' Resolves an unresolved assembly by simple name, mapping to the
    ''' app-local DLLs produced by the DormetoFramework split layout.
    ''' </summary>
    Private Function ResolveAssemblyBySimpleName(ByVal sender As Object, ByVal args As ResolveEventArgs) As Assembly
        Dim simpleName As String
        Try
            simpleName = New AssemblyName(args.Name).Name
        Catch
            simpleName = args.Name
        End Try

        ' Legacy alias.
        If String.Equals(simpleName, "Geo_138", StringComparison.OrdinalIgnoreCase) Then simpleName = "Geo_Materiali"

        ' Already loaded?
        For Each a As Assembly In AppDomain.CurrentDomain.GetAssemblies()
            Try
                ' Returns an assembly that is already loaded, so the same DLL is not loaded twice
                ' into the domain.
                If String.Equals(a.GetName().Name, simpleName, StringComparison.OrdinalIgnoreCase) Then
                    Return a
                End If
            Catch
            End Try
        Next
        ' Try app-local DLL in the startup folder.
        Try
            ' Looks only in the base directory, for a file named after the simple name plus
            ' ".dll".
            Dim candidate As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, simpleName & ".dll")
            If IO.File.Exists(candidate) Then
                Return Assembly.LoadFrom(candidate)
            End If
        Catch
        End Try

        ' Nothing lets the runtime report its usual load failure.
        Return Nothing
    End Function

End Module
