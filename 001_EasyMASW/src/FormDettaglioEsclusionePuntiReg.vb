' Lists each point of the project's dispersion curve in a grid: frequency, phase velocity and an
' exclusion flag, where only the flag can be edited. Each edit is written straight into
' Progetto.Spettri.Escludi, so it stays in effect even when the form is closed with the second
' button. The first button also passes the spectrum map, its steps and its minima to
' MDI.ControlSpettri1.Dispersione before closing.
Option Explicit On
Option Infer Off
Imports Dormeto.Geophysics.Masw
Imports Dormeto.Translation.ClassTranslate

Public Class FormDettaglioEsclusionePuntiReg
    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    Public Fsel() As Double, Vsel() As Double
    Public FEscl() As Double, VEscl() As Double

    Private Sub FormDettaglioEsclusionePuntiReg_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim _Spettri As ClassSpettri = Progetto.Spettri
        Dim Npt As Integer = UBound(_Spettri._FDisp) + 1
        ' Row 0 is the header, so point i goes in row i + 1; for example, 20 points need 21 rows.
        C1FlexGrid1.Rows.Count = Npt + 1
        C1FlexGrid1.Rows(0).Height = 35
        For i As Integer = 0 To UBound(_Spettri._FDisp)
            C1FlexGrid1(i + 1, 1) = _Spettri._FDisp(i)
            C1FlexGrid1(i + 1, 2) = _Spettri._VDisp(i)
            C1FlexGrid1(i + 1, 3) = _Spettri.Escludi(i)
        Next
        _Spettri = Nothing
        C1FlexGrid1(0, 1) = Translate.Lr(2561, "Frequency")
        C1FlexGrid1(0, 2) = Translate.Lr(2562, "Phase Velocity")
        C1FlexGrid1(0, 3) = Translate.Lr(5136, "Exclude")
        Translate.translateForm(Me)
    End Sub

    Private Sub C1FlexGrid1_AfterEdit(sender As Object, e As C1.Win.FlexGrid.RowColEventArgs) Handles C1FlexGrid1.AfterEdit
        ' Subtracting 1 turns the grid row back into the point index, undoing the header offset
        ' used when loading.
        If e.Col = 3 Then Progetto.Spettri.Escludi(e.Row - 1) = CBool(Me.C1FlexGrid1.Item(e.Row, e.Col))
    End Sub

    Private Sub C1FlexGrid1_BeforeEdit(sender As Object, e As C1.Win.FlexGrid.RowColEventArgs) Handles C1FlexGrid1.BeforeEdit
        ' Cancelling edits in every other column keeps frequency and velocity read-only.
        If e.Col <> 3 Then e.Cancel = True
    End Sub

    Private Sub ButtonOk_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ButtonAnnulla_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub C1Button1_Click(sender As Object, e As EventArgs) Handles C1Button1.Click
        MDI.ControlSpettri1.Dispersione(Progetto.Spettri.Mappa, Progetto.Spettri.df, Progetto.Spettri.dv, Progetto.Spettri.Fmin, Progetto.Spettri.Vmin)
        Me.Close()
    End Sub

    Private Sub C1Button2_Click(sender As Object, e As EventArgs) Handles C1Button2.Click
        Me.Close()
    End Sub
End Class
