' Saves a whole project to one package file and restores it: a JSON document plus named binary
' parts. Save turns the domain objects into DTOs and fills a shared dictionary of parts on the
' way: PNG bytes for images, and packed doubles for maps and trace samples. The DTOs record only
' part names and offsets, so the parts must be complete before MswxPackage.Write runs. Open reads
' the archive, deserializes the JSON into a new ClassProgetto, and looks up each referenced part
' by name. Fields with no public accessor are read and written by reflection through GetPriv and
' SetPriv, which do nothing when a field name is not found.
Option Strict On
Option Explicit On

''' <summary>
''' Serializzazione/deserializzazione completa del progetto EasyMASW nel formato
''' ".mswx" (JSON + parti binarie).
'''
''' Lo stato privato delle classi di dominio viene letto e ripristinato tramite
''' riflessione. Le immagini sono congelate come PNG, le mappe come blob binari.
''' </summary>
Public Module ModuleMswx

    Public Const Extension As String = ".mswx"

    ''' <summary>
    ''' Instance fields, public and non-public, so reflection can reach private fields declared on
    ''' the object's runtime type. Static fields are never matched. With these flags Type.GetField
    ''' does not return private fields declared on a base class, so such a name resolves to Nothing.
    ''' </summary>
    Private ReadOnly FieldFlags As System.Reflection.BindingFlags =
        System.Reflection.BindingFlags.Instance Or
        System.Reflection.BindingFlags.Public Or
        System.Reflection.BindingFlags.NonPublic

