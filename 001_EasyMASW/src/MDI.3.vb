' Part of the main ribbon form: it keeps the ribbon toggles, the docking tabs and the hint label
' in step with the loaded project and the current context, and it draws and handles a collapsible
' splitter in C1Sizer1. Before a tab change, SelectedIndexChanging saves the outgoing context's
' control. SelectedIndexChanged then calls SelezionaContesto for the new tab. C1Sizer1_Paint,
' C1Sizer1_MouseDown and C1Sizer1_MouseMove share _msize and _oldw, and every repaint also
' refreshes the label and the tab states. Two licence helpers read the maintenance expiry date:
' one shows an info bar, the other blocks web services.
Imports System.Runtime.InteropServices
Imports C1.Win.Command
Imports C1.Win.Ribbon
Imports Dormeto.WebBrowser
Imports Dormeto.Translation
Imports EasyMASW.DormetoMaintenance

Partial Public Class MDI
    Inherits C1.Win.Ribbon.C1RibbonForm


#Region "Toggle"

    ''' <summary>
    ''' Removes any existing MaintenanceInfoBar first, so repeated calls leave at most one bar. A
    ''' new bar is added only when the licence has a date that CDate can parse and
    ''' Maintenance.ShouldShow agrees. Every exception is swallowed, so a failure here never stops
    ''' the form.
    ''' </summary>
    Private Sub MostraBarraManutenzione()
        Try
            ' The loop runs backward because removing the control at index i shifts the later ones
            ' down, and a forward loop would skip the control after each removal.
            For i As Integer = Me.Controls.Count - 1 To 0 Step -1
                If TypeOf Me.Controls(i) Is MaintenanceInfoBar Then
                    Dim oldBar = Me.Controls(i)
                    Me.Controls.Remove(oldBar)
                    ' Controls.Remove does not dispose the control, so the old bar is disposed
                    ' explicitly.
                    oldBar.Dispose()
                End If
            Next

            Dim licenza = ClassRegistrazione.LicenzaGPA_WP
            If licenza Is Nothing Then Return

            Dim exp As DateTime
            Try
                ' CDate throws on text that is not a date. This inner Catch turns that into a
                ' quiet exit with no bar.
                exp = CDate(licenza.ExpirationDateReturnedActivation)
            Catch
                Return
            End Try

            If Not DormetoMaintenance.Maintenance.ShouldShow(EasyMASW.Costanti.CODE_MASW, exp) Then Return

            Dim info = DormetoMaintenance.Maintenance.CreateInfoBar(EasyMASW.Costanti.CODE_MASW, exp)
            ' WinForms docks controls from the highest child index down. SendToBack moves the
            ' ribbon to the last index, so it is docked first at the very top. Count-2 places the
            ' bar just before it, so the bar is docked next, directly under the ribbon. With 5
            ' controls the ribbon sits at index 4 and the bar at index 3.
            info.Dock = DockStyle.Top
            Me.Controls.Add(info)
            Me.C1Ribbon1.SendToBack()
            Me.Controls.SetChildIndex(info, Me.Controls.Count - 2)
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when Maintenance.IsExpired says the expiry has passed, after showing the
    ''' expired-feature message owned by this form. A missing licence, an unparsable date or any
    ''' exception all return False, so callers go ahead in those cases.
    ''' </summary>
    Friend Function ServiziWebBloccati() As Boolean
        Try
            Dim licenza = ClassRegistrazione.LicenzaGPA_WP
            If licenza Is Nothing Then Return False

            Dim exp As DateTime
            Try
                exp = CDate(licenza.ExpirationDateReturnedActivation)
            Catch
                Return False
            End Try

            If DormetoMaintenance.Maintenance.IsExpired(EasyMASW.Costanti.CODE_MASW, exp) Then
                DormetoMaintenance.Maintenance.ShowExpiredFeatureMessage(Me, exp)
                Return True
            End If
            Return False
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Enables the spectral-analysis toggle only when there is at least one processing trace, the
    ''' inversion toggle only when there is at least one peaking vector, and the soil-category
    ''' toggle only after an inversion has run. It then presses just the toggle that matches
    ''' ContestoCorrente. ModuleMain.Progetto is read without a null check, so a project must
    ''' already be loaded.
    ''' </summary>
    Public Sub ManageToggle()
        Me.ToggleDatiGenerali.Enabled = True
        Me.ToggleTracce.Enabled = True
        Me.ToggleAnalisiSpettrale.Enabled = ModuleMain.Progetto.InputDati.TracceElaborazione.Count > 0
        Me.ToggleInversione.Enabled = ModuleMain.Progetto.Spettri.VectorPeaking.Count > 0
        ' Inversione can be Nothing, and this check avoids reading ElaborazioneEffettuata on it in
        ' that case.
        If ModuleMain.Progetto.Inversione Is Nothing Then
            Me.ToggleCategoriaSuolo.Enabled = False
        Else
            Me.ToggleCategoriaSuolo.Enabled = ModuleMain.Progetto.Inversione.ElaborazioneEffettuata
        End If
        Me.ToggleDatiGenerali.Pressed = ContestoCorrente = ModuleEnum.EnumContesto.DatiGenerali
        Me.ToggleTracce.Pressed = ContestoCorrente = ModuleEnum.EnumContesto.Tracce
        Me.ToggleFiltri.Pressed = ContestoCorrente = ModuleEnum.EnumContesto.Filtri
        Me.ToggleAnalisiSpettrale.Pressed = ContestoCorrente = ModuleEnum.EnumContesto.AnalisiSpettrale
        Me.ToggleInversione.Pressed = ContestoCorrente = ModuleEnum.EnumContesto.Inversione
        Me.ToggleCategoriaSuolo.Pressed = ContestoCorrente = ModuleEnum.EnumContesto.CategoriaTerreno
    End Sub

