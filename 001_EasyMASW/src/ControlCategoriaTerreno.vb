''' <summary>
''' A user control that classifies the site's soil from the layers in
''' ModuleMain.Progetto.Inversione.Strati and shows geotechnical values for each layer. Open clones
''' the saved soil category into the working project and sets the radio buttons and labels from
''' ClassificazioneSecondo: modes 0 and 2 use a Vs30 routine, mode 1 uses a Vs,eq routine. It then
''' runs the matching calculation and fills two grids. Later edits (radio buttons, checkboxes,
''' foundation depth, combo cells in the second grid) rerun the calculation and refresh the drawing
''' control passed to SetControlCategoriaTerrenoEdit. Close copies the working category back to the
''' saved project, either forced or after the user confirms.
''' </summary>
Public Class ControlCategoriaTerreno
    ''' <summary>
    ''' Column indexes of the first grid. Column 0 holds the layer number, so the values start at 1
    ''' and can index Cols directly.
    ''' </summary>
    Public Enum EcolParametri
        Profondita = 1
        Spessore = 2
        Vs = 3
        Vp = 4
        Densita = 5
        CoeffPoisson = 6
        G0 = 7
        Ed = 8
        M0 = 9
        Ey = 10
    End Enum

    ''' <summary>
    ''' Drawing control that each calculation refreshes through CaricaDati. It must be set through
    ''' SetControlCategoriaTerrenoEdit before Open or any recalculation, or those member calls fail
    ''' on Nothing.
    ''' </summary>
    Friend CDrawCatTerreni As ControlCategoriaTerrenoEdit

    ''' <summary>
    ''' Keeps the reference for later CaricaDati calls. The ByRef parameter is only read here and
    ''' never reassigned.
    ''' </summary>
    Public Sub SetControlCategoriaTerrenoEdit(ByRef c As ControlCategoriaTerrenoEdit)
        CDrawCatTerreni = c
    End Sub

    Public Sub ManageButtonsDemo()

    End Sub

#Region "Method"
    ''' <summary>
    ''' Prepares the control each time it is shown. The order matters: the clone must exist before
    ''' the mode switch loads its category table, the foundation depth must be in place before the
    ''' type-E guess, and ToGrid runs after the calculation so the grids show values computed from
    ''' the current layers.
    ''' </summary>
    Public Sub Open()
        ' The foundation-depth tooltip is cleared for every language except the one ClassPub marks
        ' as the English retrocompatibility language.
        If (Dormeto.Translation.ClassTranslate.Translate.CurrentLanguage <> ClassPub.eELanguage_RetrocompatibilityEN) Then
            TextboxProfPianoPosa.ToolTipText = ""
        End If

        ' Creates an empty saved category so the Clone always has a source.
        If ModuleMain.ProgettoSalvato.CategoriaSuolo Is Nothing Then ModuleMain.ProgettoSalvato.CategoriaSuolo = New ClassCategoriaSuolo()
        ' The working project gets a copy rather than the saved instance. Edits made here leave
        ' ProgettoSalvato unchanged until Close copies the working category back.
        ModuleMain.Progetto.CategoriaSuolo = ModuleMain.ProgettoSalvato.CategoriaSuolo.Clone()

        ' The controls and the category table are set from the clone's mode.
        Select Case ModuleMain.Progetto.CategoriaSuolo.ClassificazioneSecondo
            ' Modes 0 and 2 share LoadTerrenoCategoria and enable the S2 and type-E checkboxes.
            ' Mode 1 loads the NTC2018 table and disables both, because its routine never reads
            ' them. Any other value leaves the controls as they were.
            Case 0
                RbNT2008.Checked = True
                ModuleMain.Progetto.CategoriaSuolo.LoadTerrenoCategoria()
                InputLabel1.Text = "Possibile tipo E"
                CheckBoxS2.Enabled = True
                ChkPossibileTipoE.Enabled = True
                InputGroupHeader1.Text = "DM 14/ 01 / 2008"

            Case 1
                RBNTC2018.Checked = True
                InputLabel1.Text = "Strato di base"
                ModuleMain.Progetto.CategoriaSuolo.LoadTerrenoCategoriaNTC2018()
                ChkPossibileTipoE.Enabled = False
                CheckBoxS2.Enabled = False
                InputGroupHeader1.Text = "DM 17 / 01 / 2018 NTC"

            Case 2
                RbEC.Checked = True
                InputLabel1.Text = "Possibile tipo E"
                ModuleMain.Progetto.CategoriaSuolo.LoadTerrenoCategoria()
                CheckBoxS2.Enabled = True
                ChkPossibileTipoE.Enabled = True
                InputGroupHeader1.Text = "EC 8"
        End Select

        ' A Double is assigned to Text here, so this depends on implicit conversion to String.
        TextboxProfPianoPosa.Text = ModuleMain.Progetto.CategoriaSuolo.ProfonditaPianoPosa

        ' Loads the drawing with the freshly loaded category table before the calculation runs.
        ' The calculation routines call CaricaDati again with their results.
        CDrawCatTerreni.CaricaDati(ModuleMain.Progetto.CategoriaSuolo)

        C1InputPanel1.Enabled = True

        If ModuleMain.Progetto.CategoriaSuolo.ClassificazioneSecondo = 0 Or
            ModuleMain.Progetto.CategoriaSuolo.ClassificazioneSecondo = 2 Then

            ' The type-E guess only runs when no category string is stored yet (Nothing or empty).
            ' Setting Checked raises CheckedChanged when the value changes, and that handler
            ' already runs CalcolaCategoriaEParametri once before the explicit call below.
            If Not (ModuleMain.Progetto.CategoriaSuolo.CategoriaSuolo IsNot Nothing AndAlso ModuleMain.Progetto.CategoriaSuolo.CategoriaSuolo.Length <> 0) Then
                ChkPossibileTipoE.Checked = possibileTipoE()
            End If

        End If

        If ModuleMain.Progetto.CategoriaSuolo.ClassificazioneSecondo = 0 Or
           ModuleMain.Progetto.CategoriaSuolo.ClassificazioneSecondo = 2 Then
            CalcolaCategoriaEParametri()
        Else
            CalcolaCategoriaEParametriNTC2018()
        End If

        ToGrid()

        ' Zero delay and an Integer.MaxValue pop time make header tooltips appear at once and stay
        ' until MouseLeaveCell or a non-header cell hides them.
        With C1SuperTooltip1
            .AutomaticDelay = 0 ' Imposta il ritardo prima che appaia
            .AutoPopDelay = Integer.MaxValue '  Imposta la durata della visualizzazione
            .IsBalloon = True
        End With
    End Sub


    ''' <summary>
    ''' Rebuilds both grids from scratch out of the layer list and ValoriStrati. ValoriStrati is
    ''' indexed by layer position, so it needs one entry per layer. The first grid shows every
    ''' layer; the second omits the last one.
    ''' </summary>
    Public Sub ToGrid()
        C1FlexGrid1.Rows.DefaultSize = 22
        ' Row 0 is twice the default height so the two-line captions (name, CrLf, unit) fit.
        C1FlexGrid1.Rows(0).Height = 2 * C1FlexGrid1.Rows.DefaultSize
        C1FlexGrid1.Cols.Count = 11
        ' One header row plus one row per layer. Row I+1 shows layer I.
        C1FlexGrid1.Rows.Count = ModuleMain.Progetto.Inversione.Strati.Count + 1

        Dim s As C1.Win.FlexGrid.CellStyle
        ' A cell style named "Def" is added on every call, and both captions and data are
        ' rewritten each time, so ToGrid can be called repeatedly after edits.
        s = C1FlexGrid1.Styles.Add("Def")
        s.TextAlign = C1.Win.FlexGrid.TextAlignEnum.CenterTop
        s.WordWrap = True

        With C1FlexGrid1
            .Cols(EcolParametri.Profondita).Caption = Dormeto.Translation.ClassTranslate.Translate.Lr(1733, "Profondità [m]") + ControlChars.CrLf + "[m]"
            .Cols(EcolParametri.Spessore).Caption = Dormeto.Translation.ClassTranslate.Translate.Lr(2563, "Spessore") + ControlChars.CrLf + "[m]"
            .Cols(EcolParametri.Vs).Caption = "Vs" + ControlChars.CrLf + "[m/s]"
            .Cols(EcolParametri.Vp).Caption = "Vp" + ControlChars.CrLf + "[m/s]"
            .Cols(EcolParametri.Densita).Caption = Dormeto.Translation.ClassTranslate.Translate.Lr(5090, "γ") + " " + ControlChars.CrLf + "[kN/m3]"
            .Cols(EcolParametri.CoeffPoisson).Caption = Dormeto.Translation.ClassTranslate.Translate.Lr(1711, "v " + ControlChars.CrLf + "[,]")
            .Cols(EcolParametri.G0).Caption = "G0 " + ControlChars.CrLf + "[MPa]"
            .Cols(EcolParametri.Ed).Caption = "ED " + ControlChars.CrLf + "[MPa]"
            .Cols(EcolParametri.M0).Caption = "M0 " + ControlChars.CrLf + "[MPa]"
            .Cols(EcolParametri.Ey).Caption = "EY " + ControlChars.CrLf + "[MPa]"

            Dim f As Integer
            For f = 1 To .Cols.Count - 1
                .Cols(f).StyleFixed = s
            Next
        End With

        Dim ic As Integer
        For ic = 0 To C1FlexGrid1.Cols.Count - 1
            C1FlexGrid1.Cols(ic).TextAlignFixed = C1.Win.FlexGrid.TextAlignEnum.CenterCenter
            C1FlexGrid1.Cols(ic).DataType = GetType(String)
            C1FlexGrid1.Cols(ic).TextAlign = C1.Win.FlexGrid.TextAlignEnum.RightCenter
            ' Column 0 holds the layer number and is aligned like a header. Every other column is
            ' right-aligned text.
            If (ic = 0) Then C1FlexGrid1.Cols(ic).TextAlign = C1.Win.FlexGrid.TextAlignEnum.CenterTop
        Next

        C1FlexGrid1.Cols(EcolParametri.CoeffPoisson).Width = 88
        C1FlexGrid1.Cols(EcolParametri.G0).Width = 88
        C1FlexGrid1.Cols(EcolParametri.Ed).Width = 88
        C1FlexGrid1.Cols(EcolParametri.M0).Width = 88
        C1FlexGrid1.Cols(EcolParametri.Ey).Width = 88

        ' Y accumulates layer thicknesses to give the depth of each layer's bottom. For example,
        ' thicknesses 2.5 and 4 show depths 2.50 and 6.50. A layer whose Spessore is
        ' Double.MaxValue shows ∞ and adds nothing.
        Dim Y As Double = 0
        Dim S1 As Double = 0
        Dim Rho0 As Double
        Dim Strato As ClassInversion.ClassStratoInversione
        For I As Integer = 0 To ModuleMain.Progetto.Inversione.Strati.Count - 1
            C1FlexGrid1.Item(I + 1, 0) = I + 1
            Strato = ModuleMain.Progetto.Inversione.Strati(I)

            ' The test reads the input Spessore, but the shown thickness and depth come from
            ' SpessoreCalcolato.
            If Strato.Spessore = Double.MaxValue Then
                C1FlexGrid1.Item(I + 1, EcolParametri.Profondita) = "∞"
            Else
                Y += Strato.SpessoreCalcolato
                C1FlexGrid1.Item(I + 1, EcolParametri.Profondita) = Y.ToString("0.00")
            End If

            If Strato.Spessore = Double.MaxValue Then
                C1FlexGrid1.Item(I + 1, EcolParametri.Spessore) = "∞"
            Else
                C1FlexGrid1.Item(I + 1, EcolParametri.Spessore) = Strato.SpessoreCalcolato.ToString("0.00")
            End If

            C1FlexGrid1.Item(I + 1, EcolParametri.Vs) = Strato.VsCalc.ToString("0.00")
            C1FlexGrid1.Item(I + 1, EcolParametri.Vp) = Strato.Vp.ToString("0.00")

            ' Layers flagged Falda show the saturated unit weight; all others show the dry unit
            ' weight.
            If (Strato.Falda) Then
                Rho0 = Strato.PesoSaturoUnitaVolume
            Else
                Rho0 = Strato.PesoUnitaVolume
            End If

            C1FlexGrid1.Item(I + 1, EcolParametri.Densita) = Rho0.ToString("0.00")
            C1FlexGrid1.Item(I + 1, EcolParametri.CoeffPoisson) = ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(I).Poisson.ToString("0.00")
            ' The moduli are divided by 1000 to match the MPa in the headers. For example, a
            ' stored 150000 is shown as 150.00.
            C1FlexGrid1.Item(I + 1, EcolParametri.G0) = Format(ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(I).DeformazioneTaglio / 1000, "0.00")
            C1FlexGrid1.Item(I + 1, EcolParametri.Ed) = Format(ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(I).ModuloEdometrico / 1000, "0.00")
            C1FlexGrid1.Item(I + 1, EcolParametri.M0) = Format(ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(I).CompressibilitaVolumetica / 1000, "0.00")
            C1FlexGrid1.Item(I + 1, EcolParametri.Ey) = Format(ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(I).ModuloYoung / 1000, "0.00")
        Next

        'grid-2
        C1FlexGrid2.Rows(0).AllowMerging = True
        C1FlexGrid2.Rows.DefaultSize = 22
        C1FlexGrid2.Rows(1).Height = 2 * C1FlexGrid2.Rows.DefaultSize

        C1FlexGrid2.Styles.Normal.WordWrap = True

        C1FlexGrid2.Cols.Count = 10
        Dim Rg As C1.Win.FlexGrid.CellRange
        ' Setting Data on a range writes the same text into every cell of it, and merging then
        ' shows it once.
        Rg = C1FlexGrid2.GetCellRange(0, 5, 0, 7)
        Rg.Data = "NSPT"
        Rg = C1FlexGrid2.GetCellRange(0, 8, 0, 9)
        Rg.Data = "qC"

        C1FlexGrid2.Item(1, 5) = Dormeto.Translation.ClassTranslate.Translate.Lr(5091, "Tipologia")
        C1FlexGrid2.Item(1, 6) = Dormeto.Translation.ClassTranslate.Translate.Lr(5092, "Fattore età")
        C1FlexGrid2.Item(1, 7) = Dormeto.Translation.ClassTranslate.Translate.Lr(5093, "NSPT")
        C1FlexGrid2.Item(1, 8) = Dormeto.Translation.ClassTranslate.Translate.Lr(5094, "Tipo terreno")
        C1FlexGrid2.Item(1, 9) = Dormeto.Translation.ClassTranslate.Translate.Lr(5093, "NSPT") + "  [Kg/cm2]"

        C1FlexGrid2.Cols(1).AllowMerging = True
        C1FlexGrid2.Cols(2).AllowMerging = True
        C1FlexGrid2.Cols(3).AllowMerging = True
        C1FlexGrid2.Cols(4).AllowMerging = True

        Rg = C1FlexGrid2.GetCellRange(0, 1, 1, 1)
        Rg.Data = Dormeto.Translation.ClassTranslate.Translate.Lr(1733, "Profondità [m]") + ControlChars.CrLf + "[m]"

        Rg = C1FlexGrid2.GetCellRange(0, 2, 1, 2)
        Rg.Data = Dormeto.Translation.ClassTranslate.Translate.Lr(2563, "Spessore") + ControlChars.CrLf + "[m]"

        Rg = C1FlexGrid2.GetCellRange(0, 3, 1, 3)
        Rg.Data = "Vs" + ControlChars.CrLf + "[m/s]"
        Rg = C1FlexGrid2.GetCellRange(0, 4, 1, 4)
        Rg.Data = "Vp" + ControlChars.CrLf + "[m/s]"

        C1FlexGrid2.Styles.Fixed.TextAlign = C1.Win.FlexGrid.TextAlignEnum.CenterTop

        Dim st As String
        ' The combo lists are built from the same getName functions that C1FlexGrid2_AfterEdit
        ' compares against, so a chosen text maps straight back to its enum value.
        st = ClassCategoriaSuolo.getNameCompGranul(ClassCategoriaSuolo.ECompGranul.LimiArgille) + Chr(9) +
            ClassCategoriaSuolo.getNameCompGranul(ClassCategoriaSuolo.ECompGranul.Sabbie) + Chr(9) +
            ClassCategoriaSuolo.getNameCompGranul(ClassCategoriaSuolo.ECompGranul.SabbieEGhiaie)
        C1FlexGrid2.Cols(5).ComboList = st

        st = ClassCategoriaSuolo.getNameFattoreEta(ClassCategoriaSuolo.EFattoreEta.Olocenici) + Chr(9) +
            ClassCategoriaSuolo.getNameFattoreEta(ClassCategoriaSuolo.EFattoreEta.Pleistocenici)
        C1FlexGrid2.Cols(6).ComboList = st

        st = ClassCategoriaSuolo.getNameTerrenoQc(ClassCategoriaSuolo.ETerrenoQC.Alluvionale) + Chr(9) +
            ClassCategoriaSuolo.getNameTerrenoQc(ClassCategoriaSuolo.ETerrenoQC.Pleistocenica) + Chr(9) +
            ClassCategoriaSuolo.getNameTerrenoQc(ClassCategoriaSuolo.ETerrenoQC.AlluvionalePleistocenica)
        C1FlexGrid2.Cols(8).ComboList = st

        ' One row fewer than the layers plus the fixed rows. The last layer gets no NSPT or qC
        ' row, and the loop below stops at Count-2 to match.
        C1FlexGrid2.Rows.Count = ModuleMain.Progetto.Inversione.Strati.Count - 1 + C1FlexGrid2.Rows.Fixed
        Dim NSPTc As String = ""
        Y = 0
        S1 = 0
        For I As Integer = 0 To ModuleMain.Progetto.Inversione.Strati.Count - 2
            Strato = ModuleMain.Progetto.Inversione.Strati(I)
            C1FlexGrid2.Item(I + C1FlexGrid2.Rows.Fixed, 0) = I + 1
            If Strato.Spessore = Double.MaxValue Then
                C1FlexGrid2.Item(I + C1FlexGrid2.Rows.Fixed, 1) = "∞"
            Else
                ' S1 accumulates thicknesses the same way Y does in the first grid, giving the
                ' bottom depth of each row.
                S1 += Strato.SpessoreCalcolato
                C1FlexGrid2.Item(I + C1FlexGrid2.Rows.Fixed, 1) = S1.ToString("0.00")
            End If

            If Strato.Spessore = Double.MaxValue Then
                C1FlexGrid2.Item(I + C1FlexGrid2.Rows.Fixed, 2) = "∞"
            Else
                C1FlexGrid2.Item(I + C1FlexGrid2.Rows.Fixed, 2) = Strato.SpessoreCalcolato.ToString("0.00")
            End If

            C1FlexGrid2.Item(I + C1FlexGrid2.Rows.Fixed, 3) = Strato.VsCalc.ToString("0.00")
            C1FlexGrid2.Item(I + C1FlexGrid2.Rows.Fixed, 4) = Strato.Vp.ToString("0.00")
            C1FlexGrid2.Item(I + C1FlexGrid2.Rows.Fixed, 5) = ClassCategoriaSuolo.getNameCompGranul(ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(I).AlfaNSPT)
            C1FlexGrid2.Item(I + C1FlexGrid2.Rows.Fixed, 6) = ClassCategoriaSuolo.getNameFattoreEta(ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(I).BetaNSPT)

            ' An NSPT above 100 is shown as "NA", otherwise it is rounded to a whole number. For
            ' example, 120 shows NA and 35.4 shows 35. Qc below uses the same pattern with a 5000
            ' limit and two decimals.
            If (ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(I).NSPT > 100) Then
                NSPTc = "NA"
            Else
                NSPTc = ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(I).NSPT.ToString("0")
            End If
            C1FlexGrid2.Item(I + C1FlexGrid2.Rows.Fixed, 7) = NSPTc

            C1FlexGrid2.Item(I + C1FlexGrid2.Rows.Fixed, 8) = ClassCategoriaSuolo.getNameTerrenoQc(ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(I).BetaQc)

            If (ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(I).Qc > 5000) Then
                NSPTc = "NA"
            Else
                NSPTc = ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(I).Qc.ToString("0.00")
            End If

            C1FlexGrid2.Item(I + C1FlexGrid2.Rows.Fixed, 9) = NSPTc
        Next

        C1FlexGrid2.Cols(4).Width = 110
        C1FlexGrid2.Cols(5).Width = 170
        C1FlexGrid2.Cols(7).Width = 150
    End Sub

    ''' <summary>
    ''' Nothing is saved when ClassRegistrazione.VersioneDiprovaGPA_WP("") returns True. Otherwise
    ''' the working and saved categories are compared with Equals, and a copy is stored only when
    ''' they differ.
    ''' </summary>
    Public Sub Close(Optional ForzaSalvataggio As Boolean = False)

        If Not ClassRegistrazione.VersioneDiprovaGPA_WP("") Then
            ' A forced close stores the changes without asking and marks the file as modified.
            If ForzaSalvataggio Then
                If (Not ModuleMain.Progetto.CategoriaSuolo.Equals(ModuleMain.ProgettoSalvato.CategoriaSuolo)) Then
                    ModuleMain.ProgettoSalvato.CategoriaSuolo = ModuleMain.Progetto.CategoriaSuolo.Clone
                    ClassPub.FileModificato = True
                End If

            Else
                If (Not ModuleMain.Progetto.CategoriaSuolo.Equals(ModuleMain.ProgettoSalvato.CategoriaSuolo)) Then
                    ' Yes stores a clone and marks the file modified. No leaves the saved category
                    ' as it was, so the edits are dropped on the next Open. Cancel returns at
                    ' once.
                    Dim rs As System.Windows.Forms.DialogResult = MDI.ChiediConfermaModifiche()

                    If Not rs = DialogResult.Cancel Then
                        If rs = DialogResult.Yes Then
                            ModuleMain.ProgettoSalvato.CategoriaSuolo = ModuleMain.Progetto.CategoriaSuolo.Clone()
                            ClassPub.FileModificato = True
                        End If
                    Else
                        Exit Sub
                    End If
                End If
            End If
        End If
    End Sub

#End Region

#Region "Funzioni"

    ''' <summary>
    ''' Guesses whether the site may be type E. It walks the layers, measuring thickness below the
    ''' foundation depth. It returns True only when the last layer has VsCalc of at least 800, the
    ''' overlying thickness counted is at most 20 m, and the Vs30 category without the type-E option
    ''' is C or D. With no layers the loop is skipped and the function returns False.
    ''' </summary>
    Private Function possibileTipoE() As Boolean

        Dim ProfPianoPosa As Double = ModuleMain.Progetto.CategoriaSuolo.ProfonditaPianoPosa
        Dim Somma As Double = 0
        Dim Spess As Double = 0
        Dim flgstart As Boolean = False
        ' Each layer's thickness is SpessoreCalcolato when positive, otherwise the input Spessore.
        Dim Spesstemp As Single
        Dim depth As Single = 0

        'verifico che i livelli sotto il piano di posa non siano più di 20 mt e tutti con vs>800 m/s 

        Dim flgE As Boolean = False

        Dim Strato As ClassInversion.ClassStratoInversione

        For I As Integer = 0 To ModuleMain.Progetto.Inversione.Strati.Count - 1
            Strato = ModuleMain.Progetto.Inversione.Strati(I)

            If (Strato.SpessoreCalcolato > 0) Then
                Spesstemp = Strato.SpessoreCalcolato
            Else
                Spesstemp = Strato.Spessore
            End If

            'trovo la potenza sotto il piano di posa 
            If Somma + Spesstemp > ProfPianoPosa Then
                If flgstart = False Then
                    Spess = Somma + Spesstemp - ProfPianoPosa
                    flgstart = True
                Else
                    Spess = Spesstemp
                End If
            End If

            Somma = Somma + Spesstemp

            'se è l'ultimo strato
            If I = ModuleMain.Progetto.Inversione.Strati.Count - 1 Then

                ' The last layer decides the result. Any VsCalc below 800, or more than 20 m
                ' counted above it, returns False at once.
                If Strato.VsCalc >= 800 And depth <= 20 Then
                    flgE = True
                Else
                    Return False
                End If
            Else
                ' Spess keeps its last value, which is 0 until a layer crosses the foundation.
                ' Layers above the foundation therefore add 0 to depth.
                depth = depth + Spess

            End If

        Next

        If (flgE = True) Then
            'calcola vs30
            ModuleMain.Progetto.CategoriaSuolo.calcCategoria(ModuleMain.Progetto.Inversione.CalcolaVs30(ModuleMain.Progetto.CategoriaSuolo.ProfonditaPianoPosa), ClassCategoriaSuolo.BaseCalcolo.vs30, False)

            Select Case ModuleMain.Progetto.CategoriaSuolo.CategoriaSuolo
                Case "C", "D"
                    Return True
                Case Else
                    Return False
            End Select
        End If
    End Function

    ''' <summary>
    ''' Mode-1 calculation. CalcolaVseq returns Vs,eq, the substratum depth (stored into the
    ''' category) and a flag. These drive calcCategoriaNCT2018, and then per-layer midpoint depths,
    ''' velocities and unit weights feed CalcolaParametriGeotecnici.
    ''' </summary>
    Private Sub CalcolaCategoriaEParametriNTC2018()

        If ModuleMain.Progetto.CategoriaSuolo Is Nothing Then ModuleMain.Progetto.CategoriaSuolo = New ClassCategoriaSuolo

        '-------------------------------------------------------------------------
        'Calcolo parametri geotecnici
        '-------------------------------------------------------------------------
        Dim Vseq As Double
        Dim Flag As Boolean
        ModuleMain.Progetto.Inversione.CalcolaVseq(ModuleMain.Progetto.CategoriaSuolo.ProfonditaPianoPosa,
                               Vseq,
                               ModuleMain.Progetto.CategoriaSuolo.ProfonditaSubstrato,
                               Flag)
        ' When the substratum is shallower than 30 m, its depth is appended to the label. For
        ' example, 12.5 gives "Strato di base (12.50m)".
        If ModuleMain.Progetto.CategoriaSuolo.ProfonditaSubstrato >= 30 Then

            InputLabel1.Text = "Strato di base"

        Else
            InputLabel1.Text = "Strato di base " + "(" + ModuleMain.Progetto.CategoriaSuolo.ProfonditaSubstrato.ToString("0.00") + "m)"

        End If

        ModuleMain.Progetto.CategoriaSuolo.calcCategoriaNCT2018(Vseq, Flag, ClassCategoriaSuolo.BaseCalcolo.vs30, ModuleMain.Progetto.CategoriaSuolo.ProfonditaSubstrato, False)
        LabelVS30.Text = Vseq.ToString("0.00")

        Dim st As String

        ' The category text is read right after calcCategoriaNCT2018, before the layer parameters
        ' are computed.
        st = ModuleMain.Progetto.CategoriaSuolo.CategoriaSuolo

        'inizializza i vettori Hsi vsi y0i
        Dim Hsi() As Single = {}
        Dim vpi() As Single = {}
        Dim vsi() As Single = {}
        Dim dnsi() As Single = {}
        Dim y As Single = 0

        Dim Strato As ClassInversion.ClassStratoInversione
        Dim spess As Single


        For I As Integer = 0 To ModuleMain.Progetto.Inversione.Strati.Count - 1
            Strato = ModuleMain.Progetto.Inversione.Strati(I)

            ReDim Preserve Hsi(I)
            ReDim Preserve vpi(I)
            ReDim Preserve vsi(I)
            ReDim Preserve dnsi(I)


            ' A zero computed thickness is replaced by the input thickness on the layer object
            ' itself. Later ToGrid and calculations see that value.
            If Strato.SpessoreCalcolato = 0 Then
                Strato.SpessoreCalcolato = Strato.Spessore
            End If

            spess = Strato.SpessoreCalcolato
            ' Hsi holds each layer's midpoint depth. For example, thicknesses 2 and 4 give 1 and
            ' 4.
            Hsi(I) = y + (spess / 2)
            vpi(I) = Strato.Vp
            vsi(I) = Strato.VsCalc

            If Strato.Falda Then
                dnsi(I) = Strato.PesoSaturoUnitaVolume
            Else
                dnsi(I) = Strato.PesoUnitaVolume
            End If
            y = y + spess
        Next


        ' CalcolaParametriGeotecnici only runs when there is at least one layer.
        If ModuleMain.Progetto.Inversione.Strati.Count > 0 Then
            ModuleMain.Progetto.CategoriaSuolo.CalcolaParametriGeotecnici(Hsi, dnsi, vsi, vpi)
        End If

        LblTipoSuolo.Text = st
        CDrawCatTerreni.CaricaDati(ModuleMain.Progetto.CategoriaSuolo)


    End Sub

    ''' <summary>
    ''' Calculation for modes 0 and 2. With S2 checked, the category is fixed to "S2" without
    ''' calling calcCategoria, and LabelVS30 keeps its previous text. Otherwise Vs30 from
    ''' CalcolaVs30 and the type-E checkbox set the category. Either way, the layer arrays are
    ''' rebuilt and the geotechnical parameters recomputed.
    ''' </summary>
    Private Sub CalcolaCategoriaEParametri()
        Dim Vs30 As Double
        Dim st As String
        Dim chkE As Boolean = True

        '-------------------------------------------------------------------------
        'Calcolo categoria e Vs30
        '-------------------------------------------------------------------------

        If (CheckBoxS2.Checked = True) Then
            st = "S2"
            chkE = False    'Se la categoria è S2 è ininfluente mettere o meno il tipo E
        Else
            Vs30 = ModuleMain.Progetto.Inversione.CalcolaVs30(ModuleMain.Progetto.CategoriaSuolo.ProfonditaPianoPosa)
            ' The type-E option only reaches calcCategoria through the checkbox state, which
            ' possibileTipoE may have set.
            ModuleMain.Progetto.CategoriaSuolo.calcCategoria(Vs30, ClassCategoriaSuolo.BaseCalcolo.vs30, ChkPossibileTipoE.Checked)
            st = ModuleMain.Progetto.CategoriaSuolo.CategoriaSuolo
            LabelVS30.Text = Vs30.ToString("0.00")
        End If

        '-------------------------------------------------------------------------
        'Calcolo parametri geotecnici
        '-------------------------------------------------------------------------

        'inizializza i vettori Hsi vsi y0i
        Dim Hsi() As Single = {}
        Dim vpi() As Single = {}
        Dim vsi() As Single = {}
        Dim dnsi() As Single = {}
        Dim y As Single = 0

        Dim Strato As ClassInversion.ClassStratoInversione
        Dim spess As Single

        For I As Integer = 0 To ModuleMain.Progetto.Inversione.Strati.Count - 1
            Strato = ModuleMain.Progetto.Inversione.Strati(I)

            ReDim Preserve Hsi(I)
            ReDim Preserve vpi(I)
            ReDim Preserve vsi(I)
            ReDim Preserve dnsi(I)


            ' As in the mode-1 routine, a zero SpessoreCalcolato is overwritten on the layer with
            ' Spessore before the midpoints are built.
            If Strato.SpessoreCalcolato = 0 Then
                Strato.SpessoreCalcolato = Strato.Spessore
            End If

            spess = Strato.SpessoreCalcolato
            Hsi(I) = y + (spess / 2)
            vpi(I) = Strato.Vp
            vsi(I) = Strato.VsCalc

            If Strato.Falda Then
                dnsi(I) = Strato.PesoSaturoUnitaVolume
            Else
                dnsi(I) = Strato.PesoUnitaVolume
            End If

            y = y + spess
        Next

        If ModuleMain.Progetto.Inversione.Strati.Count > 0 Then ModuleMain.Progetto.CategoriaSuolo.CalcolaParametriGeotecnici(Hsi, dnsi, vsi, vpi)

        '-----------------------------------------------------
        'Aggiorno l'interfaccia grafica

        ChkPossibileTipoE.Enabled = chkE
        LblTipoSuolo.Text = st
        CDrawCatTerreni.CaricaDati(ModuleMain.Progetto.CategoriaSuolo)
    End Sub