#Region "API principale"

    ''' <summary>
    ''' Salva l'intero stato corrente (progetto + colori + passo griglia) nel
    ''' formato ".mswx".
    ''' </summary>
    Public Sub Save(progetto As ClassProgetto,
                    colori As ClassColori,
                    passoX As Single,
                    passoY As Single,
                    path As String)
        ' Collects every binary part produced while the DTO tree is built, keyed by part name
        ' without regard to case. Assigning an existing key through the indexer replaces its
        ' bytes, so each fixed part name holds the last value written under it.
        Dim parts As New Dictionary(Of String, Byte())(StringComparer.OrdinalIgnoreCase)

        ' ToColorsDto and ToProjectDto return Nothing for a Nothing argument, and that section is
        ' then skipped on load. The line thickness falls back to 1 when there is no project. The
        ' save time uses the round-trip "O" format in UTC with the invariant culture, so its text
        ' does not depend on the machine's locale.
        Dim dto As New MswxFileDto() With {
            .AppVersion = AppVersionClean(),
            .SavedUtc = Date.UtcNow.ToString("O", Globalization.CultureInfo.InvariantCulture),
            .Display = New MswxDisplayDto() With {.StepX = passoX, .StepY = passoY, .LineThickness = If(progetto IsNot Nothing, progetto.SpessoreLinee, 1)},
            .Colors = ToColorsDto(colori),
            .Project = ToProjectDto(progetto, parts)
        }

        ' The JSON is serialized only after ToProjectDto has filled the parts dictionary, because
        ' the DTO refers to images and blobs by the same part names that Write stores next to it.
        Dim json As String = MswxJson.Serialize(dto)
        MswxPackage.Write(path, json, parts)
    End Sub

    ''' <summary>Legge un file ".mswx" e ritorna progetto, colori e passo griglia.</summary>
    Public Function Open(path As String) As MswxLoadResult
        ' The archive gives both the JSON text and a Parts dictionary. Every Apply method below
        ' looks up image and blob names in that dictionary.
        Dim arc As MswxArchive = MswxPackage.Read(path)
        Dim dto As MswxFileDto = MswxJson.Deserialize(arc.Json)

        ' When the Display section is absent, PassoX and PassoY keep their default of 0.
        Dim res As New MswxLoadResult()
        If dto.Display IsNot Nothing Then
            res.PassoX = CSng(dto.Display.StepX)
            res.PassoY = CSng(dto.Display.StepY)
        End If

        ' A fresh project supplies the sub-objects that the Apply methods fill in place, such as
        ' DatiGenerali, Spettri and Inversione. A section missing from the JSON leaves that
        ' sub-object as the constructor made it.
        Dim prog As New ClassProgetto()
        If dto.Display IsNot Nothing Then prog.SpessoreLinee = dto.Display.LineThickness

        If dto.Project IsNot Nothing Then
            prog.FileName = dto.Project.FileName
            prog.ProfonfitaIndagineFattore = CSng(dto.Project.InvestigationDepthFactor)

            ' Each section is applied on its own, and no section reads another. The transfer
            ' function is the only one replaced by a new object rather than filled in place.
            If dto.Project.General IsNot Nothing Then ApplyGeneralDto(dto.Project.General, prog.DatiGenerali, arc)
            If dto.Project.Studio IsNot Nothing Then ApplyStudioDto(dto.Project.Studio, prog.DatiStudioTecnico, arc)
            If dto.Project.Drawing IsNot Nothing Then ApplyDrawingDto(dto.Project.Drawing, prog.InfoDisegno)
            If dto.Project.Report IsNot Nothing Then ApplyReportDto(dto.Project.Report, prog.OpzioniReport)
            If dto.Project.SyntheticModel IsNot Nothing Then ApplySyntheticModelDto(dto.Project.SyntheticModel, prog.ModelloSintetico)
            If dto.Project.Spectrum IsNot Nothing Then ApplySpectrumDto(dto.Project.Spectrum, prog.Spettri, arc)
            If dto.Project.Inversion IsNot Nothing Then ApplyInversionDto(dto.Project.Inversion, prog.Inversione, arc)
            If dto.Project.SoilCategory IsNot Nothing Then ApplySoilCategoryDto(dto.Project.SoilCategory, prog.CategoriaSuolo)
            If dto.Project.TransferFunction IsNot Nothing Then prog.FunzioneTrasferimento = DtoToTransferFunction(dto.Project.TransferFunction, arc)
            If dto.Project.Input IsNot Nothing Then ApplyInputDto(dto.Project.Input, prog.InputDati, arc)
        End If
        res.Progetto = prog

        ' The colors are applied to the instance returned by getIstanza rather than to a newly
        ' constructed object. That same instance is handed back in the result.
        Dim col As ClassColori = ClassColori.getIstanza()
        If dto.Colors IsNot Nothing Then ApplyColorsDto(dto.Colors, col)
        res.Colori = col

        Return res
    End Function

    ''' <summary>
    ''' Carries what Open rebuilds: the project, the color settings and the two grid steps, which
    ''' Save receives as separate arguments.
    ''' </summary>
    Public Class MswxLoadResult
        Public Property Progetto As ClassProgetto
        Public Property Colori As ClassColori
        Public Property PassoX As Single
        Public Property PassoY As Single
    End Class

#End Region

#Region "Colori"

    ''' <summary>
    ''' Colors are stored as 32-bit ARGB integers. Opaque blue, for example, is &amp;HFF0000FF,
    ''' which is -16776961. Ten mode colors are read through the indexer c(0)…c(9). ApplyColorsDto
    ''' restores the first six of them into ColoreModo_0 to ColoreModo_4 and ColoreAltriModi. The
    ''' palette is stored as the enum member's name.
    ''' </summary>
    Private Function ToColorsDto(c As ClassColori) As MswxColorsDto
        If c Is Nothing Then Return Nothing
        Dim modes(9) As Integer
        For i As Integer = 0 To 9
            modes(i) = c(i).ToArgb()
        Next
        Return New MswxColorsDto() With {
            .Palette = c.StileGrafico.ToString(),
            .Low = c.ColoreBasso.ToArgb(),
            .High = c.ColoreAlto.ToArgb(),
            .Modes = modes,
            .RegressionIncluded = c.ColoreDispersioneApparente.ToArgb(),
            .RegressionExcluded = c.ColorePuntiEsclusiRegressione.ToArgb(),
            .RegressionLine = c.ColoreRegressione.ToArgb()
        }
    End Function

    ''' <summary>
    ''' An unknown or Nothing palette name fails TryParse and leaves StileGrafico unchanged.
    ''' Color.FromArgb restores the alpha channel together with RGB, so transparency round-trips.
    ''' </summary>
    Private Sub ApplyColorsDto(dto As MswxColorsDto, c As ClassColori)
        Dim eset As EColorSet
        If System.Enum.TryParse(Of EColorSet)(dto.Palette, eset) Then
            c.StileGrafico = eset
        End If
        c.ColoreBasso = Color.FromArgb(dto.Low)
        c.ColoreAlto = Color.FromArgb(dto.High)
        ' Each mode color is guarded by the array length, so a shorter Modes array updates only
        ' the leading entries and leaves the rest as they were.
        If dto.Modes IsNot Nothing Then
            If dto.Modes.Length > 0 Then c.ColoreModo_0 = Color.FromArgb(dto.Modes(0))
            If dto.Modes.Length > 1 Then c.ColoreModo_1 = Color.FromArgb(dto.Modes(1))
            If dto.Modes.Length > 2 Then c.ColoreModo_2 = Color.FromArgb(dto.Modes(2))
            If dto.Modes.Length > 3 Then c.ColoreModo_3 = Color.FromArgb(dto.Modes(3))
            If dto.Modes.Length > 4 Then c.ColoreModo_4 = Color.FromArgb(dto.Modes(4))
            If dto.Modes.Length > 5 Then c.ColoreAltriModi = Color.FromArgb(dto.Modes(5))
        End If
        c.ColoreDispersioneApparente = Color.FromArgb(dto.RegressionIncluded)
        c.ColorePuntiEsclusiRegressione = Color.FromArgb(dto.RegressionExcluded)
        c.ColoreRegressione = Color.FromArgb(dto.RegressionLine)
    End Sub

#End Region

#Region "Progetto"

    ''' <summary>
    ''' Each sub-converter returns Nothing for a missing sub-object. Those that take the parts
    ''' dictionary may add PNG or blob entries to it as a side effect.
    ''' </summary>
    Private Function ToProjectDto(p As ClassProgetto, parts As Dictionary(Of String, Byte())) As MswxProjectDto
        If p Is Nothing Then Return Nothing
        Return New MswxProjectDto() With {
            .FileName = p.FileName,
            .InvestigationDepthFactor = p.ProfonfitaIndagineFattore,
            .General = ToGeneralDto(p.DatiGenerali, parts),
            .Studio = ToStudioDto(p.DatiStudioTecnico, parts),
            .Drawing = ToDrawingDto(p.InfoDisegno),
            .Report = ToReportDto(p.OpzioniReport),
            .SyntheticModel = ToSyntheticModelDto(p.ModelloSintetico),
            .Spectrum = ToSpectrumDto(p.Spettri, parts),
            .Inversion = ToInversionDto(p.Inversione, parts),
            .SoilCategory = ToSoilCategoryDto(p.CategoriaSuolo),
            .TransferFunction = ToTransferFunctionDto(p.FunzioneTrasferimento, parts),
            .Input = ToInputDto(p.InputDati, parts)
        }
    End Function

#Region "General"

    ''' <summary>
    ''' Converts the general survey data. Images become named PNG parts, and the free-drawing
    ''' objects become a list of typed DTOs.
    ''' </summary>
    Private Function ToGeneralDto(g As ClassDatiGenerali, parts As Dictionary(Of String, Byte())) As MswxGeneralDto
        If g Is Nothing Then Return Nothing
        Dim dto As New MswxGeneralDto() With {
            .Client = g.Committente,
            .Site = g.Cantiere,
            .Locality = g.Localita,
            .Operator = g.Operatore,
            .Responsible = g.Responsabile,
            .Zone = g.Zona,
            .Altitude = g.Altitudine,
            .TestDate = g.DataProva.ToString("O", Globalization.CultureInfo.InvariantCulture),
            .ImageCaption = g.DidascaliaImmagine,
            .AttachPhotos = g.AllegaFoto,
            .TestDescription = g.DescrizioneProva
        }
        ' Single.MinValue serves as the "not set" marker for coordinates. In that case the DTO
        ' value is left unassigned, and ApplyGeneralDto maps the missing value back to
        ' Single.MinValue.
        If g.latitudine <> Single.MinValue Then dto.Latitude = g.latitudine
        If g.longitudine <> Single.MinValue Then dto.Longitude = g.longitudine

        ' Immagine sito (congelata come PNG)
        Dim img As Image = TryGetImage(AddressOf g.getImage)
        ' TryGetImage turns any exception from the getter into Nothing, so an image that cannot be
        ' produced is simply not saved. Once its PNG bytes are in parts, the image is disposed.
        If img IsNot Nothing Then
            parts(MswxImage.PartTitolo) = MswxImage.ToPng(img)
            dto.Image = MswxImage.PartTitolo
            img.Dispose()
        End If
        Dim imgLoc As Image = TryGetImage(AddressOf g.getImageLocalizzazione)
        If imgLoc IsNot Nothing Then
            parts(MswxImage.PartLocalizzazione) = MswxImage.ToPng(imgLoc)
            dto.LocationMapImage = MswxImage.PartLocalizzazione
            imgLoc.Dispose()
        End If

        ' Oggetti di disegno (lista libera)
        dto.DrawingObjects = DrawingObjectsToDto(g.OggettiDisegno)
        Return dto
    End Function

    ''' <summary>
    ''' The text fields go through NullToEmpty, so a missing JSON value becomes "" instead of
    ''' Nothing. ImageCaption is copied as it stands and can stay Nothing.
    ''' </summary>
    Private Sub ApplyGeneralDto(dto As MswxGeneralDto, g As ClassDatiGenerali, arc As MswxArchive)
        g.Committente = NullToEmpty(dto.Client)
        g.Cantiere = NullToEmpty(dto.Site)
        g.Localita = NullToEmpty(dto.Locality)
        g.Operatore = NullToEmpty(dto.Operator)
        g.Responsabile = NullToEmpty(dto.Responsible)
        g.Zona = NullToEmpty(dto.Zone)
        ' This is the inverse of the save side: a missing coordinate becomes the Single.MinValue
        ' marker again.
        g.latitudine = If(dto.Latitude Is Nothing, Single.MinValue, CSng(dto.Latitude))
        g.longitudine = If(dto.Longitude Is Nothing, Single.MinValue, CSng(dto.Longitude))
        g.Altitudine = CSng(dto.Altitude)
        Dim dt As DateTime
        ' RoundtripKind keeps the DateTimeKind written by the "O" format. Text that does not parse
        ' leaves DataProva at its current value instead of throwing.
        If Date.TryParse(dto.TestDate, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.RoundtripKind, dt) Then
            g.DataProva = dt
        End If
        g.DidascaliaImmagine = dto.ImageCaption
        g.AllegaFoto = dto.AttachPhotos
        g.DescrizioneProva = NullToEmpty(dto.TestDescription)

        ' An image is replaced only when the DTO names a part, the archive contains it, and
        ' FromPng yields an image. In every other case the current image stays.
        If Not String.IsNullOrEmpty(dto.Image) AndAlso arc.Parts.ContainsKey(dto.Image) Then
            Dim i As Image = MswxImage.FromPng(arc.Parts(dto.Image))
            If i IsNot Nothing Then g.setImage(i)
        End If
        If Not String.IsNullOrEmpty(dto.LocationMapImage) AndAlso arc.Parts.ContainsKey(dto.LocationMapImage) Then
            Dim il As Image = MswxImage.FromPng(arc.Parts(dto.LocationMapImage))
            If il IsNot Nothing Then g.setImageLocalizzazione(il)
        End If

        ' ApplyDrawingObjects clears and refills the existing OggettiDisegno list in place. It
        ' does nothing when either list is Nothing.
        ApplyDrawingObjects(dto.DrawingObjects, g.OggettiDisegno)
    End Sub

#End Region

#Region "Studio"

    ''' <summary>
    ''' Converts the technical studio's letterhead and contact data. Its logo is stored as a PNG
    ''' part under a fixed name.
    ''' </summary>
    Private Function ToStudioDto(s As ClassDatiStudioTecnico, parts As Dictionary(Of String, Byte())) As MswxStudioDto
        If s Is Nothing Then Return Nothing
        Dim dto As New MswxStudioDto() With {
            .Header = s.DatiIntestazione,
            .Street = s.Via,
            .City = s.Comune,
            .Province = s.Provincia,
            .PostalCode = s.CAP,
            .Phone = s.TelefonoFisso,
            .Mobile = s.TelefonoCellulatre,
            .Fax = s.Fax,
            .Email = s.email,
            .TaxCode = s.CodiceFiscale,
            .VatNumber = s.PartitaIva,
            .Web = s.WEB
        }
        Dim img As Image = TryGetImage(AddressOf s.getImage)
        If img IsNot Nothing Then
            parts(MswxImage.PartLogo) = MswxImage.ToPng(img)
            dto.Logo = MswxImage.PartLogo
            img.Dispose()
        End If
        Return dto
    End Function

    ''' <summary>
    ''' Unlike ApplyGeneralDto, these strings are assigned directly, so a missing JSON value sets
    ''' the property to Nothing.
    ''' </summary>
    Private Sub ApplyStudioDto(dto As MswxStudioDto, s As ClassDatiStudioTecnico, arc As MswxArchive)
        s.DatiIntestazione = dto.Header
        s.Via = dto.Street
        s.Comune = dto.City
        s.Provincia = dto.Province
        s.CAP = dto.PostalCode
        s.TelefonoFisso = dto.Phone
        s.TelefonoCellulatre = dto.Mobile
        s.Fax = dto.Fax
        s.email = dto.Email
        s.CodiceFiscale = dto.TaxCode
        s.PartitaIva = dto.VatNumber
        s.WEB = dto.Web
        If Not String.IsNullOrEmpty(dto.Logo) AndAlso arc.Parts.ContainsKey(dto.Logo) Then
            Dim i As Image = MswxImage.FromPng(arc.Parts(dto.Logo))
            If i IsNot Nothing Then s.setImage(i)
        End If
    End Sub

#End Region

#Region "Drawing"

    ''' <summary>
    ''' Stores the drawing extents, scales and header settings. HeaderPosition carries the array
    ''' reference that d.PosizioneIntestazione holds.
    ''' </summary>
    Private Function ToDrawingDto(d As ClassInfoDisegno) As MswxDrawingDto
        If d Is Nothing Then Return Nothing
        Return New MswxDrawingDto() With {
            .MinX = d.minx,
            .MinY = d.miny,
            .MaxX = d.maxx,
            .MaxY = d.maxy,
            .ScaleX = d.XScala,
            .ScaleY = d.YScala,
            .HeaderPosition = d.PosizioneIntestazione,
            .HeaderVisible = d.IntestazioneVisibile,
            .HeaderTextHeight = d.AltezzaTestoIntestazione,
            .OtherTextHeight = d.AltezzaAltriTesti
        }
    End Function

    Private Sub ApplyDrawingDto(dto As MswxDrawingDto, d As ClassInfoDisegno)
        d.minx = dto.MinX
        d.miny = dto.MinY
        d.maxx = dto.MaxX
        d.maxy = dto.MaxY
        d.XScala = dto.ScaleX
        d.YScala = dto.ScaleY
        ' Only the first two elements are copied, into the array the object already owns, so
        ' PosizioneIntestazione must be allocated with at least two entries. A missing or shorter
        ' saved array leaves the current position.
        If dto.HeaderPosition IsNot Nothing AndAlso dto.HeaderPosition.Length >= 2 Then
            d.PosizioneIntestazione(0) = dto.HeaderPosition(0)
            d.PosizioneIntestazione(1) = dto.HeaderPosition(1)
        End If
        d.IntestazioneVisibile = dto.HeaderVisible
        d.AltezzaTestoIntestazione = dto.HeaderTextHeight
        d.AltezzaAltriTesti = dto.OtherTextHeight
    End Sub

#End Region

#Region "Report"

    ''' <summary>
    ''' Only the two table colors are saved, each as an ARGB integer.
    ''' </summary>
    Private Function ToReportDto(r As ClassOpzioniReport) As MswxReportDto
        If r Is Nothing Then Return Nothing
        Return New MswxReportDto() With {
            .TableHeaderColor = r.ColoreIntestazioneTabelle.ToArgb(),
            .TableBodyColor = r.ColoreCorpoTabelle.ToArgb()
        }
    End Function

    Private Sub ApplyReportDto(dto As MswxReportDto, r As ClassOpzioniReport)
        r.ColoreIntestazioneTabelle = Color.FromArgb(dto.TableHeaderColor)
        r.ColoreCorpoTabelle = Color.FromArgb(dto.TableBodyColor)
    End Sub

