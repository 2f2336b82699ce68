' Adds an optional promotional info bar and a Help ribbon button to the main MDI form when it
' loads, and lets a typed keyword in a ribbon text box clear a stored flag and show the bar again.
' MostraBarraDormetoAI is shared by the Load handler and the key-press handler, so it first
' removes any existing bar before deciding whether to create a new one. Every step sits in an
' empty Catch, so a failure in the promo code never stops the form from loading.
Imports C1.Win.Ribbon
Imports System.IO.Compression
Imports Dormeto.Geophysics
Imports Dormeto.Regression
Imports Dormeto.Translation

Imports System.Threading
Imports Dormeto.LicenseT
Imports System.Net.Http

Imports System.Diagnostics.Tracing
Imports System.Text.Json
Imports System.Security.AccessControl
Imports FileStandard


Imports System.Drawing.Printing
Imports System.Security.Policy

Imports System.Net.Mail
Imports System.Net.Mime.MediaTypeNames
Imports EasyMASW.DormetoAI

Partial Public Class MDI
    Inherits C1.Win.Ribbon.C1RibbonForm

    Private WithEvents TextNumLevs As C1.Win.Ribbon.RibbonTextBox
    Private WithEvents RibbonTab2 As C1.Win.Ribbon.RibbonTab

    Private Sub DormetoAI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call MostraBarraDormetoAI()
        Call AggiungiBottoneDormetoAI()
    End Sub

    Private Sub AggiungiBottoneDormetoAI()
        Try

            If RibbonGroupHelp Is Nothing Then Return

            ' Skips adding the button when one named btnDormetoAI is already in the group, so
            ' repeated calls never create a duplicate.
            For Each obj As Object In RibbonGroupHelp.Items
                Dim existing As C1.Win.Ribbon.RibbonButton = TryCast(obj, C1.Win.Ribbon.RibbonButton)
                If existing IsNot Nothing AndAlso existing.Name = "btnDormetoAI" Then
                    Return
                End If
            Next

            Dim btn As New C1.Win.Ribbon.RibbonButton
            btn.Name = "btnDormetoAI"
            btn.Tag = "Dormeto.AI"
            btn.Text = "DormetoAI"

            Dim promoIcon = DormetoAI.Promo.Icon()
            If promoIcon IsNot Nothing Then
                btn.LargeImage = promoIcon
                btn.SmallImage = promoIcon
            End If

            AddHandler btn.Click, Sub(s, ev) DormetoAI.Promo.OpenSite()
            RibbonGroupHelp.Items.Add(btn)

        Catch
        End Try
    End Sub

    Friend Sub MostraBarraDormetoAI()
        Try
            ' Walks backwards because removing a control shifts the indexes of the later ones, and
            ' a forward loop would skip a neighbouring bar.
            For i As Integer = Me.Controls.Count - 1 To 0 Step -1
                If TypeOf Me.Controls(i) Is DormetoAI.AIPromoInfoBar Then
                    Dim vecchio = Me.Controls(i)
                    Me.Controls.Remove(vecchio)
                    vecchio.Dispose()
                End If
            Next

            ' The same ah.ej(37448) value is passed to ShouldShow, CreateInfoBar and ResetFlag, so
            ' all three work on one key.
            If Not DormetoAI.Promo.ShouldShow(ah.ej(37448)) Then Return

            Dim bar As Control = DormetoAI.Promo.CreateInfoBar(ah.ej(37448))

            bar.Dock = DockStyle.Top

            Me.Controls.Add(bar)

            C1Ribbon1.SendToBack()

            ' WinForms docks the highest z-order index first; with the ribbon sent to the last
            ' index, putting the bar just before it docks the bar directly under the ribbon.
            Me.Controls.SetChildIndex(bar, Me.Controls.Count - 2)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub DormetoAI_TxtInfoKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RibbonTextBox1.KeyPress
        Try
            ' Acts only on Enter, and only when the trimmed, upper-cased text equals one of the
            ' two ah.ej values.
            If e.KeyChar = ControlChars.Cr Then
                Dim parola = RibbonTextBox1.Text.Trim().ToUpperInvariant()
                If parola = ah.ej(37443) OrElse parola = ah.ej(37467) Then
                    DormetoAI.Promo.ResetFlag(ah.ej(37448))
                    MostraBarraDormetoAI()
                    RibbonTextBox1.Text = ah.ej(37462)
                End If
            End If
        Catch
        End Try
    End Sub


    Private Sub DormetoMaint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MostraBarraManutenzione()
    End Sub

End Class
