Imports System.IO

<Serializable()>
Public Class ClassCategoriaSuolo
    Implements ICloneable

#Region "STRUTTURE PER MEMORIZZARE PROVE DI CATEGORIA DI SUOLO"
    <Serializable()>
    Public Structure ProvaCategoriaSuolo
        Public ID As Integer 'ID PER AGGANCIARE IL SONDAGGIO
        Public SiglaProva As String 'SIGLA DELLA PROVA (DB N.83)
        Public Descrizione() As String 'DESCRIZIONE PROVA (DB N.83)
        Public Data As Object 'DATA DI ESECUZIONE DELLA PROVA
        Public Pers0 As String 'NOTE INSERITE SULLA PROVA (DB83)
        Public CoefCorrelazione() As Single
        Public z() As Single 'PROFONDITA' DI MISURA
        Public NColpi() As Single 'NUMERO DI COLPI PER 30 CM REALI
        Public Tipo() As Single 'VALORE INDIFFERENTE RISPETTO ALLA PROFONDITA'. I SINGLE SONO STATI AMMESSI PER POTER INDICARE NEI CAMPIOGNAMENTI RIMANEGGIATI IL VALORE -99 INVECE DEL NON VALORE CHE SAREBBE 0
        Public TipoDescrizione() As String 'DESCRIZIONE DEL CICLO O PROVA
        Public Nspt() As Single 'NUMERO COLPI N.SPT della terna NA'
        Public VS() As Single
        Public Cu() As Single 'RISISTENZA DI PICCO NON DRENATA (kPa)
        Public IndiceOthaGoto() As Single 'Valore dell'Indice Incrementale di Victor Ohta: per ogni z (prof), questo vettore contiene un singolo valore
        Public pers2() As Single 'Velocità Principale delle Onde P (Vp1) in m/s - Indipendentemente se la prova termini o meno con pass.down
        Public pers4() As Single 'Velocità delle Onde S (Vs1) in m/s
        Public pers5() As Single 'Velocità Secondaria delle Onde P (Vp2) in m/s
        Public BetaOthaIndex As Integer  'Indice dell'Alfa di Ohta e Goto da utilizzare tra quelli predefiniti (1926)
        Public BetaOthaValore As Single   'Valore dell'Alfa di Ohta e Goto visualizzato in FrmCoefRelaz
        Public ArrotondareNspt As Integer '0 per lasciare così com'è, 1 per arrotondare uguale o sopra, 2 in difetto
        Public vs30 As Single 'VALORE DI VS MEDIO NEI PRIMI 30 METRI
        Public Nspt30 As Single 'VALORE DI NSPT MEDIO NEI PRIMI 30 METRI
        Public cu30 As Single 'VALORE DI CU MEDIO NEI PRIMI 30 METRI
        Public Pers12 As Single 'VALORE DI NUMERO DI COLPI MEDIO NEI PRIMI 30 METRI PER PENETROMETRO DINAMICO
        Public Pers13 As Single 'VALORE DI CU MEDIO NEI PRIMI 30 METRI PER PENETROMETRO DINAMICO 
        Public Pers14 As Single 'VALORE DI Nc (da corr. CU = 10*Nc) MEDIO NEI PRIMI 30 METRI PER PENETROMETRO DINAMICO 
        Public PossibileTipoE As Integer 'LA CATEGORIA CON PROFILO COMPLETO PUO' ESSERE CUI UN VALORE O =0 MENO DI 30 METRI DA CUI POTREBBERO ESSER INFCTI
        Public StimaCategoria As Integer '0 =Estrapolata dalle onde di superficie - 1 = Basandosi sul valore medio Nspt, 2= LIVELLO 3
        Public CategoriaSuolo As String 'Categoria calcolata a partire da massimo 30 metri di prova 
        Public IndiceStrumento As Integer  'Valore 0 = PENETROMETRO DINAMICO - 1: ALTRO
        Public PassoSrumento As Single 'Valore del passo dello strumento
        Public Selected As Boolean
        Public ParamGeotecAssegnati As Integer 'ASSEGNAZIONE Param. GEOTECNICI: 0: HOME, 1: + PROVE CONDUCIBILI, 2: +PROVE PENETROMETRICHE N.SPT, 3: +MODULI
    End Structure

