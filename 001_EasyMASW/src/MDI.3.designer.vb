Partial Class MDI
    Inherits C1.Win.Ribbon.C1RibbonForm

    Friend WithEvents RibbonSeparator2 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButtonStampaRelazione As C1.Win.Ribbon.RibbonButton
    Friend WithEvents HelpProvider1 As HelpProvider
    Friend WithEvents RibbonButtonEsci As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator3 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButtonEsci1 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButtonApri As C1.Win.Ribbon.RibbonSplitButton
    Friend WithEvents ApriFileProgetto As C1.Win.Ribbon.RibbonButton
    Friend WithEvents ApriFileTraccia As C1.Win.Ribbon.RibbonButton
    Friend WithEvents Open_ As C1.Win.Ribbon.RibbonSplitButton
    Friend WithEvents OpenProjectFile As C1.Win.Ribbon.RibbonButton
    Friend WithEvents OpenTraceFile As C1.Win.Ribbon.RibbonButton
    Friend WithEvents C1DockingTabPageDatiGenerali As C1.Win.Command.C1DockingTabPage
    Friend WithEvents ControlTracce1 As ControlTracce
    Friend WithEvents ControlDatiGenerali1 As ControlDatiGenerali
    Friend WithEvents ButtonLegenda As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonGroup6 As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents ButtonAnteprimaStampa As C1.Win.Ribbon.RibbonSplitButton
    Friend WithEvents ButtonAnteprima1 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents ButtonAnteprima2 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents ButtonSalvaImmagine As C1.Win.Ribbon.RibbonSplitButton
    Friend WithEvents ButtonSalvaImmagine1 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents ButtonSalvaImmagine2 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents ButtonCopia As C1.Win.Ribbon.RibbonSplitButton
    Friend WithEvents ButtonCopia1 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents ButtonCopia2 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents ButtonHelpInLinea As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButtonVersioneEControllo As C1.Win.Ribbon.RibbonButton
    Friend WithEvents ButtonInfoProgramma As C1.Win.Ribbon.RibbonButton
    Friend WithEvents m As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator1 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents ButtonRegistrazione As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator8 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents ComboAltezzaTesto2D As C1.Win.Ribbon.RibbonComboBox
    Friend WithEvents RibbonSeparator9 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonSeparator10 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents ButtonEspandi2D As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents CheckVisDatiGen As C1.Win.Ribbon.RibbonCheckBox
    Friend WithEvents RibbonGroup1 As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents RibbonButton3 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator13 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButton4 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents RibbonXMLExport As C1.Win.Ribbon.RibbonButton
End Class