#End Region

#Region "SyntheticModel"

    ''' <summary>
    ''' Saves the computed curves by reference and the layer list field by field. A Nothing Strati
    ''' gives an empty Layers list instead of Nothing.
    ''' </summary>
    Private Function ToSyntheticModelDto(m As ClassModelloSintetico) As MswxSyntheticModelDto
        If m Is Nothing Then Return Nothing
        Dim dto As New MswxSyntheticModelDto() With {
            .CurveVs = m.VSCalc,
            .CurveFreq = m.FreqCalc,
            .CurveVsSimplified = m.VSCalcSempl,
            .CurveFreqSimplified = m.FreqCalcSempl,
            .Modes = CInt(m.NumeroModi),
            .Layers = New List(Of MswxSyntheticLayerDto)()
        }
        If m.Strati IsNot Nothing Then
            For Each s As ClassModelloSintetico.Strato In m.Strati
                dto.Layers.Add(New MswxSyntheticLayerDto() With {
                    .UnitWeight = s.pesoUnitVolume,
                    .UnitWeightSat = s.pesoSaturoUnitVolume,
                    .Thickness = s.spessore,
                    .Vs = s.vs,
                    .Poisson = s.poisson,
                    .WaterTable = s.falda
                })
            Next
        End If
        Return dto
    End Function

    ''' <summary>
    ''' Strati is always replaced by a new list, so a missing Layers section empties the model's
    ''' layers instead of keeping old ones.
    ''' </summary>
    Private Sub ApplySyntheticModelDto(dto As MswxSyntheticModelDto, m As ClassModelloSintetico)
        m.VSCalc = dto.CurveVs
        m.FreqCalc = dto.CurveFreq
        m.VSCalcSempl = dto.CurveVsSimplified
        m.FreqCalcSempl = dto.CurveFreqSimplified
        m.NumeroModi = dto.Modes
        m.Strati = New List(Of ClassModelloSintetico.Strato)()
        If dto.Layers IsNot Nothing Then
            For Each s As MswxSyntheticLayerDto In dto.Layers
                Dim st As New ClassModelloSintetico.Strato()
                st.pesoUnitVolume = s.UnitWeight
                st.pesoSaturoUnitVolume = s.UnitWeightSat
                st.spessore = s.Thickness
                st.vs = s.Vs
                st.poisson = s.Poisson
                st.falda = s.WaterTable
                m.Strati.Add(st)
            Next
        End If
    End Sub

#End Region