#End Region

#Region "STRUTTURE PER MEMORIZZARE CATEGORIE DI SUOLO"
    Public Enum ETerrenoQC
        Alluvionale = 1
        Pleistocenica = 2
        AlluvionalePleistocenica = 3
    End Enum

    Public Enum ECompGranul
        LimiArgille = 1
        Sabbie = 2
        SabbieEGhiaie = 3
    End Enum

    Public Enum EFattoreEta
        Olocenici = 1
        Pleistocenici = 2
    End Enum

    ''' <summary>
    ''' A zero is stored where a row has no bound on that side; the classification methods here
    ''' never read those zero bounds.
    ''' </summary>
    <Serializable()>
    Public Structure MinMax
        Public Min As Double
        Public Max As Double
    End Structure

    <Serializable()>
    Public Structure TipoTerreno
        Public Categoria As String
        Public Descrizione As String
        Public vs30 As MinMax
        Public Nstp As MinMax
        Public Cu As MinMax
        Public Profondita As Double
    End Structure

    Public Enum BaseCalcolo
        vs30 = 1
        Nstp = 2
        Cu = 3
    End Enum
#End Region

    Public ProvaXCat() As ProvaCategoriaSuolo
    Public Tc() As TipoTerreno
    Public ProfonditaPianoPosa As Single
    Public ProfonditaSubstrato As Single

    Public ClassificazioneSecondo As Integer '1: PROVINCIA AUTONOMA BOLZANO, 2: LOMBARDIA - NO TIPE: E
    Dim CategoriaCalc As String
    Public ReadOnly Property CategoriaSuolo As String
        Get
            Return CategoriaCalc
        End Get
    End Property

    Public Sub calcCategoria(Valore As Double, B As BaseCalcolo, Optional PossibileTipoE As Boolean = False)
        On Error Resume Next
        ' Zero or negative input is taken as no data, so a measured zero never gets a category.
        If Valore <= 0 Then
            CategoriaCalc = "n.d."
            Exit Sub
        End If
        Dim i As Integer
        Dim c As String
        ' The default is the last row, "E" with the five-row table loaded by New and "DI.C.C."
        ' with the seven-row one. It stands whenever no row matches, including on shared bounds
        ' such as vs30 exactly 360 or 180.
        c = Tc(UBound(Tc)).Categoria
        ' Rows are read by position, not by name, so reordering Tc in either Load method changes
        ' the result. For vs30 and Cu the loop never exits early, so a later matching row
        ' overrides an earlier one: Cu 15 matches D at row 3 and then DI.C.A. at row 5 when seven
        ' rows exist.
        For i = 0 To UBound(Tc)
            Select Case B
                Case BaseCalcolo.vs30
                    If i = 0 Then
                        If Valore > Tc(i).vs30.Min Then
                            c = Tc(i).Categoria
                        End If

                    ElseIf i = 1 Or i = 2 Then
                        If Valore > Tc(i).vs30.Min And Valore < Tc(i).vs30.Max Then
                            c = Tc(i).Categoria
                        End If

                    ElseIf i = 3 Then
                        If Valore < Tc(i).vs30.Max Then
                            c = Tc(i).Categoria
                        End If

                    ElseIf i = 4 Then
                        ' With possibile tipo E, E replaces C or D from rows 2 and 3.
                        If (c = "C" Or c = "D") And PossibileTipoE Then
                            c = Tc(i).Categoria
                        End If
                    ElseIf i = 5 Then
                        ' Row 5 is checked after D, so with the seven-row table a vs30 below 100
                        ' ends as DI.C.A. instead of D.
                        If Valore < Tc(i).vs30.Max Then
                            c = Tc(i).Categoria
                        End If

                    End If
                Case BaseCalcolo.Nstp
                    ' For Nstp the search starts at row 1, so A is never returned, and stops at
                    ' the first match. The bounds 50 and 15 are strict on both sides, so exactly
                    ' 50 or 15 falls back to the default row.
                    If i = 1 Then
                        If Valore > Tc(i).Nstp.Min Then
                            c = Tc(i).Categoria
                            Exit For
                        End If
                    ElseIf i = 2 Then
                        If Valore > Tc(i).Nstp.Min And Valore < Tc(i).Nstp.Max Then
                            c = Tc(i).Categoria
                            Exit For
                        End If
                    ElseIf i = 3 Then
                        If Valore < Tc(i).Nstp.Max Then
                            c = Tc(i).Categoria
                            Exit For
                        End If
                    End If
                Case BaseCalcolo.Cu
                    If i = 1 Then
                        If Valore > Tc(i).Cu.Min Then
                            c = Tc(i).Categoria
                        End If
                    ElseIf i = 2 Then
                        If Valore > Tc(i).Cu.Min And Valore < Tc(i).Cu.Max Then
                            c = Tc(i).Categoria
                        End If
                    ElseIf i = 3 Then
                        If Valore < Tc(i).Cu.Max Then
                            c = Tc(i).Categoria
                        End If
                    ElseIf i = 5 Then
                        ' Row 5 exists only in the seven-row table; with the five-row table the
                        ' loop ends at 4 and this branch is never reached.
                        If Valore > Tc(i).Cu.Min And Valore < Tc(i).Cu.Max Then
                            c = Tc(i).Categoria
                        End If
                    End If
            End Select
        Next i
        CategoriaCalc = c
    End Sub

    Public Sub calcCategoriaNCT2018(Valore As Double, Substratosismico As Boolean, B As BaseCalcolo, Profsubstrato As Double, Optional PossibileTipoE As Boolean = False)

        If Valore <= 0 Then
            CategoriaCalc = "n.d."
            Exit Sub
        End If
        Dim i As Integer
        Dim c As String

        ' For vs30 the loop below already yields A above 800, so this exit changes the outcome
        ' only for the Nstp and Cu bases, which it answers with A whatever their value.
        If (Valore > 800 And Substratosismico And Profsubstrato <= 3) Then
            c = Tc(0).Categoria
            CategoriaCalc = c
            Exit Sub
        End If

        ' Starting from an empty string, a value on a bound that no row includes ends as "" rather
        ' than "n.d.", e.g. vs30 exactly 800 when this early exit is not taken.
        c = ""

        For i = 0 To UBound(Tc)
            Select Case B
                Case BaseCalcolo.vs30
                    If i = 0 Then
                        If Valore > Tc(i).vs30.Min Then
                            c = Tc(i).Categoria
                        End If

                    ElseIf i = 1 Then
                        If Valore > Tc(i).vs30.Min And Valore < Tc(i).vs30.Max Then
                            c = Tc(i).Categoria
                        End If

                    ElseIf i = 2 Then
                        ' Only this row includes its lower bound, so 180 falls in C while 360
                        ' matches no row.
                        If Valore >= Tc(i).vs30.Min And Valore < Tc(i).vs30.Max Then
                            c = Tc(i).Categoria
                            ' C and D are downgraded to E only when a seismic substrate lies
                            ' shallower than 30 m; Tc(4) must stay the E row in both tables.
                            If Substratosismico And Profsubstrato < 30 Then
                                c = Tc(4).Categoria
                            End If
                        End If
                    ElseIf i = 3 Then
                        If Valore > Tc(i).vs30.Min And Valore < Tc(i).vs30.Max Then
                            c = Tc(i).Categoria

                            If Substratosismico And Profsubstrato < 30 Then
                                c = Tc(4).Categoria
                            End If
                        End If
                    End If
                Case BaseCalcolo.Nstp
                    If i = 1 Then
                        If Valore > Tc(i).Nstp.Min Then
                            c = Tc(i).Categoria
                            Exit For
                        End If
                    ElseIf i = 2 Then
                        If Valore > Tc(i).Nstp.Min And Valore < Tc(i).Nstp.Max Then
                            c = Tc(i).Categoria
                            Exit For
                        End If
                    ElseIf i = 3 Then
                        If Valore < Tc(i).Nstp.Max Then
                            c = Tc(i).Categoria
                            Exit For
                        End If
                    End If
                Case BaseCalcolo.Cu
                    If i = 1 Then
                        If Valore > Tc(i).Cu.Min Then
                            c = Tc(i).Categoria
                        End If
                    ElseIf i = 2 Then
                        If Valore > Tc(i).Cu.Min And Valore < Tc(i).Cu.Max Then
                            c = Tc(i).Categoria
                        End If
                    ElseIf i = 3 Then
                        If Valore < Tc(i).Cu.Max Then
                            c = Tc(i).Categoria
                        End If
                    ElseIf i = 5 Then
                        If Valore > Tc(i).Cu.Min And Valore < Tc(i).Cu.Max Then
                            c = Tc(i).Categoria
                        End If
                    End If
            End Select
        Next i
        CategoriaCalc = c

    End Sub

