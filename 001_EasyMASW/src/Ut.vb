Namespace Ut

    ''' <summary>
    ''' Registry name of a companion program: its settings, among them the path of its executable,
    ''' are kept under Path.
    ''' </summary>
    Public Class RegKeyInfo
        ''' <summary>
        ''' Set once in the constructor and never changed, so a RegKeyInfo cannot be repointed after
        ''' it is created.
        ''' </summary>
        Private ReadOnly _path As String

        Public Sub New(ByVal path As String)
            ' Visual Basic names are case-insensitive, so inside New the parameter path hides the
            ' property Path. This line copies the argument as given, with no check for Nothing or
            ' empty.
            _path = path
        End Sub

        Public ReadOnly Property Path As String
            Get
                Return _path
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Registry names of the maker's companion programs that the status-bar command box can start
    ''' (see ClassBarraNavigazione).
    ''' </summary>
    Public Module RK
        ''' <summary>
        ''' Module fields are shared and created once. Each entry passes its own field name as the
        ''' path, so RK.SpettroFK.Path is "SpettroFK".
        ''' </summary>
        Public ReadOnly SpettroFK As New RegKeyInfo("SpettroFK")
        Public ReadOnly SpettroDC As New RegKeyInfo("SpettroDC")
        Public ReadOnly SpettroSIS As New RegKeyInfo("SpettroSIS")
        Public ReadOnly ReportGeopedology As New RegKeyInfo("ReportGeopedology")
        Public ReadOnly CorrRap As New RegKeyInfo("CorrRap")
        Public ReadOnly Geopening As New RegKeyInfo("Geopening")
        Public ReadOnly MacroZonazioneRischio As New RegKeyInfo("MacroZonazioneRischio")
        Public ReadOnly LiqExpress As New RegKeyInfo("LiqExpress")
        Public ReadOnly GeotecData As New RegKeyInfo("GeotecData")
        Public ReadOnly OpenSees As New RegKeyInfo("OpenSees")
        Public ReadOnly ReportLiq As New RegKeyInfo("ReportLiq")
        Public ReadOnly ReportSPT As New RegKeyInfo("ReportSPT")
        Public ReadOnly ReportCPT As New RegKeyInfo("ReportCPT")
        Public ReadOnly ProveLab As New RegKeyInfo("ProveLab")
        Public ReadOnly NSPTtoRc As New RegKeyInfo("NSPTtoRc")
        Public ReadOnly DCPtoRc As New RegKeyInfo("DCPtoRc")
        Public ReadOnly CPTEtoRc As New RegKeyInfo("CPTEtoRc")
        Public ReadOnly CPtoRc As New RegKeyInfo("CPtoRc")
        Public ReadOnly nSPTtoVs1 As New RegKeyInfo("nSPTtoVs1")
        Public ReadOnly CPTtoVs1 As New RegKeyInfo("CPTtoVs1")
        Public ReadOnly CPEtoVs1 As New RegKeyInfo("CPEtoVs1")
        Public ReadOnly SCPtoaVs As New RegKeyInfo("SCPtoaVs")
        Public ReadOnly DmtoVsh As New RegKeyInfo("DmtoVsh")
        ''' <summary>
        ''' MSHEAR matches the module MShear below when case is ignored, and VS30 matches Vs30 in
        ''' the same way. Inside namespace Ut an unqualified name finds the module before this
        ''' field, so write RK.MSHEAR or RK.VS30.
        ''' </summary>
        Public ReadOnly MSHEAR As New RegKeyInfo("MSHEAR")
        Public ReadOnly VS30 As New RegKeyInfo("VS30")
        Public ReadOnly EasyELeprom As New RegKeyInfo("EasyELeprom")
        Public ReadOnly RKP3D As New RegKeyInfo("RKP3D")
        Public ReadOnly EasyCoupling As New RegKeyInfo("EasyCoupling")
        Public ReadOnly EasyOsservatoryInternet As New RegKeyInfo("EasyOsservatoryInternet")
    End Module

    ' Text that the status-bar command box shows for each program the user types: the program's
    ' name after the "DORMETO N.S.I" prefix that ClassBarraNavigazione strips again.

    Public Module MShear
        ''' <summary>
        ''' Every module holds one constant with this same name, so callers choose the program by
        ''' module, as MShear.DORMETO_N_S_I. After the prefix and its space, this one leaves
        ''' "MsHear".
        ''' </summary>
        Public Const DORMETO_N_S_I As String = "DORMETO N.S.I MsHear"
    End Module

    Public Module EasyVSM
        ''' <summary>
        ''' No RK field carries the name EasyVSM, so this program has no registry entry in RK.
        ''' </summary>
        Public Const DORMETO_N_S_I As String = "DORMETO N.S.I EasyVSM"
    End Module

    Public Module EasyGeopening
        Public Const DORMETO_N_S_I As String = "DORMETO N.S.I EasyGeopening"
    End Module

    Public Module EasyLiq
        Public Const DORMETO_N_S_I As String = "DORMETO N.S.I EasyLiq"
    End Module

    Public Module EasySpt
        Public Const DORMETO_N_S_I As String = "DORMETO N.S.I EasySpt"
    End Module

    Public Module CalcLIQ
        Public Const DORMETO_N_S_I As String = "DORMETO N.S.I CalcLIQ"
    End Module

    Public Module Vs30
        Public Const DORMETO_N_S_I As String = "DORMETO N.S.I VS30"
    End Module

    Public Module EasyMacro
        Public Const DORMETO_N_S_I As String = "DORMETO N.S.I EasyMacro"
    End Module

    Public Module EasyDxfEng
        ''' <summary>
        ''' The text after the prefix need not match the module name. Here it carries a space, as do
        ''' ImageToDxfEng and RAPPRESENTA, and the texts of Vs30 and MShear differ from their module
        ''' names in case.
        ''' </summary>
        Public Const DORMETO_N_S_I As String = "DORMETO N.S.I Easy DxfEng"
    End Module

    Public Module EasyDrive
        Public Const DORMETO_N_S_I As String = "DORMETO N.S.I EasyDrive"
    End Module

    Public Module ImageToDxfEng
        Public Const DORMETO_N_S_I As String = "DORMETO N.S.I Image To DxfEng"
    End Module

    Public Module RAPPRESENTA
        Public Const DORMETO_N_S_I As String = "DORMETO N.S.I Easy Rappresenta"
    End Module

    Public Module EasyclDP
        Public Const DORMETO_N_S_I As String = "DORMETO N.S.I EasyCL-DP"
    End Module

    Public Module EasyclCS
        ''' <summary>
        ''' After the prefix, this text and EasyclDP's both start with "EasyCL-", so a match on the
        ''' start alone cannot tell them apart.
        ''' </summary>
        Public Const DORMETO_N_S_I As String = "DORMETO N.S.I EasyCL-c#"
    End Module

End Namespace
