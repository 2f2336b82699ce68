' Builds the printed survey report by driving one ClassPrintReport object, CStampa, through a
' fixed series of sections: a cover filled from a language-specific template, general data,
' traces, spectral analysis, profile inversion and results. StampaRelazione is the entry point; it
' calls the section methods in order, puts page breaks between them and advances the MDI progress
' bar. Each section reads from the shared Progetto object, fills string arrays of labels and
' values or of headed rows, and passes them to PrintMatrixDati or PrintMatrix, then adds any chart
' images already stored in Progetto. SetupImmagini captures those chart images from the MDI
' controls so that the later getImage calls can find them.
Imports Dormeto.Report

Public Class ClassReport
    ''' <summary>
    ''' Holds the object returned by the last getInstance call; nothing in this class reads it back.
    ''' </summary>
    Private Shared Instance As ClassReport
    ''' <summary>
    ''' Report writer that every section method writes into; it is created in the constructor and
    ''' the template loaded by CreaCopertina lives in it.
    ''' </summary>
    Private CStampa As Dormeto.Report.ClassPrintReport
    ''' <summary>
    ''' Header and body fill colours used only by the PrintMatrix tables (peaks and layers); the
    ''' two-column PrintMatrixDati tables are not given these colours.
    ''' </summary>
    Private ColoreIntestazioneTabelle As System.Drawing.Color = System.Drawing.Color.LemonChiffon
    Private ColoreCorpoTabelle As System.Drawing.Color = System.Drawing.Color.White

    ''' <summary>
    ''' Starting value of the field; the constructor always overwrites it with its own argument
    ''' before the report writer sees it.
    ''' </summary>
    Private language As String = ah.ej(20353)
    ''' <summary>
    ''' Private so that instances come only from getInstance; creates the report writer, sets its
    ''' demo flag and passes the chosen language to it.
    ''' </summary>
    Private Sub New(language As String)
        CStampa = New ClassPrintReport()
        ' DEMO is set through the type name, so it is a shared setting of ClassPrintReport; it
        ' becomes True for any registered version other than FULL and affects every report writer,
        ' not just this one.
        Dormeto.Report.ClassPrintReport.DEMO = ClassRegistrazione.VersioneGPA_WP() <> ClassRegistrazione.EVersion.FULL
        Me.language = language
        CStampa.SelectedLanguage = Me.language

    End Sub
    ''' <summary>
    ''' The Ddemo argument is not read; the demo flag comes from the registration check in the
    ''' constructor.
    ''' </summary>
    Public Shared Function getInstance(Ddemo As Boolean, Optional language As String = "IT") As ClassReport
        ' Each call builds a fresh ClassReport and replaces the stored Instance, so two calls give
        ' two separate reports; callers should keep the returned object for the whole build.
        Instance = New ClassReport(language)
        Return Instance
    End Function

    ''' <summary>
    ''' Shows the report writer's form; the True argument is passed through unchanged.
    ''' </summary>
    Public Sub showForm()
        CStampa.showForm(True)
    End Sub

    ''' <summary>
    ''' Builds the index in the report writer and, unless Treeview is False, reloads its tree view
    ''' so the new bookmarks appear there.
    ''' </summary>
    Public Sub StampaIndice(Optional Treeview As Boolean = True)
        CStampa.StampaIndice()
        If Treeview = True Then
            CStampa.CaricaTV()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the report writer's tree view without rebuilding the index, for use after sections
    ''' have been added.
    ''' </summary>
    Public Sub AggiornaTreeView()
        CStampa.CaricaTV()
    End Sub

    ''' <summary>
    ''' Changes only the colours used by later PrintMatrix calls; tables already written keep their
    ''' colours.
    ''' </summary>
    Public Sub SetColoriTabella(ColoreIntestazione As System.Drawing.Color, ColoreCorpoTabella As System.Drawing.Color)
        ColoreIntestazioneTabelle = ColoreIntestazione
        ColoreCorpoTabelle = ColoreCorpoTabella
    End Sub


    ''' <summary>
    ''' Thin pass-through used by StampaRelazione between sections.
    ''' </summary>
    Public Sub InserisciInterruzionePagina()
        CStampa.InserisciInterruzionePagina()
    End Sub

    ''' <summary>
    ''' Runs the whole report in a fixed order with seven progress steps. CreaCopertina must run
    ''' first because it loads the template document into CStampa; the later sections write into
    ''' that same CStampa. If the template file is missing, the cover is skipped but every other
    ''' section is still written. The stored chart images are only read here, so SetupImmagini has
    ''' to run beforehand for the charts to appear.
    ''' </summary>
    Public Sub StampaRelazione()

        MDI.SetLabelDescription(Dormeto.Translation.ClassTranslate.Translate.Lr(5126, ah.ej(19311)))
        ' Seven steps match the six section calls plus the final step; the value is reset to 0 at
        ' the end.
        MDI.MDIProgressBar1.Maximum = 7
        MDI.MDIProgressBar1.Value = 0
        ' DoEvents after each progress update lets the MDI window repaint the label and bar while
        ' the report is built on the UI thread.
        Application.DoEvents()

        MDI.MDIProgressBar1.Value = 1
        Application.DoEvents()
        CreaCopertina()

        MDI.MDIProgressBar1.Value = 2
        Application.DoEvents()
        StampaDatiGenerali()

        ' Page breaks go before the traces, spectral, inversion and results sections, but not
        ' between the cover and the general data.
        InserisciInterruzionePagina()
        MDI.MDIProgressBar1.Value = 3
        Application.DoEvents()
        StampaTracce()

        MDI.MDIProgressBar1.Value = 4
        InserisciInterruzionePagina()
        Application.DoEvents()
        StampaAnalisiSpettrale()

        InserisciInterruzionePagina()
        MDI.MDIProgressBar1.Value = 5
        Application.DoEvents()
        StampaInversioneProfilo()

        InserisciInterruzionePagina()
        MDI.MDIProgressBar1.Value = 6
        Application.DoEvents()
        StampaRisultati()
        'MONTAGGIO DOCUMENTO FINALE
        MDI.MDIProgressBar1.Value = 7

        ' Setting the bar back to 0 and restoring the default label right after reaching 7 leaves
        ' the MDI window in its idle state once the report is done.
        MDI.MDIProgressBar1.Value = 0
        MDI.SetLabelDescriptionDefault()

    End Sub
    ''' <summary>
    ''' Loads the cover template that matches the current translation language and replaces its
    ''' placeholder keys with firm data, test description, current date, client, site image and
    ''' licence text. Everything after the file check runs only when the template exists, so a
    ''' missing template leaves CStampa without a cover and no error is raised.
    ''' </summary>
    Public Sub CreaCopertina()
        ' Default template path; it is kept when the current language matches none of the cases
        ' below.
        Dim PathTemplate As String = Application.StartupPath & ah.ej(19218)
        Select Case Dormeto.Translation.ClassTranslate.Translate.CurrentLanguage
            Case ah.ej(19235)
                PathTemplate = Application.StartupPath & ah.ej(18099)
            Case ah.ej(19232)
                PathTemplate = Application.StartupPath & ah.ej(17434)
            Case ah.ej(19237)
                PathTemplate = Application.StartupPath & ah.ej(17451)
            Case ah.ej(19258)
                PathTemplate = Application.StartupPath & ah.ej(19218)
            Case ah.ej(18890)
                PathTemplate = Application.StartupPath & ah.ej(17444)
        End Select
        ' When the file is absent every placeholder step is skipped, and the later sections still
        ' write into the report writer's current document.
        If IO.File.Exists(PathTemplate) Then
            CStampa.LoadDoc(PathTemplate)
            Dim PercentualeScala As Single

            'Carico Logo Societa
            Dim Immaginelogo As System.Drawing.Image = Progetto.DatiStudioTecnico.getImage
            ' Any failure while scaling or inserting the firm logo only blanks its placeholder, so
            ' the rest of the cover is still filled.
            Try
                If Immaginelogo IsNot Nothing Then
                    ' The scale is a percentage taken from the logo's longer side. A 200 x 100
                    ' logo is wider, so the scale is 160 / (200 * 0.264) * 100 ≈ 303.0; a 100 x
                    ' 200 logo is taller, so it is 16 / (200 * 0.264) * 100 ≈ 30.3.
                    If Immaginelogo.Height >= Immaginelogo.Width Then 'se è alta
                        PercentualeScala = CType(16 / (Immaginelogo.Height * 0.264) * 100, Single)
                    Else
                        PercentualeScala = CType(160 / (Immaginelogo.Width * 0.264) * 100, Single)
                    End If
                Else
                    ' With no logo, a plain white 100 x 100 bitmap fills the placeholder instead.
                    ' PercentualeScala is still at its default of 0 here, and that value is what
                    ' gets passed.
                    Immaginelogo = New Bitmap(100, 100)
                    Dim g As Graphics = Graphics.FromImage(Immaginelogo)
                    g.Clear(Color.White)
                    g.Dispose()
                End If
                CStampa.FindAndReplaceImage(ah.ej(16588), Immaginelogo, PercentualeScala) 'INSERISCO IL LOGO DELLA SOCIETA
            Catch ex As Exception
                CStampa.FindAndReplace(ah.ej(16588), "")
            End Try

            ' Each FindAndReplace puts one firm-data field in place of its key in the template;
            ' empty fields simply replace the key with nothing.
            CStampa.FindAndReplace(ah.ej(16600), Progetto.DatiStudioTecnico.DatiIntestazione)
            CStampa.FindAndReplace(ah.ej(22438), Progetto.DatiStudioTecnico.CodiceFiscale)
            CStampa.FindAndReplace(ah.ej(22448), Progetto.DatiStudioTecnico.PartitaIva)
            CStampa.FindAndReplace(ah.ej(22090), Progetto.DatiStudioTecnico.Via)
            CStampa.FindAndReplace(ah.ej(22090), Progetto.DatiStudioTecnico.Via)
            CStampa.FindAndReplace(ah.ej(22092), Progetto.DatiStudioTecnico.CAP)
            CStampa.FindAndReplace(ah.ej(22113), Progetto.DatiStudioTecnico.Comune)
            CStampa.FindAndReplace(ah.ej(22138), Progetto.DatiStudioTecnico.Provincia)
            CStampa.FindAndReplace(ah.ej(20751), Progetto.DatiStudioTecnico.TelefonoFisso)
            CStampa.FindAndReplace(ah.ej(20762), Progetto.DatiStudioTecnico.TelefonoCellulatre)
            CStampa.FindAndReplace(ah.ej(20757), Progetto.DatiStudioTecnico.Fax)
            CStampa.FindAndReplace(ah.ej(20955), Progetto.DatiStudioTecnico.email)
            CStampa.FindAndReplace(ah.ej(20516), Progetto.DatiStudioTecnico.WEB)

            CStampa.FindAndReplace(ah.ej(20684), Progetto.DatiGenerali.DescrizioneProva)
            ' Stamps the cover with the time of printing, formatted by the given pattern, not with
            ' the test date from the general data.
            CStampa.FindAndReplace(ah.ej(27238), Now.ToString(ah.ej(27263)))

            'CAPO FISSO
            CStampa.FindAndReplace(ah.ej(27253), Progetto.DatiGenerali.Committente)

            ' Reuses the logo variable for the site image. It keeps the scale from the firm logo
            ' only until it is recomputed below, with different numbers: 100 for tall images and
            ' 65 for wide ones.
            Immaginelogo = Progetto.DatiGenerali.getImage
            Try
                If Immaginelogo IsNot Nothing Then
                    If Immaginelogo.Height >= Immaginelogo.Width Then 'se è alta
                        PercentualeScala = CType(100 / (Immaginelogo.Height * 0.264) * 100, Single)
                    Else
                        PercentualeScala = CType(65 / (Immaginelogo.Width * 0.264) * 100, Single)
                    End If
                    CStampa.FindAndReplaceImage(ah.ej(27186), Immaginelogo, PercentualeScala)
                Else
                    ' Without a site image the placeholder is cleared rather than filled with a
                    ' blank bitmap, unlike the firm logo.
                    CStampa.FindAndReplace(ah.ej(27186), "")
                End If
            Catch ex As Exception
                CStampa.FindAndReplace(ah.ej(27186), "")
            End Try

            ' The licence text is empty unless a non-empty LicenseNumber exists; then a fixed
            ' prefix is added in front of it. Either way the placeholder is always replaced, so
            ' the template key never shows in the output.
            Dim StringNumLicenza As String = ""
            Try
                If ClassPub.LicenseNumber IsNot Nothing AndAlso ClassPub.LicenseNumber.Length > 0 Then
                    StringNumLicenza = ah.ej(27358) & ClassPub.LicenseNumber
                End If
                CStampa.FindAndReplace(ah.ej(27366), StringNumLicenza)
            Catch ex As Exception
                CStampa.FindAndReplace(ah.ej(27366), "")
            End Try


        End If
    End Sub
    ''' <summary>
    ''' Copies the current charts into Progetto as images for the report. The spectrum and
    ''' dispersion charts are brought to the front tab by tab so they are drawn before GetImage, and
    ''' the user's original tab is restored afterwards. Inversion charts are captured only when an
    ''' inversion has been run and only where no image is stored yet. Errors in the inversion part
    ''' are ignored, so a failure leaves earlier images as they were.
    ''' </summary>
    Public Sub SetupImmagini()
        Dim oSpettri As ControlDrawSpettri = Nothing
        ' -1 marks that the original tab was never read, so the Finally block does not try to
        ' restore a tab when the control could not be reached.
        Dim TabOrigin As Integer = -1
        Try
            oSpettri = MDI.ControlSpettri1.CDrawSpettri
            TabOrigin = oSpettri.C1DockingTab1.SelectedIndex
            ' Selecting the tab and then calling DoEvents lets the chart lay out and paint before
            ' its image is taken; without this, a chart on a hidden tab could be captured before
            ' it is drawn.
            oSpettri.C1DockingTab1.SelectedIndex = ControlDrawSpettri.TAB_SPETTRO
            Application.DoEvents()
            Progetto.Spettri.setImage(oSpettri.chartSpettro.GetImage, ClassSpettri.ETipoImg.ESpettro)
            oSpettri.C1DockingTab1.SelectedIndex = ControlDrawSpettri.TAB_DISPERSIONE
            Application.DoEvents()
            Progetto.Spettri.setImage(oSpettri.chartDispersione.GetImage, ClassSpettri.ETipoImg.EPicking)
        Catch ex As Exception
            ' On any failure both spectral images are cleared together, so the report does not mix
            ' a new spectrum with an old dispersion picture.
            Progetto.Spettri.setImage(Nothing, ClassSpettri.ETipoImg.ESpettro)
            Progetto.Spettri.setImage(Nothing, ClassSpettri.ETipoImg.EPicking)
        Finally
            ' Restoring the tab has its own Try so that a failure here cannot replace the original
            ' exception or stop the inversion capture below.
            Try
                If oSpettri IsNot Nothing AndAlso TabOrigin >= 0 Then
                    oSpettri.C1DockingTab1.SelectedIndex = TabOrigin
                End If
            Catch ex As Exception
            End Try
        End Try

        Try
            If Progetto.Inversione IsNot Nothing AndAlso Progetto.Inversione.ElaborazioneEffettuata = True Then
                Dim DimensionePannello As System.Drawing.Size = MDI.ControlInversione1.CDrawInversione.SplitContainer1.Size
                Dim DistanzaSplitter As Integer = MDI.ControlInversione1.CDrawInversione.SplitContainer1.SplitterDistance
                ' The splitter is set to half the panel height so both inversion charts have
                ' usable room when captured. For a 600-pixel-high container the distance becomes
                ' 300, and the saved distance is put back afterwards.
                MDI.ControlInversione1.CDrawInversione.SplitContainer1.SplitterDistance = CInt(DimensionePannello.Height / 2)

                ' Images already stored are kept, so a capture made earlier is never overwritten
                ' by this call.
                If Progetto.Inversione.getImage(ClassInversion.ETipoImg.EInversione) Is Nothing Then
                    Progetto.Inversione.setImage(MDI.ControlInversione1.CDrawInversione.chartInversione.GetImage, ClassInversion.ETipoImg.EInversione)
                End If
                If Progetto.Inversione.getImage(ClassInversion.ETipoImg.EProfilo) Is Nothing Then
                    Progetto.Inversione.setImage(MDI.ControlInversione1.CDrawInversione.chartProfilo.GetImage, ClassInversion.ETipoImg.EProfilo)
                End If
                ' If a capture above throws, this line is skipped by the empty Catch and the
                ' splitter stays at half height.
                MDI.ControlInversione1.CDrawInversione.SplitContainer1.SplitterDistance = DistanzaSplitter
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Writes the general data section as a two-column label/value table. The row count is worked
    ''' out first and then filled in a second pass, and both passes must use the same conditions. A
    ''' condition changed in only one pass leaves blank rows or indexes past the end of the array.
    ''' </summary>
    Public Sub StampaDatiGenerali()
        Dim dg As ClassDatiGenerali = Progetto.DatiGenerali
        CStampa.InsertBookMark(Dormeto.Translation.ClassTranslate.Translate.Lr(501, ah.ej(26912)), 0, True)
        CStampa.Write(Dormeto.Translation.ClassTranslate.Translate.Lr(501, ah.ej(26912)), ClassPrintReport.EnumAlign.eaLeft, True, False, "")

        ' Counts rows: one per non-empty text field, one for the test date that is always present,
        ' and two for the coordinates. For example, with only the client and zone filled and a
        ' latitude set, 2 + 1 + 2 = 5 rows.
        Dim NumRighe As Integer = 0

        If dg.Committente.Length > 0 Then NumRighe += 1
        If dg.Cantiere.Length > 0 Then NumRighe += 1
        If dg.Localita.Length > 0 Then NumRighe += 1
        If dg.Operatore.Length > 0 Then NumRighe += 1
        If dg.Responsabile.Length > 0 Then NumRighe += 1
        If dg.Zona.Length > 0 Then NumRighe += 1
        NumRighe += 1
        ' Single.MinValue on the latitude means no coordinates; when a latitude is present, the
        ' latitude and longitude rows are both added.
        If dg.latitudine <> Single.MinValue Then NumRighe += 2

        ' VB array bounds are upper indexes, so NumRighe - 1 gives exactly NumRighe rows. Because
        ' the date row always counts, the array is never empty.
        Dim Dati(NumRighe - 1, 1) As String
        'Riempio la tabella con i dati disponibili
        NumRighe = 0
        If dg.Committente.Length > 0 Then
            Dati(NumRighe, 0) = Dormeto.Translation.ClassTranslate.Translate.Lr(2716, ah.ej(27098))
            Dati(NumRighe, 1) = dg.Committente
            NumRighe += 1
        End If
        If dg.Cantiere.Length > 0 Then
            Dati(NumRighe, 0) = Dormeto.Translation.ClassTranslate.Translate.Lr(2717, ah.ej(27115))
            Dati(NumRighe, 1) = dg.Cantiere
            NumRighe += 1
        End If
        If dg.Localita.Length > 0 Then
            Dati(NumRighe, 0) = Dormeto.Translation.ClassTranslate.Translate.Lr(2718, ah.ej(27106))
            Dati(NumRighe, 1) = dg.Localita
            NumRighe += 1
        End If
        If dg.Operatore.Length > 0 Then
            Dati(NumRighe, 0) = Dormeto.Translation.ClassTranslate.Translate.Lr(2719, ah.ej(27128))
            Dati(NumRighe, 1) = dg.Operatore
            NumRighe += 1
        End If

        If dg.Responsabile.Length > 0 Then
            Dati(NumRighe, 0) = Dormeto.Translation.ClassTranslate.Translate.Lr(2720, ah.ej(27126))
            Dati(NumRighe, 1) = dg.Responsabile
            NumRighe += 1
        End If
        If dg.Zona.Length > 0 Then
            Dati(NumRighe, 0) = Dormeto.Translation.ClassTranslate.Translate.Lr(2721, ah.ej(27035))
            Dati(NumRighe, 1) = dg.Zona
            NumRighe += 1
        End If

        ' The date row is always written, in the same place as the unconditional increment in the
        ' counting pass.
        Dati(NumRighe, 0) = Dormeto.Translation.ClassTranslate.Translate.Lr(2722, ah.ej(27038))
        Dati(NumRighe, 1) = dg.DataProva.ToString(ah.ej(27025))
        NumRighe += 1
        If dg.latitudine <> Single.MinValue Then
            Dati(NumRighe, 0) = Dormeto.Translation.ClassTranslate.Translate.Lr(2723, ah.ej(26699))
            Dati(NumRighe, 1) = dg.latitudine.ToString(ah.ej(26688))
            NumRighe += 1
            Dati(NumRighe, 0) = Dormeto.Translation.ClassTranslate.Translate.Lr(2724, ah.ej(26713))
            Dati(NumRighe, 1) = dg.longitudine.ToString(ah.ej(26688))
            NumRighe += 1
        End If

        ' PrintMatrixDati receives the rows in the fixed order client, site, locality, operator,
        ' manager, zone, date, latitude and longitude, with missing fields left out.
        CStampa.PrintMatrixDati(Dati)

        ' The location image is framed by one line before and one after, each written with the
        ' same call; with no image nothing extra is written.
        If Progetto.DatiGenerali.getImageLocalizzazione IsNot Nothing Then
            CStampa.Write(ah.ej(26709), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
            CStampa.AddImage(Progetto.DatiGenerali.getImageLocalizzazione)
            CStampa.Write(ah.ej(26709), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
        End If
    End Sub
    ''' <summary>
    ''' Writes the acquisition summary for the processed traces: trace count, record length,
    ''' geophone spacing and sample interval, followed by the trace image if one is stored.
    ''' </summary>
    Public Sub StampaTracce()
        ' With no traces the whole section is skipped, which also avoids reading index 0 of an
        ' empty list below.
        If Progetto.InputDati.TracceElaborazione.Count = 0 Then Exit Sub

        ' From here on a failing statement is skipped and the next one runs, so a missing value
        ' leaves its cell or image out instead of stopping the report.
        On Error Resume Next
        Dim Dati(3, 1) As String
        CStampa.Write(ah.ej(26662), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
        CStampa.InsertBookMark(Dormeto.Translation.ClassTranslate.Translate.Lr(2501, ah.ej(26686)), 0, True)
        CStampa.Write(Dormeto.Translation.ClassTranslate.Translate.Lr(2501, ah.ej(26686)), ClassPrintReport.EnumAlign.eaLeft, True, False, "")

        With Progetto
            Dati(0, 0) = ah.ej(26679) & Dormeto.Translation.ClassTranslate.Translate.Lr(2501, ah.ej(26686)).ToLower
            ' The integer count is converted to text by assignment into the String array.
            Dati(0, 1) = .InputDati.TracceElaborazione.Count

            ' Only the first trace is used for the length, which assumes all traces share the same
            ' sampling.
            Dim Traccia As ClassInputDati.ClassTraccia = .InputDati.TracceElaborazione(0)
            ' Length is Dt times the sample count, times 1000. With Dt = 0.0005 and 2048 samples
            ' this gives 1.024 * 1000 = 1024.
            Dim Lunghezza As Double = Traccia.Dt * Traccia.Samples.Count * 1000

            Dati(1, 0) = Dormeto.Translation.ClassTranslate.Translate.Lr(5424, ah.ej(26827)) & ah.ej(26847)
            Dati(1, 1) = Lunghezza.ToString(ah.ej(26839))
            Dati(2, 0) = Dormeto.Translation.ClassTranslate.Translate.Lr(2517, ah.ej(26859)) & ah.ej(26877)
            Dati(2, 1) = .InputDati.InterdistanzaGeofoni.ToString(ah.ej(26839))
            Dati(3, 0) = Dormeto.Translation.ClassTranslate.Translate.Lr(5425, ah.ej(26778)) & ah.ej(26847)
            ' The sample interval is scaled by 1000 in the same way as the trace length.
            Dati(3, 1) = (.InputDati.SampleInterval * 1000).ToString(ah.ej(25093))

            CStampa.PrintMatrixDati(Dati)
            CStampa.Write(ah.ej(26662), ClassPrintReport.EnumAlign.eaCenter, False, False, "")

            If Progetto.InputDati.getImageTracce IsNot Nothing Then
                CStampa.Write(ah.ej(26662), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
                CStampa.AddImage(Progetto.InputDati.getImageTracce)
                CStampa.Write(ah.ej(26662), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
            End If
        End With
    End Sub
    ''' <summary>
    ''' Writes the spectral analysis settings (frequency and velocity limits and the velocity step)
    ''' with the spectrum image, then a second bookmarked section that lists the picked points in a
    ''' table with the dispersion image. Both images come from SetupImmagini; if either is missing,
    ''' that image is just left out.
    ''' </summary>
    Public Sub StampaAnalisiSpettrale()
        ' Errors are skipped statement by statement for the whole method, so a failed value or
        ' image does not stop the report.
        On Error Resume Next
        CStampa.Write(ah.ej(31797), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
        CStampa.InsertBookMark(Dormeto.Translation.ClassTranslate.Translate.Lr(2502, ah.ej(31949)), 0, True)
        CStampa.Write(Dormeto.Translation.ClassTranslate.Translate.Lr(2502, ah.ej(31949)), ClassPrintReport.EnumAlign.eaLeft, True, False, "")

        ' Five fixed rows, indexes 0 to 4, one for each spectral parameter.
        Dim Dati(4, 1) As String
        With Progetto
            Dati(0, 0) = Dormeto.Translation.ClassTranslate.Translate.Lr(5426, ah.ej(31880)) & ah.ej(31919)
            Dati(0, 1) = FormatString(.Spettri.Fmin, 0)
            Dati(1, 0) = Dormeto.Translation.ClassTranslate.Translate.Lr(5427, ah.ej(31905)) & ah.ej(31919)
            Dati(1, 1) = FormatString(.Spettri.Fmax, 0)
            Dati(2, 0) = Dormeto.Translation.ClassTranslate.Translate.Lr(5428, ah.ej(31580)) & ah.ej(31398)
            Dati(2, 1) = FormatString(.Spettri.Vmin, 0)
            Dati(3, 0) = Dormeto.Translation.ClassTranslate.Translate.Lr(5429, ah.ej(31413)) & ah.ej(31398)
            Dati(3, 1) = FormatString(.Spettri.Vmax, 0)
            Dati(4, 0) = Dormeto.Translation.ClassTranslate.Translate.Lr(5430, ah.ej(31083)) & ah.ej(31398)
            Dati(4, 1) = FormatString(.Spettri.dv, 0)


            CStampa.PrintMatrixDati(Dati)
            CStampa.Write(ah.ej(31797), ClassPrintReport.EnumAlign.eaCenter, False, False, "")

            Dim Immagine As System.Drawing.Image = Progetto.Spettri.getImage(ClassSpettri.ETipoImg.ESpettro)

            If Immagine IsNot Nothing Then
                CStampa.Write(ah.ej(31797), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
                CStampa.AddImage(Immagine)
                CStampa.Write(ah.ej(31797), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
            End If
        End With

        ' The picked points get their own bookmark so the index lists them apart from the spectral
        ' settings.
        CStampa.Write(ah.ej(31797), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
        CStampa.InsertBookMark(Dormeto.Translation.ClassTranslate.Translate.Lr(2566, ah.ej(31102)), 0, True)
        CStampa.Write(Dormeto.Translation.ClassTranslate.Translate.Lr(2566, ah.ej(31102)), ClassPrintReport.EnumAlign.eaLeft, True, False, "")
        CStampa.Write(ah.ej(31797), ClassPrintReport.EnumAlign.eaCenter, False, False, "")

        With Progetto

            ' Row 0 holds the headers, so the table needs Count + 1 rows, and VB's upper-bound
            ' declaration gives exactly that. With 3 picks the rows run 0 to 3; with no picks only
            ' the header row is printed.
            Dim Dati2(.Spettri.VectorPeaking.Count, 3) As String
            Dim tabAlign(.Spettri.VectorPeaking.Count, 3) As ClassPrintReport.EnumAlign

            Dati2(0, 0) = ah.ej(31106)
            tabAlign(0, 0) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 1) = Dormeto.Translation.ClassTranslate.Translate.Lr(2561, ah.ej(31108)) & ah.ej(31122)
            tabAlign(0, 1) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 2) = Dormeto.Translation.ClassTranslate.Translate.Lr(2562, ah.ej(31147)) & ah.ej(31137)
            tabAlign(0, 2) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 3) = Dormeto.Translation.ClassTranslate.Translate.Lr(2552, ah.ej(29637)) & ah.ej(31797)
            tabAlign(0, 3) = ClassPrintReport.EnumAlign.eaLeft

            Dim INodo As ClassSpettri.NodePick
            ' Pick K goes in row K + 1. The number column is left-aligned and the x, y and mode
            ' values are right-aligned, so the digits line up.
            For K As Integer = 0 To .Spettri.VectorPeaking.Count - 1
                INodo = .Spettri.VectorPeaking(K)
                Dati2(K + 1, 0) = CStr(K + 1)
                tabAlign(K + 1, 0) = ClassPrintReport.EnumAlign.eaLeft
                Dati2(K + 1, 1) = FormatString(INodo.x, 1)
                tabAlign(K + 1, 1) = ClassPrintReport.EnumAlign.eaRight
                Dati2(K + 1, 2) = FormatString(INodo.y, 1)
                tabAlign(K + 1, 2) = ClassPrintReport.EnumAlign.eaRight
                Dati2(K + 1, 3) = FormatString(INodo.modo, 0)
                tabAlign(K + 1, 3) = ClassPrintReport.EnumAlign.eaRight
            Next
            ' The alignment array has the same shape as the data, so every cell has its own
            ' alignment for PrintMatrix.
            CStampa.PrintMatrix(Dati2, tabAlign, ColoreIntestazioneTabelle, Color.Black, ColoreCorpoTabelle, Color.Black)

            CStampa.Write(ah.ej(31797), ClassPrintReport.EnumAlign.eaCenter, False, False, "")

            Dim Immagine As System.Drawing.Image = Progetto.Spettri.getImage(ClassSpettri.ETipoImg.EPicking)

            If Immagine IsNot Nothing Then
                CStampa.Write(ah.ej(31797), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
                CStampa.AddImage(Immagine)
                CStampa.Write(ah.ej(31797), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
            End If

        End With
    End Sub
    ''' <summary>
    ''' Writes the inversion section: a bookmarked title, a table of the inverted layers, the error
    ''' and function values, then the inversion, profile, transfer function and vector drawing
    ''' images where they exist.
    ''' </summary>
    Public Sub StampaInversioneProfilo()
        On Error Resume Next

        CStampa.Write(ah.ej(29231), ClassPrintReport.EnumAlign.eaCenter, False, False, "")

        CStampa.InsertBookMark(Dormeto.Translation.ClassTranslate.Translate.Lr(2503, ah.ej(3677)), 0, True)
        CStampa.Write(Dormeto.Translation.ClassTranslate.Translate.Lr(2503, ah.ej(3677)), ClassPrintReport.EnumAlign.eaLeft, True, False, "")

        CStampa.Write(ah.ej(29231), ClassPrintReport.EnumAlign.eaCenter, False, False, "")

        ' The title is written before this check, so without an inversion the report still shows
        ' an empty section heading.
        If Progetto.Inversione Is Nothing Then Exit Sub

        With Progetto

            ' Headers take row 0 and layer K takes row K + 1, across nine columns, indexes 0 to 8.
            Dim Dati2(.Inversione.Strati.Count, 8) As String
            Dim tabAlign(.Inversione.Strati.Count, 8) As ClassPrintReport.EnumAlign

            Dim Strato As ClassInversion.ClassStratoInversione
            ' Running depth: the bottom of each layer is the sum of the thicknesses so far. With
            ' thicknesses 2 and 3, the first two rows show depths 2.00 and 5.00.
            Dim ProfTot As Double = 0

            Dati2(0, 0) = ah.ej(3600)
            tabAlign(0, 0) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 1) = Dormeto.Translation.ClassTranslate.Translate.Lr(2715, ah.ej(3635))
            tabAlign(0, 1) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 2) = Dormeto.Translation.ClassTranslate.Translate.Lr(1733, ah.ej(3793)) & ah.ej(3821)
            tabAlign(0, 2) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 3) = Dormeto.Translation.ClassTranslate.Translate.Lr(2563, ah.ej(2685)) & ah.ej(3821)
            tabAlign(0, 3) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 4) = Dormeto.Translation.ClassTranslate.Translate.Lr(1701, ah.ej(2598)) & ah.ej(2755)
            tabAlign(0, 4) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 5) = Dormeto.Translation.ClassTranslate.Translate.Lr(1711, ah.ej(2773))
            tabAlign(0, 5) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 6) = Dormeto.Translation.ClassTranslate.Translate.Lr(505, ah.ej(2813))
            tabAlign(0, 6) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 7) = ah.ej(2692)
            tabAlign(0, 7) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 8) = ah.ej(2704)
            tabAlign(0, 8) = ClassPrintReport.EnumAlign.eaLeft

            Dim Terreno As String = ah.ej(1566)
            Dim Terreno2 As String = ah.ej(1155)

            For K As Integer = 0 To .Inversione.Strati.Count - 1
                Strato = .Inversione.Strati(K)

                Dati2(K + 1, 0) = CStr(K + 1)
                tabAlign(K + 1, 0) = ClassPrintReport.EnumAlign.eaLeft

                Dati2(K + 1, 1) = Strato.Descrizione
                tabAlign(K + 1, 1) = ClassPrintReport.EnumAlign.eaRight

                ProfTot += Strato.SpessoreCalcolato
                Dati2(K + 1, 2) = FormatString(ProfTot, 2)
                tabAlign(K + 1, 2) = ClassPrintReport.EnumAlign.eaRight
                ' The last layer's depth and thickness are replaced by a fixed text instead of a
                ' number, so the bottom layer is shown as having no finite limit.
                If K = .Inversione.Strati.Count - 1 Then Dati2(K + 1, 2) = ah.ej(1158)

                Dati2(K + 1, 3) = FormatString(Strato.SpessoreCalcolato, 2)
                tabAlign(K + 1, 3) = ClassPrintReport.EnumAlign.eaRight
                If K = .Inversione.Strati.Count - 1 Then Dati2(K + 1, 3) = ah.ej(1158)

                ' When the layer is flagged with water, the saturated unit weight is shown;
                ' otherwise the normal unit weight. The same flag chooses between the two fixed
                ' texts in column 6.
                If Strato.Falda Then
                    Dati2(K + 1, 4) = FormatString(Strato.PesoSaturoUnitaVolume, 1)
                    tabAlign(K + 1, 4) = ClassPrintReport.EnumAlign.eaRight
                Else
                    Dati2(K + 1, 4) = FormatString(Strato.PesoUnitaVolume, 1)
                    tabAlign(K + 1, 4) = ClassPrintReport.EnumAlign.eaRight
                End If

                Dati2(K + 1, 5) = FormatString(Strato.Poisson, 2)
                tabAlign(K + 1, 5) = ClassPrintReport.EnumAlign.eaRight

                If Strato.Falda Then
                    Dati2(K + 1, 6) = Terreno
                Else
                    Dati2(K + 1, 6) = Terreno2
                End If
                tabAlign(K + 1, 6) = ClassPrintReport.EnumAlign.eaRight

                Dati2(K + 1, 7) = FormatString(Strato.Vp, 1)
                tabAlign(K + 1, 7) = ClassPrintReport.EnumAlign.eaRight

                Dati2(K + 1, 8) = FormatString(Strato.VsCalc, 1)
                tabAlign(K + 1, 8) = ClassPrintReport.EnumAlign.eaRight
            Next

            CStampa.PrintMatrix(Dati2, tabAlign, ColoreIntestazioneTabelle, Color.Black, ColoreCorpoTabelle, Color.Black)

            CStampa.Write(ah.ej(29231), ClassPrintReport.EnumAlign.eaCenter, False, False, "")

            ' Tab stops are set before the two summary lines, so the text and values in those
            ' lines line up at the given positions.
            CStampa.setTabs(14, 14.2, 15, 15.5, TXTextControl.TabType.RightTab, TXTextControl.TabType.LeftTab, TXTextControl.TabType.RightTab, TXTextControl.TabType.RightTab)
            ' The error and the function value are formatted with the same pattern and written
            ' centred below the table.
            CStampa.Write(Dormeto.Translation.ClassTranslate.Translate.Lr(5052, ah.ej(853)) & ah.ej(890) & .Inversione.ErroreElaborazione.ToString(ah.ej(888)) & ah.ej(782), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
            CStampa.Write(Dormeto.Translation.ClassTranslate.Translate.Lr(5054, ah.ej(809)) & ah.ej(890) & .Inversione.FVal.ToString(ah.ej(888)) & ah.ej(890) & ah.ej(29231), ClassPrintReport.EnumAlign.eaCenter, False, False, "")

            If Progetto.Inversione.getImage(ClassInversion.ETipoImg.EInversione) IsNot Nothing Then
                CStampa.Write(ah.ej(29231), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
                CStampa.AddImage(Progetto.Inversione.getImage(ClassInversion.ETipoImg.EInversione))
                CStampa.Write(ah.ej(29231), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
            End If
            If Progetto.Inversione.getImage(ClassInversion.ETipoImg.EProfilo) IsNot Nothing Then
                CStampa.Write(ah.ej(29231), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
                CStampa.AddImage(Progetto.Inversione.getImage(ClassInversion.ETipoImg.EProfilo))
                CStampa.Write(ah.ej(29231), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
            End If
            ' The transfer function image is added only when that object exists and holds a
            ' bitmap.
            If Progetto.FunzioneTrasferimento IsNot Nothing Then
                Dim ImgFuTr As Bitmap = Progetto.FunzioneTrasferimento.Image
                If ImgFuTr IsNot Nothing Then
                    CStampa.Write(ah.ej(29231), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
                    CStampa.AddImage(ImgFuTr)
                    CStampa.Write(ah.ej(29231), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
                End If
            End If
            ' salvaVectorDraw saves the drawing and returns a file name; an empty name means
            ' nothing was saved and the image is skipped.
            Dim NomeFile As String = MDI.ControlInversione1.CDrawInversione.salvaVectorDraw("")
            If NomeFile.Length > 0 Then
                ' The bitmap loaded from the file is copied and then disposed. A bitmap opened
                ' from a file keeps that file locked, while the copy does not, so the file stays
                ' free after this method.
                Dim BmpFile As Bitmap = New Bitmap(NomeFile)
                Dim ImgVector As Bitmap = New Bitmap(BmpFile)
                BmpFile.Dispose()
                If ImgVector IsNot Nothing Then
                    CStampa.Write(ah.ej(29231), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
                    CStampa.AddImage(ImgVector)
                    CStampa.Write(ah.ej(29231), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Writes the results section: a summary with the foundation depth, the equivalent or Vs30
    ''' velocity and the soil category, one line picked by category, and a table of per-layer
    ''' properties with a legend below it.
    ''' </summary>
    Public Sub StampaRisultati()
        On Error Resume Next

        CStampa.Write(ah.ej(6261), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
        CStampa.InsertBookMark(Dormeto.Translation.ClassTranslate.Translate.Lr(5431, ah.ej(6179)), 0, True)
        CStampa.Write(Dormeto.Translation.ClassTranslate.Translate.Lr(5431, ah.ej(6179)), ClassPrintReport.EnumAlign.eaLeft, True, False, "")
        CStampa.Write(ah.ej(6261), ClassPrintReport.EnumAlign.eaCenter, False, False, "")

        ' Three fixed rows: depth, velocity and category.
        Dim Dati(2, 1) As String
        Dim Sup As String


        With Progetto
            Dati(0, 0) = Dormeto.Translation.ClassTranslate.Translate.Lr(2569, ah.ej(6201)) & ah.ej(6343)
            Dati(0, 1) = FormatString(.CategoriaSuolo.ProfonditaPianoPosa, 2)
            ' When ClassificazioneSecondo is 1, the label holds the substratum depth and the value
            ' is Vseq; any other value shows VS30. Only the row text changes, not the row count.
            If Progetto.CategoriaSuolo.ClassificazioneSecondo = 1 Then
                Dati(1, 0) = ah.ej(6357) & .Inversione.getHSubstrato.ToString(ah.ej(5965)) & ah.ej(5976)
                Dati(1, 1) = FormatString(.Inversione.getVseq, 2)
            Else
                Dati(1, 0) = ah.ej(5975)
                Dati(1, 1) = FormatString(.Inversione.getVS30, 2)
            End If
            Dati(2, 0) = Dormeto.Translation.ClassTranslate.Translate.Lr(2505, ah.ej(5814))
            Dati(2, 1) = .CategoriaSuolo.CategoriaSuolo
        End With

        CStampa.PrintMatrixDati(Dati)
        CStampa.Write(ah.ej(6261), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
        CStampa.Write(ah.ej(6261), ClassPrintReport.EnumAlign.eaCenter, False, False, "")

        Sup = ""
        ' Each recognised category appends its own fixed text and the Descrizione from the
        ' matching Tc entry, 0 to 6. An unrecognised category leaves Sup empty, and an empty line
        ' is written.
        Select Case Progetto.CategoriaSuolo.CategoriaSuolo
            Case ah.ej(5459)
                Sup = Dormeto.Translation.ClassTranslate.Translate.Lr(5432, ah.ej(10849)) & ah.ej(10987) & Progetto.CategoriaSuolo.Tc(0).Descrizione
            Case ah.ej(5168)
                Sup = Dormeto.Translation.ClassTranslate.Translate.Lr(5432, ah.ej(10849)) & ah.ej(10996) & Progetto.CategoriaSuolo.Tc(1).Descrizione
            Case ah.ej(4317)
                Sup = Dormeto.Translation.ClassTranslate.Translate.Lr(5432, ah.ej(10849)) & ah.ej(10923) & Progetto.CategoriaSuolo.Tc(2).Descrizione
            Case ah.ej(4348)
                Sup = Dormeto.Translation.ClassTranslate.Translate.Lr(5432, ah.ej(10849)) & ah.ej(9309) & Progetto.CategoriaSuolo.Tc(3).Descrizione
            Case ah.ej(11985)
                Sup = Dormeto.Translation.ClassTranslate.Translate.Lr(5432, ah.ej(10849)) & ah.ej(9323) & Progetto.CategoriaSuolo.Tc(4).Descrizione
            Case ah.ej(12002)
                Sup = Dormeto.Translation.ClassTranslate.Translate.Lr(5432, ah.ej(10849)) & ah.ej(9330) & Progetto.CategoriaSuolo.Tc(5).Descrizione
            Case ah.ej(10860)
                Sup = Dormeto.Translation.ClassTranslate.Translate.Lr(5432, ah.ej(10849)) & ah.ej(9235) & Progetto.CategoriaSuolo.Tc(6).Descrizione
        End Select
        CStampa.Write(Sup, ClassPrintReport.EnumAlign.eaCenter, False, False, "")
        CStampa.Write(ah.ej(6261), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
        CStampa.Write(ah.ej(6261), ClassPrintReport.EnumAlign.eaCenter, False, False, "")

        CStampa.InsertBookMark(Dormeto.Translation.ClassTranslate.Translate.Lr(5433, ah.ej(9267)), 0, True)
        CStampa.Write(Dormeto.Translation.ClassTranslate.Translate.Lr(5433, ah.ej(9267)), ClassPrintReport.EnumAlign.eaLeft, True, False, "")
        CStampa.Write(ah.ej(6261), ClassPrintReport.EnumAlign.eaCenter, False, False, "")

        With Progetto

            ' Thirteen columns, indexes 0 to 12, and one row per layer plus the header row. The
            ' loop indexes CategoriaSuolo.ValoriStrati with the same K, so it must have at least
            ' as many entries as Strati. Otherwise the failing cells are skipped by the On Error
            ' handler.
            Dim Dati2(Progetto.Inversione.Strati.Count, 12) As String
            Dim tabAlign(Progetto.Inversione.Strati.Count, 12) As ClassPrintReport.EnumAlign

            Dim Strato As ClassInversion.ClassStratoInversione
            Dim ProfTot As Double = 0

            Dati2(0, 0) = ah.ej(9449)
            tabAlign(0, 0) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 1) = Dormeto.Translation.ClassTranslate.Translate.Lr(1733, ah.ej(9458)) & ah.ej(9372)
            tabAlign(0, 1) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 2) = Dormeto.Translation.ClassTranslate.Translate.Lr(2563, ah.ej(9382)) & ah.ej(9372)
            tabAlign(0, 2) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 3) = ah.ej(9392)
            tabAlign(0, 3) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 4) = ah.ej(9030)
            tabAlign(0, 4) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 5) = Dormeto.Translation.ClassTranslate.Translate.Lr(5090, ah.ej(9115)) & ah.ej(15985)
            tabAlign(0, 5) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 6) = Dormeto.Translation.ClassTranslate.Translate.Lr(1711, ah.ej(14617))
            tabAlign(0, 6) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 7) = ah.ej(14630)
            tabAlign(0, 7) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 8) = ah.ej(14792)
            tabAlign(0, 8) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 9) = ah.ej(12641)
            tabAlign(0, 9) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 10) = ah.ej(51751)
            tabAlign(0, 10) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 11) = ah.ej(51916)
            tabAlign(0, 11) = ClassPrintReport.EnumAlign.eaLeft
            Dati2(0, 12) = ah.ej(51928)
            tabAlign(0, 12) = ClassPrintReport.EnumAlign.eaLeft

            ' Dato carries one cell's text through the two thickness checks and the capped NSPT
            ' and Qc values.
            Dim Dato As String = ""

            Dim valore As Double = 0
            For K As Integer = 0 To .Inversione.Strati.Count - 1
                Strato = .Inversione.Strati(K)

                Dati2(K + 1, 0) = CStr(K + 1)
                tabAlign(K + 1, 0) = ClassPrintReport.EnumAlign.eaLeft

                ' The computed thickness is used when positive; otherwise the entered thickness is
                ' used.
                If Strato.SpessoreCalcolato > 0 Then
                    valore = Strato.SpessoreCalcolato
                Else
                    valore = Strato.Spessore
                End If
                ' Double.MaxValue marks an unbounded layer. It is shown as fixed text and not
                ' added to the running depth, so the total stays finite. With thicknesses 2, 3 and
                ' MaxValue, the depths read 2.00, 5.00 and then the text.
                If valore = Double.MaxValue Then
                    Dato = ah.ej(51937)
                Else
                    ProfTot += valore
                    Dato = FormatString(ProfTot, 2)
                End If

                Dati2(K + 1, 1) = Dato
                tabAlign(K + 1, 1) = ClassPrintReport.EnumAlign.eaRight

                ' The thickness cell uses the same marker check as the depth cell, so an unbounded
                ' layer shows the text in both columns.
                If valore = Double.MaxValue Then
                    Dato = ah.ej(51937)
                Else
                    Dato = FormatString(valore, 2)
                End If

                Dati2(K + 1, 2) = Dato
                tabAlign(K + 1, 2) = ClassPrintReport.EnumAlign.eaRight

                Dati2(K + 1, 3) = FormatString(Strato.VsCalc, 2)
                tabAlign(K + 1, 3) = ClassPrintReport.EnumAlign.eaRight

                Dati2(K + 1, 4) = FormatString(Strato.Vp, 2)
                tabAlign(K + 1, 4) = ClassPrintReport.EnumAlign.eaRight

                ' Same rule as the inversion table: the water flag picks the saturated unit
                ' weight.
                If Strato.Falda Then
                    Dati2(K + 1, 5) = FormatString(Strato.PesoSaturoUnitaVolume, 2)
                    tabAlign(K + 1, 5) = ClassPrintReport.EnumAlign.eaRight
                Else
                    Dati2(K + 1, 5) = FormatString(Strato.PesoUnitaVolume, 2)
                    tabAlign(K + 1, 5) = ClassPrintReport.EnumAlign.eaRight
                End If

                ' Poisson here comes from the category's per-layer values, not from the inversion
                ' layer as in the inversion table.
                Dati2(K + 1, 6) = FormatString(Progetto.CategoriaSuolo.ValoriStrati(K).Poisson, 2)
                tabAlign(K + 1, 6) = ClassPrintReport.EnumAlign.eaRight

                ' The shear, oedometric, bulk and Young values are divided by 1000 before
                ' formatting. A stored 45000 prints as 45.00.
                Dati2(K + 1, 7) = FormatString(Progetto.CategoriaSuolo.ValoriStrati(K).DeformazioneTaglio / 1000.0#, 2)
                tabAlign(K + 1, 7) = ClassPrintReport.EnumAlign.eaRight

                Dati2(K + 1, 8) = FormatString(Progetto.CategoriaSuolo.ValoriStrati(K).ModuloEdometrico / 1000.0#, 2)
                tabAlign(K + 1, 8) = ClassPrintReport.EnumAlign.eaRight

                Dati2(K + 1, 9) = FormatString(Progetto.CategoriaSuolo.ValoriStrati(K).CompressibilitaVolumetica / 1000.0#, 2)
                tabAlign(K + 1, 9) = ClassPrintReport.EnumAlign.eaRight

                Dati2(K + 1, 10) = FormatString(Progetto.CategoriaSuolo.ValoriStrati(K).ModuloYoung / 1000.0#, 2)
                tabAlign(K + 1, 10) = ClassPrintReport.EnumAlign.eaRight

                ' NSPT above 100 and Qc above 5000 are replaced by the same fixed text instead of
                ' the number; values at or below these limits are printed.
                If Progetto.CategoriaSuolo.ValoriStrati(K).NSPT > 100 Then
                    Dato = ah.ej(51942)
                Else
                    Dato = FormatString(Progetto.CategoriaSuolo.ValoriStrati(K).NSPT, 0)
                End If
                Dati2(K + 1, 11) = Dato
                tabAlign(K + 1, 11) = ClassPrintReport.EnumAlign.eaRight

                If Progetto.CategoriaSuolo.ValoriStrati(K).Qc > 5000 Then
                    Dato = ah.ej(51942)
                Else
                    Dato = FormatString(Progetto.CategoriaSuolo.ValoriStrati(K).Qc, 2)
                End If
                Dati2(K + 1, 12) = Dato
                tabAlign(K + 1, 12) = ClassPrintReport.EnumAlign.eaRight
            Next

            ' The table is followed by four legend lines, each built from a fixed prefix, a
            ' translated label and a shared suffix.
            CStampa.PrintMatrix(Dati2, tabAlign, ColoreIntestazioneTabelle, Color.Black, ColoreCorpoTabelle, Color.Black)
            CStampa.Write(ah.ej(6261), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
            CStampa.Write(ah.ej(51846) & Dormeto.Translation.ClassTranslate.Translate.Lr(5095, ah.ej(51279)) & ah.ej(51303), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
            CStampa.Write(ah.ej(51321) & Dormeto.Translation.ClassTranslate.Translate.Lr(1710, ah.ej(51313)) & ah.ej(51303), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
            CStampa.Write(ah.ej(51221) & Dormeto.Translation.ClassTranslate.Translate.Lr(5097, ah.ej(51256)) & ah.ej(51303), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
            CStampa.Write(ah.ej(51432) & Dormeto.Translation.ClassTranslate.Translate.Lr(5098, ah.ej(51147)) & ah.ej(51303), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
            CStampa.Write(ah.ej(6261), ClassPrintReport.EnumAlign.eaCenter, False, False, "")
        End With

    End Sub
    ''' <summary>
    ''' Formats a value as Double with a pattern picked by Digit. Callers here pass 0, 1 or 2;
    ''' values 3 and 4 have their own patterns, and any other Digit uses a further one. If the value
    ''' cannot be converted or formatted, the result is an empty string, so a bad value shows as an
    ''' empty table cell rather than an error.
    ''' </summary>
    Private Function FormatString(value As Object, Digit As Integer) As String
        Try
            ' Initialised to the same pattern as Digit 0; the Select below always assigns it
            ' again.
            Dim strDigit As String = ah.ej(57209)
            Select Case Digit
                Case 0
                    strDigit = ah.ej(57209)
                Case 1
                    strDigit = ah.ej(56839)
                Case 2
                    strDigit = ah.ej(56859)
                Case 3
                    strDigit = ah.ej(56862)
                Case 4
                    strDigit = ah.ej(56848)
                Case Else
                    strDigit = ah.ej(56873)
            End Select
            ' CType accepts any Object that converts to Double, such as Single, Integer or numeric
            ' text, before the pattern is applied.
            Return CType(value, Double).ToString(strDigit)
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
