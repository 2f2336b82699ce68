' Wraps the AxVDPro1 control and passes its MouseDown on to the host as VDMouseDown.
#Region "Imports"

Imports Dormeto.xDirectCad
Imports Dormeto.LicenseT


#End Region

Public Class UserControlVD

#Region "Eventi"
    Public Event VDMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
#End Region

#Region "Controls Events"
    Private Sub AxVDPro1_MouseDown(sender As Object, e As MouseEventArgs) Handles AxVDPro1.MouseDown
        RaiseEvent VDMouseDown(sender, e)
    End Sub
#End Region

End Class