#End Region

#Region "Gestione Eventi"
    ''' <summary>
    ''' Maps the checked radio button to ClassificazioneSecondo (0, 1 or 2) and copies its text to
    ''' the group header. If none is checked, the mode stays as it was. It then recalculates for
    ''' that mode.
    ''' </summary>
    Private Sub CmdTipoSuolo_Click(sender As System.Object, e As System.EventArgs) Handles CmdTipoSuolo.Click

        If RbNT2008.Checked Then
            ModuleMain.Progetto.CategoriaSuolo.ClassificazioneSecondo = 0
            InputGroupHeader1.Text = RbNT2008.Text
        End If

        If RBNTC2018.Checked Then
            ModuleMain.Progetto.CategoriaSuolo.ClassificazioneSecondo = 1
            InputGroupHeader1.Text = RBNTC2018.Text
        End If

        If RbEC.Checked Then
            ModuleMain.Progetto.CategoriaSuolo.ClassificazioneSecondo = 2
            InputGroupHeader1.Text = RbEC.Text
        End If
        CalcolaSecondoClassificazione()

    End Sub

    ''' <summary>
    ''' Recalculates by the chosen standard: NTC 2018 by Vs,eq, NTC 2008 and EC8 by Vs30.
    ''' </summary>
    Private Sub CalcolaSecondoClassificazione()
        If ModuleMain.Progetto.CategoriaSuolo.ClassificazioneSecondo = 0 Or
           ModuleMain.Progetto.CategoriaSuolo.ClassificazioneSecondo = 2 Then
            CalcolaCategoriaEParametri()
        Else
            CalcolaCategoriaEParametriNTC2018()

        End If
    End Sub

    ''' <summary>
    ''' Selects every cell, headers included, ready for the copy command.
    ''' </summary>
    Private Sub C1CommandSelezionaTutto_Click(sender As Object, e As C1.Win.Command.ClickEventArgs) Handles C1CommandSelezionaTutto.Click
        With C1FlexGrid1
            .Select(0, 0, .Rows.Count - 1, .Cols.Count - 1)
        End With
    End Sub

    Private Sub C1CommandCopia_Click(sender As Object, e As C1.Win.Command.ClickEventArgs) Handles C1CommandCopia.Click
        Clipboard.Clear()
        ' The clipboard is cleared first and then given the selection's Clip text from the first
        ' grid.
        Clipboard.SetText(C1FlexGrid1.Selection.Clip)
    End Sub

    Private Sub C1FlexGrid1_BeforeEdit(sender As Object, e As C1.Win.FlexGrid.RowColEventArgs) Handles C1FlexGrid1.BeforeEdit
        ' The first grid is display only, so every edit is cancelled.
        e.Cancel = True
    End Sub

    Private Sub C1FlexGrid1_Click(sender As Object, e As EventArgs) Handles C1FlexGrid1.Click

    End Sub

    ''' <summary>
    ''' Shows a tooltip only over row 0 of the first grid; any other cell hides it. The text is
    ''' wrapped in paragraph markup with font size 8, and placed 4 pixels right of the cell's left
    ''' edge and a third of the way down.
    ''' </summary>
    Private Sub C1FlexGrid1_MouseEnterCell(sender As Object, e As C1.Win.FlexGrid.RowColEventArgs) Handles C1FlexGrid1.MouseEnterCell
        Dim s As String = ""

        'Seleziono l'intestazione
        If e.Row = 0 Then
            Select Case e.Col
                Case 0
                    s = ""
                Case EcolParametri.Profondita
                    s = Dormeto.Translation.ClassTranslate.Translate.Lr(7133, "Profondità dal piano campagna") + "[m]"
                Case EcolParametri.Spessore
                    s = Dormeto.Translation.ClassTranslate.Translate.Lr(5082, "Spessore") + "[m]"
                Case EcolParametri.Vs
                    s = "Velocità delle onde di taglio Vs [m/s]"
                Case EcolParametri.Vp
                    s = "Velocità delle onde di compressione Vp [m/s]"
                Case EcolParametri.Densita
                    s = Dormeto.Translation.ClassTranslate.Translate.Lr(5090, "γ") + " [kN/m<sup>3</sup>]"
                Case EcolParametri.CoeffPoisson
                    s = Dormeto.Translation.ClassTranslate.Translate.Lr(1711, "v")
                Case EcolParametri.G0
                    s = Dormeto.Translation.ClassTranslate.Translate.Lr(5095, "Densità unità di volume") + " [kN/m<sup>3</sup>]"
                Case EcolParametri.Ed
                    s = Dormeto.Translation.ClassTranslate.Translate.Lr(5096, "Modulo Eodometrico") + " [kN/m<sup>3</sup>]"
                Case EcolParametri.M0
                    s = Dormeto.Translation.ClassTranslate.Translate.Lr(5097, "Coefficiente di Poisson") + " [kN/m<sup>3</sup>]"
                Case EcolParametri.Ey
                    s = Dormeto.Translation.ClassTranslate.Translate.Lr(5098, "Modulo di taglio a piccole deformazioni") + " [kN/m<sup>3</sup>]"
            End Select
        End If

        Dim r As Rectangle
        r = C1FlexGrid1.GetCellRect(e.Row, e.Col)
        Dim x1 As Integer
        x1 = r.X + 4
        Dim y1 As Integer
        y1 = CInt(r.Y + r.Height / 3)

        If s.Length > 0 Then
            Dim p As New Point(x1, y1)
            s = "<p font-size=""8"">" & s & "</P>"
            C1SuperTooltip1.Show(s, C1FlexGrid1, p)
        Else
            ' nascondo il tooltip
            Dim c1flex As C1.Win.FlexGrid.C1FlexGrid
            c1flex = (DirectCast(sender, C1.Win.FlexGrid.C1FlexGrid))
            C1SuperTooltip1.Hide(c1flex)
        End If

    End Sub

    Private Sub C1FlexGrid1_MouseLeaveCell(sender As Object, e As C1.Win.FlexGrid.RowColEventArgs) Handles C1FlexGrid1.MouseLeaveCell
        ' nascondo il tooltip
        Dim c1flex As C1.Win.FlexGrid.C1FlexGrid
        c1flex = (DirectCast(sender, C1.Win.FlexGrid.C1FlexGrid))
        C1SuperTooltip1.Hide(c1flex)
    End Sub

    ''' <summary>
    ''' Both checkbox handlers call the mode 0/2 routine directly. When Checked is set from code
    ''' while in mode 1, the mode-specific recalculation that follows in the caller determines the
    ''' final result.
    ''' </summary>
    Private Sub ChkPossibileTipoE_CheckedChanged(sender As Object, e As EventArgs) Handles ChkPossibileTipoE.CheckedChanged
        CalcolaCategoriaEParametri()
    End Sub

    Private Sub CheckBoxS2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxS2.CheckedChanged
        CalcolaCategoriaEParametri()
    End Sub

    Private Sub TextboxProfPianoPosa_TextChanged(sender As Object, e As EventArgs) Handles TextboxProfPianoPosa.TextChanged

    End Sub

    ''' <summary>
    ''' Only runs when ClassRegistrazione_FunzioneAbilitata("") allows it. The depth is parsed with
    ''' ClassPub.Valr and made positive, so "-3" becomes 3. The type-E guess and the mode taken from
    ''' the radio buttons then drive a full recalculation. The grids are not rebuilt here.
    ''' </summary>
    Private Sub TextboxProfPianoPosa_Validated(sender As Object, e As EventArgs) Handles TextboxProfPianoPosa.Validated
        If Module_Utility.ClassRegistrazione_FunzioneAbilitata("") Then

            ModuleMain.Progetto.CategoriaSuolo.ProfonditaPianoPosa = Math.Abs(ClassPub.Valr(TextboxProfPianoPosa.Text))
            ChkPossibileTipoE.Checked = possibileTipoE()

            If RbNT2008.Checked Then
                ModuleMain.Progetto.CategoriaSuolo.ClassificazioneSecondo = 0
                InputGroupHeader1.Text = RbNT2008.Text
            End If

            If RBNTC2018.Checked Then
                ModuleMain.Progetto.CategoriaSuolo.ClassificazioneSecondo = 1
                InputGroupHeader1.Text = RBNTC2018.Text
            End If

            If RbEC.Checked Then
                ModuleMain.Progetto.CategoriaSuolo.ClassificazioneSecondo = 2
                InputGroupHeader1.Text = RbEC.Text
            End If

            CalcolaSecondoClassificazione()
        End If
    End Sub

    ''' <summary>
    ''' Maps the combo text in columns 5, 6 and 8 back to enum values on ValoriStrati. The row minus
    ''' the fixed rows gives the layer index. The final Else branch catches any text that matched
    ''' nothing earlier, so it also sets SabbieEGhiaie, Pleistocenici or Pleistocenica. Each edit
    ''' recalculates and rebuilds both grids.
    ''' </summary>
    Private Sub C1FlexGrid2_AfterEdit(sender As Object, e As C1.Win.FlexGrid.RowColEventArgs) Handles C1FlexGrid2.AfterEdit
        Select Case e.Col
            Case 5 'Tipologia
                If C1FlexGrid2.Item(e.Row, e.Col) = ClassCategoriaSuolo.getNameCompGranul(ClassCategoriaSuolo.ECompGranul.LimiArgille) Then
                    ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(e.Row - C1FlexGrid2.Rows.Fixed).AlfaNSPT = ClassCategoriaSuolo.ECompGranul.LimiArgille
                ElseIf C1FlexGrid2.Item(e.Row, e.Col) = ClassCategoriaSuolo.getNameCompGranul(ClassCategoriaSuolo.ECompGranul.Sabbie) Then
                    ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(e.Row - C1FlexGrid2.Rows.Fixed).AlfaNSPT = ClassCategoriaSuolo.ECompGranul.Sabbie
                Else
                    ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(e.Row - C1FlexGrid2.Rows.Fixed).AlfaNSPT = ClassCategoriaSuolo.ECompGranul.SabbieEGhiaie
                End If
                CalcolaSecondoClassificazione()
                ToGrid()
            Case 6 'Fattore età
                If C1FlexGrid2.Item(e.Row, e.Col) = ClassCategoriaSuolo.getNameFattoreEta(ClassCategoriaSuolo.EFattoreEta.Olocenici) Then
                    ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(e.Row - C1FlexGrid2.Rows.Fixed).BetaNSPT = ClassCategoriaSuolo.EFattoreEta.Olocenici
                Else
                    ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(e.Row - C1FlexGrid2.Rows.Fixed).BetaNSPT = ClassCategoriaSuolo.EFattoreEta.Pleistocenici
                End If
                CalcolaSecondoClassificazione()
                ToGrid()
            Case 8 ' terreno Qc
                If C1FlexGrid2.Item(e.Row, e.Col) = ClassCategoriaSuolo.getNameTerrenoQc(ClassCategoriaSuolo.ETerrenoQC.Alluvionale) Then
                    ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(e.Row - C1FlexGrid2.Rows.Fixed).BetaQc = ClassCategoriaSuolo.ETerrenoQC.Alluvionale
                ElseIf C1FlexGrid2.Item(e.Row, e.Col) = ClassCategoriaSuolo.getNameTerrenoQc(ClassCategoriaSuolo.ETerrenoQC.AlluvionalePleistocenica) Then
                    ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(e.Row - C1FlexGrid2.Rows.Fixed).BetaQc = ClassCategoriaSuolo.ETerrenoQC.AlluvionalePleistocenica
                Else
                    ModuleMain.Progetto.CategoriaSuolo.ValoriStrati(e.Row - C1FlexGrid2.Rows.Fixed).BetaQc = ClassCategoriaSuolo.ETerrenoQC.Pleistocenica
                End If
                CalcolaSecondoClassificazione()
                ToGrid()
        End Select
    End Sub

    ''' <summary>
    ''' Columns 1 to 4, 7 and 9 hold computed values and reject edits. Only the combo columns 5, 6
    ''' and 8 stay editable.
    ''' </summary>
    Private Sub C1FlexGrid2_BeforeEdit(sender As Object, e As C1.Win.FlexGrid.RowColEventArgs) Handles C1FlexGrid2.BeforeEdit
        Select Case e.Col
            Case 1, 2, 3, 4, 7, 9
                e.Cancel = True
        End Select
    End Sub

    Private Sub C1FlexGrid2_Click(sender As Object, e As EventArgs) Handles C1FlexGrid2.Click

    End Sub

    Private Sub ControlCategoriaTerreno_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub RbNT2008_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RbNT2008.SelectedIndexChanged


    End Sub

    ''' <summary>
    ''' Each radio handler first sets the checkboxes, label and category table for its standard and
    ''' refreshes the drawing. It then reuses CmdTipoSuolo_Click to store the mode and recalculate.
    ''' </summary>
    Private Sub RbNT2008_Click(sender As Object, e As EventArgs) Handles RbNT2008.Click
        ''CASSIFICAZIONE NORMATIVA NCT 2008
        CheckBoxS2.Enabled = True
        ChkPossibileTipoE.Enabled = True
        InputLabel1.Text = "Possibile tipo E"
        ModuleMain.Progetto.CategoriaSuolo.LoadTerrenoCategoria()
        CDrawCatTerreni.CaricaDati(ModuleMain.Progetto.CategoriaSuolo)

        CmdTipoSuolo_Click(sender, e)
    End Sub

    Private Sub RBNTC2018_Click(sender As Object, e As EventArgs) Handles RBNTC2018.Click
        CheckBoxS2.Enabled = False
        ChkPossibileTipoE.Enabled = False
        InputLabel1.Text = "Strato di base"
        ' Mode 1 loads its own category table and disables S2 and type E, since
        ' CalcolaCategoriaEParametriNTC2018 does not read them.
        ModuleMain.Progetto.CategoriaSuolo.LoadTerrenoCategoriaNTC2018()
        CDrawCatTerreni.CaricaDati(ModuleMain.Progetto.CategoriaSuolo)

        CmdTipoSuolo_Click(sender, e)
    End Sub

    Private Sub RbEC_Click(sender As Object, e As EventArgs) Handles RbEC.Click
        CheckBoxS2.Enabled = True
        ChkPossibileTipoE.Enabled = True
        InputLabel1.Text = "Possibile tipo E"
        ' EC8 shares the NTC 2008 table loader and checkbox setup; only the mode value set in
        ' CmdTipoSuolo_Click differs.
        ModuleMain.Progetto.CategoriaSuolo.LoadTerrenoCategoria()
        CDrawCatTerreni.CaricaDati(ModuleMain.Progetto.CategoriaSuolo)

        CmdTipoSuolo_Click(sender, e)

    End Sub

    Private Sub C1InputPanel1_Click(sender As Object, e As EventArgs) Handles C1InputPanel1.Click


    End Sub

    Private Sub TextboxProfPianoPosa_MouseEnter(sender As Object, e As EventArgs) Handles TextboxProfPianoPosa.MouseEnter

    End Sub

#End Region
End Class
