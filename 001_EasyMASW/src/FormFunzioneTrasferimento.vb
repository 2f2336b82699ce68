''' <summary>
''' A form that builds a layered soil model from the project's inversion layers, computes its
''' transfer function over a frequency range and plots it. Disegna runs on load and again whenever
''' either frequency box is validated. It replaces the shared
''' ModuleMain.Progetto.FunzioneTrasferimento object on every draw. The chart can be copied to the
''' clipboard, and its image is stored back on the project when the form closes.
''' </summary>
Public Class FormFunzioneTrasferimento
    Private Sub C1Command2_Click(sender As Object, e As C1.Win.Command.ClickEventArgs) Handles C1Command2.Click

        ' The clipboard receives a clone, so disposing the original chart image afterwards does
        ' not affect what was copied.
        Dim immagine = chartFunzione.GetImage()
        Clipboard.Clear()
        Clipboard.SetImage(DirectCast(immagine.Clone(), Image))
        immagine.Dispose()
    End Sub

    Private Sub FormFunzioneTrasferimento_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Using immagineChart = chartFunzione.GetImage()
            ' The image is cloned inside the Using block so the bitmap kept on the project
            ' survives the disposal of the chart image.
            ModuleMain.Progetto.FunzioneTrasferimento.Image = DirectCast(immagineChart.Clone(), Bitmap)
        End Using
    End Sub

    Private Sub FormFunzioneTrasferimento_Load(sender As Object, e As EventArgs) Handles Me.Load
        Label1.BackColor = Color.Transparent
        Label2.BackColor = Color.Transparent
        C1TextBoxFreqMin.Value = ModuleMain.Progetto.Spettri.Fmin
        C1TextBoxFreqMax.Value = ModuleMain.Progetto.Spettri.Fmax
        C1Command2.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(275, "Copy to clipboard")

        Label1.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(2529, "Freq.")
        Label2.Text = Dormeto.Translation.ClassTranslate.Translate().Lr(2530, "to")
        ' The boxes are filled from the spectra range first. Disegna, however, prefers the range
        ' of any existing transfer function.
        Disegna()
    End Sub

    Private Sub Disegna()


        Dim TitoloGrafico = ""
        Dim TitoloAxeY = ""
        Dim TitoloAxeX = ""

        TitoloGrafico = Dormeto.Translation.ClassTranslate.Translate().Lr(5452, "Transfer function")
        TitoloAxeX = Dormeto.Translation.ClassTranslate.Translate().Lr(2561, "Frequencies") & " [Hz]"
        TitoloAxeY = ""


        Me.Text = TitoloGrafico
        chartFunzione.HeaderText = TitoloGrafico
        chartFunzione.AxisXTitle = TitoloAxeX
        chartFunzione.AxisYTitle = TitoloAxeY

        ' The three arrays are index-aligned with Strati: element i holds the thickness, Vs and
        ' density of layer i.
        Dim SpessoriStrati(ModuleMain.Progetto.Inversione.Strati.Count - 1) As Double
        Dim Vs(ModuleMain.Progetto.Inversione.Strati.Count - 1) As Double
        Dim Densita(ModuleMain.Progetto.Inversione.Strati.Count - 1) As Double
        Dim frequenze() As Double
        For i = 0 To ModuleMain.Progetto.Inversione.Strati.Count - 1 Step 1
            SpessoriStrati(i) = ModuleMain.Progetto.Inversione.Strati(i).SpessoreCalcolato
            Vs(i) = ModuleMain.Progetto.Inversione.Strati(i).VsCalc
            ' When Falda is set, the saturated unit weight is used instead of the ordinary one.
            If ModuleMain.Progetto.Inversione.Strati(i).Falda Then
                Densita(i) = ModuleMain.Progetto.Inversione.Strati(i).PesoSaturoUnitaVolume
            Else
                Densita(i) = ModuleMain.Progetto.Inversione.Strati(i).PesoUnitaVolume
            End If
            ' Both weight kinds get the same scaling, so the choice above only selects the source
            ' value.
            Densita(i) = Densita(i) * 0.00980665 ''metro cubo
        Next i

        Dim StepCalcolo = 0
        Dim FreqCicMax As Double = 0
        Dim FreqCicMin As Double = 0

        ' The range of an existing transfer function takes priority, so edits made through the
        ' text boxes survive redraws. Only the first draw falls back to the spectra range.
        If ModuleMain.Progetto.FunzioneTrasferimento Is Nothing Then
            FreqCicMin = ModuleMain.Progetto.Spettri.Fmin
        Else
            FreqCicMin = ModuleMain.Progetto.FunzioneTrasferimento.FMin
        End If

        If ModuleMain.Progetto.FunzioneTrasferimento Is Nothing Then
            FreqCicMax = ModuleMain.Progetto.Spettri.Fmax
        Else
            FreqCicMax = ModuleMain.Progetto.FunzioneTrasferimento.FMax
        End If


        Dim freq = FreqCicMin
        ' The range is split into 1000 equal steps. For example, 1 to 51 Hz gives a step of 0.05
        ' and about 1001 points; rounding may drop the last one.
        Dim StepFreq = (FreqCicMax - FreqCicMin) / 1000

        ' A Do loop runs at least once. If max is not above min, the step is not positive, so only
        ' FreqCicMin is stored.
        Do
            ReDim Preserve frequenze(StepCalcolo)
            frequenze(StepCalcolo) = freq
            StepCalcolo = StepCalcolo + 1
            freq = freq + StepFreq
        Loop Until freq > FreqCicMax OrElse StepFreq <= 0


        ' The new object takes FreqCicMin and FreqCicMax, which carries the chosen range into the
        ' next draw.
        ModuleMain.Progetto.FunzioneTrasferimento = New ClassTrasferimento(SpessoriStrati, Vs, Densita, frequenze, FreqCicMin, FreqCicMax)


        ModuleMain.Progetto.FunzioneTrasferimento.calcolaTrasferimento()


        Dim freqs = ModuleMain.Progetto.FunzioneTrasferimento.Freqs
        Dim trasfer = ModuleMain.Progetto.FunzioneTrasferimento.Trasferimento
        Dim ptsTrasf(freqs.Length - 1) As System.Drawing.PointF
        ' The peak value sets the top of the Y axis. A peak that is not positive is replaced by 1
        ' so the range never collapses to zero.
        Dim fMaxTrasf As Double = Double.MinValue
        For i = 0 To freqs.Length - 1
            ptsTrasf(i) = New Drawing.PointF(CSng(freqs(i)), CSng(trasfer(i)))
            If trasfer(i) > fMaxTrasf Then fMaxTrasf = trasfer(i)
        Next
        If fMaxTrasf <= 0.0 Then fMaxTrasf = 1.0

        chartFunzione.SetRange(FreqCicMin, FreqCicMax, 0, fMaxTrasf)
        Dim curves As New List(Of HeatPickChart.Curve) From {
            New HeatPickChart.Curve With {.Pts = ptsTrasf, .Col = Color.Blue, .Width = 1.5F, .AsLine = True}
        }
        chartFunzione.SetCurves(curves)

    End Sub

    Private Sub C1TextBoxFreqMax_Validated(sender As Object, e As EventArgs) Handles C1TextBoxFreqMax.Validated
        Try
            ' Non-numeric input is ignored silently. Any exception raised while storing or
            ' redrawing is shown to the user instead of propagating.
            If IsNumeric(C1TextBoxFreqMax.Value) Then
                ModuleMain.Progetto.FunzioneTrasferimento.FMax = ClassPub.Valr(C1TextBoxFreqMax.Value)
                Disegna()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub C1TextBoxFreqMin_Validated(sender As Object, e As EventArgs) Handles C1TextBoxFreqMin.Validated
        Try
            If IsNumeric(C1TextBoxFreqMin.Value) Then
                ModuleMain.Progetto.FunzioneTrasferimento.FMin = ClassPub.Valr(C1TextBoxFreqMin.Value)
                Disegna()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub C1TextBoxFreqMin_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles C1TextBoxFreqMin.Validating
        ' Validating runs before Validated, so a minimum below 0.1 Hz is raised to 0.1 before it
        ' is stored and plotted. The maximum has no such clamp.
        If ClassPub.Valr(C1TextBoxFreqMin.Value) < 0.1 Then ' Asse Hz>0
            C1TextBoxFreqMin.Value = 0.1
        End If
    End Sub


End Class