#End Region


    Private Sub C1Sizer1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1Sizer1.MouseDown
        ' questo metodo gestisce il MouseDown in modo da permettere il passaggio di 
        ' dimensioni massime o parteggiate della split window
        On Error Resume Next
        ' The hit area is the 60-pixel band centred vertically on the splitter, the same band that
        ' C1Sizer1_Paint fills. For a column height of 400 it spans y from 170 to 230.
        Dim splitterLeft As Integer, splitterRight As Integer, bandTop As Integer, bandBottom As Integer
        splitterLeft = C1Sizer1.Grid.Columns(0).Bounds.Right
        splitterRight = splitterLeft + C1Sizer1.SplitterWidth
        ' The / operator gives a Double, which is rounded when stored in an Integer. For a height
        ' of 400 this gives 200 - 30 = 170.
        bandTop = C1Sizer1.Grid.Columns(0).Bounds.Height / 2 - 30
        bandBottom = C1Sizer1.Grid.Columns(0).Bounds.Height / 2 + 30
        If e.X >= splitterLeft And e.X <= splitterRight And e.Y >= bandTop And e.Y <= bandBottom Then
            ' Acts as a toggle. A wider column has its size saved in _oldw, is shrunk to _msize
            ' and has dragging turned off. Otherwise the saved width is restored and dragging is
            ' turned back on.
            If C1Sizer1.Grid.Columns(0).Bounds.Width > _msize Then
                _oldw = C1Sizer1.Grid.Columns(0).Size
                C1Sizer1.Grid.Columns(0).Size = _msize
                C1Sizer1.Grid.Columns(0).IsSplitter = False
            Else
                C1Sizer1.Grid.Columns(0).Size = _oldw
                C1Sizer1.Grid.Columns(0).IsSplitter = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turning AutoDescription off stops SetDescription, which runs on every sizer repaint, from
    ''' overwriting this text until SetLabelDescriptionDefault is called.
    ''' </summary>
    Public Sub SetLabelDescription(ss As String)
        AutoDescription = False
        Me.MDILabelDescrizione.Text = ss
    End Sub
    ''' <summary>
    ''' Turns automatic hints back on and refreshes the label and the tab states right away instead
    ''' of waiting for the next repaint.
    ''' </summary>
    Public Sub SetLabelDescriptionDefault()
        AutoDescription = True
        SetDescription()
        SetTabEnabled()
    End Sub
    Private Sub C1Sizer1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles C1Sizer1.Paint
        ' questo metodo disegna il separatore e le freccie di ridimensionamento
        Dim thick As Integer
        Dim top As Integer
        Dim height As Integer
        Dim splitterLeft As Integer
        Dim Rct As System.Drawing.Rectangle
        Dim RB0(2) As Integer, RB1(2) As Integer
        Dim po(3) As System.Drawing.PointF
        Dim grPath As System.Drawing.Drawing2D.GraphicsPath

        ' First fills the whole splitter strip in silver, then fills the 60-pixel middle band in
        ' LightSteelBlue, matching the hit band used by the mouse handlers.
        thick = C1Sizer1.SplitterWidth
        splitterLeft = C1Sizer1.Grid.Columns(0).Bounds.Right
        top = C1Sizer1.Grid.Columns(0).Bounds.Top
        height = C1Sizer1.Grid.Columns(0).Bounds.Height
        Rct = New Drawing.Rectangle(splitterLeft, top, thick, height)
        e.Graphics.FillRectangle(Brushes.Silver, Rct)

        top = height / 2 - 30

        Dim barHeight As Integer = 60
        Rct = New Drawing.Rectangle(splitterLeft, top, thick, barHeight)

        e.Graphics.FillRectangle(Brushes.LightSteelBlue, Rct)

        ' Builds a triangle whose fourth point repeats the first to close it. By default the tip
        ' is on the left edge, giving a left-pointing arrow. For a height of 400 the tip is at y
        ' 200 and the base runs from y 190 to 210.
        po(0).X = splitterLeft + 1
        po(0).Y = CInt(height / 2)
        po(1).X = splitterLeft + thick - 1
        po(1).Y = CInt(height / 2 - 10)
        po(2).X = splitterLeft + thick - 1
        po(2).Y = CInt(height / 2 + 10)
        po(3).X = po(0).X
        po(3).Y = po(0).Y
        ' When the column is already collapsed to _msize or less, the triangle is mirrored so the
        ' arrow points right.
        If C1Sizer1.Grid.Columns(0).Bounds.Width <= _msize Then
            po(0).X = splitterLeft + thick - 1
            po(0).Y = CInt(height / 2)
            po(1).X = splitterLeft + 1
            po(1).Y = CInt(height / 2 - 10)
            po(2).X = splitterLeft + 1
            po(2).Y = CInt(height / 2 + 10)
            po(3).X = po(0).X
            po(3).Y = po(0).Y
        End If
        grPath = New System.Drawing.Drawing2D.GraphicsPath
        grPath.AddPolygon(po)
        e.Graphics.FillPath(Brushes.Black, grPath)
        ' Because these run on every repaint, the hint label and the tab states follow project
        ' changes without any explicit call.
        SetDescription()
        SetTabEnabled()
    End Sub

    ''' <summary>
    ''' On Error Resume Next skips any failing line, so a missing tab page does not stop the others
    ''' from updating. The Filtri tab is always disabled. Every other rule first needs a loaded
    ''' project.
    ''' </summary>
    Private Sub SetTabEnabled()
        On Error Resume Next
        Me.C1DockingTab1.TabPages(ModuleEnum.EnumContesto.Filtri).Enabled = False

        Me.C1DockingTab1.TabPages(ModuleEnum.EnumContesto.AnalisiSpettrale).Enabled = Not ModuleMain.Progetto Is Nothing AndAlso ModuleMain.Progetto.InputDati.TracceElaborazione.Count > 0
        Me.C1DockingTab1.TabPages(ModuleEnum.EnumContesto.Inversione).Enabled = Not ModuleMain.Progetto Is Nothing AndAlso ModuleMain.Progetto.Spettri.VectorPeaking.Count > 0
        ' The else branch covers both a missing project, where AndAlso yields False, and an
        ' existing Inversione, whose ElaborazioneEffettuata flag then decides.
        If (Not ModuleMain.Progetto Is Nothing) AndAlso ModuleMain.Progetto.Inversione Is Nothing Then
            Me.C1DockingTab1.TabPages(ModuleEnum.EnumContesto.CategoriaTerreno).Enabled = False
        Else
            Me.C1DockingTab1.TabPages(ModuleEnum.EnumContesto.CategoriaTerreno).Enabled = Not ModuleMain.Progetto Is Nothing AndAlso ModuleMain.Progetto.Inversione.ElaborazioneEffettuata
        End If

        ' The ribbon toggles copy the tab states, so a toggle is never enabled while its tab is
        ' disabled.
        Me.ToggleAnalisiSpettrale.Enabled = Me.C1DockingTab1.TabPages(ModuleEnum.EnumContesto.AnalisiSpettrale).Enabled
        Me.ToggleInversione.Enabled = Me.C1DockingTab1.TabPages(ModuleEnum.EnumContesto.Inversione).Enabled
        Me.ToggleCategoriaSuolo.Enabled = Me.C1DockingTab1.TabPages(ModuleEnum.EnumContesto.CategoriaTerreno).Enabled
    End Sub

    ''' <summary>
    ''' Picks the hint for the current context. Each text is fetched through
    ''' ClassTranslate.Translate.Lr with a numeric id and an Italian default.
    ''' </summary>
    Private Sub SetDescription()
        Dim defdes As String = ClassTranslate.Translate.Lr(5100, "Seleziona un menu")
        Me.C1DockingTab1.TabPages(ModuleEnum.EnumContesto.Filtri).Enabled = False
        Select Case ContestoCorrente
            Case ModuleEnum.EnumContesto.DatiGenerali
                defdes = ClassTranslate.Translate.Lr(5101, "Gestisci informazioni comuni alle tracce")
            Case ModuleEnum.EnumContesto.Tracce
                defdes = ClassTranslate.Translate.Lr(5102, "Seleziona XX tracce")
                If ModuleMain.Progetto.InputDati.TracceElaborazione.Count > 0 Then defdes = ClassTranslate.Translate.Lr(5103, "Seleziona una curva")
            Case ModuleEnum.EnumContesto.AnalisiSpettrale
                ' The checks run in order: an empty _FDisp wins over a missing peaking vector, and
                ' only when both exist does the placement hint appear.
                If ModuleMain.Progetto.Spettri._FDisp.Count = 0 Then
                    defdes = ClassTranslate.Translate.Lr(5104, "Tutte le curve sono disabilitate")
                ElseIf ModuleMain.Progetto.Spettri.VectorPeaking.Count = 0 Then
                    defdes = ClassTranslate.Translate.Lr(5105, "Seleziona una curva di dispersione")
                Else
                    defdes = ClassTranslate.Translate.Lr(5106, "Posizionale dove vuoi creare l'analisi spettrale")
                End If
            Case ModuleEnum.EnumContesto.Inversione
                defdes = ClassTranslate.Translate.Lr(5107, "Vettore delle profondità")
            Case ModuleEnum.EnumContesto.CategoriaTerreno
                defdes = ClassTranslate.Translate.Lr(5108, "Selezionare una categoria del suolo")
        End Select
        ' The text is compared before it is assigned, so the frequent repaint calls do not rewrite
        ' the label when nothing has changed.
        If AutoDescription And MDILabelDescrizione.Text <> defdes Then
            MDILabelDescrizione.Text = defdes
        End If
    End Sub


    Private Sub C1Sizer1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1Sizer1.Click

    End Sub

    ''' <summary>
    ''' Over the splitter's middle band dragging is switched off, so a click there acts as the
    ''' collapse toggle. Elsewhere on the splitter dragging is switched back on. Outside the
    ''' splitter's x range nothing changes.
    ''' </summary>
    Private Sub C1Sizer1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles C1Sizer1.MouseMove
        Dim splitterLeft As Integer, splitterRight As Integer, bandTop As Integer, bandBottom As Integer
        splitterLeft = C1Sizer1.Grid.Columns(0).Bounds.Right
        splitterRight = splitterLeft + C1Sizer1.SplitterWidth
        bandTop = C1Sizer1.Grid.Columns(0).Bounds.Height / 2 - 30
        bandBottom = C1Sizer1.Grid.Columns(0).Bounds.Height / 2 + 30
        If e.X >= splitterLeft And e.X <= splitterRight And e.Y >= bandTop And e.Y <= bandBottom Then
            C1Sizer1.Grid.Columns(0).IsSplitter = False
        ElseIf e.X >= splitterLeft And e.X <= splitterRight Then
            C1Sizer1.Grid.Columns(0).IsSplitter = True
        End If
    End Sub

    Private Sub C1DockingTab1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C1DockingTab1.SelectedIndexChanged
        ' SelectedIndex is compared directly with EnumContesto values, so the tab order must match
        ' the enum. The same rule holds wherever TabPages is indexed by context.
        Me.ToggleDatiGenerali.Pressed = (Me.C1DockingTab1.SelectedIndex = ModuleEnum.EnumContesto.DatiGenerali)
        Me.ToggleTracce.Pressed = (Me.C1DockingTab1.SelectedIndex = ModuleEnum.EnumContesto.Tracce)
        Me.ToggleAnalisiSpettrale.Pressed = (Me.C1DockingTab1.SelectedIndex = ModuleEnum.EnumContesto.AnalisiSpettrale)
        Me.ToggleInversione.Pressed = (Me.C1DockingTab1.SelectedIndex = ModuleEnum.EnumContesto.Inversione)
        Me.ToggleCategoriaSuolo.Pressed = (Me.C1DockingTab1.SelectedIndex = ModuleEnum.EnumContesto.CategoriaTerreno)
        Me.UseWaitCursor = True
        Me.Cursor = Cursors.WaitCursor

        Select Case Me.C1DockingTab1.SelectedIndex
            Case ModuleEnum.EnumContesto.DatiGenerali
                SelezionaContesto(ModuleEnum.EnumContesto.DatiGenerali)
            Case ModuleEnum.EnumContesto.Tracce
                SelezionaContesto(ModuleEnum.EnumContesto.Tracce)
            Case ModuleEnum.EnumContesto.AnalisiSpettrale
                SelezionaContesto(ModuleEnum.EnumContesto.AnalisiSpettrale)
            Case ModuleEnum.EnumContesto.Inversione
                SelezionaContesto(ModuleEnum.EnumContesto.Inversione)
            Case ModuleEnum.EnumContesto.CategoriaTerreno
                SelezionaContesto(ModuleEnum.EnumContesto.CategoriaTerreno)
        End Select
        Me.UseWaitCursor = False
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Fires before the tab actually changes, so the outgoing context is saved while
    ''' ContestoCorrente still names it. Choosing the same context again skips the save.
    ''' </summary>
    Private Sub C1DockingTab1_SelectedIndexChanging(sender As Object, e As SelectedIndexChangingEventArgs) Handles C1DockingTab1.SelectedIndexChanging

        Me.UseWaitCursor = True
        Me.Cursor = Cursors.WaitCursor
        If e.NewIndex <> ContestoCorrente Then
            Me.SalvaContestoAttuale()
        End If
    End Sub

    ''' <summary>
    ''' Hands ForzaSalvataggio to the Close method of the side control for the current context, with
    ''' a wait cursor shown around the call.
    ''' </summary>
    Public Sub SalvaContestoAttuale(Optional ForzaSalvataggio As Boolean = False)
        Me.UseWaitCursor = True
        Me.Cursor = Cursors.WaitCursor
        Select Case ContestoCorrente
            Case ModuleEnum.EnumContesto.DatiGenerali
                Me.ControlDatiGenerali1.Close(ForzaSalvataggio)
            Case ModuleEnum.EnumContesto.Tracce
                Me.ControlTracce1.Close(ForzaSalvataggio)
            Case ModuleEnum.EnumContesto.AnalisiSpettrale
                Me.ControlSpettri1.Close(ForzaSalvataggio)
            Case ModuleEnum.EnumContesto.Inversione
                Me.ControlInversione1.Close(ForzaSalvataggio)
            Case ModuleEnum.EnumContesto.CategoriaTerreno
                Me.ControlCategoriaTerreno1.Close(ForzaSalvataggio)
        End Select
        Me.Cursor = Cursors.Default
        Me.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Empties Panel1, then creates the web browser and four drawing views. Each one is handed to
    ''' its side control through a Set method and docked Fill, so all of them overlap in Panel1.
    ''' Controls.Add appends each view at the back, so the web browser starts in front.
    ''' </summary>
    Private Sub LoadControlli()
        Dim mysize = Me.Panel1.Size
        Me.Panel1.Controls.Clear()

        ' The browser receives the current language and is shared with ControlDatiGenerali1 before
        ' it is placed in the panel.
        ControlWebBrowser = New GSControlWebBrowser
        ControlWebBrowser.Name = "ControlWebBrowser"
        ControlWebBrowser.SelectedLanguage = ClassTranslate.Translate.CurrentLanguage

        ControlDatiGenerali1.SetWebBrowser(ControlWebBrowser)

        ControlWebBrowser.Size = mysize
        ControlWebBrowser.Show()
        ControlWebBrowser.Dock = DockStyle.Fill
        Me.Panel1.Controls.Add(ControlWebBrowser)
        'Aggiunta View Trae
        Me.ControlDrawTracce = New ControlDrawTracce()
        Me.ControlDrawTracce.Name = "ControlDrawTracce"
        ControlTracce1.SetControlDrawTracce(Me.ControlDrawTracce)

        Me.ControlDrawTracce.Size = mysize
        Me.ControlDrawTracce.SendToBack()
        Me.ControlDrawTracce.Dock = DockStyle.Fill
        Me.Panel1.Controls.Add(Me.ControlDrawTracce)

        'Aggiunta View Spettri
        Me.ControlDrawSpettri = New ControlDrawSpettri()
        Me.ControlDrawSpettri.Name = "ControlDrawSpettri"
        ControlSpettri1.SetControlDrawSpettri(Me.ControlDrawSpettri)

        Me.ControlDrawSpettri.Size = mysize
        Me.ControlDrawSpettri.SendToBack()
        Me.ControlDrawSpettri.Dock = DockStyle.Fill
        Me.Panel1.Controls.Add(Me.ControlDrawSpettri)

        'Aggiunta View Inversioni primo metodo
        Me.ControlDrawInversione = New EasyMASW.ControlDrawInversione()
        Me.ControlDrawInversione.Name = "ControlDrawInversione"
        ControlInversione1.SetControlDrawInversione(Me.ControlDrawInversione)

        Me.ControlDrawInversione.Size = mysize
        Me.ControlDrawInversione.SendToBack()
        Me.ControlDrawInversione.Dock = DockStyle.Fill
        Me.Panel1.Controls.Add(Me.ControlDrawInversione)

        'Aggiunta View  categoria di sottosuolo
        Me.ControlCategoriaTerrenoEdit = New EasyMASW.ControlCategoriaTerrenoEdit()
        Me.ControlCategoriaTerrenoEdit.Name = "ControlCategoriaTerrenoEdit"
        ControlCategoriaTerreno1.SetControlCategoriaTerrenoEdit(Me.ControlCategoriaTerrenoEdit)

        Me.ControlCategoriaTerrenoEdit.Size = mysize
        Me.ControlCategoriaTerrenoEdit.SendToBack()
        Me.ControlCategoriaTerrenoEdit.Dock = DockStyle.Fill
        Me.Panel1.Controls.Add(Me.ControlCategoriaTerrenoEdit)
    End Sub

End Class
