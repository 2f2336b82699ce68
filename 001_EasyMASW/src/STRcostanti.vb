''' <summary>
''' Symbols, units and names of the soil parameters, names of the test types and of the soil
''' categories (see ClassEnumType). A Class, not a Module, so that its one-letter names never
''' hide local names.
''' </summary>
Public Class STRcostanti

    ' Simboli dei parametri
    Public Const SimboloAnglodiAttrito As String = "φ"
    ''' <summary>
    ''' Const members of a class are implicitly Shared, so each one is read as STRcostanti.Name with
    ''' no instance. The apostrophe here sits inside the string literal and is part of the symbol.
    ''' </summary>
    Public Const SimboloCoesioneDrenata As String = "c'"
    Public Const SimboloCoesioneNonDrenata As String = "cu"
    Public Const SimbloDensitaRelativa As String = "Dr"
    Public Const SimboloIndiceConsistenza As String = "Ic"
    Public Const SimboloModuloEdometrico As String = "Ed"
    Public Const SimboloModuloElastico As String = "E"
    Public Const SimboloNSPT As String = "NSPT"
    ''' <summary>
    ''' γ, φ and ν are non-ASCII characters, so any file or device that receives these symbols needs
    ''' an encoding that can hold them.
    ''' </summary>
    Public Const SimboloPesoVolumeNaturale As String = "γ"
    Public Const SimboloPocketPenetrometer As String = "Pp"
    Public Const SimboloResistenzaPunta As String = "qc"
    Public Const SimboloUmiditaNaturale As String = "w"
    Public Const SimboloOndeTaglio As String = "Vs"
    ''' <summary>
    ''' The text begins with the "γ" of SimboloPesoVolumeNaturale, so the two symbols differ only by
    ''' the "sat" suffix.
    ''' </summary>
    Public Const SimboloVolumeSaturo As String = "γsat"
    Public Const SimboloModuloDiTaglio As String = "G"
    Public Const SimboloResistenzaCompressioneUniassiale As String = "qu"
    Public Const SimboloPoissonRatio As String = "ν"

    ' Unità di misura
    Public Const UMAnglodiAttrito As String = "°"
    ''' <summary>
    ''' Seven unit constants stand against seventeen symbols. A parameter without a UM constant has
    ''' no unit in this class.
    ''' </summary>
    Public Const UMDensitaRelativa As String = "%"
    Public Const UMIndiceConsistenza As String = "-"
    Public Const UMModuloTaglio As String = "kPa"
    Public Const UMNSPT As String = "colpi"
    Public Const UMOndeTaglio As String = "m/s"
    Public Const UMPesoVolumeNaturale As String = "kN/m³"

    ' Nomi dei parametri
    Public Const NAMEAnglodiAttrito As String = "Angolo di attrito"
    Public Const NAMECoesioneDrenata As String = "Coesione drenata"
    Public Const NAMECoesioneNonDrenata As String = "Coesione non drenata"
    Public Const NAMEDensitaRelativa As String = "Densità relativa"
    Public Const NAMEIndiceConsistenza As String = "Indice di consistenza"
    Public Const NAMEModuloEdometrico As String = "Modulo edometrico"
    Public Const NAMEModuloElastico As String = "Modulo elastico"
    ''' <summary>
    ''' For NSPT, the name and the symbol are the same text.
    ''' </summary>
    Public Const NAMENSPT As String = "NSPT"
    Public Const NAMEPesoVolumeNaturale As String = "Peso di volume naturale"
    Public Const NAMEPesoVolumeSaturo As String = "Peso di volume saturo"
    Public Const NAMEPocketPenetro As String = "Pocket penetrometer"
    Public Const NAMERpStatica As String = "Resistenza alla punta statica"
    Public Const NAMEUmiditaNaturale As String = "Umidità naturale"
    Public Const NAMEOndeTaglio As String = "Velocità delle onde di taglio"
    Public Const NAMEModuloTaglio As String = "Modulo di taglio"
    Public Const NAMERCU As String = "Resistenza a compressione uniassiale"
    ''' <summary>
    ''' NAMEPersonalizzato has no matching symbol or unit constant.
    ''' </summary>
    Public Const NAMEPersonalizzato As String = "Personalizzato"
    Public Const NAMEPoissonRatio As String = "Coefficiente di Poisson"

    ' Tipi di prova
    Public Const DINAMICACONTINUA As String = "Dinamica continua"
    Public Const DINAMICAINFORO As String = "Dinamica in foro"
    Public Const SISMICA As String = "Sismica"
    Public Const STATICO As String = "Statica"
    Public Const ALTRO As String = "Altro"
    ''' <summary>
    ''' MASW and HVSR hold their own constant names as text. The other test types hold a phrase
    ''' instead.
    ''' </summary>
    Public Const MASW As String = "MASW"
    Public Const HVSR As String = "HVSR"

    ' Categorie di suolo
    Public Const A As String = "A"
    ''' <summary>
    ''' Every category constant holds its own name as text. S1 and S2 are two characters long, so
    ''' code must not assume that a category is a single letter.
    ''' </summary>
    Public Const B As String = "B"
    Public Const C As String = "C"
    Public Const D As String = "D"
    Public Const E As String = "E"
    Public Const S1 As String = "S1"
    Public Const S2 As String = "S2"

End Class
