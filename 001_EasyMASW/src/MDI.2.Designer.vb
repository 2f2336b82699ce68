Partial Class MDI
    Inherits C1.Win.Ribbon.C1RibbonForm

    Friend WithEvents C1Ribbon1 As C1.Win.Ribbon.C1Ribbon
    Friend WithEvents RibbonConfigToolBar1 As C1.Win.Ribbon.RibbonConfigToolBar
    Friend WithEvents RibbonGroupFile As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents C1Sizer1 As C1.Win.Sizer.C1Sizer
    Friend WithEvents C1DockingTab1 As C1.Win.Command.C1DockingTab
    Friend WithEvents C1DockingTabPageSEG2 As C1.Win.Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPageFiltri As C1.Win.Command.C1DockingTabPage
    Friend WithEvents C1CommandHolder1 As C1.Win.Command.C1CommandHolder
    Friend WithEvents CmdImportaTracce As C1.Win.Command.C1CommandMenu
    Friend WithEvents C1CommandLink2 As C1.Win.Command.C1CommandLink
    Friend WithEvents CmdEliminaTraccia As C1.Win.Command.C1Command
    Friend WithEvents C1DockingTabPageAnalisiSpettrale As C1.Win.Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPageCurvaDispersione As C1.Win.Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPageProfileoStratigrafico As C1.Win.Command.C1DockingTabPage
    Friend WithEvents RibbonButtonNuovo As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButtonSalvaConNome As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButtonSalva As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonGroupEsportazione As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents RibbonButton1 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButton2 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents ColorIntestazioneTabelle As C1.Win.Ribbon.RibbonColorPicker
    Friend WithEvents RibbonGroupHelp As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents ColoreCorpoTabelle As C1.Win.Ribbon.RibbonColorPicker
    Friend WithEvents RibbonGroup4 As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents ToggleDatiGenerali As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents RibbonGroupDisegno2D As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents RibbonButtonZoomTutto As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButtonZoomIn As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButtonZoomOut As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButtonZoomPrec As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButtonRidisegna As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonToggleButton2 As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonToggleButtonZoomFinestra As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents ControlInversione1 As ControlInversione
    Friend WithEvents ControlCategoriaTerreno1 As ControlCategoriaTerreno
    Friend WithEvents ToggleTracce As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents ToggleFiltri As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents ToggleAnalisiSpettrale As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents ToggleInversione As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents ToggleCategoriaSuolo As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonButtonNew As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButtonSave As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButtonSaveAs As C1.Win.Ribbon.RibbonButton
End Class