#Region "Spectrum"

    ''' <summary>
    ''' Gathers the spectrum ranges, the picks, the regression, the private peaking table, the
    ''' dispersion points, two images and two numeric maps. Both maps share a single binary part.
    ''' </summary>
    Private Function ToSpectrumDto(s As ClassSpettri, parts As Dictionary(Of String, Byte())) As MswxSpectrumDto
        If s Is Nothing Then Return Nothing
        Dim dto As New MswxSpectrumDto() With {
            .VMin = s.Vmin, .VMax = s.Vmax,
            .FMin = s.Fmin, .FMax = s.Fmax,
            .Df = s.df, .Dv = s.dv, .Dk = s.dk,
            .KMin = s.Kmin, .KMax = s.KMax,
            .PolyApproxDegree = s.gradoapprossimazionepol,
            .Peaking = New List(Of MswxPeakingDto)(),
            .Dispersion = New List(Of MswxDispPointDto)(),
            .Picks = PicksToDto(s.VectorPeaking),
            .PicksSimplified = PicksToDto(s.VectorPeakingSempl),
            .Regression = RegressionToDto(s.Regression)
        }

        ' Campi privati letti tramite riflessione
        Dim ff As Double() = TryCast(GetPriv(s, "_XPeacking"), Double())
        Dim vv As Double() = TryCast(GetPriv(s, "_YPeacking"), Double())
        Dim vmin As Double() = TryCast(GetPriv(s, "_YMin"), Double())
        Dim vmax As Double() = TryCast(GetPriv(s, "_YMax"), Double())
        ' Rows are paired up to the shorter of the frequency and velocity arrays. With 5
        ' frequencies and 4 velocities, 4 rows are saved. YMin and YMax fall back to 0 for rows
        ' their arrays do not cover.
        If ff IsNot Nothing AndAlso vv IsNot Nothing Then
            Dim nP As Integer = Math.Min(ff.Length, vv.Length)
            For i As Integer = 0 To nP - 1
                dto.Peaking.Add(New MswxPeakingDto() With {
                    .Frequency = ff(i),
                    .Velocity = vv(i),
                    .YMin = If(vmin IsNot Nothing AndAlso i < vmin.Length, vmin(i), 0.0),
                    .YMax = If(vmax IsNot Nothing AndAlso i < vmax.Length, vmax(i), 0.0)
                })
            Next
        End If

        ' Punti della curva di dispersione
        If s._FDisp IsNot Nothing AndAlso s._VDisp IsNot Nothing Then
            ' The same pairing applies to the dispersion curve. A point is marked Excluded only
            ' when Escludi exists, is long enough, and holds True at that index.
            Dim nD As Integer = Math.Min(s._FDisp.Length, s._VDisp.Length)
            For i As Integer = 0 To nD - 1
                dto.Dispersion.Add(New MswxDispPointDto() With {
                    .Frequency = s._FDisp(i),
                    .Velocity = s._VDisp(i),
                    .Excluded = (s.Escludi IsNot Nothing AndAlso i < s.Escludi.Length AndAlso s.Escludi(i))
                })
            Next
        End If

        ' Immagini congelate come PNG
        Dim imgS As Image = Nothing
        ' Any exception from getImage is swallowed, so a spectrum image that cannot be rendered is
        ' left out of the file instead of aborting the save.
        Try : imgS = s.getImage(ClassSpettri.ETipoImg.ESpettro) : Catch : End Try
        If imgS IsNot Nothing Then
            parts(MswxImage.PartSpettroImg) = MswxImage.ToPng(imgS)
            dto.SpectrumImage = MswxImage.PartSpettroImg
            imgS.Dispose()
        End If
        Dim imgP As Image = Nothing
        Try : imgP = s.getImage(ClassSpettri.ETipoImg.EPicking) : Catch : End Try
        If imgP IsNot Nothing Then
            parts(MswxImage.PartPickingImg) = MswxImage.ToPng(imgP)
            dto.PickingImage = MswxImage.PartPickingImg
            imgP.Dispose()
        End If

        ' Mappe binarie (parte dedicata)
        Dim bw As New BinPartWriter()
        ' Both maps go into the same writer. Each one records the offset returned by WriteDoubles
        ' so it can be located again. Empty or Nothing maps are not written, and their DTO stays
        ' Nothing.
        If s.Mappa IsNot Nothing AndAlso s.Mappa.Length > 0 Then
            dto.DispersionMap = WriteRealMap(s.Mappa, bw)
        End If
        If s.MappaFK IsNot Nothing AndAlso s.MappaFK.Length > 0 Then
            dto.FkMap = WriteComplexMap(s.MappaFK, bw)
        End If
        ' The maps part is registered only when something was written. Otherwise MapsPart stays
        ' Nothing and ApplySpectrumDto skips the maps.
        If bw.Length > 0 Then
            parts(MswxImage.PartMappa) = bw.ToArray()
            dto.MapsPart = MswxImage.PartMappa
        End If

        Return dto
    End Function

    ''' <summary>
    ''' Restores scalars first and then the structured data. Arrays held in private fields are
    ''' rebuilt whole and assigned through reflection.
    ''' </summary>
    Private Sub ApplySpectrumDto(dto As MswxSpectrumDto, s As ClassSpettri, arc As MswxArchive)
        s.Vmin = dto.VMin
        s.Vmax = dto.VMax
        s.Fmin = dto.FMin
        s.Fmax = dto.FMax
        s.df = dto.Df
        s.dv = dto.Dv
        s.dk = dto.Dk
        s.Kmin = dto.KMin
        s.KMax = dto.KMax
        s.gradoapprossimazionepol = dto.PolyApproxDegree

        ' Regressione
        s.Regression = DtoToRegression(dto.Regression)

        ' Picking workflow
        s.VectorPeaking = DtoToPicks(dto.Picks)
        ' DtoToPicks returns an empty list for Nothing, so both pick lists are always replaced.
        ' Every restored entry is a NodePick, including picks saved from NodePeacking objects,
        ' which come back with mode 0.
        s.VectorPeakingSempl = DtoToPicks(dto.PicksSimplified)

        ' Tabella picking (peaking)
        If dto.Peaking IsNot Nothing AndAlso dto.Peaking.Count > 0 Then
            ' The four arrays are built with the same length n from the saved rows. When the table
            ' is missing or empty, the private arrays keep whatever the object already held.
            Dim n As Integer = dto.Peaking.Count
            Dim ff(n - 1) As Double
            Dim vv(n - 1) As Double
            Dim vmin(n - 1) As Double
            Dim vmax(n - 1) As Double
            For i As Integer = 0 To n - 1
                ff(i) = dto.Peaking(i).Frequency
                vv(i) = dto.Peaking(i).Velocity
                vmin(i) = dto.Peaking(i).YMin
                vmax(i) = dto.Peaking(i).YMax
            Next
            ' The field names must match the private fields exactly, including their spelling. A
            ' name that is not found is ignored without error, and that array is then not
            ' restored.
            SetPriv(s, "_XPeacking", ff)
            SetPriv(s, "_YPeacking", vv)
            SetPriv(s, "_YMin", vmin)
            SetPriv(s, "_YMax", vmax)
        End If

        ' Punti della curva di dispersione
        If dto.Dispersion IsNot Nothing AndAlso dto.Dispersion.Count > 0 Then
            ' The frequency, velocity and exclusion arrays are rebuilt with equal lengths. An
            ' empty or missing Dispersion list leaves the current curve untouched.
            Dim n As Integer = dto.Dispersion.Count
            Dim fd(n - 1) As Double
            Dim vd(n - 1) As Double
            Dim esc(n - 1) As Boolean
            For i As Integer = 0 To n - 1
                fd(i) = dto.Dispersion(i).Frequency
                vd(i) = dto.Dispersion(i).Velocity
                esc(i) = dto.Dispersion(i).Excluded
            Next
            s._FDisp = fd
            s._VDisp = vd
            s.Escludi = esc
        End If

        ' Immagini
        If Not String.IsNullOrEmpty(dto.SpectrumImage) AndAlso arc.Parts.ContainsKey(dto.SpectrumImage) Then
            Dim i As Image = MswxImage.FromPng(arc.Parts(dto.SpectrumImage))
            If i IsNot Nothing Then s.setImage(i, ClassSpettri.ETipoImg.ESpettro)
        End If
        If Not String.IsNullOrEmpty(dto.PickingImage) AndAlso arc.Parts.ContainsKey(dto.PickingImage) Then
            Dim i As Image = MswxImage.FromPng(arc.Parts(dto.PickingImage))
            If i IsNot Nothing Then s.setImage(i, ClassSpettri.ETipoImg.EPicking)
        End If

        ' Mappe
        If Not String.IsNullOrEmpty(dto.MapsPart) AndAlso arc.Parts.ContainsKey(dto.MapsPart) Then
            ' One reader serves the whole maps part. Each map is read from the offset stored in
            ' its own DTO, so the real and complex maps do not depend on each other.
            Dim br As New BinPartReader(arc.Parts(dto.MapsPart))
            If dto.DispersionMap IsNot Nothing Then s.Mappa = ReadRealMap(dto.DispersionMap, br)
            If dto.FkMap IsNot Nothing Then s.MappaFK = ReadComplexMap(dto.FkMap, br)
        End If
    End Sub

    ''' <summary>
    ''' Both pick node types are flattened into one DTO shape. NodePick keeps its mode, while
    ''' NodePeacking has no mode and is saved with 0. Entries of any other type are dropped.
    ''' </summary>
    Private Function PicksToDto(vec As ArrayList) As List(Of MswxPickDto)
        Dim lst As New List(Of MswxPickDto)()
        If vec Is Nothing Then Return lst
        For Each o As Object In vec
            Dim np As ClassSpettri.NodePick = TryCast(o, ClassSpettri.NodePick)
            If np IsNot Nothing Then
                lst.Add(New MswxPickDto() With {
                    .Frequency = np.x, .Velocity = np.y,
                    .YMin = np.ymin, .YMax = np.ymax, .Mode = np.modo
                })
            ElseIf TypeOf o Is ClassSpettri.NodePeacking Then
                Dim np2 As ClassSpettri.NodePeacking = CType(o, ClassSpettri.NodePeacking)
                lst.Add(New MswxPickDto() With {
                    .Frequency = np2.x, .Velocity = np2.y,
                    .YMin = np2.ymin, .YMax = np2.ymax, .Mode = 0
                })
            End If
        Next
        Return lst
    End Function

    ''' <summary>
    ''' Always returns a list, empty for Nothing input, filled only with NodePick objects.
    ''' </summary>
    Private Function DtoToPicks(list As List(Of MswxPickDto)) As ArrayList
        Dim al As New ArrayList()
        If list Is Nothing Then Return al
        For Each p As MswxPickDto In list
            Dim n As New ClassSpettri.NodePick()
            n.x = p.Frequency
            n.y = p.Velocity
            n.ymin = p.YMin
            n.ymax = p.YMax
            n.modo = p.Mode
            al.Add(n)
        Next
        Return al
    End Function

    ''' <summary>
    ''' The degree is stored as the enum member's name. The coefficient array is stored as the
    ''' reference the regression holds.
    ''' </summary>
    Private Function RegressionToDto(r As ClassLibraryRegression.ClassRegression) As MswxRegressionDto
        If r Is Nothing Then Return Nothing
        Return New MswxRegressionDto() With {
            .Degree = r.PowSel.ToString(),
            .Coefficients = r.PolinomialCoeffs
        }
    End Function

    ''' <summary>
    ''' A degree name that does not parse leaves PowSel at the value a new ClassRegression starts
    ''' with. The coefficients are assigned as given, Nothing included.
    ''' </summary>
    Private Function DtoToRegression(dto As MswxRegressionDto) As ClassLibraryRegression.ClassRegression
        If dto Is Nothing Then Return Nothing
        Dim r As New ClassLibraryRegression.ClassRegression()
        r.PolinomialCoeffs = dto.Coefficients
        Dim de As ClassLibraryRegression.ClassRegression.EDegree
        If System.Enum.TryParse(Of ClassLibraryRegression.ClassRegression.EDegree)(dto.Degree, de) Then
            r.PowSel = de
        End If
        Return r
    End Function

#End Region

#Region "Inversion"

    ''' <summary>
    ''' Public settings are read as properties. The computed results (equivalent Vs, bedrock depth,
    ''' Vs30, calculation mode, current solution, velocity count) are read from private fields.
    ''' ToDbl and ToInt turn a missing field into 0, and GetEnumName turns it into Nothing.
    ''' </summary>
    Private Function ToInversionDto(inv As ClassInversion, parts As Dictionary(Of String, Byte())) As MswxInversionDto
        If inv Is Nothing Then Return Nothing
        Dim dto As New MswxInversionDto() With {
            .VelocityType = inv.group,
            .Verbose = inv.verbose,
            .Modes = inv.nmodes,
            .MaxIterations = inv.NIter,
            .Processed = inv.ElaborazioneEffettuata,
            .AllowableErrorPercent = inv.ErrorePercentualeAmmissibile,
            .ProcessingError = inv.ErroreElaborazione,
            .ShowAllCurves = inv.VisualizzaTutteCurve,
            .FVal = inv.FVal,
            .CalculatedThicknesses = inv.SpessoriCalcolati,
            .MaxSolutions = inv.NMaxSoluzioni,
            .SortType = GetEnumName(inv, "_tipoOrdinamento"),
            .VsEquivalent = ToDbl(GetPriv(inv, "_vseq")),
            .BedrockDepth = ToDbl(GetPriv(inv, "_Hsubstrato")),
            .Vs30 = ToDbl(GetPriv(inv, "_vs30")),
            .CalcMode = ToInt(GetPriv(inv, "modicalcolo")),
            .CurrentSolution = ToInt(GetPriv(inv, "_solCorrente")),
            .NVels = ToInt(GetPriv(inv, "_nVels")),
            .Layers = InvLayersToDto(inv.Strati, parts),
            .Solutions = SolutionsToDto(inv.Soluzioni)
        }

        ' Both images are taken inside a Try, so an image that cannot be obtained is omitted. The
        ' part names come from fixed constants, and each image is disposed once encoded.
        Dim img As Image = Nothing
        Try : img = inv.getImage(ClassInversion.ETipoImg.EInversione) : Catch : End Try
        If img IsNot Nothing Then
            parts(MswxImage.PartInversImg) = MswxImage.ToPng(img)
            dto.InversionImage = MswxImage.PartInversImg
            img.Dispose()
        End If
        Dim imgP As Image = Nothing
        Try : imgP = inv.getImage(ClassInversion.ETipoImg.EProfilo) : Catch : End Try
        If imgP IsNot Nothing Then
            parts(MswxImage.PartProfiloImg) = MswxImage.ToPng(imgP)
            dto.ProfileImage = MswxImage.PartProfiloImg
            imgP.Dispose()
        End If
        Return dto
    End Function

    ''' <summary>
    ''' Order matters here. The layers must be rebuilt before the per-layer arrays, because those
    ''' arrays are sized and filled from the restored layer count and values.
    ''' </summary>
    Private Sub ApplyInversionDto(dto As MswxInversionDto, inv As ClassInversion, arc As MswxArchive)
        inv.group = dto.VelocityType
        inv.verbose = dto.Verbose
        inv.nmodes = dto.Modes
        inv.NIter = dto.MaxIterations
        inv.ElaborazioneEffettuata = dto.Processed
        inv.ErrorePercentualeAmmissibile = dto.AllowableErrorPercent
        inv.ErroreElaborazione = dto.ProcessingError
        inv.VisualizzaTutteCurve = dto.ShowAllCurves
        inv.FVal = dto.FVal
        inv.SpessoriCalcolati = dto.CalculatedThicknesses
        inv.NMaxSoluzioni = dto.MaxSolutions

        ' The private result fields are written back by name through reflection. A field that does
        ' not exist on ClassInversion is skipped without error.
        SetPriv(inv, "_vseq", dto.VsEquivalent)
        SetPriv(inv, "_Hsubstrato", dto.BedrockDepth)
        SetPriv(inv, "_vs30", dto.Vs30)
        SetPriv(inv, "modicalcolo", dto.CalcMode)
        SetPriv(inv, "_solCorrente", dto.CurrentSolution)
        SetPriv(inv, "_nVels", dto.NVels)
        ' An empty name, a missing field or an unknown enum name leaves _tipoOrdinamento unchanged.
        SetEnumFromName(inv, "_tipoOrdinamento", dto.SortType)

        ' Strati
        Dim strati As New ArrayList()
        ' Layers are rebuilt in saved order, one ClassStratoInversione per DTO. The running index
        ' goes along with each layer.
        If dto.Layers IsNot Nothing Then
            Dim i As Integer = 0
            For Each s As MswxInvLayerDto In dto.Layers
                strati.Add(DtoToInvLayer(s, arc, i))
                i += 1
            Next
        End If
        inv.Strati = strati
        ' The private nlayers field receives the restored layer count, so it matches the Strati
        ' list just assigned.
        Dim nS As Integer = If(strati Is Nothing, 0, strati.Count)
        SetPriv(inv, "nlayers", nS)

        ' Ricostruisci gli array per-strato e ridimensiona SpessoriCalcolati
        ' se ha meno elementi degli strati. Vs and densities are taken from the layers as
        ' ExecuteInversion takes them, since GetVelocita reads them for the saved solutions.
        If nS > 0 Then
            Dim vsStrati(nS - 1) As Double, rhoStrati(nS - 1) As Double
            For j As Integer = 0 To nS - 1
                ' The cast holds because strati was filled only by DtoToInvLayer. As an example, a
                ' layer with Falda True, PesoSaturoUnitaVolume 20 and PesoUnitaVolume 18
                ' contributes 20 to rho, and with Falda False it would contribute 18.
                Dim s As ClassInversion.ClassStratoInversione = CType(strati(j), ClassInversion.ClassStratoInversione)
                vsStrati(j) = s.VsIniziale
                rhoStrati(j) = If(s.Falda, s.PesoSaturoUnitaVolume, s.PesoUnitaVolume)
            Next
            SetPriv(inv, "vs", vsStrati)
            SetPriv(inv, "rho", rhoStrati)
            SetPriv(inv, "_VsFit", New Double(nS - 1) {})
            SetPriv(inv, "_PesoGr", New Double(nS - 1) {})
            SetPriv(inv, "_ordinamento", New Double(nS - 1) {})
            SetPriv(inv, "_ordinamentoArr", New Double(nS - 1) {})
            ' A saved SpessoriCalcolati at least as long as the layer list is kept. With 3 layers,
            ' a saved length of 5 stays as it is, while a saved length of 2 becomes a new array of
            ' 3 zeros.
            If inv.SpessoriCalcolati Is Nothing OrElse inv.SpessoriCalcolati.Length < nS Then
                inv.SpessoriCalcolati = New Double(nS - 1) {}
            End If
        End If

        ' Soluzioni
        Dim sols As New ArrayList()
        ' The solutions are rebuilt as StructSoluzione values in saved order, and the list is
        ' always replaced, even when empty.
        If dto.Solutions IsNot Nothing Then
            For Each sd As MswxSolutionDto In dto.Solutions
                Dim ss As New ClassInversion.StructSoluzione()
                ss.vs = sd.Vs
                ss.vp = sd.Vp
                ss.ErrorePercentuale = sd.ErrorPercent
                ss.FattoreDisadattamento = sd.MisfitFactor
                ss.FVal = sd.FVal
                ss.SpessoreCalcolato = sd.CalculatedThickness
                sols.Add(ss)
            Next
        End If
        inv.Soluzioni = sols

        ' Immagini
        If Not String.IsNullOrEmpty(dto.InversionImage) AndAlso arc.Parts.ContainsKey(dto.InversionImage) Then
            Dim i As Image = MswxImage.FromPng(arc.Parts(dto.InversionImage))
            If i IsNot Nothing Then inv.setImage(i, ClassInversion.ETipoImg.EInversione)
        End If
        If Not String.IsNullOrEmpty(dto.ProfileImage) AndAlso arc.Parts.ContainsKey(dto.ProfileImage) Then
            Dim i As Image = MswxImage.FromPng(arc.Parts(dto.ProfileImage))
            If i IsNot Nothing Then inv.setImage(i, ClassInversion.ETipoImg.EProfilo)
        End If
    End Sub

    ''' <summary>
    ''' Only ClassStratoInversione entries are saved. idx advances only for those, so texture part
    ''' names follow the saved order. For example, the third saved layer gets PartTextureLayer &amp;
    ''' "2.png". On load, the texture is found through the name stored in the DTO.
    ''' </summary>
    Private Function InvLayersToDto(strati As ArrayList, parts As Dictionary(Of String, Byte())) As List(Of MswxInvLayerDto)
        Dim lst As New List(Of MswxInvLayerDto)()
        If strati Is Nothing Then Return lst
        Dim idx As Integer = 0
        For Each x As Object In strati
            Dim s As ClassInversion.ClassStratoInversione = TryCast(x, ClassInversion.ClassStratoInversione)
            If s Is Nothing Then Continue For
            Dim dto As New MswxInvLayerDto() With {
                .Thickness = s.Spessore,
                .TopDepth = s.QuotaIniziale,
                .UnitWeight = s.PesoUnitaVolume,
                .UnitWeightSat = s.PesoSaturoUnitaVolume,
                .WaterTable = s.Falda,
                .VsMinCalc = s.VsMinCalc,
                .VsMaxCalc = s.VsMaxCalc,
                .VsCalc = s.VsCalc,
                .VsMinConstraint = s.VsMinCostraint,
                .VsMaxConstraint = s.VsMaxCostraint,
                .VsInitial = s.VsIniziale,
                .Vp = s.Vp,
                .Poisson = s.Poisson,
                .Description = s.Descrizione,
                .Locked = s.Locked,
                .VsIncreasing = s.VSCrescente,
                .ThicknessCalc = s.SpessoreCalcolato,
                .ThicknessMin = s.SpessoreMin,
                .ThicknessMax = s.SpessoreMax,
                .ThicknessLocked = s.SpessoreLocked,
                .Color = s.Colore.ToArgb(),
                .UseTexture = s.IsTexture
            }
            Dim tex As Bitmap = Nothing
            ' A failing Texture getter is treated as no texture. Once its PNG bytes are taken, the
            ' bitmap is disposed.
            Try : tex = s.Texture : Catch : End Try
            If tex IsNot Nothing Then
                Dim key As String = MswxImage.PartTextureLayer & idx.ToString() & ".png"
                parts(key) = MswxImage.ToPng(tex)
                dto.Texture = key
                tex.Dispose()
            End If
            lst.Add(dto)
            idx += 1
        Next
        Return lst
    End Function

    ''' <summary>
    ''' This is the mirror of InvLayersToDto. A texture is assigned only when its part exists and
    ''' decodes to an image.
    ''' </summary>
    Private Function DtoToInvLayer(d As MswxInvLayerDto, arc As MswxArchive, ByVal idx As Integer) As ClassInversion.ClassStratoInversione
        Dim s As New ClassInversion.ClassStratoInversione()
        s.Spessore = d.Thickness
        s.QuotaIniziale = d.TopDepth
        s.PesoUnitaVolume = d.UnitWeight
        s.PesoSaturoUnitaVolume = d.UnitWeightSat
        s.Falda = d.WaterTable
        s.VsMinCalc = d.VsMinCalc
        s.VsMaxCalc = d.VsMaxCalc
        s.VsCalc = d.VsCalc
        s.VsMinCostraint = d.VsMinConstraint
        s.VsMaxCostraint = d.VsMaxConstraint
        s.VsIniziale = d.VsInitial
        s.Vp = d.Vp
        s.Poisson = d.Poisson
        s.Descrizione = d.Description
        s.Locked = d.Locked
        s.VSCrescente = d.VsIncreasing
        s.SpessoreCalcolato = d.ThicknessCalc
        s.SpessoreMin = d.ThicknessMin
        s.SpessoreMax = d.ThicknessMax
        s.SpessoreLocked = d.ThicknessLocked
        s.Colore = Color.FromArgb(d.Color)
        s.IsTexture = d.UseTexture
        If Not String.IsNullOrEmpty(d.Texture) AndAlso arc.Parts.ContainsKey(d.Texture) Then
            Dim i As Image = MswxImage.FromPng(arc.Parts(d.Texture))
            If i IsNot Nothing Then s.Texture = CType(i, Bitmap)
        End If
        Return s
    End Function

    ''' <summary>
    ''' StructSoluzione entries are found by a TypeOf check on the boxed items of the ArrayList.
    ''' Entries of any other type are skipped.
    ''' </summary>
    Private Function SolutionsToDto(sols As ArrayList) As List(Of MswxSolutionDto)
        Dim lst As New List(Of MswxSolutionDto)()
        If sols Is Nothing Then Return lst
        For Each o As Object In sols
            If TypeOf o Is ClassInversion.StructSoluzione Then
                Dim s As ClassInversion.StructSoluzione = CType(o, ClassInversion.StructSoluzione)
                lst.Add(New MswxSolutionDto() With {
                    .Vs = s.vs,
                    .Vp = s.vp,
                    .ErrorPercent = s.ErrorePercentuale,
                    .MisfitFactor = s.FattoreDisadattamento,
                    .FVal = s.FVal,
                    .CalculatedThickness = s.SpessoreCalcolato
                })
            End If
        Next
        Return lst
    End Function

#End Region

#Region "SoilCategory"

    ''' <summary>
    ''' The calculated category is read from a private field. TryCast turns a missing field or a
    ''' non-string value into Nothing. Tests and per-layer geotechnical values go into lists that
    ''' are always created, even when empty.
    ''' </summary>
    Private Function ToSoilCategoryDto(cs As ClassCategoriaSuolo) As MswxSoilCategoryDto
        If cs Is Nothing Then Return Nothing
        Dim dto As New MswxSoilCategoryDto() With {
            .FoundationDepth = cs.ProfonditaPianoPosa,
            .BedrockDepth = cs.ProfonditaSubstrato,
            .Standard = cs.ClassificazioneSecondo,
            .CalculatedCategory = TryCast(GetPriv(cs, "CategoriaCalc"), String),
            .Tests = New List(Of MswxSoilTestDto)(),
            .LayerGeotech = New List(Of MswxLayerGeotechDto)()
        }
        If cs.ProvaXCat IsNot Nothing Then
            For Each p As ClassCategoriaSuolo.ProvaCategoriaSuolo In cs.ProvaXCat
                dto.Tests.Add(SoilTestToDto(p))
            Next
        End If
        If cs.ValoriStrati IsNot Nothing Then
            For Each v As ClassCategoriaSuolo.ClassValoriGeotecniciTerreno In cs.ValoriStrati
                dto.LayerGeotech.Add(LayerGeotechToDto(v))
            Next
        End If
        Return dto
    End Function

    ''' <summary>
    ''' Depths are narrowed back to Single. The tests and layer arrays are replaced only when the
    ''' saved lists have entries, so an empty section keeps the current arrays.
    ''' </summary>
    Private Sub ApplySoilCategoryDto(dto As MswxSoilCategoryDto, cs As ClassCategoriaSuolo)
        cs.ProfonditaPianoPosa = CSng(dto.FoundationDepth)
        cs.ProfonditaSubstrato = CSng(dto.BedrockDepth)
        cs.ClassificazioneSecondo = dto.Standard
        SetPriv(cs, "CategoriaCalc", dto.CalculatedCategory)

        If dto.Tests IsNot Nothing AndAlso dto.Tests.Count > 0 Then
            Dim arr(dto.Tests.Count - 1) As ClassCategoriaSuolo.ProvaCategoriaSuolo
            For i As Integer = 0 To arr.Length - 1
                arr(i) = DtoToSoilTest(dto.Tests(i))
            Next
            cs.ProvaXCat = arr
        End If

        If dto.LayerGeotech IsNot Nothing AndAlso dto.LayerGeotech.Count > 0 Then
            Dim arr(dto.LayerGeotech.Count - 1) As ClassCategoriaSuolo.ClassValoriGeotecniciTerreno
            For i As Integer = 0 To arr.Length - 1
                arr(i) = DtoToLayerGeotech(dto.LayerGeotech(i))
            Next
            cs.ValoriStrati = arr
        End If
    End Sub

    ''' <summary>
    ''' Data is saved as its ToString text, and DtoToSoilTest assigns that text straight back to
    ''' Data.
    ''' </summary>
    Private Function SoilTestToDto(pv As ClassCategoriaSuolo.ProvaCategoriaSuolo) As MswxSoilTestDto
        Return New MswxSoilTestDto() With {
            .Id = pv.ID,
            .Code = pv.SiglaProva,
            .Description = pv.Descrizione,
            .Date = If(pv.Data Is Nothing, Nothing, pv.Data.ToString()),
            .Pers0 = pv.Pers0,
            .CorrelationCoeff = pv.CoefCorrelazione,
            .Z = pv.z,
            .NColpi = pv.NColpi,
            .Type = pv.Tipo,
            .TypeDescription = pv.TipoDescrizione,
            .Nspt = pv.Nspt,
            .Vs = pv.VS,
            .Cu = pv.Cu,
            .OhtaGotoIndex = pv.IndiceOthaGoto,
            .Pers2 = pv.pers2,
            .Pers4 = pv.pers4,
            .Pers5 = pv.pers5,
            .BetaOhtaIndex = pv.BetaOthaIndex,
            .BetaOhtaValue = pv.BetaOthaValore,
            .RoundNspt = pv.ArrotondareNspt,
            .Vs30 = pv.vs30,
            .Nspt30 = pv.Nspt30,
            .Cu30 = pv.cu30,
            .Pers12 = pv.Pers12,
            .Pers13 = pv.Pers13,
            .Pers14 = pv.Pers14,
            .PossibleTypeE = pv.PossibileTipoE,
            .CategoryEstimate = pv.StimaCategoria,
            .SoilCategory = pv.CategoriaSuolo,
            .InstrumentIndex = pv.IndiceStrumento,
            .InstrumentStep = pv.PassoSrumento,
            .Selected = pv.Selected,
            .GeotechParamsAssigned = pv.ParamGeotecAssegnati
        }
    End Function

    ''' <summary>
    ''' Every field is copied straight from the DTO, with no validation or conversion.
    ''' </summary>
    Private Function DtoToSoilTest(d As MswxSoilTestDto) As ClassCategoriaSuolo.ProvaCategoriaSuolo
        Dim pv As New ClassCategoriaSuolo.ProvaCategoriaSuolo()
        pv.ID = d.Id
        pv.SiglaProva = d.Code
        pv.Descrizione = d.Description
        pv.Data = d.Date
        pv.Pers0 = d.Pers0
        pv.CoefCorrelazione = d.CorrelationCoeff
        pv.z = d.Z
        pv.NColpi = d.NColpi
        pv.Tipo = d.Type
        pv.TipoDescrizione = d.TypeDescription
        pv.Nspt = d.Nspt
        pv.VS = d.Vs
        pv.Cu = d.Cu
        pv.IndiceOthaGoto = d.OhtaGotoIndex
        pv.pers2 = d.Pers2
        pv.pers4 = d.Pers4
        pv.pers5 = d.Pers5
        pv.BetaOthaIndex = d.BetaOhtaIndex
        pv.BetaOthaValore = d.BetaOhtaValue
        pv.ArrotondareNspt = d.RoundNspt
        pv.vs30 = d.Vs30
        pv.Nspt30 = d.Nspt30
        pv.cu30 = d.Cu30
        pv.Pers12 = d.Pers12
        pv.Pers13 = d.Pers13
        pv.Pers14 = d.Pers14
        pv.PossibileTipoE = d.PossibleTypeE
        pv.StimaCategoria = d.CategoryEstimate
        pv.CategoriaSuolo = d.SoilCategory
        pv.IndiceStrumento = d.InstrumentIndex
        pv.PassoSrumento = d.InstrumentStep
        pv.Selected = d.Selected
        pv.ParamGeotecAssegnati = d.GeotechParamsAssigned
        Return pv
    End Function

    ''' <summary>
    ''' The three enum settings are stored by member name. A Nothing entry in ValoriStrati becomes a
    ''' Nothing DTO.
    ''' </summary>
    Private Function LayerGeotechToDto(v As ClassCategoriaSuolo.ClassValoriGeotecniciTerreno) As MswxLayerGeotechDto
        If v Is Nothing Then Return Nothing
        Return New MswxLayerGeotechDto() With {
            .Poisson = v.Poisson,
            .ShearStrain = v.DeformazioneTaglio,
            .VolumetricCompressibility = v.CompressibilitaVolumetica,
            .OedometricModulus = v.ModuloEdometrico,
            .YoungModulus = v.ModuloYoung,
            .NsptGranularity = v.AlfaNSPT.ToString(),
            .NsptAgeFactor = v.BetaNSPT.ToString(),
            .Nspt = v.NSPT,
            .QcSoilType = v.BetaQc.ToString(),
            .Qc = v.Qc
        }
    End Function

    ''' <summary>
    ''' Each enum is parsed from its saved name. A name that fails TryParse leaves that property at
    ''' the value the constructor gave it.
    ''' </summary>
    Private Function DtoToLayerGeotech(d As MswxLayerGeotechDto) As ClassCategoriaSuolo.ClassValoriGeotecniciTerreno
        Dim v As New ClassCategoriaSuolo.ClassValoriGeotecniciTerreno()
        v.Poisson = d.Poisson
        v.DeformazioneTaglio = d.ShearStrain
        v.CompressibilitaVolumetica = d.VolumetricCompressibility
        v.ModuloEdometrico = d.OedometricModulus
        v.ModuloYoung = d.YoungModulus
        v.NSPT = d.Nspt
        v.Qc = d.Qc
        Dim a As ClassCategoriaSuolo.ECompGranul
        If System.Enum.TryParse(Of ClassCategoriaSuolo.ECompGranul)(d.NsptGranularity, a) Then v.AlfaNSPT = a
        Dim b As ClassCategoriaSuolo.EFattoreEta
        If System.Enum.TryParse(Of ClassCategoriaSuolo.EFattoreEta)(d.NsptAgeFactor, b) Then v.BetaNSPT = b
        Dim c As ClassCategoriaSuolo.ETerrenoQC
        If System.Enum.TryParse(Of ClassCategoriaSuolo.ETerrenoQC)(d.QcSoilType, c) Then v.BetaQc = c
        Return v
    End Function

#End Region

#Region "TransferFunction"

    ''' <summary>
    ''' All of the transfer function's state is read from private fields. Missing arrays become
    ''' Nothing, and missing limits become 0. The image is held as a byte array. It is decoded and
    ''' re-encoded with ToPng, so the saved part comes from MswxImage's own encoding.
    ''' </summary>
    Private Function ToTransferFunctionDto(tf As ClassTrasferimento, parts As Dictionary(Of String, Byte())) As MswxTransferFunctionDto
        If tf Is Nothing Then Return Nothing
        Dim dto As New MswxTransferFunctionDto() With {
            .H = TryCast(GetPriv(tf, "_H"), Double()),
            .Vs = TryCast(GetPriv(tf, "_Vs"), Double()),
            .Density = TryCast(GetPriv(tf, "_Rho"), Double()),
            .Transfer = TryCast(GetPriv(tf, "_Trasferimento"), Double()),
            .Freq = TryCast(GetPriv(tf, "_Freq"), Double()),
            .FMin = ToDbl(GetPriv(tf, "_fmin")),
            .FMax = ToDbl(GetPriv(tf, "_fmax"))
        }
        Dim pngBytes As Byte() = TryCast(GetPriv(tf, "_image"), Byte())
        If pngBytes IsNot Nothing AndAlso pngBytes.Length > 0 Then
            Dim i As Image = MswxImage.FromPng(pngBytes)
            If i IsNot Nothing Then
                parts(MswxImage.PartFunzTrasf) = MswxImage.ToPng(i)
                dto.Image = MswxImage.PartFunzTrasf
                i.Dispose()
            End If
        End If
        Return dto
    End Function

    ''' <summary>
    ''' The constructor receives the layer arrays, the frequency vector and the limits.
    ''' </summary>
    Private Function DtoToTransferFunction(dto As MswxTransferFunctionDto, arc As MswxArchive) As ClassTrasferimento
        If dto Is Nothing Then Return Nothing
        Dim tf As New ClassTrasferimento(dto.H, dto.Vs, dto.Density, dto.Freq, dto.FMin, dto.FMax)
        ' _Trasferimento is not among the constructor arguments, so it is set after construction.
        SetPriv(tf, "_Trasferimento", dto.Transfer)
        ' The image is restored only when its part exists and decodes, and it is cast to Bitmap
        ' for the Image property.
        If Not String.IsNullOrEmpty(dto.Image) AndAlso arc.Parts.ContainsKey(dto.Image) Then
            Dim i As Image = MswxImage.FromPng(arc.Parts(dto.Image))
            If i IsNot Nothing Then tf.Image = CType(i, Bitmap)
        End If
        Return tf
    End Function

#End Region

#Region "DrawingObjects"

    ''' <summary>
    ''' Each known shape is tagged with a Kind string. The line stores no fill or opacity, so those
    ''' DTO fields keep their defaults. Objects of any other type are not saved.
    ''' </summary>
    Private Function DrawingObjectsToDto(objs As ArrayList) As List(Of MswxDrawingObjectDto)
        Dim lst As New List(Of MswxDrawingObjectDto)()
        If objs Is Nothing Then Return lst
        For Each o As Object In objs
            Dim d As MswxDrawingObjectDto = Nothing
            If TypeOf o Is Dormeto.WebBrowser.Myrect Then
                Dim r As Dormeto.WebBrowser.Myrect = CType(o, Dormeto.WebBrowser.Myrect)
                d = New MswxDrawingObjectDto() With {
                    .Kind = "Rectangle",
                    .P1 = Pt(r.P1), .P2 = Pt(r.P2),
                    .Fill = r.ColoreSfondo.ToArgb(),
                    .Stroke = r.ColoreLinea.ToArgb(),
                    .Opacity = r.Trasparenza,
                    .Thickness = r.Spessore
                }
            ElseIf TypeOf o Is Dormeto.WebBrowser.MyLine Then
                Dim l As Dormeto.WebBrowser.MyLine = CType(o, Dormeto.WebBrowser.MyLine)
                d = New MswxDrawingObjectDto() With {
                    .Kind = "Line",
                    .P1 = Pt(l.P1), .P2 = Pt(l.P2),
                    .Stroke = l.ColoreLinea.ToArgb(),
                    .Thickness = l.Spessore
                }
            ElseIf TypeOf o Is Dormeto.WebBrowser.MyCirc Then
                Dim c As Dormeto.WebBrowser.MyCirc = CType(o, Dormeto.WebBrowser.MyCirc)
                d = New MswxDrawingObjectDto() With {
                    .Kind = "Circle",
                    .P1 = Pt(c.P1), .P2 = Pt(c.P2),
                    .Fill = c.ColoreSfondo.ToArgb(),
                    .Stroke = c.ColoreLinea.ToArgb(),
                    .Opacity = c.Trasparenza,
                    .Thickness = c.Spessore
                }
            ElseIf TypeOf o Is Dormeto.WebBrowser.MyText Then
                Dim t As Dormeto.WebBrowser.MyText = CType(o, Dormeto.WebBrowser.MyText)
                d = New MswxDrawingObjectDto() With {
                    .Kind = "Text",
                    .P1 = Pt(t.P1), .P2 = Pt(t.P2),
                    .Fill = t.ColoreSfondo.ToArgb(),
                    .Stroke = t.ColoreLinea.ToArgb(),
                    .Opacity = t.Trasparenza,
                    .Thickness = t.Spessore,
                    .Text = t.Testo,
                    .Font = t.Fnt,
                    .TextHeight = t.Htesto
                }
            End If
            If d IsNot Nothing Then lst.Add(d)
        Next
        Return lst
    End Function

    ''' <summary>
    ''' A Nothing DTO list leaves the existing objects untouched, while an empty list clears them.
    ''' Kind is matched without regard to case, a Nothing Kind counts as "", and unknown kinds are
    ''' skipped.
    ''' </summary>
    Private Sub ApplyDrawingObjects(list As List(Of MswxDrawingObjectDto), objs As ArrayList)
        If objs Is Nothing OrElse list Is Nothing Then Return
        objs.Clear()
        For Each d As MswxDrawingObjectDto In list
            Select Case (If(d.Kind, "")).ToLowerInvariant()
                Case "rectangle"
                    Dim r As New Dormeto.WebBrowser.Myrect()
                    r.P1 = ToPt(d.P1) : r.P2 = ToPt(d.P2)
                    r.ColoreSfondo = Color.FromArgb(d.Fill)
                    r.ColoreLinea = Color.FromArgb(d.Stroke)
                    r.Trasparenza = d.Opacity
                    r.Spessore = d.Thickness
                    objs.Add(r)
                Case "line"
                    Dim l As New Dormeto.WebBrowser.MyLine()
                    l.P1 = ToPt(d.P1) : l.P2 = ToPt(d.P2)
                    l.ColoreLinea = Color.FromArgb(d.Stroke)
                    l.Spessore = d.Thickness
                    objs.Add(l)
                Case "circle"
                    Dim c As New Dormeto.WebBrowser.MyCirc()
                    c.P1 = ToPt(d.P1) : c.P2 = ToPt(d.P2)
                    c.ColoreSfondo = Color.FromArgb(d.Fill)
                    c.ColoreLinea = Color.FromArgb(d.Stroke)
                    c.Trasparenza = d.Opacity
                    c.Spessore = d.Thickness
                    objs.Add(c)
                Case "text"
                    Dim t As New Dormeto.WebBrowser.MyText()
                    t.P1 = ToPt(d.P1) : t.P2 = ToPt(d.P2)
                    t.ColoreSfondo = Color.FromArgb(d.Fill)
                    t.ColoreLinea = Color.FromArgb(d.Stroke)
                    t.Trasparenza = d.Opacity
                    t.Spessore = d.Thickness
                    t.Testo = d.Text
                    t.Fnt = d.Font
                    t.Htesto = d.TextHeight
                    objs.Add(t)
            End Select
        Next
    End Sub

    Private Function Pt(p As PointF) As MswxPointDto
        Return New MswxPointDto() With {.X = p.X, .Y = p.Y}
    End Function

    ''' <summary>
    ''' A missing point DTO becomes the origin (0, 0).
    ''' </summary>
    Private Function ToPt(d As MswxPointDto) As PointF
        If d Is Nothing Then Return New PointF()
        Return New PointF(d.X, d.Y)
    End Function

#End Region

#Region "Maps"

    ''' <summary>
    ''' Rows are flattened into one run of doubles, with each row's length recorded. Nothing rows
    ''' are recorded with length 0. For example, rows of 3, Nothing and 2 give RowLengths [3, 0, 2]
    ''' and 5 doubles at the returned offset. The map itself must not be Nothing.
    ''' </summary>
    Private Function WriteRealMap(map As Double()(), bin As BinPartWriter) As MswxMapDto
        Dim lens(map.Length - 1) As Integer
        Dim all As New List(Of Double)()
        For r As Integer = 0 To map.Length - 1
            Dim row As Double() = map(r)
            lens(r) = If(row Is Nothing, 0, row.Length)
            If row IsNot Nothing Then all.AddRange(row)
        Next
        Dim off As Long = bin.WriteDoubles(all)
        Return New MswxMapDto() With {.RowLengths = lens, .Offset = off, .Complex = False}
    End Function

    ''' <summary>
    ''' Each complex value takes two consecutive doubles, real part then imaginary part, and a
    ''' Nothing element is written as 0, 0. A row of 2 values therefore adds 4 doubles, while
    ''' RowLengths still counts 2.
    ''' </summary>
    Private Function WriteComplexMap(map As Complex.Complex()(), bin As BinPartWriter) As MswxMapDto
        Dim lens(map.Length - 1) As Integer
        Dim all As New List(Of Double)()
        For r As Integer = 0 To map.Length - 1
            Dim row As Complex.Complex() = map(r)
            lens(r) = If(row Is Nothing, 0, row.Length)
            If row IsNot Nothing Then
                For Each c As Complex.Complex In row
                    If c Is Nothing Then
                        all.Add(0.0) : all.Add(0.0)
                    Else
                        all.Add(c.Re) : all.Add(c.Im)
                    End If
                Next
            End If
        Next
        Dim off As Long = bin.WriteDoubles(all)
        Return New MswxMapDto() With {.RowLengths = lens, .Offset = off, .Complex = True}
    End Function

    ''' <summary>
    ''' Reads the sum of RowLengths doubles from the offset and splits them back into rows. With [3,
    ''' 0, 2], 5 doubles are read: row 0 takes indexes 0–2, row 1 is empty, and row 2 takes indexes
    ''' 3–4. Rows saved as Nothing come back as empty arrays.
    ''' </summary>
    Private Function ReadRealMap(dto As MswxMapDto, rd As BinPartReader) As Double()()
        Dim n As Integer = If(dto.RowLengths Is Nothing, 0, dto.RowLengths.Length)
        If n = 0 Then Return New Double()() {}
        Dim total As Integer = 0
        For i As Integer = 0 To n - 1 : total += dto.RowLengths(i) : Next
        Dim all As Double() = rd.ReadDoubles(dto.Offset, total)
        Dim arr(n - 1)() As Double
        Dim k As Integer = 0
        For i As Integer = 0 To n - 1
            Dim L As Integer = dto.RowLengths(i)
            If L > 0 Then
                Dim row(L - 1) As Double
                For j As Integer = 0 To L - 1 : row(j) = all(k) : k += 1 : Next
                arr(i) = row
            Else
                arr(i) = New Double(-1) {}
            End If
        Next
        Return arr
    End Function

    ''' <summary>
    ''' Reads twice the element total, because each element is stored as a pair. RowLengths [2, 1],
    ''' for example, reads 6 doubles: k advances by 2 per element, so the pairs at 0–1 and 2–3 fill
    ''' row 0 and the pair at 4–5 fills row 1.
    ''' </summary>
    Private Function ReadComplexMap(dto As MswxMapDto, rd As BinPartReader) As Complex.Complex()()
        Dim n As Integer = If(dto.RowLengths Is Nothing, 0, dto.RowLengths.Length)
        If n = 0 Then Return New Complex.Complex()() {}
        Dim total As Integer = 0
        For i As Integer = 0 To n - 1 : total += dto.RowLengths(i) : Next
        Dim all As Double() = rd.ReadDoubles(dto.Offset, total * 2)
        Dim arr(n - 1)() As Complex.Complex
        Dim k As Integer = 0
        For i As Integer = 0 To n - 1
            Dim L As Integer = dto.RowLengths(i)
            If L > 0 Then
                Dim row(L - 1) As Complex.Complex
                For j As Integer = 0 To L - 1
                    row(j) = New Complex.Complex(all(k), all(k + 1))
                    k += 2
                Next
                arr(i) = row
            Else
                arr(i) = New Complex.Complex(-1) {}
            End If
        Next
        Return arr
    End Function

#End Region

#Region "Input"

    ''' <summary>
    ''' All trace samples are packed into one binary part as doubles. Each trace records its offset
    ''' and sample count. A single SamplesType covers the whole file, and it tells the loader
    ''' whether to narrow the values back to Single.
    ''' </summary>
    Private Function ToInputDto(inp As ClassInputDati, parts As Dictionary(Of String, Byte())) As MswxInputDto
        If inp Is Nothing Then Return Nothing
        Dim dto As New MswxInputDto() With {
            .SourceGeophoneDistance = inp.DistanzaSorgenteGeofono,
            .GeophoneSpacing = inp.InterdistanzaGeofoni,
            .MaxTime = inp.MaxTime,
            .SampleInterval = inp.SampleInterval,
            .TracesInverted = inp.TracceInvertite,
            .SelectionPolygon = FlattenSelection(GetPriv(inp, "_ContrornoSelezione")),
            .SamplesType = "double",
            .Traces = New List(Of MswxTraceDto)()
        }

        Dim bw As New BinPartWriter()
        If inp.TracceElaborazione IsNot Nothing Then
            For Each o As Object In inp.TracceElaborazione
                Dim t As ClassInputDati.ClassTraccia = TryCast(o, ClassInputDati.ClassTraccia)
                If t Is Nothing Then Continue For
                ' Only the first sample of each trace is examined. As soon as any trace starts
                ' with a Single, the whole file is marked "float".
                If t.Samples IsNot Nothing AndAlso t.Samples.Count > 0 AndAlso t.Samples(0) IsNot Nothing AndAlso TypeOf t.Samples(0) Is Single Then
                    dto.SamplesType = "float"
                End If
                ' The count is the number of entries in the ArrayList. SamplesToDoubles writes one
                ' double per entry, so count matches the number of doubles at off.
                Dim count As Integer = If(t.Samples Is Nothing, 0, t.Samples.Count)
                Dim off As Long = bw.WriteDoubles(SamplesToDoubles(t.Samples))
                dto.Traces.Add(New MswxTraceDto() With {
                    .Id = t.ID,
                    .Channel = t.ChannelNumber,
                    .X = t.PosizioneX,
                    .Dt = t.Dt,
                    .Selected = t.Selected,
                    .CropMin = If(t.Ritaglio Is Nothing, 0.0, t.Ritaglio.MinTime),
                    .CropMax = If(t.Ritaglio Is Nothing, 0.0, t.Ritaglio.MaxTime),
                    .SamplesOffset = off,
                    .SamplesCount = count
                })
            Next
        End If
        ' The samples part is added only when at least one double was written, so a project with
        ' no samples leaves SamplesPart Nothing.
        If bw.Length > 0 Then
            parts(MswxImage.PartInputSamples) = bw.ToArray()
            dto.SamplesPart = MswxImage.PartInputSamples
        End If

        ' Immagine tracce (congelata come PNG)
        Dim img As Image = Nothing
        Try : img = inp.getImageTracce() : Catch : End Try
        If img IsNot Nothing Then
            parts(MswxImage.PartInputImg) = MswxImage.ToPng(img)
            dto.TracesImage = MswxImage.PartInputImg
            img.Dispose()
        End If
        Return dto
    End Function

    ''' <summary>
    ''' MaxTime and the inverted-traces flag are saved from properties but restored by writing their
    ''' private fields directly. As everywhere else, an unknown field name is skipped.
    ''' </summary>
    Private Sub ApplyInputDto(dto As MswxInputDto, inp As ClassInputDati, arc As MswxArchive)
        inp.DistanzaSorgenteGeofono = dto.SourceGeophoneDistance
        inp.InterdistanzaGeofoni = dto.GeophoneSpacing
        SetPriv(inp, "_MaxTime", dto.MaxTime)
        inp.SampleInterval = dto.SampleInterval
        SetPriv(inp, "_tracceInvertite", dto.TracesInverted)

        ' The 8 values are unpacked row by row into a 4×2 array, mirroring FlattenSelection. For
        ' example, values [a, b, c, d, …] give pol(0,0)=a, pol(0,1)=b and pol(1,0)=c. Fewer than 8
        ' values leave the current contour.
        If dto.SelectionPolygon IsNot Nothing AndAlso dto.SelectionPolygon.Length >= 8 Then
            Dim pol(3, 1) As Double
            Dim t As Integer = 0
            Dim rr As Integer, cc As Integer
            For rr = 0 To 3
                For cc = 0 To 1
                    pol(rr, cc) = dto.SelectionPolygon(t)
                    t += 1
                Next
            Next
            SetPriv(inp, "_ContrornoSelezione", pol)
        End If

        Dim rd As BinPartReader = Nothing
        ' Without a readable samples part, rd stays Nothing and every trace is rebuilt with an
        ' empty sample list.
        If Not String.IsNullOrEmpty(dto.SamplesPart) AndAlso arc.Parts.ContainsKey(dto.SamplesPart) Then
            rd = New BinPartReader(arc.Parts(dto.SamplesPart))
        End If
        ' Single values widen to Double exactly, so narrowing with CSng on load gives back the
        ' same Single that was saved. Files marked "double" keep the Double values as read.
        Dim isFloat As Boolean = String.Equals(dto.SamplesType, "float", StringComparison.OrdinalIgnoreCase)

        Dim lst As New ArrayList()
        If dto.Traces IsNot Nothing Then
            For Each td As MswxTraceDto In dto.Traces
                Dim t As New ClassInputDati.ClassTraccia()
                t.ID = td.Id
                t.ChannelNumber = td.Channel
                t.PosizioneX = td.X
                t.Dt = td.Dt
                t.Selected = td.Selected
                ' This relies on a new ClassTraccia already having a Ritaglio object to receive
                ' the crop times.
                t.Ritaglio.MinTime = td.CropMin
                t.Ritaglio.MaxTime = td.CropMax
                t.Samples = New ArrayList()
                If rd IsNot Nothing AndAlso td.SamplesCount > 0 Then
                    Dim vals As Double() = rd.ReadDoubles(td.SamplesOffset, td.SamplesCount)
                    For i As Integer = 0 To vals.Length - 1
                        Dim v As Double = vals(i)
                        If isFloat Then
                            t.Samples.Add(CSng(v))
                        Else
                            t.Samples.Add(v)
                        End If
                    Next
                End If
                lst.Add(t)
            Next
        End If
        ' The trace list is always replaced, empty when the DTO has no traces.
        inp.TracceElaborazione = lst

        If Not String.IsNullOrEmpty(dto.TracesImage) AndAlso arc.Parts.ContainsKey(dto.TracesImage) Then
            Dim i As Image = MswxImage.FromPng(arc.Parts(dto.TracesImage))
            If i IsNot Nothing Then inp.setImageTracce(i)
        End If
    End Sub

    Private Function SamplesToDoubles(samples As ArrayList) As List(Of Double)
        Dim lst As New List(Of Double)()
        If samples Is Nothing Then Return lst
        For Each o As Object In samples
            lst.Add(If(o Is Nothing, 0.0, System.Convert.ToDouble(o)))
        Next
        Return lst
    End Function

    ''' <summary>
    ''' Flattens the selection contour row by row into 8 doubles, and needs at least 4 rows of 2
    ''' columns. A value that is not a Double(,) gives Nothing, and the polygon is then not saved.
    ''' </summary>
    Private Function FlattenSelection(o As Object) As Double()
        Dim p As Double(,) = TryCast(o, Double(,))
        If p Is Nothing Then Return Nothing
        Dim f(7) As Double
        Dim t As Integer = 0
        Dim rr As Integer, cc As Integer
        For rr = 0 To 3
            For cc = 0 To 1
                f(t) = p(rr, cc)
                t += 1
            Next
        Next
        Return f
    End Function

