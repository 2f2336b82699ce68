Public Module ModuleEnum
    ''' <summary>
    ''' The program's working contexts. Each value is the index of its page in MDI.C1DockingTab1
    ''' (general data, traces, filters, spectral analysis, inversion, soil category), so a context
    ''' and a tab index compare directly.
    ''' </summary>
    Public Enum EnumContesto
        DatiGenerali = 0
        Tracce = 1
        Filtri = 2
        AnalisiSpettrale = 3
        Inversione = 4
        CategoriaTerreno = 5
    End Enum
End Module
