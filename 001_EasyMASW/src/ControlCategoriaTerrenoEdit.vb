''' <summary>
''' Right-hand view of the soil-category context: the category that the given ClassCategoriaSuolo
''' holds under the standard it was computed with, the velocity that category rests on (Vs30 for
''' NTC 2008 and EC8, Vs,eq with the substrate depth for NTC 2018, both as the project's inversion
''' last computed them, as the report prints them), the category's description from the loaded
''' table, and the inversion layers with their Vs.
''' </summary>
Public Class ControlCategoriaTerrenoEdit

    Private _categoria As ClassCategoriaSuolo

    ''' <summary>
    ''' Shows categoria; ControlCategoriaTerreno calls it again after every classification.
    ''' </summary>
    Public Sub CaricaDati(ByVal categoria As ClassCategoriaSuolo)
        _categoria = categoria
        LabelNormativa.Text = ""
        LabelCategoria.Text = ""
        LabelVelocita.Text = ""
        LabelProfondita.Text = ""
        LabelDescrizione.Text = ""
        C1FlexGridStrati.Rows.Count = 1
        If categoria Is Nothing Then Exit Sub

        Select Case categoria.ClassificazioneSecondo
            Case 1
                LabelNormativa.Text = "DM 17 / 01 / 2018 NTC"
            Case 2
                LabelNormativa.Text = "EC 8"
            Case Else
                LabelNormativa.Text = "DM 14/ 01 / 2008"
        End Select
        LabelCategoria.Text = categoria.CategoriaSuolo

        LabelProfondita.Text = "Piano di posa: " & categoria.ProfonditaPianoPosa.ToString("0.00") & " m"
        Dim inv As ClassInversion = ModuleMain.Progetto.Inversione
        If inv IsNot Nothing Then
            If categoria.ClassificazioneSecondo = 1 Then
                LabelVelocita.Text = "Vs,eq = " & inv.getVseq.ToString("0.00") & " m/s"
                LabelProfondita.Text &= "    H = " & inv.getHSubstrato.ToString("0.00") & " m"
            Else
                LabelVelocita.Text = "Vs30 = " & inv.getVS30.ToString("0.00") & " m/s"
            End If
        End If

        If categoria.Tc IsNot Nothing Then
            For Each t As ClassCategoriaSuolo.TipoTerreno In categoria.Tc
                If t.Categoria = categoria.CategoriaSuolo Then LabelDescrizione.Text = t.Descrizione
            Next
        End If

        If inv Is Nothing Then Exit Sub
        ' One row per layer: its top and bottom depth, thickness and Vs, the half-space open below.
        With C1FlexGridStrati
            .Cols.Count = 5
            .Rows.Count = inv.Strati.Count + 1
            .Item(0, 0) = "N."
            .Item(0, 1) = "Da [m]"
            .Item(0, 2) = "A [m]"
            .Item(0, 3) = "Spessore [m]"
            .Item(0, 4) = "Vs [m/s]"
            For c As Integer = 1 To 4
                .Cols(c).Width = 90
            Next
            Dim quota As Double = 0
            For i As Integer = 0 To inv.Strati.Count - 1
                Dim s As ClassInversion.ClassStratoInversione = inv.Strati(i)
                .Item(i + 1, 0) = i + 1
                .Item(i + 1, 1) = quota.ToString("0.00")
                If s.Spessore = Double.MaxValue Then
                    .Item(i + 1, 2) = "∞"
                    .Item(i + 1, 3) = "∞"
                Else
                    Dim sp As Double = If(s.SpessoreCalcolato > 0, s.SpessoreCalcolato, s.Spessore)
                    quota += sp
                    .Item(i + 1, 2) = quota.ToString("0.00")
                    .Item(i + 1, 3) = sp.ToString("0.00")
                End If
                .Item(i + 1, 4) = s.VsCalc.ToString("0.00")
            Next
        End With
    End Sub

    Private Sub ControlCategoriaTerrenoEdit_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dormeto.Translation.ClassTranslate.Translate().translateControls(Me.Controls)
    End Sub

End Class