#End Region

#Region "Reflection helpers"

    ''' <summary>
    ''' Returns the field's current value, with value types boxed. It returns Nothing when the
    ''' object is Nothing or no instance field has that exact name.
    ''' </summary>
    Private Function GetPriv(o As Object, name As String) As Object
        If o Is Nothing Then Return Nothing
        Dim fi As System.Reflection.FieldInfo = o.GetType().GetField(name, FieldFlags)
        If fi Is Nothing Then Return Nothing
        Return fi.GetValue(o)
    End Function

    ''' <summary>
    ''' Writes the value through reflection. A Nothing object or an unknown field name makes the
    ''' call a no-op, with no error reported.
    ''' </summary>
    Private Sub SetPriv(o As Object, name As String, value As Object)
        If o Is Nothing Then Return
        Dim fi As System.Reflection.FieldInfo = o.GetType().GetField(name, FieldFlags)
        If fi IsNot Nothing Then fi.SetValue(o, value)
    End Sub

    ''' <summary>
    ''' An enum field yields its member name, or the number as text for a value with no name. A
    ''' missing field yields Nothing.
    ''' </summary>
    Private Function GetEnumName(o As Object, name As String) As String
        Dim v As Object = GetPriv(o, name)
        Return If(v Is Nothing, Nothing, v.ToString())
    End Function

    ''' <summary>
    ''' Enum.Parse converts the text to the field's own enum type. It also accepts a numeric string.
    ''' Any parse or assignment error is swallowed.
    ''' </summary>
    Private Sub SetEnumFromName(o As Object, name As String, value As String)
        If o Is Nothing OrElse String.IsNullOrEmpty(value) Then Return
        Dim fi As System.Reflection.FieldInfo = o.GetType().GetField(name, FieldFlags)
        If fi Is Nothing Then Return
        Try
            fi.SetValue(o, [Enum].Parse(fi.FieldType, value))
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Missing fields read as 0. Any boxed numeric type is converted to Double.
    ''' </summary>
    Private Function ToDbl(o As Object) As Double
        Return If(o Is Nothing, 0.0, Convert.ToDouble(o))
    End Function

    Private Function ToInt(o As Object) As Integer
        Return If(o Is Nothing, 0, Convert.ToInt32(o))
    End Function

#End Region

#Region "Utils"

    ''' <summary>
    ''' Keeps the product version text before the first "+". When there is none, the whole string is
    ''' kept. If the version cannot be read, "" is returned.
    ''' </summary>
    Private Function AppVersionClean() As String
        Try
            Return System.Windows.Forms.Application.ProductVersion.Split("+"c)(0)
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' VB's = treats Nothing and "" as equal when comparing strings, so both inputs return "".
    ''' </summary>
    Private Function NullToEmpty(s As String) As String
        Return If(s = Nothing, "", s)
    End Function

    ''' <summary>
    ''' Runs the getter and converts any exception into Nothing, so callers only need to check for
    ''' Nothing.
    ''' </summary>
    Private Function TryGetImage(getter As Func(Of Image)) As Image
        Try : Return getter.Invoke() : Catch : Return Nothing : End Try
    End Function

#End Region

#End Region

End Module
