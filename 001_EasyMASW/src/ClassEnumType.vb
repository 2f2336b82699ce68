''' <summary>
''' Maps three enumerations to text held as shared constants in STRcostanti: parameters to a symbol,
''' a unit of measure and a name, and test types and soil categories to a name. Each lookup is a
''' Select Case that returns an empty string for a value outside its enum, so callers never receive
''' Nothing. Test types and soil categories also map back from text by comparing the input with the
''' forward lookup's own output, so both directions stay in step while every forward name is
''' distinct. All members are Shared and the class keeps no state.
''' </summary>
Public Class ClassEnumType
    ''' <summary>
    ''' Members take implicit values 0 to 6 in declaration order; GetEnumCatSuoloByName falls back
    ''' to value 0 (A) on an unknown name, so reordering changes both the numeric values and that
    ''' fallback.
    ''' </summary>
    Enum EnumCategoriaSuolo
        A
        B
        C
        D
        E
        S1
        S2
    End Enum

    ''' <summary>
    ''' Each of these 18 members has its own case in GetSymbol, GetUnitMeasure and GetName; a new
    ''' member without a case there reaches Case Else and gets an empty string from all three.
    ''' </summary>
    Enum EnumNomeParametro
        PesoVolumeNaturale
        PocketPenetrometer
        IndiceConsistenza
        UmiditaNaturale
        CoesioneDrenata
        CoesioneNonDrenata
        AngoloAttritoPicco
        ModCompressEdometrica
        ModuloYoung
        NSPT
        ResistenzaPuntaStatico
        VelocitaOndeTaglio
        DensitaRelativa
        PesoVolumeSaturo
        ModuloTaglio
        ResistenaCompressioneUniassiale
        PoissonRatio
        ZPersonalizzato
    End Enum


    ''' <summary>
    ''' Every member is named by GetTipoProvaName and read back by GetEnumTipoProvaByName, so a new
    ''' member needs a case in both for the round trip to hold.
    ''' </summary>
    Enum EnumTipoProva
        DinamicaContinua
        DinamicaForo
        Statica
        Sismica
        Altro
        MASW
        HVSR
    End Enum

    ''' <summary>
    ''' Every enum member has a case, so Case Else only catches integers cast to the enum outside 0
    ''' to 17; ZPersonalizzato has no symbol and returns an empty string just like Case Else.
    ''' </summary>
    Shared Function GetSymbol(ByVal typePar As EnumNomeParametro) As String
        Dim R As String = Nothing
        Select Case typePar
            Case EnumNomeParametro.AngoloAttritoPicco
                R = STRcostanti.SimboloAnglodiAttrito
            Case EnumNomeParametro.CoesioneDrenata
                R = STRcostanti.SimboloCoesioneDrenata
            Case EnumNomeParametro.CoesioneNonDrenata
                R = STRcostanti.SimboloCoesioneNonDrenata
            Case EnumNomeParametro.DensitaRelativa
                R = STRcostanti.SimbloDensitaRelativa
            Case EnumNomeParametro.IndiceConsistenza
                R = STRcostanti.SimboloIndiceConsistenza
            Case EnumNomeParametro.ModCompressEdometrica
                R = STRcostanti.SimboloModuloEdometrico
            Case EnumNomeParametro.ModuloYoung
                R = STRcostanti.SimboloModuloElastico
            Case EnumNomeParametro.NSPT
                R = STRcostanti.SimboloNSPT
            Case EnumNomeParametro.PesoVolumeNaturale
                R = STRcostanti.SimboloPesoVolumeNaturale
            Case EnumNomeParametro.PocketPenetrometer
                R = STRcostanti.SimboloPocketPenetrometer
            Case EnumNomeParametro.ResistenzaPuntaStatico
                R = STRcostanti.SimboloResistenzaPunta
            Case EnumNomeParametro.UmiditaNaturale
                R = STRcostanti.SimboloUmiditaNaturale
            Case EnumNomeParametro.VelocitaOndeTaglio
                R = STRcostanti.SimboloOndeTaglio
            Case EnumNomeParametro.PesoVolumeSaturo
                R = STRcostanti.SimboloVolumeSaturo
            Case EnumNomeParametro.ModuloTaglio
                R = STRcostanti.SimboloModuloDiTaglio
            Case EnumNomeParametro.ResistenaCompressioneUniassiale
                R = STRcostanti.SimboloResistenzaCompressioneUniassiale
            Case EnumNomeParametro.ZPersonalizzato
                R = ""
            Case EnumNomeParametro.PoissonRatio
                R = STRcostanti.SimboloPoissonRatio
            Case Else
                R = ""
        End Select

        Return R
    End Function
    ''' <summary>
    ''' Several parameters share one unit constant: eight, among them both cohesions, ModuloYoung
    ''' and ModuloTaglio, return UMModuloTaglio, while UmiditaNaturale returns UMDensitaRelativa,
    ''' PesoVolumeSaturo UMPesoVolumeNaturale and PoissonRatio UMIndiceConsistenza, so editing one
    ''' constant changes the unit shown for every parameter mapped to it. typePar is ByRef but never
    ''' assigned, so the caller's variable is left unchanged.
    ''' </summary>
    Shared Function GetUnitMeasure(ByRef typePar As EnumNomeParametro) As String

        Dim R As String = Nothing

        Select Case typePar
            Case EnumNomeParametro.AngoloAttritoPicco
                R = STRcostanti.UMAnglodiAttrito
            Case EnumNomeParametro.CoesioneDrenata
                R = STRcostanti.UMModuloTaglio
            Case EnumNomeParametro.CoesioneNonDrenata
                R = STRcostanti.UMModuloTaglio
            Case EnumNomeParametro.DensitaRelativa
                R = STRcostanti.UMDensitaRelativa
            Case EnumNomeParametro.IndiceConsistenza
                R = STRcostanti.UMIndiceConsistenza
            Case EnumNomeParametro.ModCompressEdometrica
                R = STRcostanti.UMModuloTaglio
            Case EnumNomeParametro.ModuloYoung
                R = STRcostanti.UMModuloTaglio
            Case EnumNomeParametro.NSPT
                R = STRcostanti.UMNSPT
            Case EnumNomeParametro.PesoVolumeNaturale
                R = STRcostanti.UMPesoVolumeNaturale
            Case EnumNomeParametro.PocketPenetrometer
                R = STRcostanti.UMModuloTaglio
            Case EnumNomeParametro.ResistenzaPuntaStatico
                R = STRcostanti.UMModuloTaglio
            Case EnumNomeParametro.UmiditaNaturale
                R = STRcostanti.UMDensitaRelativa
            Case EnumNomeParametro.VelocitaOndeTaglio
                R = STRcostanti.UMOndeTaglio
            Case EnumNomeParametro.PesoVolumeSaturo
                R = STRcostanti.UMPesoVolumeNaturale
            Case EnumNomeParametro.ModuloTaglio
                R = STRcostanti.UMModuloTaglio
            Case EnumNomeParametro.ResistenaCompressioneUniassiale
                R = STRcostanti.UMModuloTaglio
            Case EnumNomeParametro.ZPersonalizzato
                R = ""
            Case EnumNomeParametro.PoissonRatio
                R = STRcostanti.UMIndiceConsistenza
            Case Else
                R = ""
        End Select
        Return R
    End Function
    ''' <summary>
    ''' Unlike GetSymbol and GetUnitMeasure, ZPersonalizzato gets its own constant
    ''' NAMEPersonalizzato here instead of an empty string, so it can still be listed by name
    ''' without a symbol or unit.
    ''' </summary>
    Shared Function GetName(ByRef TypePar As EnumNomeParametro) As String

        Dim R As String = Nothing

        Select Case TypePar
            Case EnumNomeParametro.AngoloAttritoPicco
                R = STRcostanti.NAMEAnglodiAttrito
            Case EnumNomeParametro.CoesioneDrenata
                R = STRcostanti.NAMECoesioneDrenata
            Case EnumNomeParametro.CoesioneNonDrenata
                R = STRcostanti.NAMECoesioneNonDrenata
            Case EnumNomeParametro.DensitaRelativa
                R = STRcostanti.NAMEDensitaRelativa
            Case EnumNomeParametro.IndiceConsistenza
                R = STRcostanti.NAMEIndiceConsistenza
            Case EnumNomeParametro.ModCompressEdometrica
                R = STRcostanti.NAMEModuloEdometrico
            Case EnumNomeParametro.ModuloYoung
                R = STRcostanti.NAMEModuloElastico
            Case EnumNomeParametro.NSPT
                R = STRcostanti.NAMENSPT
            Case EnumNomeParametro.PesoVolumeNaturale
                R = STRcostanti.NAMEPesoVolumeNaturale
            Case EnumNomeParametro.PesoVolumeSaturo
                R = STRcostanti.NAMEPesoVolumeSaturo
            Case EnumNomeParametro.PocketPenetrometer
                R = STRcostanti.NAMEPocketPenetro
            Case EnumNomeParametro.ResistenzaPuntaStatico
                R = STRcostanti.NAMERpStatica
            Case EnumNomeParametro.UmiditaNaturale
                R = STRcostanti.NAMEUmiditaNaturale
            Case EnumNomeParametro.VelocitaOndeTaglio
                R = STRcostanti.NAMEOndeTaglio
            Case EnumNomeParametro.ModuloTaglio
                R = STRcostanti.NAMEModuloTaglio
            Case EnumNomeParametro.ResistenaCompressioneUniassiale
                R = STRcostanti.NAMERCU
            Case EnumNomeParametro.ZPersonalizzato
                R = STRcostanti.NAMEPersonalizzato
            Case EnumNomeParametro.PoissonRatio
                R = STRcostanti.NAMEPoissonRatio
            Case Else
                R = ""
        End Select

        Return R

    End Function

    ''' <summary>
    ''' These strings are also the keys GetEnumTipoProvaByName compares against, so changing a
    ''' constant changes which text parses back, and two members sharing a text would leave the
    ''' later one unreachable by name.
    ''' </summary>
    Shared Function GetTipoProvaName(ByVal E As EnumTipoProva) As String

        Dim ritorno As String

        Select Case E

            Case EnumTipoProva.DinamicaContinua
                ritorno = STRcostanti.DINAMICACONTINUA
            Case EnumTipoProva.DinamicaForo
                ritorno = STRcostanti.DINAMICAINFORO
            Case EnumTipoProva.Sismica
                ritorno = STRcostanti.SISMICA
            Case EnumTipoProva.Statica
                ritorno = STRcostanti.STATICO
            Case EnumTipoProva.Altro
                ritorno = STRcostanti.ALTRO
            Case EnumTipoProva.MASW
                ritorno = STRcostanti.MASW
            Case EnumTipoProva.HVSR
                ritorno = STRcostanti.HVSR
            Case Else
                ritorno = ""
        End Select

        Return ritorno

    End Function
    ''' <summary>
    ''' The returned strings double as the keys for GetEnumCatSuoloByName, with the same rule that
    ''' they must stay distinct for the reverse lookup to find each member.
    ''' </summary>
    Shared Function GetCatSuoloName(ByVal E As EnumCategoriaSuolo) As String

        Dim ritorno As String
        Select Case E
            Case EnumCategoriaSuolo.A
                ritorno = STRcostanti.A
            Case EnumCategoriaSuolo.B
                ritorno = STRcostanti.B
            Case EnumCategoriaSuolo.C
                ritorno = STRcostanti.C
            Case EnumCategoriaSuolo.D
                ritorno = STRcostanti.D
            Case EnumCategoriaSuolo.E
                ritorno = STRcostanti.E
            Case EnumCategoriaSuolo.S1
                ritorno = STRcostanti.S1
            Case EnumCategoriaSuolo.S2
                ritorno = STRcostanti.S2
            Case Else
                ritorno = ""
        End Select

        Return ritorno

    End Function

    ''' <summary>
    ''' Reverse of GetTipoProvaName for every member. Any other string leaves R at
    ''' DinamicaContinua, so the result alone does not show whether the name matched.
    ''' </summary>
    Shared Function GetEnumTipoProvaByName(ByVal S As String) As EnumTipoProva

        Dim R As EnumTipoProva
        ' Cases are tested top to bottom under the project's Option Compare setting and the first
        ' equal name wins; each case calls GetTipoProvaName again, so matching HVSR, the seventh
        ' case, takes seven calls.
        Select Case S
            Case GetTipoProvaName(EnumTipoProva.DinamicaContinua)
                R = EnumTipoProva.DinamicaContinua
            Case GetTipoProvaName(EnumTipoProva.DinamicaForo)
                R = EnumTipoProva.DinamicaForo
            Case GetTipoProvaName(EnumTipoProva.Sismica)
                R = EnumTipoProva.Sismica
            Case GetTipoProvaName(EnumTipoProva.Statica)
                R = EnumTipoProva.Statica
            Case GetTipoProvaName(EnumTipoProva.Altro)
                R = EnumTipoProva.Altro
            Case GetTipoProvaName(EnumTipoProva.MASW)
                R = EnumTipoProva.MASW
            Case GetTipoProvaName(EnumTipoProva.HVSR)
                R = EnumTipoProva.HVSR
        End Select
        Return R

    End Function

    ''' <summary>
    ''' A string equal to none of the seven names leaves R at its default value 0,
    ''' EnumCategoriaSuolo.A, so unknown text such as a misspelling cannot be told apart from a real
    ''' match for A.
    ''' </summary>
    Shared Function GetEnumCatSuoloByName(ByVal S As String) As EnumCategoriaSuolo

        Dim R As EnumCategoriaSuolo
        ' Same first-match rule as the test-type lookup: S2 is the seventh case, so it is reached
        ' only after six non-matching calls to GetCatSuoloName.
        Select Case S
            Case GetCatSuoloName(EnumCategoriaSuolo.A)
                R = EnumCategoriaSuolo.A
            Case GetCatSuoloName(EnumCategoriaSuolo.B)
                R = EnumCategoriaSuolo.B
            Case GetCatSuoloName(EnumCategoriaSuolo.C)
                R = EnumCategoriaSuolo.C
            Case GetCatSuoloName(EnumCategoriaSuolo.D)
                R = EnumCategoriaSuolo.D
            Case GetCatSuoloName(EnumCategoriaSuolo.E)
                R = EnumCategoriaSuolo.E
            Case GetCatSuoloName(EnumCategoriaSuolo.S1)
                R = EnumCategoriaSuolo.S1
            Case GetCatSuoloName(EnumCategoriaSuolo.S2)
                R = EnumCategoriaSuolo.S2
        End Select
        Return R

    End Function


End Class