#Region "Save/Open CATEGORIA DI SUOLO DA FINESTRA DI CALCOLO - "
    Public Sub Save_CategorySubSoil()
        On Error Resume Next
        Dim mDir As String = ClassPub.Aggiornamenti.KeyReg
        Dim PathSheetCalcCategoriaSuolo As String = GetSetting(mDir, "CategoriaSuolo", "PathSheetCalcCategoriaSuolo", "")
        Dim SheetSonde As String = GetSetting(mDir, "CategoriaSuolo", "SheetSonde", "")
        Dim dName As String = Path.GetFileNameWithoutExtension(PathSheetCalcCategoriaSuolo)
        Dim myPath As String = Application.StartupPath & "\Layout\" & dName & "\" & SheetSonde & ".pdf"

        MessageBox.Show("Funzione disabilitata.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Public Sub Open_CategorySubSoil()
        On Error Resume Next
        Dim mDir As String = ClassPub.Aggiornamenti.KeyReg
        Dim PathPDFLayout As String = GetSetting(mDir, "SettingDefault", "Path_layout_pdf", "")
        Dim DefaultFmtLayoutPDF As String = GetSetting(mDir, "SettingDefault", "PDFLayoutTemplate", "")
        Dim dName As String = Path.GetFileNameWithoutExtension(PathPDFLayout)

        Dim myPath As String = Application.StartupPath & "\Layout\" & dName & "\" & DefaultFmtLayoutPDF

        MessageBox.Show("Funzione disabilitata.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)


    End Sub
#End Region

    ''' <summary>
    ''' The constructor loads the five-row table; rows 5 and 6, which calcCategoria checks for vs30
    ''' and Cu, exist only after LoadTerrenoCategoria is called.
    ''' </summary>
    Public Sub New()
        LoadTerrenoCategoriaNTC2018()
    End Sub

    Public Sub LoadTerrenoCategoriaNTC2018()
        Dim Count As Integer = 4
        ' ReDim takes the upper bound, so Count = 4 gives five rows, A to E.
        ReDim Tc(Count)

        Tc(0).Categoria = "A"
        Tc(0).Descrizione = ""

        Tc(0).vs30.Min = 800
        Tc(0).vs30.Max = 0
        Tc(0).Nstp.Min = 0
        Tc(0).Nstp.Max = 0
        Tc(0).Cu.Min = 0
        Tc(0).Cu.Max = 0
        Tc(0).Profondita = 3   'meno di tre metri

        Tc(1).Categoria = "B"
        Tc(1).Descrizione = ""

        Tc(1).vs30.Min = 360
        Tc(1).vs30.Max = 800
        Tc(1).Nstp.Min = 50
        Tc(1).Nstp.Max = 0
        Tc(1).Cu.Min = 250
        Tc(1).Cu.Max = 0
        Tc(1).Profondita = 0

        Tc(2).Categoria = "C"
        Tc(2).Descrizione = ""

        Tc(2).vs30.Min = 180
        Tc(2).vs30.Max = 360
        Tc(2).Nstp.Min = 15
        Tc(2).Nstp.Max = 50
        Tc(2).Cu.Min = 70
        Tc(2).Cu.Max = 250
        Tc(2).Profondita = 30

        Tc(3).Categoria = "D"
        Tc(3).Descrizione = ""

        Tc(3).vs30.Min = 100
        Tc(3).vs30.Max = 180
        Tc(3).Nstp.Min = 0
        Tc(3).Nstp.Max = 15
        Tc(3).Cu.Min = 0
        Tc(3).Cu.Max = 70
        Tc(3).Profondita = 30

        Tc(4).Categoria = "E"
        Tc(4).Descrizione = ""

        Tc(4).vs30.Min = 0
        Tc(4).vs30.Max = 0
        Tc(4).Nstp.Min = 0
        Tc(4).Nstp.Max = 0
        Tc(4).Cu.Min = 0
        Tc(4).Cu.Max = 0
        Tc(4).Profondita = 30
    End Sub

    Public Sub LoadTerrenoCategoria()
        Dim Count As Integer = 6
        ' Count = 6 gives seven rows; rows 5 and 6 hold the DI.C. categories that calcCategoria
        ' compares by name and by index.
        ReDim Tc(Count)

        Tc(0).Categoria = "A"
        Tc(0).Descrizione = Dormeto.Translation.ClassTranslate.Translate().Lr(5458, "Roccia o terreno equiv.")

        Tc(0).vs30.Min = 800
        Tc(0).vs30.Max = 0
        Tc(0).Nstp.Min = 0
        Tc(0).Nstp.Max = 0
        Tc(0).Cu.Min = 0
        Tc(0).Cu.Max = 0
        Tc(0).Profondita = 3   'meno di tre metri

        Tc(1).Categoria = "B"
        Tc(1).Descrizione = Dormeto.Translation.ClassTranslate.Translate().Lr(5459, "Sabbie e ghiaie estremamente addensate")

        Tc(1).vs30.Min = 360
        Tc(1).vs30.Max = 800
        Tc(1).Nstp.Min = 50
        Tc(1).Nstp.Max = 0
        Tc(1).Cu.Min = 250
        Tc(1).Cu.Max = 0
        Tc(1).Profondita = 0

        Tc(2).Categoria = "C"
        Tc(2).Descrizione = Dormeto.Translation.ClassTranslate.Translate().Lr(5460, "Sabbie e ghiaie mediam.addensate o argille molto consist.")

        Tc(2).vs30.Min = 180
        Tc(2).vs30.Max = 360
        Tc(2).Nstp.Min = 15
        Tc(2).Nstp.Max = 50
        Tc(2).Cu.Min = 70
        Tc(2).Cu.Max = 250
        Tc(2).Profondita = 0

        Tc(3).Categoria = "D"
        Tc(3).Descrizione = Dormeto.Translation.ClassTranslate.Translate().Lr(5461, "Sabbie e ghiaie scarsam.addensate o argille scarsam.Ctonsistenti")

        Tc(3).vs30.Min = 0
        Tc(3).vs30.Max = 180
        Tc(3).Nstp.Min = 0
        Tc(3).Nstp.Max = 15
        Tc(3).Cu.Min = 0
        Tc(3).Cu.Max = 70
        Tc(3).Profondita = 0

        Tc(4).Categoria = "E"
        Tc(4).Descrizione = Dormeto.Translation.ClassTranslate.Translate().Lr(5462, "Terreni costituiti da strati con valori di Vs<Vs30<800 m/s e profondita' < 20 metri")

        Tc(4).vs30.Min = 0
        Tc(4).vs30.Max = 0
        Tc(4).Nstp.Min = 0
        Tc(4).Nstp.Max = 0
        Tc(4).Cu.Min = 0
        Tc(4).Cu.Max = 0
        Tc(4).Profondita = 20
        Tc(5).Categoria = "DI.C.A."
        Tc(5).Descrizione = Dormeto.Translation.ClassTranslate.Translate().Lr(5463, "Calcolo attraverso l'uso della risposta sismica locale")

        Tc(5).vs30.Min = 0
        Tc(5).vs30.Max = 100
        Tc(5).Nstp.Min = 0
        Tc(5).Nstp.Max = 0
        Tc(5).Cu.Min = 10
        Tc(5).Cu.Max = 20
        Tc(5).Profondita = 0
        Tc(6).Categoria = "DI.C.C."
        Tc(6).Descrizione = Dormeto.Translation.ClassTranslate.Translate().Lr(5464, "Calcolo caratterizzato da Cu<10 kPa")

        Tc(6).vs30.Min = 0
        Tc(6).vs30.Max = 0
        Tc(6).Nstp.Min = 0
        Tc(6).Nstp.Max = 0
        Tc(6).Cu.Min = 0
        Tc(6).Cu.Max = 0
        Tc(6).Profondita = 0
    End Sub

#Region "CALCOLO PARAM.GEOTECNICI"
    Public ValoriStrati() As ClassValoriGeotecniciTerreno

    <Serializable()>
    Public Class ClassValoriGeotecniciTerreno
        ''' <summary>
        ''' -1 marks a value not yet computed; CalcolaParametriGeotecnici overwrites all seven
        ''' numeric fields.
        ''' </summary>
        Public Poisson As Double = -1 '= 0.5 * (((Vp / Vs) ^ 2) - 2) / (((Vp / Vs) ^ 2) - 1)
        Public DeformazioneTaglio As Double = -1 '= Ro * Vs ^ 2
        Public CompressibilitaVolumetica As Double = -1 '= Ro * (Vp ^ 2 - (4 / 3) * Vs ^ 2)
        Public ModuloEdometrico As Double = -1 '= Ro * Vp ^ 2
        Public ModuloYoung As Double = -1

        ''' <summary>
        ''' The defaults of 1 pick the first member of each enum: LimiArgille, Olocenici and, for
        ''' BetaQc, Alluvionale, so getNSPT uses α = β = 1 and getQc uses a = 211.2, b = 0.199.
        ''' </summary>
        Public AlfaNSPT As ECompGranul = 1
        Public BetaNSPT As EFattoreEta = 1
        Public NSPT As Double = -1

        Public BetaQc As ETerrenoQC = 1
        Public Qc As Double = -1

    End Class

    Public Shared Function getNameCompGranul(Tipo As ECompGranul) As String
        Select Case Tipo
            Case ECompGranul.LimiArgille
                getNameCompGranul = Dormeto.Translation.ClassTranslate.Translate().Lr(5436, "Limi e argille")
            Case ECompGranul.Sabbie
                getNameCompGranul = Dormeto.Translation.ClassTranslate.Translate().Lr(5437, "Sabbie")
            Case ECompGranul.SabbieEGhiaie
                getNameCompGranul = Dormeto.Translation.ClassTranslate.Translate().Lr(5438, "Sabbie e ghiaie")
            Case Else
                getNameCompGranul = ""
        End Select
    End Function

    Public Shared Function getNameFattoreEta(FattoreEta As EFattoreEta) As String
        Select Case FattoreEta
            Case EFattoreEta.Olocenici : getNameFattoreEta = Dormeto.Translation.ClassTranslate.Translate().Lr(5439, "Olocenici")
            Case EFattoreEta.Pleistocenici : getNameFattoreEta = Dormeto.Translation.ClassTranslate.Translate().Lr(5440, "Pleistocenici")
            Case Else : getNameFattoreEta = ""
        End Select
    End Function

    Public Function getNSPT(Vs As Single, z As Single, Tipo As ECompGranul, FattoreEta As EFattoreEta) As Single
        Dim AlphaNSPT As Single
        Dim BetaNSPT As Single
        Select Case Tipo
            Case ECompGranul.LimiArgille : AlphaNSPT = 1
            Case ECompGranul.Sabbie : AlphaNSPT = 1.09
            Case ECompGranul.SabbieEGhiaie : AlphaNSPT = 1.19
        End Select
        Select Case FattoreEta
            Case EFattoreEta.Olocenici : BetaNSPT = 1
            Case EFattoreEta.Pleistocenici : BetaNSPT = 1.303
        End Select
        ' Inverts Vs = 54.33·β·α·(z/0.303)^0.193·N^0.173 for N. Example: z = 0.303 m and α = β = 1
        ' give N = (Vs/54.33)^5.78, so Vs = 108.66 gives about 55. A z of zero makes the divisor
        ' zero, as does a Tipo or FattoreEta outside the enums, which leaves its factor at zero.
        Return CSng(Vs / (54.33 * BetaNSPT * AlphaNSPT * (z / 0.303) ^ 0.193)) ^ (1 / 0.173)
    End Function

    Public Shared Function getNameTerrenoQc(Tipo As ETerrenoQC) As String
        Select Case Tipo
            Case ETerrenoQC.Alluvionale : getNameTerrenoQc = Dormeto.Translation.ClassTranslate.Translate().Lr(5441, "Alluvionale")
            Case ETerrenoQC.Pleistocenica : getNameTerrenoQc = Dormeto.Translation.ClassTranslate.Translate().Lr(5442, "Pleistocenica")
            Case ETerrenoQC.AlluvionalePleistocenica : getNameTerrenoQc = Dormeto.Translation.ClassTranslate.Translate().Lr(5443, "Alluvionale/Pleistocenica")
            Case Else : getNameTerrenoQc = ""
        End Select
    End Function

    Public Function getQc(Vs As Single, Tipo As ETerrenoQC) As Single
        Dim a As Single
        Dim b As Single
        Select Case Tipo
            Case ETerrenoQC.Alluvionale
                a = 211.2
                b = 0.199
            Case ETerrenoQC.Pleistocenica
                a = 193
                b = 0.315
            Case ETerrenoQC.AlluvionalePleistocenica
                a = 211.2
                b = 0.231
        End Select
        ' Inverts Vs = a·(Qc/1000)^b. Example: Alluvionale with Vs = 211.2 gives 1 × 1000 = 1000.
        Return CSng((Vs / a) ^ (1 / b)) * 1000
    End Function
#End Region

    Public Sub CalcolaParametriGeotecnici(z() As Single, Densita() As Single, vs() As Single, vp() As Single)
        '========================================================
        '   TERRENO SCIOLTO COESIVO NORMALMENTE CONSOLIDATO
        '========================================================
        'Classificazione di Robertson
        '   1	Limo argilloso e argille :                  (Nspt/Vs)=Alfa=1
        '   2	Sabbie pulite (fine > 200), sabbie limose:  (Nspt/Vs)=Alfa=1.09
        '   3	Sabbie e ghiaie                             (Nspt/Vs)=Alfa=1.19
        '   k2	Qc/Vs
        '--------------------------------------------------------
        '   k2          1               2                   3
        '   Olocenici   211.2 * vs^5.02 211.2 * vs^5.02     211.2 * vs^4.32
        '   Pleistoc.   193 * vs^3.17	193 * vs^3.17		211.2 * vs^4.32
        '========================================================
        'Paramentri Geotecnici
        ' - Nc               Numero di colpi da prove penetrometriche
        ' - Dr               Densità relativa
        ' - Rf               Resistenza a taglio di una sabbia pulita
        ' - Ca               Rigidezza secante di una sabbia pulita
        ' - Qc               Resistenza alla punta dei penetrometri statici
        ' - Cu               Coesione in condizioni non drenate
        '--------------------------------------------------------
        ' - z                Profondita'
        ' - RO               Densita' in kg/mc
        ' - vs               Velocita' delle onde di taglio
        ' - vp               Velocita' delle onde longitudinali
        ' - x2               Variabile per N (Terreno coesivo normalmente consolidato)
        'IL VALORE DI N PER I TERR. NORMALM. CONSOLIDATI LO DETERMINO SEMPRE CON LA (7) ANCHE SE LA
        'FORMULA e' USATA PER SABBIE FINI.
        'IL VALORE DI Nspt DOVREBBE ESSERE MINORE DI QUELLO CALCOLATO CON LA (8)
        'PER TEERRENI PIU' RESISTENTI.
        '========================================================
        'Sed   I valori medi sono comunque inferiori a 15 che e'
        '          il limite superiore imposto alla (3)
        '========================================================
        If (z Is Nothing) Then Return
        If (z.Length() = 0) Then Return
        If (ValoriStrati Is Nothing) Then ReDim ValoriStrati(0 To z.Count() - 1)
        ' Preserve keeps existing layer objects, so the AlfaNSPT, BetaNSPT and BetaQc chosen per
        ' layer survive a recalculation; only new layers start at the defaults. A shorter z drops
        ' the extra layers.
        ReDim Preserve ValoriStrati(0 To z.Count() - 1)
        ' Densita, vs and vp are indexed up to z.Length - 1 and must be at least that long; there
        ' is no error trap here, so a shorter array throws.
        For j As Integer = 0 To ValoriStrati.Count() - 1
            If (ValoriStrati(j) Is Nothing) Then ValoriStrati(j) = New ClassValoriGeotecniciTerreno()
            ValoriStrati(j).Poisson = CoefficientePoisson(vs(j), vp(j))
            ValoriStrati(j).DeformazioneTaglio = ModuloDeformazioneTaglio(Densita(j), vs(j))
            ValoriStrati(j).CompressibilitaVolumetica = ModuloCompressibilitaVolumetrica(Densita(j), vs(j), vp(j))
            ValoriStrati(j).ModuloEdometrico = ModuloEdometrico(Densita(j), vp(j))
            ValoriStrati(j).ModuloYoung = ModuloYoung(Densita(j), vs(j), vp(j))

            ValoriStrati(j).NSPT = getNSPT(vs(j), z(j), ValoriStrati(j).AlfaNSPT, ValoriStrati(j).BetaNSPT)
            ValoriStrati(j).Qc = getQc(vs(j), ValoriStrati(j).BetaQc)

        Next

    End Sub

    ''' <summary>
    ''' Poisson ratio from k = (vp/vs)^2 as (k/2 - 1)/(k - 1). Example: vp = 400 and vs = 200 give k
    ''' = 4 and 1/3. vp equal to vs makes the denominator zero, and vp below √2·vs gives a negative
    ''' ratio.
    ''' </summary>
    Private Function CoefficientePoisson(vs As Double, vp As Double) As Double
        Dim k As Double = (Math.Pow(vp / vs, 2))
        Return (0.50000000000000000 * (k) - 1.0000000000000000) / (k - 1.0000000000000000)
    End Function

    Private Function ModuloDeformazioneTaglio(Densita As Double, vs As Double) As Double
        ' Density in kg/m³ times (m/s)² gives Pa; dividing by 1000 returns kPa. Example: 1800 and
        ' 200 m/s give 72,000 kPa.
        Return Densita * vs ^ 2 / 1000
    End Function

    Private Function ModuloCompressibilitaVolumetrica(Densita As Double, vs As Double, vp As Double) As Double
        ' Same units; with 1800, vs 200 and vp 400 this gives 1800 × (160,000 − 53,333) / 1000 ≈
        ' 192,000 kPa.
        Return Densita * (vp ^ 2 - (4 / 3) * vs ^ 2) / 1000
    End Function

    Private Function ModuloEdometrico(Densita As Double, vp As Double) As Double
        ' With 1800 and vp 400 this gives 288,000 kPa.
        Return Densita * vp ^ 2 / 1000
    End Function

    Private Function ModuloYoung(Densita As Double, vs As Double, vp As Double) As Double
        Dim poi As Double = CoefficientePoisson(vs, vp)
        Dim ro As Double = Densita
        ' E = 2G(1 + ν); with the values above, 2 × 72,000 × 1.333 ≈ 192,000 kPa.
        Return (2 * ro * vs ^ 2) * (1 + poi) / 1000
    End Function

#Region "COMPARE TWO CUSTOM OBJECTS CLONED - UTILS ------------------------->"
    ''' <summary>
    ''' Deep copy through a serialize and deserialize round trip; every type reachable from this
    ''' class, including the nested structures and ClassValoriGeotecniciTerreno, has to stay marked
    ''' Serializable or Serialize throws.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone

        Using ms As New IO.MemoryStream()

            Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(
                Nothing, New System.Runtime.Serialization.StreamingContext(System.Runtime.Serialization.StreamingContextStates.Clone))
            bf.Serialize(ms, Me)

            ms.Seek(0, System.IO.SeekOrigin.Begin)

            Return bf.Deserialize(ms)

        End Using
    End Function

    ''' <summary>
    ''' Two instances are equal when their serialized bytes match, so every serialized field counts,
    ''' including ValoriStrati and the computed category.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If obj Is Nothing OrElse Not Me.GetType() Is obj.GetType() Then
            Return False
        End If

        Dim p As ClassCategoriaSuolo = obj
        Dim b1 As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter()
        Dim ms1 As New System.IO.MemoryStream()
        Dim ms2 As New System.IO.MemoryStream()

        b1.Serialize(ms1, Me)
        b1.Serialize(ms2, p)

        Dim buf1, buf2 As Byte()
        buf1 = ms1.ToArray()
        buf2 = ms2.ToArray()
        Dim AreEqual As Boolean = True

        ' Buffers of different length cannot match, so the byte loop runs only on equal-sized
        ' ones.
        If UBound(buf1) <> UBound(buf2) Then Return False

        For x As Integer = 0 To UBound(buf1)
            If buf1(x) <> buf2(x) Then
                AreEqual = False
                Exit For
            End If
        Next

        Return AreEqual

    End Function
#End Region

End Class
