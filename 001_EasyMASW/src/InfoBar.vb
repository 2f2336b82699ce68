''' <summary>
''' A bar docked under the ribbon: a message, an action button and a close button. Closing it
''' removes it from its parent.
''' </summary>
Public Class InfoBar

    ''' <summary>
    ''' Runs when the user closes the bar, before it goes.
    ''' </summary>
    Protected Overridable Sub OnChiusa()
    End Sub

    Private Sub ButtonChiudi_Click(sender As Object, e As EventArgs) Handles ButtonChiudi.Click
        OnChiusa()
        Parent?.Controls.Remove(Me)
        Dispose()
    End Sub

End Class
