' Writes picked frequency-velocity points to a text file. LeggiPunti turns a picking list into
' points, and both the export and the count use it, so the count always matches what would be
' written. LunghezzaStendimento supplies the optional length written in the header.
Imports System.Globalization
Imports System.IO
Imports System.Text

Public Module ModuleExportDispersione

    Public Const EstensioneDispersione As String = ".dsp"

    ''' <summary>
    ''' Writes a comment header and then one line per point: mode, frequency and velocity. Invariant
    ''' culture makes decimals use a dot, and the file is UTF-8 with a byte order mark. With no
    ''' valid points, no file is written and 0 is returned.
    ''' </summary>
    Public Function EsportaDispersione(ByVal percorso As String, ByVal picking As System.Collections.ArrayList, Optional ByVal stendimentoM As Double = 0R) As Integer
        Dim punti = LeggiPunti(picking)
        If punti.Count = 0 Then Return 0

        Dim ic = CultureInfo.InvariantCulture
        Dim sb As New StringBuilder
        sb.AppendLine("# mode frequency(Hz) velocity(m/s)")
        If stendimentoM > 0.0R Then
            sb.AppendLine(String.Format(ic, "# Stendimento(m) = {0}", stendimentoM))
        End If
        sb.AppendLine("#")
        For Each p In punti
            sb.AppendLine(String.Format(ic, "{0} {1} {2}", p.Modo, p.Freq, p.Vel))
        Next
        IO.File.WriteAllText(percorso, sb.ToString, New UTF8Encoding(True))
        Return punti.Count
    End Function

    Public Function LunghezzaStendimento(ByVal inputDati As ClassInputDati) As Double
        If inputDati Is Nothing OrElse inputDati.TracceElaborazione Is Nothing Then Return 0.0R
        Dim n = inputDati.TracceElaborazione.Count
        ' Multiplies the spacing by the number of gaps, so 24 traces spaced 2 apart give 23 × 2 =
        ' 46. Fewer than two traces or a spacing of zero or less give 0, which EsportaDispersione
        ' treats as no length to write.
        If n > 1 AndAlso inputDati.InterdistanzaGeofoni > 0 Then
            Return CDbl(n - 1) * CDbl(inputDati.InterdistanzaGeofoni)
        End If
        Return 0.0R
    End Function

    Public Function ContaPuntiEsportabili(ByVal picking As System.Collections.ArrayList) As Integer
        Return LeggiPunti(picking).Count
    End Function

    Private Structure PuntoDispersione
        Public Freq As Double
        Public Vel As Double
        Public Modo As Integer
    End Structure

    ''' <summary>
    ''' Accepts NodePick items and NodePeacking structures, the latter as mode 0, and skips anything
    ''' else. Points with a frequency or velocity of zero or less are dropped, and negative modes
    ''' become 0. The result is ordered by mode and then by frequency.
    ''' </summary>
    Private Function LeggiPunti(ByVal picking As System.Collections.ArrayList) As List(Of PuntoDispersione)
        Dim lista As New List(Of PuntoDispersione)
        If picking Is Nothing Then Return lista

        For Each elem In picking
            Dim nodo As PuntoDispersione
            Dim pick = TryCast(elem, EasyMASW.ClassSpettri.NodePick)
            If pick IsNot Nothing Then
                nodo.Freq = pick.x
                nodo.Vel = pick.y
                nodo.Modo = pick.modo
            Else
                If Not TypeOf elem Is EasyMASW.ClassSpettri.NodePeacking Then Continue For
                Dim regr = CType(elem, EasyMASW.ClassSpettri.NodePeacking)
                nodo.Freq = regr.x
                nodo.Vel = regr.y
                nodo.Modo = 0
            End If

            If nodo.Freq <= 0 OrElse nodo.Vel <= 0 Then Continue For
            If nodo.Modo < 0 Then nodo.Modo = 0
            lista.Add(nodo)
        Next

        Return lista.OrderBy(Function(p) p.Modo).ThenBy(Function(p) p.Freq).ToList
    End Function

End Module
