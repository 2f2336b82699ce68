Imports C1.Win.Ribbon

Partial Class MDI
    Inherits C1.Win.Ribbon.C1RibbonForm

    Friend WithEvents RibbonButtonEsportaDispersione As RibbonButton
    Friend WithEvents RibbonSeparator14 As RibbonSeparator
    Friend WithEvents RibbonButton5 As RibbonButton
    Friend WithEvents RibbonSeparator15 As RibbonSeparator
    Friend WithEvents RibbonButton6 As RibbonButton
    Friend WithEvents RibbonSeparator16 As RibbonSeparator
    Friend WithEvents RibbonButton7 As RibbonButton
    Friend WithEvents RibbonSeparator17 As RibbonSeparator
    Friend WithEvents RibbonSeparator18 As RibbonSeparator
    Friend WithEvents RibbonButton8 As RibbonButton
    Friend WithEvents RibbonSeparator19 As RibbonSeparator
    Friend WithEvents RibbonButton9 As RibbonButton
    Friend WithEvents RibbonSeparator20 As RibbonSeparator
    Friend WithEvents RibbonSeparator21 As RibbonSeparator
    Friend WithEvents RibbonSeparator22 As RibbonSeparator
    Friend WithEvents C1StatusBar1 As C1StatusBar
    Friend WithEvents MDILabelDescrizione As RibbonLabel
    Friend WithEvents MDIProgressBar1 As RibbonProgressBar
    Friend WithEvents RibbonSeparator12 As RibbonSeparator
    Friend WithEvents RibbonTextBox1 As RibbonTextBox
    Friend WithEvents RibbonLabelVersione As RibbonLabel
    Friend WithEvents RibbonSeparator23 As RibbonSeparator
    Friend WithEvents RibbonButtonCopia3 As RibbonButton
    Friend WithEvents RibbonButtonSalva3 As RibbonButton
    Friend WithEvents RibbonButtonAnteprima3 As RibbonButton
    Friend WithEvents RibbonButtonApriCartellaPrincipale As RibbonButton
    Friend WithEvents RibbonSeparator25 As RibbonSeparator
    Friend WithEvents RibbonButtonEsportaEDP As RibbonButton
    Friend WithEvents RibbonButtonInvioEmail As RibbonButton
    Friend WithEvents RibbonSeparator24 As RibbonSeparator
    Private WithEvents RibbonTabHelp As RibbonTab
    Private WithEvents RibbonTabDisegno As RibbonTab
    Private WithEvents TextPassoY As RibbonTextBox
    Private WithEvents TextPassoX As RibbonTextBox
    Private WithEvents RibbonQat1 As RibbonQat
    Private WithEvents RibbonTab1 As RibbonTab
    Private WithEvents RibbonApplicationMenu1 As RibbonApplicationMenu
    Friend WithEvents RibbonNumericBoxSpessoreLinee As RibbonNumericBox
    Friend WithEvents C1ThemeController1 As C1.Win.Themes.C1ThemeController
    Friend WithEvents NotifyIcon1 As NotifyIcon
    Friend WithEvents C1SuperTooltip1 As C1.Win.SuperTooltip.C1SuperTooltip
    Friend WithEvents Group3D As RibbonGroup
    Friend WithEvents Button3D As RibbonToggleButton
    Friend WithEvents ButtonXY As RibbonToggleButton
    Friend WithEvents ButtonXZ As RibbonToggleButton
    Friend WithEvents ButtonYZ As RibbonToggleButton
    Friend WithEvents RibbonSeparator4 As RibbonSeparator
    Friend WithEvents ButtonRotzpiu As RibbonButton
    Friend WithEvents ButtonRotzmeno As RibbonButton
End Class
