' Designer-side half of a user control holding a docking tab with two pages, a FlexGrid, a theme
' controller and a public ControlDrawSpettri reference, plus disposal of the designer's component
' container.
Imports C1.Win.FlexGrid
Imports Microsoft.VisualBasic.CompilerServices
Imports C1.Framework
Imports System.Security.Cryptography
Imports C1.Win.Themes
Imports System.Linq.Expressions
Imports C1.Win.List

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ControlSpettri
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call and only when the container
            ' was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base control still releases its resources if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents C1DockingTab1 As C1.Win.Command.C1DockingTab
    Friend WithEvents C1DockingTabPage1 As C1.Win.Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage2 As C1.Win.Command.C1DockingTabPage
    Friend WithEvents C1FlexGridPeakSemplice As C1.Win.FlexGrid.C1FlexGrid
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController

    ''' <summary>
    ''' Not assigned here, so it stays Nothing until other code sets it.
    ''' </summary>
    Public CDrawSpettri As ControlDrawSpettri

    ' Default variables
    '-------------------
    Private _grigliaAttiva As C1FlexGrid

End Class
