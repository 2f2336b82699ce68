Namespace DormetoAI

    ''' <summary>
    ''' The bar and the Help button that present DormetoAI, the maker's assistant. Once the user
    ''' closes the bar it stays hidden (a flag in the registry, per key) until the flag is reset.
    ''' </summary>
    Public Module Promo

        Private Const Sezione As String = "DormetoAI"

        Public Function ShouldShow(ByVal key As String) As Boolean
            Return GetSetting(ClassPub.Aggiornamenti.KeyReg, Sezione, key, "") <> "1"
        End Function

        Public Function CreateInfoBar(ByVal key As String) As Control
            Return New AIPromoInfoBar(key)
        End Function

        ''' <summary>
        ''' Hides the bar of key from now on.
        ''' </summary>
        Friend Sub SetFlag(ByVal key As String)
            SaveSetting(ClassPub.Aggiornamenti.KeyReg, Sezione, key, "1")
        End Sub

        ''' <summary>
        ''' Lets the bar of key show again.
        ''' </summary>
        Public Sub ResetFlag(ByVal key As String)
            SaveSetting(ClassPub.Aggiornamenti.KeyReg, Sezione, key, "")
        End Sub

        ''' <summary>
        ''' Icon of the button: a blank placeholder.
        ''' </summary>
        Public Function Icon() As Image
            Return New Bitmap(32, 32)
        End Function

        ''' <summary>
        ''' Opens DormetoAI's site in the browser (setting SitoWeb).
        ''' </summary>
        Public Sub OpenSite()
            ClassPub.ShowGeoApp()
        End Sub

    End Module

    Public Class AIPromoInfoBar
        Inherits InfoBar

        Private ReadOnly _key As String

        Public Sub New(ByVal key As String)
            _key = key
            LabelTesto.Text = "DormetoAI: l'assistente che risponde alle domande sul programma."
            ButtonAzione.Text = "Scopri"
        End Sub

        Private Sub ButtonAzione_Click(sender As Object, e As EventArgs) Handles ButtonAzione.Click
            Promo.OpenSite()
        End Sub

        Protected Overrides Sub OnChiusa()
            Promo.SetFlag(_key)
        End Sub

    End Class

End Namespace
