' Builds, once at construction, a list of external programs by reading a stored path under each of
' 29 registry keys and keeping only the paths whose file exists. Text from a status-bar box is
' stripped of fixed prompt phrases, upper-cased and matched against command words that open help,
' forms, files or keyboard shortcuts. Program names are launched through that list. Text that is
' not handled is then tried as a web address, a help query ending in "?", or a single-letter
' shortcut. A separate function maps lowercase substrings of the text to a constant from the
' matching type.
Imports System.IO
Imports EasyMASW.Ut
Public Class ClassBarraNavigazione

    Private Structure Prog
        Dim Nome As String
        Dim path As String
    End Structure

    ''' <summary>
    ''' Holds 29 key paths, indices 0 to 28, and the constructor loop walks the same range.
    ''' </summary>
    Private KEY_REG(28) As String
    ''' <summary>
    ''' Holds Prog values for programs whose file was found. It is filled once in New and searched
    ''' by BarraStato_ExcuteProgramm.
    ''' </summary>
    Private Programmi As ArrayList

    Public Sub New()

        KEY_REG(0) = RK.SpettroFK.Path
        KEY_REG(1) = RK.SpettroDC.Path
        KEY_REG(2) = RK.SpettroSIS.Path
        KEY_REG(3) = RK.ReportGeopedology.Path
        KEY_REG(4) = RK.CorrRap.Path
        KEY_REG(5) = RK.Geopening.Path
        KEY_REG(6) = RK.MacroZonazioneRischio.Path
        KEY_REG(7) = RK.LiqExpress.Path
        KEY_REG(8) = RK.GeotecData.Path
        KEY_REG(9) = RK.OpenSees.Path
        KEY_REG(10) = RK.ReportLiq.Path
        KEY_REG(11) = RK.ReportSPT.Path
        KEY_REG(12) = RK.ReportCPT.Path
        KEY_REG(13) = RK.ProveLab.Path
        KEY_REG(14) = RK.NSPTtoRc.Path
        KEY_REG(15) = RK.DCPtoRc.Path
        KEY_REG(16) = RK.CPTEtoRc.Path
        KEY_REG(17) = RK.CPtoRc.Path
        KEY_REG(18) = RK.nSPTtoVs1.Path
        KEY_REG(19) = RK.CPTtoVs1.Path
        KEY_REG(20) = RK.CPEtoVs1.Path
        KEY_REG(21) = RK.SCPtoaVs.Path
        KEY_REG(22) = RK.DmtoVsh.Path
        KEY_REG(23) = RK.MSHEAR.Path
        KEY_REG(24) = RK.VS30.Path
        KEY_REG(25) = RK.EasyELeprom.Path 'Path e percorso del programma EasyELEPROM
        KEY_REG(26) = RK.RKP3D.Path
        KEY_REG(27) = RK.EasyCoupling.Path
        KEY_REG(28) = RK.EasyOsservatoryInternet.Path

        Dim Chiave As String ,
        TP As String
        Chiave = "ProgrammiDormeTo"
        TP = "Path"
        Programmi = New ArrayList

        Dim s As String,
        N As String
        For i = 0 To 28

            ' A missing setting returns the "" default, which File.Exists rejects, so that program
            ' is left out of the list.
            s = GetSetting(KEY_REG(i), Chiave, TP, "")
            If File.Exists(s) Then
                Dim P As New Prog
                ' The file name without its extension becomes the lookup name, e.g. a path ending
                ' "\MSHEAR.exe" gives "MSHEAR".
                N = Path.GetFileNameWithoutExtension(s)
                P.Nome = N
                P.path = s
                Programmi.Add(P)
            End If
        Next
    End Sub

    Public Sub BarraStato_TxtInfo_KeyPress(A As String)

        ' Errors from Process.Start, SendKeys or the help calls are ignored, so a failed action
        ' ends silently.
        On Error Resume Next

        ' The box's own prompt messages are removed first so they are never matched as commands.
        A = Replace(A, "Alla ricerca del", "")

        A = Trim(A)

        Dim B = Replace(A, "Digita ""?"" per la guida in linea", "")

        B = Replace(B, "Wait, active servers...", "")

        B = Trim(B)

        B = Replace(B, "DORMETO N.S.I", "")

        B = UCase(B)

        Select Case B

            Case "AIUTO", "HELP", "PROVA"

                Process.Start(B)

                ' Clearing B marks the command as handled, and the check after the Select then
                ' exits before the fallback tests.
                B = ""

            Case "STUDIO TECNICO", "ANAGRAFICA"


                ClassPub.ShowHelp(MDI)

                B = ""


            Case "FILE INI"

                FormSplsh.Show()

            Case "NEW FILE INI", "NEW FILE"

                SendKeys.Send("%codice")

                B = ""

            Case "Geotec", "GEOTEC"

                Process.Start(Application.StartupPath & "\Geotec32.exe")

            Case "GEOTEC.TXT", "GEOTEC.DAT"

                Process.Start("notepad.exe", Application.StartupPath & "\Geotec.dat")

            Case "EASYDRIVE", "GEODWG.NET100", "EASY DRIVE", "EASYDXFENG", "EASY D-XF", "EASY DXFENG", "DXFENG",
                 "IMAGE TO DXFENG", "EASY RAPPRESENTA",
                 "EASYGEOPENING", "EASY GEOPENING", "EASYVSM", "EASYSPT", "EASYLIQ", "EASYMACRO", "VS30",
                 "MSHEAR", "EASYCL-DP", "EASYCL-C#", "CALCLIQ", "EASY GEOPEDOLOGY", "GEOTECDATA"

                ' B is cleared only on a reported launch. Otherwise the name goes on to the
                ' fallback tests, e.g. "VS30" neither starts with WWW, ends with "?" nor has
                ' length 1, so nothing more happens.
                If BarraStato_ExcuteProgramm(B) = 1 Then B = ""
            Case Else

        End Select

        If B = "" Then Exit Sub

        If Left(B, 3) = "WWW" Then

            Process.Start("https://" & B)

        ElseIf Right(B, 1) = "?" Then

            ClassPub.ShowHelp(MDI)

        ElseIf Len(B) = 1 Then

            ' A single character is sent as Alt+C then that letter in lower case, e.g. "X" sends
            ' "%cx".
            SendKeys.Send("%c" & LCase(B))

        End If

    End Sub


    Public Function BarraStato_ExcuteProgramm(A As String) As Integer

        On Error Resume Next


        ' Returns 0 unless a matching program file exists and starts without a raised error.
        BarraStato_ExcuteProgramm = 0

        Dim s As String = ""

        ' The first name matching case-insensitively wins. With no match, s stays "" and
        ' File.Exists fails.
        For i = 0 To Programmi.Count - 1

            Dim X As Prog = Programmi(i)

            If X.Nome.ToUpper = A.ToUpper Then

                s = X.path

                Exit For

            End If

        Next i

        If File.Exists(s) Then
            ' Clearing Err first means Err.Number reflects only Process.Start under On Error
            ' Resume Next.
            Err.Clear()
            Process.Start(s)

            If Err.Number = 0 Then BarraStato_ExcuteProgramm = 1
        End If

    End Function

    Public Function BarraStato_TxtInfo_Change(A As String)

        Dim Q As String = ""

        ' Tests run in order and the first substring found wins, e.g. "mshear vs30" yields the
        ' MShear value.
        Dim B = LCase(A)

        If InStr(B, "mshear") Then

            Q = MShear.DORMETO_N_S_I
        ElseIf InStr(B, "easyvsm") Then

            Q = EasyVSM.DORMETO_N_S_I
        ElseIf InStr(B, "easygeopening") Then

            Q = EasyGeopening.DORMETO_N_S_I
        ElseIf InStr(B, "easyliq") Then

            Q = EasyLiq.DORMETO_N_S_I
        ElseIf InStr(B, "easyspt") Then

            Q = EasySpt.DORMETO_N_S_I
        ElseIf InStr(B, "calcliq") Then

            Q = CalcLIQ.DORMETO_N_S_I
        ElseIf InStr(B, "vs30") Then

            Q = Vs30.DORMETO_N_S_I
        ElseIf InStr(B, "easymacro") Then

            Q = EasyMacro.DORMETO_N_S_I

        ElseIf InStr(B, "easy d-xf") Then

            Q = EasyDxfEng.DORMETO_N_S_I
        ElseIf InStr(B, "easy drive") Then

            Q = EasyDrive.DORMETO_N_S_I

        ElseIf InStr(B, "image to dxfeng") Then

            Q = ImageToDxfEng.DORMETO_N_S_I
        ElseIf InStr(B, "easy rappresenta") Then

            Q = RAPPRESENTA.DORMETO_N_S_I
        ElseIf InStr(B, "easycl-dp") Then

            Q = EasyclDP.DORMETO_N_S_I
        ElseIf InStr(B, "easycl-c#") Then

            Q = EasyclCS.DORMETO_N_S_I

        End If

        ' Returns "" when no substring matches.
        Return Q

    End Function


End Class
