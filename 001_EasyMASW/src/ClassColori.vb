Imports System.IO

''' <summary>
''' Holds the colour settings of the spectra plots as one shared instance. The settings are read
''' from a sixteen-line text file when an instance is built and written back in the same order by
''' SaveDefaultcolor. Every property setter raises color_changed so listeners can react to the new
''' value.
''' </summary>
<Serializable()> Public Class ClassColori
    ''' <summary>
    ''' Shared instance handed out by getIstanza and replaced by setIstanza; it stays Nothing until
    ''' one of them is called.
    ''' </summary>
    Private Shared istanza As ClassColori

    Dim _coloreBasso As Color
    Dim _coloreAlto As Color
    ''' <summary>
    ''' Ten mode colours, indices 0 to 9. Indices 0 to 4 have their own properties, ColoreAltriModi
    ''' edits only index 5, and indices 6 to 9 are reachable only through the default indexer
    ''' ColoreModo.
    ''' </summary>
    Dim _coloreModi() As Color
    Dim _colorePuntiInclusiRegressione As Color
    Dim _colorePuntiEsclusiRegressione As Color
    Dim _ColoreRegressione As Color

    ''' <summary>
    ''' Map style, saved as its integer value on the last line of the file and read back by implicit
    ''' conversion from that line.
    ''' </summary>
    Dim _TipoColorazione As EColorSet

    Event color_changed(ByVal sender As Object, ByVal e As EventColorChanged)
    ''' <summary>
    ''' Payload of color_changed. IsBasso or IsAlto marks the low or high level colour, Modo gives
    ''' the mode index or -1 when the change is not a mode colour, and ColorSet carries the style in
    ''' force when the event was raised.
    ''' </summary>
    Class EventColorChanged : Inherits EventArgs
        Public IsBasso As Boolean = False
        Public IsAlto As Boolean = False
        Public Modo As Integer = -1
        Public newColor As Color
        Public ColorSet As EColorSet = EColorSet.Custom
        Public Sub New(IsBasso As Boolean, IsAlto As Boolean, Modo As Integer, newColor As Color, colorSetEnum As EColorSet)
            Me.IsAlto = IsAlto
            Me.IsBasso = IsBasso
            Me.Modo = Modo
            Me.newColor = newColor
            Me.ColorSet = colorSetEnum
        End Sub
    End Class

    ''' <summary>
    ''' File name of the colour settings; PercorsoFileColori builds the full path around it.
    ''' </summary>
    Private INIFile As String = Ese.ej(19337)
    ''' <summary>Percorso del file INI in AppData (scrivibile su Windows 7/10/11).
    ''' Se il file nella cartella programma esiste già e quello in AppData no,
    ''' viene fatta una copia come migrazione automatica.</summary>
    Private Function PercorsoFileColori() As String
        ' An empty or missing name is replaced by a second one before any path is built.
        If INIFile Is Nothing OrElse INIFile.Length = 0 Then INIFile = Ese.ej(20244)
        Dim percorsoProgramma As String = Path.Combine(Application.StartupPath, INIFile)
        Try
            ' The target folder is two subfolders under the user's roaming ApplicationData.
            ' CreateDirectory builds any missing level and does nothing when the folder already
            ' exists.
            Dim cartellaUtente As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Ese.ej(19478), Ese.ej(19433))
            Directory.CreateDirectory(cartellaUtente)
            Dim percorsoUtente As String = Path.Combine(cartellaUtente, INIFile)
            ' The copy runs only when the user file is absent, so File.Copy never meets an
            ' existing target and colours the user already saved are never replaced by the program
            ' folder's copy.
            If Not File.Exists(percorsoUtente) AndAlso File.Exists(percorsoProgramma) Then
                File.Copy(percorsoProgramma, percorsoUtente)
            End If
            ' The user path is returned even when no file exists there yet; the constructor checks
            ' File.Exists, and SaveDefaultcolor creates the file.
            Return percorsoUtente
        Catch
            Return percorsoProgramma
        End Try
    End Function

    ''' <summary>
    ''' Private, so instances come from getIstanza or Clone. ResetDefaultColor runs first, so when
    ''' there is no file every colour keeps its built-in default.
    ''' </summary>
    Private Sub New()
        Me.ResetDefaultColor()
        Try
            Dim PercorsoFile As String = PercorsoFileColori()
            If File.Exists(PercorsoFile) Then
                ' Line order must match SaveDefaultcolor: low, high, ten mode colours, included
                ' points, excluded points, regression line, style. Each colour line is a signed
                ' ARGB integer; for example the default low colour (alpha 255, red 255, green 255,
                ' blue 192) is 0xFFFFFFC0 and is stored as -64.
                Using file As New StreamReader(PercorsoFile)
                    ' Color.FromArgb restores the channel values but not a colour name, so a saved
                    ' Color.Red comes back as an unnamed colour with the same ARGB value.
                    Me._coloreBasso = Color.FromArgb(file.ReadLine)
                    Me._coloreAlto = Color.FromArgb(file.ReadLine)
                    ReDim _coloreModi(9)
                    Me._coloreModi(0) = Color.FromArgb(file.ReadLine)
                    Me._coloreModi(1) = Color.FromArgb(file.ReadLine)
                    Me._coloreModi(2) = Color.FromArgb(file.ReadLine)
                    Me._coloreModi(3) = Color.FromArgb(file.ReadLine)
                    Me._coloreModi(4) = Color.FromArgb(file.ReadLine)
                    For i As Integer = 5 To UBound(Me._coloreModi)
                        Me._coloreModi(i) = Color.FromArgb(file.ReadLine)
                    Next
                    Me._colorePuntiInclusiRegressione = Color.FromArgb(file.ReadLine)
                    Me._colorePuntiEsclusiRegressione = Color.FromArgb(file.ReadLine)
                    Me._ColoreRegressione = Color.FromArgb(file.ReadLine)

                    Me._TipoColorazione = file.ReadLine
                End Using
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Restores the built-in palette: five greens from dark to pale for modes 0 to 4, blue for
    ''' modes 5 to 9, and the Custom style. No color_changed event is raised here.
    ''' </summary>
    Public Sub ResetDefaultColor()
        Me._coloreBasso = Color.FromArgb(255, 255, 192)
        Me._coloreAlto = Color.Red
        ' ReDim replaces the array with ten new elements, indices 0 to 9, before they are filled.
        ReDim _coloreModi(9)
        Me._coloreModi(0) = Color.FromArgb(18, 100, 6)
        Me._coloreModi(1) = Color.FromArgb(28, 154, 10)
        Me._coloreModi(2) = Color.FromArgb(40, 226, 14)
        Me._coloreModi(3) = Color.FromArgb(132, 247, 115)
        Me._coloreModi(4) = Color.FromArgb(199, 251, 191)
        For i As Integer = 5 To UBound(Me._coloreModi)
            Me._coloreModi(i) = Color.Blue
        Next
        Me._colorePuntiInclusiRegressione = Color.DodgerBlue
        Me._colorePuntiEsclusiRegressione = Color.Orange
        Me._ColoreRegressione = Color.Black

        Me._TipoColorazione = EColorSet.Custom
    End Sub
    ''' <summary>
    ''' Writes the current values to the path from PercorsoFileColori, overwriting any earlier file.
    ''' Returns True on success, or False when any step throws.
    ''' </summary>
    Public Function SaveDefaultcolor()
        Try
            Dim PercorsoFile As String = PercorsoFileColori()
            Dim file As New StreamWriter(PercorsoFile, False)
            file.WriteLine(Me._coloreBasso.ToArgb.ToString)
            file.WriteLine(Me._coloreAlto.ToArgb.ToString)
            file.WriteLine(Me._coloreModi(0).ToArgb.ToString)
            file.WriteLine(Me._coloreModi(1).ToArgb.ToString)
            file.WriteLine(Me._coloreModi(2).ToArgb.ToString)
            file.WriteLine(Me._coloreModi(3).ToArgb.ToString)
            file.WriteLine(Me._coloreModi(4).ToArgb.ToString)
            For i As Integer = 5 To UBound(Me._coloreModi)
                file.WriteLine(Me._coloreModi(i).ToArgb.ToString)
            Next
            file.WriteLine(Me._colorePuntiInclusiRegressione.ToArgb.ToString)
            file.WriteLine(Me._colorePuntiEsclusiRegressione.ToArgb.ToString)
            file.WriteLine(Me._ColoreRegressione.ToArgb.ToString)
            ' The style is stored as its integer, which the constructor converts back to
            ' EColorSet.
            file.WriteLine(CInt(Me._TipoColorazione).ToString)
            file.Close()
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Builds a separate instance with its own mode array, so editing the copy leaves this one
    ''' unchanged. The new instance runs the private constructor, so it reads the file before its
    ''' fields are overwritten here. No color_changed handlers are carried over.
    ''' </summary>
    Public Function Clone() As ClassColori
        Dim risp As New ClassColori
        risp._coloreBasso = Me._coloreBasso
        risp._coloreAlto = Me._coloreAlto
        ReDim risp._coloreModi(9)
        risp._coloreModi(0) = Me._coloreModi(0)
        risp._coloreModi(1) = Me._coloreModi(1)
        risp._coloreModi(2) = Me._coloreModi(2)
        risp._coloreModi(3) = Me._coloreModi(3)
        risp._coloreModi(4) = Me._coloreModi(4)
        For i As Integer = 5 To UBound(Me._coloreModi)
            risp._coloreModi(i) = Me._coloreModi(i)
        Next
        risp._colorePuntiInclusiRegressione = Me._colorePuntiInclusiRegressione
        risp._colorePuntiEsclusiRegressione = Me._colorePuntiEsclusiRegressione
        risp._ColoreRegressione = Me._ColoreRegressione
        risp._TipoColorazione = Me._TipoColorazione
        Return risp
    End Function
    ''' <summary>
    ''' Makes value the shared instance that getIstanza returns; passing Nothing makes the next
    ''' getIstanza build a fresh one from the file.
    ''' </summary>
    Public Shared Sub setIstanza(value As ClassColori)
        ClassColori.istanza = New ClassColori
        ClassColori.istanza = value
    End Sub
    ''' <summary>
    ''' Creates the shared instance on first use, loading it from the file, and returns that same
    ''' object on every later call.
    ''' </summary>
    Public Shared Function getIstanza() As ClassColori
        If ClassColori.istanza Is Nothing Then
            ClassColori.istanza = New ClassColori
        End If
        Return ClassColori.istanza
    End Function

    ''' <summary>
    ''' These attributes group the properties under one category with Italian display names for a
    ''' property grid.
    ''' </summary>
    <System.ComponentModel.Category("Colori spettri"), System.ComponentModel.Browsable(True), System.ComponentModel.ReadOnly(False), System.ComponentModel.Bindable(False), System.ComponentModel.DefaultValue(""), System.ComponentModel.DesignOnly(False), System.ComponentModel.Description(""), System.ComponentModel.DisplayName("Colore spettro livello basso")>
    Public Property ColoreBasso() As Color
        Get
            Return _coloreBasso
        End Get
        Set(ByVal Value As Color)
            _coloreBasso = Value
            ' Each setter stores the value first and then raises the event, so a handler reading
            ' the property already sees the new colour.
            RaiseEvent color_changed(Me, New EventColorChanged(IsBasso:=True, IsAlto:=False, Modo:=-1, newColor:=Value, colorSetEnum:=Me._TipoColorazione))
        End Set
    End Property
    <System.ComponentModel.Category("Colori spettri"), System.ComponentModel.Browsable(True), System.ComponentModel.ReadOnly(False), System.ComponentModel.Bindable(False), System.ComponentModel.DefaultValue(""), System.ComponentModel.DesignOnly(False), System.ComponentModel.Description(""), System.ComponentModel.DisplayName("Colore spettro livello alto")>
    Public Property ColoreAlto() As Color
        Get
            Return _coloreAlto
        End Get
        Set(ByVal Value As Color)
            _coloreAlto = Value
            RaiseEvent color_changed(Me, New EventColorChanged(IsBasso:=False, IsAlto:=True, Modo:=-1, newColor:=Value, colorSetEnum:=Me._TipoColorazione))
        End Set
    End Property
    <System.ComponentModel.Category("Colori spettri"), System.ComponentModel.Browsable(True), System.ComponentModel.ReadOnly(False), System.ComponentModel.Bindable(False), System.ComponentModel.DefaultValue(""), System.ComponentModel.DesignOnly(False), System.ComponentModel.Description(""), System.ComponentModel.DisplayName("Colore del modo 0")>
    Public Property ColoreModo_0() As Color
        Get
            Return _coloreModi(0)
        End Get
        Set(ByVal Value As Color)
            _coloreModi(0) = Value
            ' Mode setters pass the index in Modo with both level flags False.
            RaiseEvent color_changed(Me, New EventColorChanged(False, False, 0, Value, Me._TipoColorazione))
        End Set
    End Property
    <System.ComponentModel.Category("Colori spettri"), System.ComponentModel.Browsable(True), System.ComponentModel.ReadOnly(False), System.ComponentModel.Bindable(False), System.ComponentModel.DefaultValue(""), System.ComponentModel.DesignOnly(False), System.ComponentModel.Description(""), System.ComponentModel.DisplayName("Colore del modo 1")>
    Public Property ColoreModo_1() As Color
        Get
            Return _coloreModi(1)
        End Get
        Set(ByVal Value As Color)
            _coloreModi(1) = Value
            RaiseEvent color_changed(Me, New EventColorChanged(False, False, 1, Value, Me._TipoColorazione))
        End Set
    End Property
    <System.ComponentModel.Category("Colori spettri"), System.ComponentModel.Browsable(True), System.ComponentModel.ReadOnly(False), System.ComponentModel.Bindable(False), System.ComponentModel.DefaultValue(""), System.ComponentModel.DesignOnly(False), System.ComponentModel.Description(""), System.ComponentModel.DisplayName("Colore del modo 2")>
    Public Property ColoreModo_2() As Color
        Get
            Return _coloreModi(2)
        End Get
        Set(ByVal Value As Color)
            _coloreModi(2) = Value
            RaiseEvent color_changed(Me, New EventColorChanged(False, False, 2, Value, Me._TipoColorazione))
        End Set
    End Property
    <System.ComponentModel.Category("Colori spettri"), System.ComponentModel.Browsable(True), System.ComponentModel.ReadOnly(False), System.ComponentModel.Bindable(False), System.ComponentModel.DefaultValue(""), System.ComponentModel.DesignOnly(False), System.ComponentModel.Description(""), System.ComponentModel.DisplayName("Colore del modo 3")>
    Public Property ColoreModo_3() As Color
        Get
            Return _coloreModi(3)
        End Get
        Set(ByVal Value As Color)
            _coloreModi(3) = Value
            RaiseEvent color_changed(Me, New EventColorChanged(False, False, 3, Value, Me._TipoColorazione))
        End Set
    End Property
    <System.ComponentModel.Category("Colori spettri"), System.ComponentModel.Browsable(True), System.ComponentModel.ReadOnly(False), System.ComponentModel.Bindable(False), System.ComponentModel.DefaultValue(""), System.ComponentModel.DesignOnly(False), System.ComponentModel.Description(""), System.ComponentModel.DisplayName("Colore del modo 4")>
    Public Property ColoreModo_4() As Color
        Get
            Return _coloreModi(4)
        End Get
        Set(ByVal Value As Color)
            _coloreModi(4) = Value
            RaiseEvent color_changed(Me, New EventColorChanged(False, False, 4, Value, Me._TipoColorazione))
        End Set
    End Property
    <System.ComponentModel.Category("Colori spettri"), System.ComponentModel.Browsable(True), System.ComponentModel.ReadOnly(False), System.ComponentModel.Bindable(False), System.ComponentModel.DefaultValue(""), System.ComponentModel.DesignOnly(False), System.ComponentModel.Description(""), System.ComponentModel.DisplayName("Colore altri modi")>
    Public Property ColoreAltriModi() As Color
        Get
            Return _coloreModi(5)
        End Get
        Set(ByVal Value As Color)
            ' Only index 5 changes here, although ColoreModo maps every out-of-range index to 5.
            _coloreModi(5) = Value
            RaiseEvent color_changed(Me, New EventColorChanged(False, False, 5, Value, Me._TipoColorazione))
        End Set
    End Property
    <System.ComponentModel.Category("Colori spettri"), System.ComponentModel.Browsable(True), System.ComponentModel.ReadOnly(False), System.ComponentModel.Bindable(False), System.ComponentModel.DefaultValue(""), System.ComponentModel.DesignOnly(False), System.ComponentModel.Description(""), System.ComponentModel.DisplayName("Colore dispersione apparente")>
    Public Property ColoreDispersioneApparente() As Color
        Get
            Return _colorePuntiInclusiRegressione
        End Get
        Set(ByVal Value As Color)
            _colorePuntiInclusiRegressione = Value
            ' The three regression colours all raise the event with Modo -1 and both flags False,
            ' so a handler can tell them apart only by comparing newColor.
            RaiseEvent color_changed(Me, New EventColorChanged(False, False, -1, Value, Me._TipoColorazione))
        End Set
    End Property
    <System.ComponentModel.Category("Colori spettri"), System.ComponentModel.Browsable(True), System.ComponentModel.ReadOnly(False), System.ComponentModel.Bindable(False), System.ComponentModel.DefaultValue(""), System.ComponentModel.DesignOnly(False), System.ComponentModel.Description(""), System.ComponentModel.DisplayName("Colore punti esclusi dalla regressione")>
    Public Property ColorePuntiEsclusiRegressione() As Color
        Get
            Return _colorePuntiEsclusiRegressione
        End Get
        Set(ByVal Value As Color)
            _colorePuntiEsclusiRegressione = Value
            RaiseEvent color_changed(Me, New EventColorChanged(False, False, -1, Value, Me._TipoColorazione))
        End Set
    End Property
    <System.ComponentModel.Category("Colori spettri"), System.ComponentModel.Browsable(True), System.ComponentModel.ReadOnly(False), System.ComponentModel.Bindable(False), System.ComponentModel.DefaultValue(""), System.ComponentModel.DesignOnly(False), System.ComponentModel.Description(""), System.ComponentModel.DisplayName("Colore regressione")>
    Public Property ColoreRegressione() As Color
        Get
            Return _ColoreRegressione
        End Get
        Set(ByVal Value As Color)
            _ColoreRegressione = Value
            RaiseEvent color_changed(Me, New EventColorChanged(False, False, -1, Value, Me._TipoColorazione))
        End Set
    End Property
    <System.ComponentModel.Category("Colori spettri"), System.ComponentModel.Browsable(True), System.ComponentModel.ReadOnly(False), System.ComponentModel.Bindable(False), System.ComponentModel.DefaultValue(""), System.ComponentModel.DesignOnly(False), System.ComponentModel.Description(""), System.ComponentModel.DisplayName("Tipo mappa")>
    Public Property StileGrafico() As EColorSet
        Get
            Return _TipoColorazione
        End Get
        Set(ByVal Value As EColorSet)
            _TipoColorazione = Value
            ' newColor is Nothing, which becomes Color.Empty, and ColorSet carries the style just
            ' set.
            RaiseEvent color_changed(Me, New EventColorChanged(False, False, -1, Nothing, Me._TipoColorazione))
        End Set
    End Property

    ''' <summary>
    ''' Default indexer. Indices outside 0 to 9 fall back to index 5: ColoreModo(12) and
    ''' ColoreModo(-1) both return the colour at index 5, while ColoreModo(7) returns index 7.
    ''' </summary>
    Default Public ReadOnly Property ColoreModo(ByVal NumeroModo As Integer) As Color
        Get
            If NumeroModo > UBound(_coloreModi) Or NumeroModo < 0 Then NumeroModo = 5
            Return _coloreModi(NumeroModo)
        End Get
    End Property
End Class
