Namespace DormetoMaintenance

    ''' <summary>
    ''' The licence's maintenance: until its expiration the web services are open; from a month
    ''' before, a bar under the ribbon says when it ends.
    ''' </summary>
    Public Module Maintenance

        ''' <summary>
        ''' Days before the expiration from which the bar shows.
        ''' </summary>
        Private Const GiorniPreavviso As Integer = 30

        Public Function ShouldShow(ByVal code As String, ByVal expiration As Date) As Boolean
            Return expiration.Date <= Date.Today.AddDays(GiorniPreavviso)
        End Function

        Public Function IsExpired(ByVal code As String, ByVal expiration As Date) As Boolean
            Return expiration.Date < Date.Today
        End Function

        Public Function CreateInfoBar(ByVal code As String, ByVal expiration As Date) As Control
            Return New MaintenanceInfoBar(IsExpired(code, expiration), expiration)
        End Function

        Public Sub ShowExpiredFeatureMessage(ByVal owner As IWin32Window, ByVal expiration As Date)
            MessageBox.Show(owner, String.Format("La manutenzione è scaduta il {0:d}: questa funzione richiede la manutenzione attiva.", expiration),
                            Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Sub

    End Module

    Public Class MaintenanceInfoBar
        Inherits InfoBar

        Public Sub New(ByVal scaduta As Boolean, ByVal expiration As Date)
            LabelTesto.Text = String.Format(If(scaduta, "La manutenzione è scaduta il {0:d}.", "La manutenzione scade il {0:d}."), expiration)
            ButtonAzione.Text = "Rinnova"
        End Sub

        Private Sub ButtonAzione_Click(sender As Object, e As EventArgs) Handles ButtonAzione.Click
            ClassPub.ShowGeoApp()
        End Sub

    End Class

End Namespace
