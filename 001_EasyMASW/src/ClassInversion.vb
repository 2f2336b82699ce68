' Fits a layered soil model to picked dispersion-curve points and derives site parameters from the
' fitted model. ExecuteInversion turns the project's picks into sorted frequencies and an
' observed-velocity vector, packs each unlocked layer's Vs and thickness into a bounded variable
' vector, and either scores the starting model once or hands the vector and Me to a ClassSimplex.
' Core unpacks a trial vector, derives Vp from Poisson's ratio, calls
' ClassWrapper.dispersion_curve_rayleigh_ and returns a misfit; SalvaSoluzione appends each usable
' score to Soluzioni, which is then sorted so item 0 is the lowest misfit. SetSoluzione copies a
' chosen solution into the layers, and GetVelocita, GetDispersione, CalcolaVs30 and CalcolaVseq
' work from those copied values. Clone, Equals and the stored images all go through
' BinaryFormatter.
Imports System.IO
Imports System.Xml
Imports System.Runtime.Serialization.Formatters.Binary
Imports Dormeto.Translation

''' <summary>
''' Serializable because Clone and Equals run the whole object through BinaryFormatter; every
''' non-Nothing field value, including Simplesso once it is created and the nested layer and
''' solution types, has to be serializable or serialization throws.
''' </summary>
<Serializable()> _
Public Class ClassInversion
    Implements ICloneable


    ''' <summary>
    ''' Chooses which comparer OrdinaSoluzioni uses: percent error, or the misfit stored in FVal.
    ''' </summary>
    Public Enum EnumTipoOrdinamento
        ETipoErrorePercentuale
        ETipoFattoreDisadattamento
    End Enum

    ''' <summary>
    ''' Selects the byte-array slot used by setImage and getImage; any value other than EInversione
    ''' maps to ImageProfilo.
    ''' </summary>
    Public Enum ETipoImg
        EInversione
        EProfilo
    End Enum

    ''' <summary>
    ''' EProfessional reads VectorPeaking with one block of slots per mode and is the only mode in
    ''' which Core calls the dispersion routine; ESemplificata reads VectorPeakingSempl with one
    ''' slot per frequency.
    ''' </summary>
    Public Enum ETipoElaborazione
        EProfessional
        ESemplificata
        ' Other names of the two analyses.
        EStandard = EProfessional
        EClassic = ESemplificata
    End Enum

    ''' <summary>
    ''' A Nothing image clears the chosen slot; otherwise the Image is serialized into a new byte
    ''' array, so the stored copy does not follow later changes to the caller's object.
    ''' </summary>
    Public Sub setImage(Img As Image, Tipo As ETipoImg)
        If Img Is Nothing Then
            If Tipo = ETipoImg.EInversione Then
                ImageInversione = Nothing
            Else
                ImageProfilo = Nothing
            End If
            Exit Sub
        End If
        Dim nBinaryFormatter As New BinaryFormatter
        Dim nMemoryStream As New MemoryStream
        '
        nBinaryFormatter.Serialize(nMemoryStream, Img)
        If Tipo = ETipoImg.EInversione Then
            ImageInversione = nMemoryStream.ToArray()
        Else
            ImageProfilo = nMemoryStream.ToArray()
        End If
    End Sub

    ''' <summary>
    ''' Reverses setImage and builds a new Image from the stored bytes on every call; an empty slot
    ''' returns Nothing instead of throwing.
    ''' </summary>
    Public Function getImage(Tipo As ETipoImg) As Image
        Dim ImageBytes As Byte()
        If Tipo = ETipoImg.EInversione Then
            ImageBytes = ImageInversione
        Else
            ImageBytes = ImageProfilo
        End If
        If ImageBytes Is Nothing Then Return Nothing
        Dim nMemoryStream As New MemoryStream(ImageBytes)
        Dim nBinaryFormatter As New BinaryFormatter
        Return DirectCast(nBinaryFormatter.Deserialize(nMemoryStream), Image)
    End Function

    ''' <summary>
    ''' Shared start-up hook for the native dispersion module; if the call throws for any reason,
    ''' the splash form is closed, an error is shown and logged, and the application is told to
    ''' exit.
    ''' </summary>
    Public Shared Sub Init()
        Try
            Call ClassWrapper.dispersion_curve_init_(0)
        Catch ex As Exception
            FormSplsh.Close()
            MessageBox.Show(ClassTranslate.Translate().Lr(5418, "EPerformerTerminated") & vbCrLf & "Dispersion curve module failed to be loaded.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            System.Diagnostics.Trace.WriteLine(ex.Message)
            ' Application.Exit does not stop execution at once, so Exit Sub is what returns
            ' control to the caller.
            Application.Exit()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' The field initializers run before this body, so ErrorePercentualeAmmissibile ends up as
    ''' Double.MaxValue, not Double.MinValue. Soluzioni starts empty so that the Count checks in the
    ''' getters never meet Nothing.
    ''' </summary>
    Public Sub New()
        ElaborazioneEffettuata = False
        ErrorePercentualeAmmissibile = Double.MaxValue
        Soluzioni = New ArrayList
        ElaborazioneEffettuata = False
    End Sub

    ''' <summary>
    ''' Shared, so one processing mode applies to every instance at once; BinaryFormatter does not
    ''' write shared fields, so Clone and saved copies do not carry it.
    ''' </summary>
    Private Shared _tipoElaborazione As ETipoElaborazione = ETipoElaborazione.EProfessional

    ''' <summary>
    ''' Replacing the list does not recompute QuotaIniziale. Other members treat the last element as
    ''' the basement: AddStrato inserts before it, EliminaStrato will not remove it, and its
    ''' thickness is never a fitting variable.
    ''' </summary>
    Public Property Strati() As ArrayList
        Get
            Return _Strati
        End Get
        Set(v As ArrayList)
            _Strati = v
        End Set
    End Property

    ''' <summary>
    ''' Forwards to Simplesso, which stays Nothing until ExecuteInversion creates it, so this
    ''' property can be used only after an inversion has started.
    ''' </summary>
    Public Property InterrompiCalcolo As Boolean
        Get
            Return Simplesso.InterrompiCalcolo
        End Get
        Set(v As Boolean)
            Simplesso.InterrompiCalcolo = v
        End Set
    End Property

    ''' <summary>
    ''' Stays 0 until ExecuteInversion sets ElaborazioneEffettuata at its very end, even while
    ''' Soluzioni is being filled.
    ''' </summary>
    Public ReadOnly Property NumeroSoluzioni() As Int32
        Get
            If ElaborazioneEffettuata = False Then Return (0)
            Return Soluzioni.Count
        End Get
    End Property

    ''' <summary>
    ''' Item 0 holds the lowest FVal only after a sort by misfit. The late-bound FVal read sits in a
    ''' Try that returns 0 on any failure.
    ''' </summary>
    Public ReadOnly Property GerErroreMinimoRilevato() As Double
        Get
            Dim Dato As Double = 0
            Try
                If Soluzioni.Count = 0 Then Return 0
                Dato = Soluzioni(0).FVal
            Catch ex As Exception
            End Try
            Return Dato
        End Get
    End Property

    ''' <summary>
    ''' Returns -1 on an empty list, whereas getMinimoErrorePercentuale returns 0. Item 0 holds the
    ''' smallest percent error only after OrdinaSoluzioni has sorted with ETipoErrorePercentuale.
    ''' </summary>
    Public ReadOnly Property GetErrorePercMinimo As Double
        Get
            If Soluzioni.Count > 0 Then
                Return CType(Soluzioni(0), StructSoluzione).ErrorePercentuale
            Else
                Return (-1)
            End If
        End Get
    End Property

    ''' <summary>
    ''' ExecuteInversion raises nmodes to at least the number of modes found in the picks, and
    ''' GetVelocita and GetDispersione size their outputs by it.
    ''' </summary>
    Property NumeroModi As Integer
        Get
            Return nmodes
        End Get
        Set(v As Integer)
            nmodes = v
        End Set
    End Property

    ''' <summary>
    ''' Reads item 0 without re-sorting, so the value matches whatever sort order was applied last.
    ''' </summary>
    Public ReadOnly Property getMinimoDisadattamento() As Double
        Get
            If Soluzioni.Count > 0 Then
                Return CType(Soluzioni(0), StructSoluzione).FVal
            Else
                Return (0)
            End If
        End Get
    End Property

    Public ReadOnly Property getMinimoErrorePercentuale() As Double
        Get
            If Soluzioni.Count > 0 Then
                Return CType(Soluzioni(0), StructSoluzione).ErrorePercentuale
            Else
                Return (0)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Records the order last applied by OrdinaSoluzioni; the default is ETipoErrorePercentuale
    ''' until a sort runs.
    ''' </summary>
    Public ReadOnly Property getTipoOrdinamentoAttuale() As EnumTipoOrdinamento
        Get
            Return _tipoOrdinamento
        End Get
    End Property

    ''' <summary>
    ''' Cached results: _vseq and _Hsubstrato come from the last CalcolaVseq and _vs30 from the last
    ''' CalcolaVs30, and each reads 0 until that method runs.
    ''' </summary>
    Public ReadOnly Property getVseq() As Double
        Get
            Return _vseq
        End Get
    End Property

    Public ReadOnly Property getHSubstrato() As Double
        Get
            Return _Hsubstrato
        End Get
    End Property

    Public ReadOnly Property getVS30() As Double
        Get
            Return _vs30
        End Get
    End Property

    Public Shared Property TipoElaborazione() As ETipoElaborazione
        Get
            Return _tipoElaborazione
        End Get
        Set(v As ETipoElaborazione)
            _tipoElaborazione = v
        End Set
    End Property

    ''' <summary>
    ''' omegaGroup holds nsamples+2 angular frequencies padded at both ends, and this returns only
    ''' the inner ones, converted back to Hz. Example: picks at 5, 10 and 20 Hz give omegaGroup =
    ''' {0.5·ω(5), ω(5), ω(10), ω(20), 1.1·ω(20)}, UBound 4, so Res has 3 entries: 5, 10 and 20.
    ''' </summary>
    Public ReadOnly Property getFrequenzeMassimi() As Double()
        Get
            If omegaGroup Is Nothing Then Return Nothing
            Dim Res(UBound(omegaGroup) - 2) As Double
            For ii = 1 To UBound(omegaGroup) - 1
                Res(ii - 1) = omegaGroup(ii) / (2 * Math.PI)
            Next
            Return Res
        End Get
    End Property


    ''' <summary>
    ''' 1-based index of the solution last applied by SetSoluzione.
    ''' </summary>
    Private _solCorrente As Int32

    Public ReadOnly Property SoluzioneCorrente() As Int32
        Get
            Return _solCorrente
        End Get
    End Property

    ''' <summary>
    ''' Seeds every layer's starting Vs and its Vs bounds from the picks in
    ''' ModuleMain.Progetto.Spettri.VectorPeaking, which must be filled and must match the layer
    ''' depths that are already set.
    ''' </summary>
    Public Sub SetupInversione(VectorPeaking As ArrayList)
        Dim node As ClassSpettri.NodePick

        Dim ProfMin(ModuleMain.Progetto.Spettri.VectorPeaking.Count - 1) As Double
        Dim ProfMed(UBound(ProfMin)) As Double
        Dim ProfMax(UBound(ProfMin)) As Double

        Dim PMin(UBound(ProfMin)) As Double
        Dim PEmp(UBound(ProfMin)) As Double
        Dim PMax(UBound(ProfMin)) As Double

        For ii = 0 To ModuleMain.Progetto.Spettri.VectorPeaking.Count - 1
            node = ModuleMain.Progetto.Spettri.VectorPeaking(ii)
            ' Velocity divided by frequency is a wavelength, used here as a depth estimate: the
            ' lower bound uses half its wavelength, the others the full one. Example: x = 10, ymin
            ' = 200, y = 250, ymax = 300 give depths 10, 25 and 30.
            ProfMin(ii) = (node.ymin / node.x) / 2
            ProfMed(ii) = node.y / node.x
            ProfMax(ii) = node.ymax / node.x

            PMin(ii) = node.ymin
            PEmp(ii) = node.y
            PMax(ii) = node.ymax
        Next

        Dim Layer As ClassStratoInversione
        Dim VsMed1 As Double
        Dim Counter As Integer
        Dim ProfG As Double

        ' For each layer, averages every pick velocity whose estimated depth lies within [top, top
        ' + thickness]; one pick can add up to three values, and a value exactly on a boundary
        ' counts for both layers.
        For ii = 0 To _Strati.Count - 1
            Layer = _Strati(ii)
            VsMed1 = 0
            Counter = 0
            ProfG = Layer.QuotaIniziale + Layer.Spessore
            For ss = 0 To UBound(ProfMed)
                If ProfMin(ss) >= Layer.QuotaIniziale And ProfMin(ss) <= ProfG Then
                    VsMed1 += PMin(ss)
                    Counter += 1
                End If
                If ProfMed(ss) >= Layer.QuotaIniziale And ProfMed(ss) <= ProfG Then
                    VsMed1 += PEmp(ss)
                    Counter += 1
                End If
                If ProfMax(ss) >= Layer.QuotaIniziale And ProfMax(ss) <= ProfG Then
                    VsMed1 += PMax(ss)
                    Counter += 1
                End If
            Next

            ' A layer with no picks in range inherits the previous layer's starting Vs, and the
            ' first layer falls back to 400.
            If Counter = 0 Then
                If ii > 0 Then
                    VsMed1 = DirectCast(_Strati(ii - 1), ClassStratoInversione).VsIniziale
                Else
                    VsMed1 = 400
                End If
            Else
                VsMed1 /= Counter
            End If

            ' The bounds span half to twice the mean. Example: a mean of 300 gives 150 to 600,
            ' with 300 as the start.
            DirectCast(_Strati(ii), ClassStratoInversione).VsMinCostraint = VsMed1 / 2
            DirectCast(_Strati(ii), ClassStratoInversione).VsMaxCostraint = VsMed1 * 2
            DirectCast(_Strati(ii), ClassStratoInversione).VsIniziale = VsMed1

            ' Keeps the upper bound non-decreasing with depth by lifting it a random 10 to 50
            ' above the previous layer's. Example: previous maximum 600 and current 500 give a new
            ' maximum between 610 and 650.
            If ii > 0 AndAlso DirectCast(_Strati(ii), ClassStratoInversione).VsMaxCostraint < DirectCast(_Strati(ii - 1), ClassStratoInversione).VsMaxCostraint Then
                DirectCast(_Strati(ii), ClassStratoInversione).VsMaxCostraint = DirectCast(_Strati(ii - 1), ClassStratoInversione).VsMaxCostraint + RANDOM(10, 50)
            End If

        Next

    End Sub

    ''' <summary>
    ''' VB Rnd returns values in [0, 1), so the result lies in [Min, max). It is not reseeded here.
    ''' </summary>
    Private Function RANDOM(Min As Double, max As Double) As Double

        RANDOM = Min + (max - Min) * Rnd()

    End Function

    ''' <summary>
    ''' Rejects negative indexes and the last index, so the basement can never be removed this way.
    ''' </summary>
    Public Sub EliminaStrato(Index As Int32)
        If Index < 0 Or Index >= Strati.Count - 1 Then Exit Sub
        Strati.RemoveAt(Index)
        ' The existing comment covers the rebuild; this branch only handles the case where the
        ' basement alone is left.
        If Strati.Count = 1 Then
            DirectCast(Strati.Item(0), ClassStratoInversione).QuotaIniziale = 0
        Else
            ' Layer 0 starts at 0; each other QuotaIniziale is rebuilt as the previous layer's top plus its thickness.
            DirectCast(Strati.Item(0), ClassStratoInversione).QuotaIniziale = 0
            For ii = 1 To Strati.Count - 1
                DirectCast(Strati.Item(ii), ClassStratoInversione).QuotaIniziale = DirectCast(Strati.Item(ii - 1), ClassStratoInversione).QuotaIniziale + DirectCast(Strati.Item(ii - 1), ClassStratoInversione).Spessore
            Next
        End If

    End Sub

    ''' <summary>
    ''' Adds a layer directly above the basement. The list needs at least one element, or Item(Count
    ''' - 1) fails. Example: one 3 m layer at 0 plus a basement at 3, with Spessore 2, gives a new
    ''' layer at 3 and moves the basement to 5.
    ''' </summary>
    Public Sub AddStrato(Spessore As Double)
        Dim ProfG As Double = 0

        Dim BasementObject = _Strati.Item(_Strati.Count - 1)
        _Strati.RemoveAt(_Strati.Count - 1)

        If _Strati.Count > 0 Then
            ProfG = DirectCast(_Strati.Item(_Strati.Count - 1), ClassStratoInversione).QuotaIniziale + DirectCast(_Strati.Item(_Strati.Count - 1), ClassStratoInversione).Spessore
        End If

        ' The new layer keeps the constructor defaults (VsIniziale 0, Poisson 0.2), so
        ' SetupInversione or the user has to supply its Vs before Core sees it, or the
        ' zero-velocity check stops the run.
        Dim Strato As New ClassStratoInversione
        Strato.QuotaIniziale = ProfG
        Strato.Spessore = Spessore
        _Strati.Add(Strato)
        '
        DirectCast(BasementObject, ClassStratoInversione).QuotaIniziale = Strato.QuotaIniziale + Strato.Spessore
        _Strati.Add(BasementObject)
    End Sub

    ''' <summary>
    ''' Inserts a layer at Posizione among the non-basement layers; Posizione must lie between 0 and
    ''' that count, or Item throws. A new list replaces Strati, so code that still holds the old
    ''' ArrayList does not see the change.
    ''' </summary>
    Public Sub AddStrato(Spessore As Double, Posizione As Int32)

        Dim ProfG As Double = 0

        Dim NuoviStrati As New ArrayList

        Dim BasementObject = Strati.Item(Strati.Count - 1)
        Strati.RemoveAt(Strati.Count - 1)

        For ii = 0 To Posizione - 1
            NuoviStrati.Add(Strati.Item(ii))
        Next

        Dim Strato As New ClassStratoInversione

        If Posizione > 0 Then
            ProfG = DirectCast(Strati.Item(Posizione - 1), ClassStratoInversione).QuotaIniziale + DirectCast(Strati.Item(Posizione - 1), ClassStratoInversione).Spessore
        End If

        Strato.QuotaIniziale = ProfG
        Strato.Spessore = Spessore

        NuoviStrati.Add(Strato)

        For ii = Posizione To Strati.Count - 1
            NuoviStrati.Add(Strati.Item(ii))
        Next
        NuoviStrati.Add(BasementObject)

        Strati = NuoviStrati

        ' Rebuilds every top from layer 0 downward, which also shifts the layers below the
        ' inserted one by its thickness.
        For ii = 1 To Strati.Count - 1
            DirectCast(Strati.Item(ii), ClassStratoInversione).QuotaIniziale = DirectCast(Strati.Item(ii - 1), ClassStratoInversione).QuotaIniziale + DirectCast(Strati.Item(ii - 1), ClassStratoInversione).Spessore
        Next

    End Sub


    ''' <summary>
    ''' Converts Vs to Vp with the ratio kk = sqrt((1 − 2ν) / (2(1 − ν))) taken from each layer's
    ''' Poisson value. Example: ν = 0.2 gives kk = sqrt(0.6 / 1.6) ≈ 0.612, so Vs 300 gives Vp ≈
    ''' 490. ν = 0.5 makes kk 0 and Vp infinite. VsInp needs at least as many entries as there are
    ''' layers.
    ''' </summary>
    Private Function SetVP(VsInp As Double()) As Double()

        If VsInp Is Nothing Then Return Nothing

        Dim Strato As ClassStratoInversione
        Dim VpStrati(_Strati.Count - 1) As Double

        For ii = 0 To _Strati.Count - 1
            Strato = _Strati.Item(ii)
            If VpStrati(ii) = 0 Then
                ' kk is computed as a Single, so Vp carries single-precision rounding.
                Dim kk As Single = Math.Sqrt((1 - (2 * Strato.Poisson)) / (2 * (1 - Strato.Poisson)))
                VpStrati(ii) = VsInp(ii) / kk
            End If
        Next

        Return VpStrati

    End Function

    ''' <summary>
    ''' Scores one trial vector with Core and, when the score is finite and not the 1000 abort
    ''' value, appends it to Soluzioni as a StructSoluzione. It always returns 0; a Termina set by
    ''' Core returns before anything is stored.
    ''' </summary>
    Public Function SalvaSoluzione(ByRef XTest() As Double, YDati() As Double, ByRef Termina As Boolean, UnicaSoluzione As Boolean) As Double
        Dim ErrPerc1, VAL As Double

        VAL = Core(XTest, YDati, Termina, ErrPerc1)

        If ErrPerc1 = 1000 Then Stop

        If Termina = True Then Return (0)

        Dim VsSol(UBound(XTest) - 1) As Double
        ' XTest is read from index 1: first the Vs of each unlocked layer in order, then the
        ' thickness of each non-basement layer that is not thickness-locked. Example: three layers
        ' with only layer 1's Vs locked give XTest(1) = Vs0, (2) = Vs2, (3) = h0 and (4) = h1.
        ' Core unpacks the same way, so the two have to stay in step.
        Dim NV = 1

        'Vs
        ReDim VsSol(_Strati.Count - 1)

        Dim Strato As ClassStratoInversione
        For u = 0 To _Strati.Count - 1
            Strato = _Strati.Item(u)
            If Strato.Locked = True Then
                VsSol(u) = Strato.VsIniziale
            Else
                VsSol(u) = XTest(NV)
                NV += 1
            End If
        Next


        'Spessore
        Dim spes(_Strati.Count - 1) As Double
        For u = 0 To _Strati.Count - 1
            Strato = _Strati.Item(u)
            ' The basement's thickness is never a variable, so its stored Spessore is always used.
            If Strato.SpessoreLocked = True Or u = _Strati.Count - 1 Then
                spes(u) = Strato.Spessore
            Else
                spes(u) = XTest(NV)
                NV += 1
            End If
        Next

        ' The 1000 value is the abort or no-match marker from Core, and infinite scores are
        ' skipped as well, so neither kind ever reaches the sorted list.
        If Not Double.IsInfinity(VAL) And Not VAL = 1000 Then
            Dim Sol As New StructSoluzione

            ' Fresh arrays copied element by element keep each stored solution independent of
            ' later trials.
            ReDim Sol.vs(UBound(VsSol))
            ReDim Sol.SpessoreCalcolato(UBound(spes))

            For Sp = 0 To UBound(VsSol)
                Sol.vs(Sp) = VsSol(Sp)
                Sol.SpessoreCalcolato(Sp) = spes(Sp)
            Next

            Sol.ErrorePercentuale = ErrPerc1
            Sol.FVal = VAL

            Sol.vp = SetVP(Sol.vs)

            Soluzioni.Add(Sol)

        End If

        Return (0)

    End Function

    ''' <summary>
    ''' Objective function: unpacks XTest in the same order as SalvaSoluzione, checks array sizes
    ''' and velocities, runs the forward model and returns a misfit; it also sets ErrPerc and the
    ''' FVal field. A failure returns 1000, and only EProfessional computes a real misfit, so in the
    ''' other mode FValCalc stays 1000 and ErrPerc is left unchanged.
    ''' </summary>
    Public Function Core(ByRef XTest() As Double, YDati() As Double, ByRef InterrompiCalcolo As Boolean, ByRef ErrPerc As Double, Optional ByRef Massimi() As Double = Nothing) As Double


        Dim NV = 1
        'Vs
        Dim VsCorr(_Strati.Count - 1) As Double
        Dim Strato As ClassStratoInversione
        For u = 0 To _Strati.Count - 1
            Strato = _Strati.Item(u)
            If Strato.Locked = True Then
                VsCorr(u) = Strato.VsIniziale
            Else
                VsCorr(u) = XTest(NV)
                NV += 1
            End If
        Next

        'Spessore
        Dim spes(_Strati.Count - 1) As Double
        For u = 0 To _Strati.Count - 1
            Strato = _Strati.Item(u)
            If Strato.SpessoreLocked = True Or u = _Strati.Count - 1 Then
                spes(u) = Strato.Spessore
            Else
                spes(u) = XTest(NV)
                NV += 1
            End If
        Next

        'Velocità onde primarie
        Dim VpCorr() As Double = SetVP(VsCorr)

        ' rho is sized by ExecuteInversion, so a layer list that changes after it ran fails here.
        ' Setting the ByRef flag tells the caller to stop, and 1000 is returned.
        If UBound(spes) <> UBound(VpCorr) Or UBound(spes) <> UBound(VsCorr) Or UBound(spes) <> UBound(rho) Then
            MessageBox.Show(ClassTranslate.Translate().Lr(5419, "EPerformerTerminated"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            InterrompiCalcolo = True
            Return (1000)
        End If

        ' A zero Vs or Vp stops the run the same way, with a message box shown for each trial that
        ' fails.
        For u = 0 To UBound(VpCorr)
            If VpCorr(u) = 0 Or VsCorr(u) = 0 Then
                MessageBox.Show(ClassTranslate.Translate().Lr(5419, "EPerformerTerminated"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                InterrompiCalcolo = True
                Return (1000)
            End If
        Next

        Dim FValCalc As Double = 1000

        If _tipoElaborazione = ETipoElaborazione.EProfessional Then
            Try
                ' The native routine fills slowness in place for nsamples angular frequencies and
                ' modicalcolo modes. Any exception returns 1000 and leaves ErrPerc unchanged.
                Call ClassWrapper.dispersion_curve_rayleigh_(nlayers, spes, VpCorr, VsCorr, rho, nsamples, omega, modicalcolo, slowness, group)
            Catch err As Exception
                Return (1000)
            End Try


            ' slowness and YDati share one layout, index = frequency index + mode × nsamples, with
            ' −1 in YDati marking a slot that has no pick.
            Dim vel_th(UBound(slowness)) As Double

            Dim nsamp As Integer = 0

            For ii = 0 To UBound(YDati)
                If YDati(ii) <> -1 Then nsamp += 1
            Next

            Dim Count As Integer = 0

            ' Count covers only slots that have both a pick and a positive computed slowness; a
            ' slowness of zero or less is treated as having no computed value.
            For ii = 0 To UBound(slowness)
                vel_th(ii) = 1 / slowness(ii)
                If (slowness(ii) > 0 And YDati(ii) <> -1) Then Count += 1
            Next

            ' Sums relative squared errors over the matched slots, which are then averaged and
            ' square-rooted into a relative RMS.
            Dim ErrQuadFreq As Double = 0
            For ii = 0 To UBound(vel_th)
                If YDati(ii) <> -1 And slowness(ii) > 0 Then
                    ErrQuadFreq += (YDati(ii) - vel_th(ii)) ^ 2 / YDati(ii) ^ 2
                End If
            Next

            If Count = 0 Then
                FValCalc = 1000
            Else
                ErrQuadFreq /= Count
                ErrQuadFreq = Math.Sqrt(ErrQuadFreq)
                ' Picks with no computed value raise the misfit. Example: 10 picks, 8 matched and
                ' an RMS of 0.05 give (1 + 10 − 8) × 0.05 = 0.15.
                FValCalc = (1 + nsamp - Count) * ErrQuadFreq
            End If

            Dim nx As Integer = UBound(vel_th) + 1

            Dim MMse As Double = 0
            Dim MMss As Double = 0
            Dim counterse As Integer = 0
            Dim counterss As Integer = 0
            ' MMse is the mean squared error and MMss the mean squared observed velocity over the
            ' same matched slots, so ErrPerc = MMse / MMss × 100. Example: a single slot with an
            ' observed 200 and a computed 190 gives 100 / 40000 × 100 = 0.25.
            For ii = 0 To nx - 1
                If vel_th(ii) <> -1 And slowness(ii) > 0 Then
                    If YDati(ii) <> -1 And slowness(ii) > 0 Then
                        MMse += (YDati(ii) - vel_th(ii)) ^ 2
                        counterse += 1
                    End If
                    If YDati(ii) <> -1 Then
                        MMss += (YDati(ii) ^ 2)
                        counterss += 1
                    End If
                End If
            Next
            MMse /= counterse
            MMss /= counterss

            ' With no matched slots, both averages above divide 0 by 0, so ErrPerc is set directly
            ' to 100.
            If Count = 0 Then
                ErrPerc = 100
            Else
                ErrPerc = MMse / MMss * 100
            End If
        End If

        ' Overwrites FVal on every trial, including a value that SetSoluzione applied earlier.
        FVal = FValCalc

        Return FValCalc

    End Function

    ''' <summary>
    ''' Runs one full inversion: builds the data vectors and the variable vector, runs the search,
    ''' sorts the results, copies the best Vs into vs and finally sets ElaborazioneEffettuata.
    ''' </summary>
    Public Sub ExecuteInversion()

        ' Each run discards earlier solutions and uses a new simplex whose progress goes to the
        ' main window's bar and label.
        Soluzioni = New ArrayList()
        Simplesso = New ClassSimplex()

        With Simplesso
            Call .SetProgressLabel(MDI.MDIProgressBar1, MDI.MDILabelDescrizione)
        End With

        Dim pTempIN() As Double = Nothing 'Frequency vector without multimodal duplicated values
        Dim pTempOut() As Double = Nothing 'Output vector (frequency or phase velocity)

        Dim Node As ClassSpettri.NodePick

        If TipoElaborazione = ETipoElaborazione.EProfessional Then
            nsamples = ModuleMain.Progetto.Spettri.VectorPeaking.Count 'numero totale di campioni
        Else
            nsamples = ModuleMain.Progetto.Spettri.VectorPeakingSempl.Count 'numero totale di campioni
        End If

        ReDim pTempIN(0)
        ReDim pTempOut(nsamples - 1)
        Dim ControlloFrequenza As Boolean
        Dim Count As Integer = 0

        modicalcolo = 1

        Dim varray As ArrayList

        If TipoElaborazione = ETipoElaborazione.EProfessional Then
            varray = ModuleMain.Progetto.Spettri.VectorPeaking
        Else
            varray = ModuleMain.Progetto.Spettri.VectorPeakingSempl
        End If


        ' Collects the distinct pick frequencies with a linear search. pTempIN starts as a single
        ' 0, so a pick at exactly 0 counts as already present, and the first new frequency
        ' overwrites that slot.
        For ii As Integer = 0 To varray.Count - 1 'Cicla su tutto il NG
            ControlloFrequenza = False
            Node = varray(ii)
            For jj As Integer = 0 To UBound(pTempIN) 'ciclo sulle frequenze mie non duplicate
                If pTempIN(jj) = Node.x Then
                    ControlloFrequenza = True
                    Exit For
                End If
            Next
            If ControlloFrequenza = False Then
                ReDim Preserve pTempIN(Count)
                pTempIN(Count) = Node.x
                Count += 1
            End If

            ' Mode numbers start at 0, so modicalcolo ends up as the highest mode + 1.
            If Node.modo + 1 > modicalcolo Then
                modicalcolo = Node.modo + 1
            End If

        Next

        ' nmodes only grows here, never shrinks.
        If nmodes < modicalcolo Then
            nmodes = modicalcolo
        End If

        Array.Sort(pTempIN)
        nsamples = UBound(pTempIN) + 1
        ' EProfessional lays out one block of nFreq slots per mode. Example: frequencies 5, 10, 20
        ' and a mode-1 pick at 10 Hz give slot 1 + 1 × 3 = 4. The other mode keeps one slot per
        ' frequency, where a later pick at the same frequency overwrites an earlier one. Unfilled
        ' slots stay −1.
        If TipoElaborazione = ETipoElaborazione.EProfessional Then
            ReDim pTempOut(((pTempIN.Length) * modicalcolo) - 1)
        Else
            ReDim pTempOut(((pTempIN.Length)) - 1)
        End If

        For jj As Integer = 0 To UBound(pTempOut)
            pTempOut(jj) = -1
        Next

        If TipoElaborazione = ETipoElaborazione.EProfessional Then
            For Each pk As ClassSpettri.NodePick In ModuleMain.Progetto.Spettri.VectorPeaking
                For jj As Integer = 0 To UBound(pTempIN)
                    If pTempIN(jj) = pk.x Then pTempOut(jj + (pk.modo * pTempIN.Count)) = pk.y
                Next
            Next
        Else
            For Each pk As ClassSpettri.NodePick In ModuleMain.Progetto.Spettri.VectorPeakingSempl
                For jj As Integer = 0 To UBound(pTempIN)
                    If pTempIN(jj) = pk.x Then pTempOut(jj) = pk.y
                Next
            Next
        End If


        ' These field arrays are shared with Core, GetVelocita, GetDispersione and SetSoluzione,
        ' which need them at these sizes.
        nlayers = _Strati.Count
        ReDim h(nlayers - 1)
        ReDim vs(nlayers - 1)
        ReDim rho(nlayers - 1)
        ReDim Poisson(nlayers - 1)
        ReDim SpessoriCalcolati(nlayers - 1)

        Dim NumeroVarInversione As Integer = 0

        Dim XIn() As Double = Nothing
        Dim YminIn() As Double = Nothing
        Dim YmaxIn() As Double = Nothing
        Dim Ainverse() As Boolean = Nothing
        Dim VsIniziali() As Double = Nothing

        Dim Strato As ClassStratoInversione

        For j = 0 To _Strati.Count - 1

            Strato = _Strati.Item(j)
            h(j) = Strato.Spessore
            vs(j) = Strato.VsIniziale
            ' A layer marked Falda takes its saturated unit weight as rho, any other layer its
            ' natural one.
            If Strato.Falda = True Then
                rho(j) = Strato.PesoSaturoUnitaVolume
            Else
                rho(j) = Strato.PesoUnitaVolume
            End If
            Poisson(j) = Strato.Poisson
            ReDim Preserve VsIniziali(j)
            VsIniziali(j) = vs(j)
            ' Only unlocked layers add a Vs variable, with their constraint bounds and their
            ' VSCrescente flag passed to the simplex through Ainverse.
            If Strato.Locked = False Then
                ReDim Preserve XIn(NumeroVarInversione)
                ReDim Preserve YminIn(NumeroVarInversione)
                ReDim Preserve YmaxIn(NumeroVarInversione)
                ReDim Preserve Ainverse(NumeroVarInversione)
                XIn(NumeroVarInversione) = vs(j)
                YminIn(NumeroVarInversione) = Strato.VsMinCostraint
                YmaxIn(NumeroVarInversione) = Strato.VsMaxCostraint
                Ainverse(NumeroVarInversione) = Strato.VSCrescente
                NumeroVarInversione += 1
            End If
        Next

        'Spessore
        Dim SpesMin, SpesMax As Double
        SpesMin = 0
        SpesMax = 0

        ' Stops one short of the end, so the basement never adds a thickness variable; the lower
        ' bound is raised to 1 when it is smaller.
        For jj As Integer = 0 To _Strati.Count - 2
            Strato = _Strati.Item(jj)
            If Strato.SpessoreLocked = False Then
                ReDim Preserve XIn(NumeroVarInversione)
                ReDim Preserve YminIn(NumeroVarInversione)
                ReDim Preserve YmaxIn(NumeroVarInversione)
                ReDim Preserve Ainverse(NumeroVarInversione)

                SpesMin = Strato.SpessoreMin
                If SpesMin < 1 Then SpesMin = 1
                SpesMax = Strato.SpessoreMax

                XIn(NumeroVarInversione) = Strato.Spessore
                YminIn(NumeroVarInversione) = SpesMin
                YmaxIn(NumeroVarInversione) = SpesMax
                Ainverse(NumeroVarInversione) = False
                NumeroVarInversione += 1
            End If
        Next


        vp = SetVP(vs)

        ' omega is in rad/s, and omegaGroup pads it with 0.5× the first and 1.1× the last value.
        ' At least one pick is required, or omega(0) is out of range.
        ReDim omega(nsamples - 1)
        ReDim omegaGroup(nsamples + 1)

        For j = 0 To nsamples - 1
            omega(j) = 2 * Math.PI * pTempIN(j)
        Next

        Dim icht = 0

        omegaGroup(icht) = 0.5 * omega(0)
        icht += 1

        For j = 0 To nsamples - 1
            omegaGroup(icht) = omega(j)
            icht += 1
        Next

        omegaGroup(icht) = 1.1 * omega(omega.Length - 1)

        ' Sized to match pTempOut, which Core relies on when it indexes both arrays with one
        ' counter.
        If TipoElaborazione = ETipoElaborazione.EProfessional Then
            ReDim slowness((nsamples * modicalcolo) - 1)
        Else
            ReDim slowness(nsamples - 1)
        End If

        ' With no free variables Core never reads XTest, so the 0-based VsIniziali array is only used
        ' to carry a vector of the right length.
        If NumeroVarInversione = 0 Then
            SalvaSoluzione(VsIniziali, pTempOut, False, True)
        Else
            ' The search runs for the project's NIter and receives the frequencies, the observed
            ' values, the start vector, the bounds and this object.
            Simplesso.MaxCicli = ModuleMain.Progetto.Inversione.NIter
            Call Simplesso.Setup(pTempIN, pTempOut, NumeroVarInversione, XIn, YminIn, YmaxIn, Ainverse)

            Simplesso.SetObjDisp(Me)
            Call Simplesso.Execute()
        End If

        ' Sorting by misfit puts the best trial at item 0 before its Vs is copied into vs, and the
        ' copy loop takes its bound from the project's inversion object.
        Call OrdinaSoluzioni(EnumTipoOrdinamento.ETipoFattoreDisadattamento)

        If Soluzioni.Count > 0 Then
            For k As Integer = 0 To ModuleMain.Progetto.Inversione.Strati.Count - 1    'loop layers
                vs(k) = Soluzioni.Item(0).vs(k)
            Next
        End If

        With Simplesso
            Call .SetProgressLabel(Nothing, Nothing)
        End With

        ' Set last, so NumeroSoluzioni reports the results only after the whole run has finished.
        ElaborazioneEffettuata = True

    End Sub

    ''' <summary>
    ''' ArrayList.Sort is not stable, so solutions that tie keep no fixed order between sorts.
    ''' </summary>
    Public Sub OrdinaSoluzioni(TipoOrdinamento As EnumTipoOrdinamento)
        If TipoOrdinamento = EnumTipoOrdinamento.ETipoErrorePercentuale Then
            Dim cc As New MySortErrorePercentuale
            Soluzioni.Sort(cc)
        Else
            Dim cc As New MySortFattoreDisadattamento
            Soluzioni.Sort(cc)
        End If
        _tipoOrdinamento = TipoOrdinamento
    End Sub

    ''' <summary>
    ''' Any index can be set, the basement included. All tops below it are rebuilt from layer 0, so
    ''' QuotaIniziale stays a running sum of thicknesses.
    ''' </summary>
    Public Sub ImpostaSpessoreStrato(Index As Int32, Spessore As Double)
        If Index < 0 Or Index >= Strati.Count Then Exit Sub
        DirectCast(Strati.Item(Index), ClassStratoInversione).Spessore = Spessore
        For ii = 1 To Strati.Count - 1
            DirectCast(Strati.Item(ii), ClassStratoInversione).QuotaIniziale = DirectCast(Strati.Item(ii - 1), ClassStratoInversione).QuotaIniziale + DirectCast(Strati.Item(ii - 1), ClassStratoInversione).Spessore
        Next

    End Sub

    ''' <summary>
    ''' Harmonic mean Vs over the 30 m below ProfPianoPosa: 30 / Σ(h/VsCalc), with each layer
    ''' clipped to that window. Example: depth 2, layers 5 m at 200 and 10 m at 300, then a basement
    ''' at 800: 3/200 + 10/300 + 17/800 ≈ 0.0696, so Vs30 ≈ 431. With no layer reaching below
    ''' ProfPianoPosa the sum is 0 and the result is infinite.
    ''' </summary>
    Public Function CalcolaVs30(ProfPianoPosa As Double) As Double

        Dim Strato As ClassStratoInversione
        Dim sp As Single
        Dim DenVs30 As Double = 0
        Dim FlagVs30 As Boolean = False
        Dim SumSp As Double = 0

        'Vs30
        For jj As Int32 = 0 To _Strati.Count - 1
            Strato = _Strati.Item(jj)
            ' Also writes Spessore into any layer whose computed thickness is 0, a change that
            ' stays on the layer after this call.
            If Strato.SpessoreCalcolato = 0 Then Strato.SpessoreCalcolato = Strato.Spessore
            If SumSp + Strato.SpessoreCalcolato > ProfPianoPosa Then
                If FlagVs30 = False Then
                    sp = SumSp + Strato.SpessoreCalcolato - ProfPianoPosa
                    FlagVs30 = True
                Else
                    sp = Strato.SpessoreCalcolato
                End If
                ' Clips the layer that crosses the bottom of the window so that the thicknesses
                ' used add up to exactly 30 m.
                If SumSp + Strato.SpessoreCalcolato >= 30 + ProfPianoPosa Then sp = 30 + ProfPianoPosa - SumSp
                If sp > 0 Then
                    DenVs30 += (sp) / (Strato.VsCalc)
                End If
            End If
            SumSp += Strato.SpessoreCalcolato
        Next

        'Finale

        _vs30 = 30 / DenVs30

        Return (_vs30)


    End Function

    Private _vseq As Double
    Private _Hsubstrato As Double
    Private _vs30 As Double


    ''' <summary>
    ''' Equivalent Vs down to the seismic bedrock (the first layer with VsCalc ≥ 800) or to 30 m
    ''' below ProfPianoPosa, whichever comes first. It returns the Vs, the depth, and whether
    ''' bedrock was counted, and caches them. vseq1 is left unchanged when no layer contributes and
    ''' no bedrock case applies.
    ''' </summary>
    Public Sub CalcolaVseq(ProfPianoPosa As Double, ByRef vseq1 As Double, ByRef ProfSubstrato As Double, ByRef SubstratoSismico As Boolean)

        Dim Strato As ClassStratoInversione
        Dim sp As Single
        Dim DenVs30 As Double = 0
        Dim FlagVs30 As Boolean = False
        Dim SumSp As Double = 0
        Dim SumSbst As Double = 0

        Dim ii As Integer
        Dim Sup, Sbst, sp2 As Single
        Sbst = 0
        Sup = _Strati.Count
        ProfSubstrato = 0
        SubstratoSismico = False
        sp2 = 0

        ' Sbst is the bedrock layer's bottom and sp2 its top, both measured from the surface. It
        ' counts as seismic bedrock when its bottom is at most 30 or its top is above 30. Sup
        ' stays at that layer's index even when it does not count, and it stays at Count when no
        ' layer reaches 800.
        For ii = 0 To _Strati.Count - 1
            Strato = _Strati.Item(ii)
            If ii > 0 Then
                sp2 = sp2 + (DirectCast(_Strati.Item(ii - 1), ClassStratoInversione).SpessoreCalcolato)
            End If
            Sbst = Sbst + (Strato.SpessoreCalcolato)

            If Strato.VsCalc >= 800 Then
                Sup = ii
                If Sbst <= 30 Then
                    SubstratoSismico = True
                    ProfSubstrato = (Sbst - Strato.SpessoreCalcolato) - ProfPianoPosa
                    Exit For
                Else
                    If Sbst > 30 And sp2 < 30 Then
                        SubstratoSismico = True
                        ProfSubstrato = (Sbst - Strato.SpessoreCalcolato) - ProfPianoPosa
                        Exit For
                    End If
                End If
                Exit For
            End If
        Next

        ' Same clipped harmonic mean as CalcolaVs30, but only over the layers above Sup. SumSbst
        ' tracks the thickness used, so vseq = SumSbst / Σ(h/Vs). Example: layers 4 m at 200 and 6
        ' m at 300 over bedrock at 10 m, depth 0: 10 / 0.04 = 250, and the depth is 10.
        For ii = 0 To Sup - 1
            Strato = _Strati.Item(ii)

            If Strato.SpessoreCalcolato = 0 Then Strato.SpessoreCalcolato = Strato.Spessore
            If SumSp + Strato.SpessoreCalcolato > ProfPianoPosa Then
                If FlagVs30 = False Then
                    sp = SumSp + Strato.SpessoreCalcolato - ProfPianoPosa
                    FlagVs30 = True
                Else
                    sp = Strato.SpessoreCalcolato
                End If

                If SumSp + Strato.SpessoreCalcolato >= 30 + ProfPianoPosa Then sp = 30 + ProfPianoPosa - SumSp
                If sp > 0 Then

                    DenVs30 += (sp) / (Strato.VsCalc)
                    SumSbst += sp

                End If
            End If
            SumSp += Strato.SpessoreCalcolato
        Next

        'Finale

        If DenVs30 > 0 Then
            vseq1 = SumSbst / DenVs30
            ProfSubstrato = SumSbst
        End If
        ' Bedrock less than 3 m down takes the bedrock's own VsCalc. A negative depth can remain
        ' only when no layer above contributed, meaning the bedrock top lies above ProfPianoPosa,
        ' and then its Vs and the absolute depth are used.
        If SubstratoSismico = True And ProfSubstrato < 3 And ProfSubstrato > 0 Then

            Strato = _Strati.Item(Sup)
            vseq1 = Strato.VsCalc
        Else
            If SubstratoSismico = True And ProfSubstrato < 0 Then

                Strato = _Strati.Item(Sup)
                vseq1 = Strato.VsCalc
                ProfSubstrato = Math.Abs(ProfSubstrato)

            End If
        End If
        _vseq = vseq1
        _Hsubstrato = ProfSubstrato
    End Sub


    ''' <summary>
    ''' Forward model of the current solution at arbitrary frequencies, using each layer's VsCalc
    ''' and its computed thickness (Spessore when that is 0). It returns velocity indexed by
    ''' (frequency, mode). Vp comes from the vs field, so ExecuteInversion or SetSoluzione must have
    ''' set it.
    ''' </summary>
    Public Function GetVelocita(freqs() As Double) As Double(,)


        Dim VpStrati() As Double
        Dim nsamples_i As Integer

        VpStrati = SetVP(vs)

        Dim vs_i(ModuleMain.Progetto.Inversione.Strati.Count - 1) As Double
        Dim Strato As ClassStratoInversione
        Dim h_I(ModuleMain.Progetto.Inversione.Strati.Count - 1) As Double


        For k As Integer = 0 To _Strati.Count - 1    'loop layers
            Strato = _Strati.Item(k)
            vs_i(k) = Strato.VsCalc    'creo array velocità strato
            If Strato.SpessoreCalcolato = 0 Then
                h_I(k) = Strato.Spessore
            Else
                h_I(k) = Strato.SpessoreCalcolato
            End If
        Next

        nsamples_i = UBound(freqs) + 1 'numero campioni alla frequenza data
        Dim omega_I(UBound(freqs)) As Double

        For j = 0 To UBound(freqs)
            omega_I(j) = 2 * Math.PI * freqs(j)  'conversione a pulsazione --> funzione
        Next

        Dim theor_slowness_I((UBound(omega_I) + 1) * nmodes - 1) As Double 'valori numeri d'onda

        ' Fix(UBound / nmodes) gives back the last frequency index. Example: 5 frequencies and 2
        ' modes give Fix(9 / 2) = 4.
        If UBound(h_I) <> UBound(VpStrati) Or UBound(h_I) <> UBound(vs_i) Or UBound(h_I) <> UBound(rho) _
            Or UBound(omega_I) <> Fix(UBound(theor_slowness_I) / nmodes) Then   'controllo che array degli strati e array inversione abbiano uguali dimensioni
            MessageBox.Show(ClassTranslate.Translate().Lr(5419, "EPerformerTerminated"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End If

        For k As Integer = 0 To UBound(VpStrati)
            If VpStrati(k) = 0 Or vs(k) = 0 Then   'controllo non ci siano velocità pari a 0 e confronto E-V con dati sperimentali
                MessageBox.Show(ClassTranslate.Translate().Lr(5419, "EPerformerTerminated"), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If
        Next

        ' nlayers and rho still come from the last ExecuteInversion, so the layer count must not
        ' have changed since then.
        Call ClassWrapper.dispersion_curve_rayleigh_(nlayers, h_I, VpStrati, vs_i, rho, nsamples_i, omega_I, nmodes, theor_slowness_I, group) 'chiamata a funzione per calcolo teorico slowness a seconda dei parametri passati

        ' The first dimension is nsamples × nmodes, but each mode column fills only its first
        ' nsamples_i rows, and the others stay 0.
        Dim Velocita(UBound(theor_slowness_I), nmodes - 1) As Double

        For midx As Integer = 0 To nmodes - 1
            For idx As Integer = 0 To nsamples_i - 1
                ' A zero slowness gives an infinite velocity, and no check here prevents it.
                Velocita(idx, midx) = 1 / theor_slowness_I(idx + midx * nsamples_i)
            Next
        Next

        Return (Velocita)

    End Function


    ''' <summary>
    ''' Same forward model as GetVelocita, but it returns the flat slowness layout (frequency + mode
    ''' × count) inverted to velocity, and it returns Nothing silently instead of showing a message.
    ''' </summary>
    Public Function GetDispersione(freqs() As Double) As Double()

        ' vs stays Nothing until ExecuteInversion has run, so calling this earlier returns
        ' Nothing.
        If vs Is Nothing Then Return Nothing

        Dim VpStrati() As Double
        Dim nsamples_i As Integer

        VpStrati = SetVP(vs)

        Dim vs_i(ModuleMain.Progetto.Inversione.Strati.Count - 1) As Double
        Dim Strato As ClassStratoInversione
        Dim h_I(ModuleMain.Progetto.Inversione.Strati.Count - 1) As Double


        For k As Integer = 0 To _Strati.Count - 1    'loop layers
            Strato = _Strati.Item(k)
            vs_i(k) = Strato.VsCalc    'creo array velocità strato
            If Strato.SpessoreCalcolato = 0 Then
                h_I(k) = Strato.Spessore
            Else
                h_I(k) = Strato.SpessoreCalcolato
            End If
        Next

        nsamples_i = UBound(freqs) + 1 'numero campioni alla frequenza data
        Dim omega_I(UBound(freqs)) As Double

        For j = 0 To UBound(freqs)
            omega_I(j) = 2 * Math.PI * freqs(j)  'conversione a pulsazione --> funzione
        Next

        Dim theor_slowness_I((UBound(omega_I) + 1) * nmodes - 1) As Double 'valori numeri d'onda

        If UBound(h_I) <> UBound(VpStrati) Or UBound(h_I) <> UBound(vs_i) Or UBound(h_I) <> UBound(rho) Then   'controllo che array degli strati e array inversione abbiano uguali dimensioni
            Return Nothing
        End If

        For k As Integer = 0 To UBound(VpStrati)
            If VpStrati(k) = 0 Or vs_i(k) = 0 Or vs_i(k) = 0 Then   'controllo non ci siano velocità pari a 0 e confronto E-V con dati sperimentali
                Return Nothing
            End If
        Next

        Call ClassWrapper.dispersion_curve_rayleigh_(nlayers, h_I, VpStrati, vs_i, rho, nsamples_i, omega_I, nmodes, theor_slowness_I, group) 'chiamata a funzione per calcolo teorico slowness a seconda dei parametri passati


        Dim Velocita(UBound(theor_slowness_I)) As Double
        For k As Integer = 0 To UBound(theor_slowness_I)
            Velocita(k) = 1 / theor_slowness_I(k)    'creo array per l'x nello spettro
        Next

        Return (Velocita)

    End Function


    ''' <summary>
    ''' Applies solution number item, counted from 1, taken from the project's inversion list, to
    ''' the layers and to the vs, vp, SpessoriCalcolati and FVal fields. Under On Error Resume Next
    ''' any failing statement is skipped silently, such as when the arrays are too short or were
    ''' never sized.
    ''' </summary>
    Public Sub SetSoluzione(item As Int32)
        On Error Resume Next
        If item - 1 < 0 Or item - 1 > ModuleMain.Progetto.Inversione.Soluzioni.Count - 1 Then Exit Sub

        _solCorrente = item

        Dim Soluzione As StructSoluzione = ModuleMain.Progetto.Inversione.Soluzioni.Item(item - 1)

        Dim Strato As ClassStratoInversione

        For nstr As Integer = 0 To _Strati.Count - 1
            Strato = _Strati.Item(nstr)
            Strato.VsCalc = Soluzione.vs(nstr)
            Strato.Vp = Soluzione.vp(nstr)
            vs(nstr) = Soluzione.vs(nstr)
            vp(nstr) = Soluzione.vp(nstr)
            FVal = Soluzione.FVal
            ' Solutions without thicknesses keep each layer's current SpessoreCalcolato.
            If Soluzione.SpessoreCalcolato IsNot Nothing Then
                SpessoriCalcolati(nstr) = Soluzione.SpessoreCalcolato(nstr)
                Strato.SpessoreCalcolato = Soluzione.SpessoreCalcolato(nstr)
            End If
        Next

        ErroreElaborazione = Soluzione.ErrorePercentuale


    End Sub

    Public Property NVels As Integer
        Get
            Return _nVels
        End Get
        Set(v As Integer)
            _nVels = v
        End Set
    End Property

    ''' <summary>
    ''' One layer of the model: its geometry, weights, Vs bounds, lock flags and computed results.
    ''' Serializable so that the parent clone and equality checks can include the list.
    ''' </summary>
    <Serializable()> _
    Public Class ClassStratoInversione

        ''' <summary>
        ''' A new layer is 1 m thick, with unit weights of 1800, Poisson 0.2 and every velocity at
        ''' 0; SpessoreCalcolato copies that 1 m thickness.
        ''' </summary>
        Public Sub New()
            Spessore = 1
            QuotaIniziale = 0
            PesoUnitaVolume = 1800
            PesoSaturoUnitaVolume = 1800
            Falda = False
            VsMinCalc = 0
            VsMaxCalc = 0
            VsMinCostraint = 0
            VsMaxCostraint = 0
            VsIniziale = 0
            Vp = 0
            Poisson = 0.2
            Descrizione = ""
            VsCalc = 0
            Locked = False
            VSCrescente = True
            SpessoreCalcolato = Spessore
            SpessoreMin = 1
            SpessoreMax = 5
            SpessoreLocked = False
            _Colore = System.Drawing.Color.White
        End Sub

        Public Spessore As Double
        Public QuotaIniziale As Double
        Public PesoUnitaVolume As Double
        Public PesoSaturoUnitaVolume As Double
        Public Falda As Boolean
        Public VsMinCalc As Double
        Public VsMaxCalc As Double
        Public VsCalc As Double
        Public VsMinCostraint As Double
        Public VsMaxCostraint As Double
        Public VsIniziale As Double
        Public Vp As Double
        Public Poisson As Double
        Public Descrizione As String
        Public Locked As Boolean
        Public VSCrescente As Boolean = True
        Public SpessoreCalcolato As Double
        Public SpessoreMin As Double
        Public SpessoreMax As Double
        Public SpessoreLocked As Boolean

        ''' <summary>
        ''' Appends one Layer element under Parent: ID, Name, thickness Value, Symbol and Parent,
        ''' then a Property element with four Param entries (natural weight, saturated weight, Vs
        ''' and Poisson). Numbers become text through VB conversion, so the decimal separator
        ''' follows the current culture.
        ''' </summary>
        Public Sub XMLExport(ByRef Doc As XmlDocument, ByRef Parent As XmlElement)

            Dim xmlLayer As XmlElement = Doc.CreateElement("Layer")

            Dim xmlID As XmlElement = Doc.CreateElement("ID")
            Dim xmlnome As XmlElement = Doc.CreateElement("Name")
            Dim xmlValSpessore As XmlElement = Doc.CreateElement("Value")
            Dim xmlSimbolo As XmlElement = Doc.CreateElement("Symbol")
            Dim xmlParent As XmlElement = Doc.CreateElement("Parent")
            Dim xmlProps As XmlElement = Doc.CreateElement("Property")

            xmlID.InnerText = ""
            xmlnome.InnerText = Me.Descrizione
            ' Exports the computed thickness as Single. The half-space's Double.MaxValue is written as 0.
            Dim Spess As Single = CSng(Me.SpessoreCalcolato)
            If Me.SpessoreCalcolato = Double.MaxValue Then Spess = 0
            xmlValSpessore.InnerText = Spess
            xmlSimbolo.InnerText = "Vseg"
            xmlParent.InnerText = ""

            Dim xmlParam As XmlElement = Doc.CreateElement("Param")
            Dim xnome As XmlElement = Doc.CreateElement("Name")
            Dim unit As XmlElement = Doc.CreateElement("UnitM")
            Dim sym As XmlElement = Doc.CreateElement("Symbol")
            Dim xvalue As XmlElement
            Dim valore As XmlElement

            xnome.InnerText = ClassEnumType.GetName(ClassEnumType.EnumNomeParametro.PesoVolumeNaturale)
            unit.InnerText = ClassEnumType.GetUnitMeasure(ClassEnumType.EnumNomeParametro.PesoVolumeNaturale)
            sym.InnerText = ClassEnumType.GetSymbol(ClassEnumType.EnumNomeParametro.PesoVolumeNaturale)
            xvalue = Doc.CreateElement("Value")
            valore = Doc.CreateElement("Value")
            ' Falda picks which unit weight is written; the other one is written as 0. The weight
            ' is scaled by 0.00980665, so 1800 becomes about 17.65.
            If Me.Falda = True Then
                valore.InnerText = 0
            Else
                valore.InnerText = Me.PesoUnitaVolume * 0.00980665
            End If
            xvalue.AppendChild(valore)

            xmlParam.AppendChild(xnome)
            xmlParam.AppendChild(unit)
            xmlParam.AppendChild(sym)
            xmlParam.AppendChild(xvalue)
            xmlProps.AppendChild(xmlParam)

            xmlParam = Doc.CreateElement("Param")
            xnome = Doc.CreateElement("Name")
            unit = Doc.CreateElement("UnitM")
            sym = Doc.CreateElement("Symbol")

            xnome.InnerText = ClassEnumType.GetName(ClassEnumType.EnumNomeParametro.PesoVolumeSaturo)
            unit.InnerText = ClassEnumType.GetUnitMeasure(ClassEnumType.EnumNomeParametro.PesoVolumeSaturo)
            sym.InnerText = ClassEnumType.GetSymbol(ClassEnumType.EnumNomeParametro.PesoVolumeSaturo)
            xvalue = Doc.CreateElement("Value")
            valore = Doc.CreateElement("Value")
            If Me.Falda = True Then
                valore.InnerText = Me.PesoSaturoUnitaVolume * 0.00980665
            Else
                valore.InnerText = 0
            End If
            xvalue.AppendChild(valore)

            xmlParam.AppendChild(xnome)
            xmlParam.AppendChild(unit)
            xmlParam.AppendChild(sym)
            xmlParam.AppendChild(xvalue)
            xmlProps.AppendChild(xmlParam)

            'Vs
            xmlParam = Doc.CreateElement("Param")
            xnome = Doc.CreateElement("Name")
            unit = Doc.CreateElement("UnitM")
            sym = Doc.CreateElement("Symbol")

            xnome.InnerText = ClassEnumType.GetName(ClassEnumType.EnumNomeParametro.VelocitaOndeTaglio)
            unit.InnerText = ClassEnumType.GetUnitMeasure(ClassEnumType.EnumNomeParametro.VelocitaOndeTaglio)
            sym.InnerText = ClassEnumType.GetSymbol(ClassEnumType.EnumNomeParametro.VelocitaOndeTaglio)
            xvalue = Doc.CreateElement("Value")
            valore = Doc.CreateElement("Value")
            valore.InnerText = Me.VsCalc
            xvalue.AppendChild(valore)

            xmlParam.AppendChild(xnome)
            xmlParam.AppendChild(unit)
            xmlParam.AppendChild(sym)
            xmlParam.AppendChild(xvalue)
            xmlProps.AppendChild(xmlParam)

            'Poisson
            xmlParam = Doc.CreateElement("Param")
            xnome = Doc.CreateElement("Name")
            unit = Doc.CreateElement("UnitM")
            sym = Doc.CreateElement("Symbol")

            xnome.InnerText = ClassEnumType.GetName(ClassEnumType.EnumNomeParametro.PoissonRatio)
            unit.InnerText = ClassEnumType.GetUnitMeasure(ClassEnumType.EnumNomeParametro.PoissonRatio)
            sym.InnerText = ClassEnumType.GetSymbol(ClassEnumType.EnumNomeParametro.PoissonRatio)
            xvalue = Doc.CreateElement("Value")
            valore = Doc.CreateElement("Value")
            valore.InnerText = Me.Poisson
            xvalue.AppendChild(valore)

            xmlParam.AppendChild(xnome)
            xmlParam.AppendChild(unit)
            xmlParam.AppendChild(sym)
            xmlParam.AppendChild(xvalue)
            xmlProps.AppendChild(xmlParam)

            'Append hierarchy nodes
            xmlLayer.AppendChild(xmlID)
            xmlLayer.AppendChild(xmlnome)
            xmlLayer.AppendChild(xmlValSpessore)
            xmlLayer.AppendChild(xmlSimbolo)
            xmlLayer.AppendChild(xmlParent)
            xmlLayer.AppendChild(xmlProps)

            Parent.AppendChild(xmlLayer)
        End Sub

        Public Property Colore As System.Drawing.Color
            Get
                Return _Colore
            End Get
            Set(v As System.Drawing.Color)
                _Colore = v
            End Set
        End Property

        ''' <summary>
        ''' The bitmap is held only as the byte array _Retino, going in through ImgToBytes and out
        ''' through ImgFromBytes.
        ''' </summary>
        Public Property Texture As Drawing.Bitmap
            Get
                Return ImgFromBytes(_Retino)
            End Get
            Set(ByVal v As Drawing.Bitmap)
                _Retino = ImgToBytes(v)
            End Set
        End Property

        Public Property IsTexture As Boolean
            Get
                Return _isTexture
            End Get
            Set(ByVal value As Boolean)
                _isTexture = value
            End Set
        End Property

        Private _Colore As System.Drawing.Color
        Private _Retino As Byte()
        Private _isTexture As Boolean = False
    End Class

    ''' <summary>
    ''' One scored trial; vs, vp and SpessoreCalcolato are indexed by layer, with the basement last.
    ''' </summary>
    <Serializable()> _
    Public Structure StructSoluzione
        Dim vs() As Double
        Dim vp() As Double
        Dim ErrorePercentuale As Double
        Dim FattoreDisadattamento As Double
        Dim FVal As Double
        Dim SpessoreCalcolato() As Double  'spessore calcolatp da VS30
    End Structure

    ''' <summary>
    ''' Ascending by ErrorePercentuale; it reads the field through late binding, so every item in
    ''' the list has to be a boxed StructSoluzione.
    ''' </summary>
    <Serializable()> _
    Public Class MySortErrorePercentuale
        Implements IComparer

        Public Overloads Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare

            If x.ErrorePercentuale > y.ErrorePercentuale Then Return 1
            If x.ErrorePercentuale < y.ErrorePercentuale Then Return -1
            Return (0)

        End Function

    End Class

    ''' <summary>
    ''' Ascending by FVal, so index 0 holds the lowest misfit; it uses the same late-bound access as
    ''' the other comparer.
    ''' </summary>
    <Serializable()> _
    Public Class MySortFattoreDisadattamento
        Implements IComparer

        Public Overloads Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare

            If x.FVal > y.FVal Then Return 1
            If x.FVal < y.FVal Then Return -1
            Return (0)

        End Function

    End Class

    ''' <summary>
    ''' Images held as BinaryFormatter bytes by setImage; Nothing means no image.
    ''' </summary>
    Private ImageInversione As Byte()
    Private ImageProfilo As Byte()

    Friend NIter As Int32 = 1000
    Public ErrorePercentualeAmmissibile As Double = Double.MinValue
    Public VisualizzaTutteCurve As Boolean = False
    Public NMaxSoluzioni As Int32 = 1000
    ''' <summary>
    ''' Number of modes found in the picks by ExecuteInversion; it sizes the slowness array and goes
    ''' to the native routine as the mode count.
    ''' </summary>
    Private modicalcolo As Integer = 1
    Private _nVels As Integer = 1

    ''' <summary>
    ''' Working state of the last ExecuteInversion, read later by Core, GetVelocita, GetDispersione
    ''' and SetSoluzione.
    ''' </summary>
    Private nlayers As Integer
    Private h() As Double
    Private vs() As Double
    Private rho() As Double
    Private Poisson() As Double
    Private slowness() As Double
    Private vp() As Double
    Private nsamples As Integer
    Private omega() As Double
    Private omegaGroup() As Double
    ''' <summary>
    ''' Passed unchanged to the native dispersion routine on every call.
    ''' </summary>
    Friend group As Integer = 0
    Friend verbose As Integer = 1
    Friend nmodes As Integer = 1

    ''' <summary>
    ''' Layers ordered from the top down, with the basement always last.
    ''' </summary>
    Private _Strati As New ArrayList
    Private Simplesso As ClassSimplex

    Public ElaborazioneEffettuata As Boolean

    Private ErrorePercentualeOld As Double
    Public ErroreElaborazione As Double

    Private _tipoOrdinamento As EnumTipoOrdinamento

    ''' <summary>
    ''' Score of the last Core call, or of the solution applied by SetSoluzione, whichever ran last.
    ''' </summary>
    Public FVal As Double
    Public SpessoriCalcolati() As Double

    ''' <summary>
    ''' Boxed StructSoluzione items, in the order of the last OrdinaSoluzioni call.
    ''' </summary>
    Public Soluzioni As ArrayList

    ''' <summary>
    ''' Serialized Clone.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        ' The serialize-and-read-back round trip yields a deep copy: the layers, solutions and
        ' image bytes are new objects, while the shared _tipoElaborazione stays common to both
        ' copies.
        Using stream As New MemoryStream()
            Dim formatter As _
                New Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, _
                New Runtime.Serialization.StreamingContext(System.Runtime.Serialization.StreamingContextStates.Clone))
            formatter.Serialize(stream, Me)
            ' The stream has to be rewound to 0, or Deserialize would start reading at the end of
            ' the data just written.
            stream.Seek(0, SeekOrigin.Begin)
            Return formatter.Deserialize(stream)
        End Using
    End Function

    ''' <summary>
    ''' Two instances are equal only when their BinaryFormatter outputs match byte for byte, so any
    ''' difference in any serialized field, images and solutions included, makes them unequal.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        ' If parameter is null, return false.
        If obj Is Nothing OrElse Not Me.GetType() Is obj.GetType() Then
            Return False
        Else
            Dim app As ClassInversion = DirectCast(obj, ClassInversion)
            Dim fo As BinaryFormatter = New BinaryFormatter()
            Dim ms As MemoryStream = New MemoryStream()
            Dim ms2 As MemoryStream = New MemoryStream()
            fo.Serialize(ms, Me)
            fo.Serialize(ms2, app)

            Dim bytes As Byte()
            Dim bytes2 As Byte()

            bytes = ms.ToArray()
            bytes2 = ms2.ToArray()

            Dim retVal As Boolean = True

            ' A difference in length settles it before the bytes are compared one by one.
            If UBound(bytes) <> UBound(bytes2) Then Return False

            For i As Integer = 0 To UBound(bytes)
                If bytes(i) <> bytes2(i) Then
                    retVal = False
                    Exit For
                End If
            Next

            Return retVal
        End If

    End Function

End Class
