' Gathers every part of a project behind read/write properties over private fields. All of these
' fields are created at construction except the transfer-function one, which stays Nothing until
' FunzioneTrasferimento is set. The constructor prefills the studio details from My.Settings and
' ignores any error while doing so. Equals serializes both instances with BinaryFormatter and
' compares the bytes, so every object reachable from a project must be serializable. XmlExport
' writes general data, the soil category, a water-table flag and each inversion layer to an XML
' file.
Imports System.Xml

<Serializable()>
Public Class ClassProgetto : Implements ICloneable
    ''' <summary>
    ''' Starts empty; ZippedName builds its value from this path.
    ''' </summary>
    Public FileName As String
    Public SpessoreLinee As Integer = 1
    Private _DatiStudioTecnico As New ClassDatiStudioTecnico
    Private _DatiGenerali As New ClassDatiGenerali
    Private _InputDati As New ClassInputDati
    Private _InfoDisegno As New ClassInfoDisegno
    Private _ClassSpettri As New ClassSpettri
    Private _ClassInversione As New ClassInversion
    Private _CategoriaSuolo As New ClassCategoriaSuolo
    Private _OpzioniReport As New ClassOpzioniReport
    Private _ModelloSintetico As New ClassModelloSintetico
    Public ProfonfitaIndagineFattore As Single
    ''' <summary>
    ''' Not initialised here, unlike the other parts, so FunzioneTrasferimento returns Nothing on a
    ''' new project.
    ''' </summary>
    Private _infoTrasferimento As ClassTrasferimento
    Sub New()
        FileName = ""
        Try
            ' Settings indices 0 to 11 map to the studio fields in this fixed order. If an index
            ' is missing, the exception is swallowed below and the fields already assigned keep
            ' their values.
            If My.Settings.DatiStudioTecnico IsNot Nothing Then
                With _DatiStudioTecnico
                    .DatiIntestazione = My.Settings.DatiStudioTecnico(0)
                    .Via = My.Settings.DatiStudioTecnico(1)
                    .Comune = My.Settings.DatiStudioTecnico(2)
                    .Provincia = My.Settings.DatiStudioTecnico(3)
                    .CAP = My.Settings.DatiStudioTecnico(4)
                    .TelefonoFisso = My.Settings.DatiStudioTecnico(5)
                    .TelefonoCellulatre = My.Settings.DatiStudioTecnico(6)
                    .Fax = My.Settings.DatiStudioTecnico(7)
                    .email = My.Settings.DatiStudioTecnico(8)
                    .CodiceFiscale = My.Settings.DatiStudioTecnico(9)
                    .PartitaIva = My.Settings.DatiStudioTecnico(10)
                    Dim base64LogoString As String = My.Settings.DatiStudioTecnico(11)
                    ' Index 11 holds the logo as Base64 text. Nothing or an empty string leaves
                    ' Logo as Nothing.
                    If base64LogoString IsNot Nothing AndAlso base64LogoString.Length > 0 Then
                        .Logo = Convert.FromBase64String(base64LogoString)
                    Else
                        .Logo = Nothing
                    End If
                End With
            End If

        Catch ex As Exception
        End Try
    End Sub
    Public Function Clone() As Object Implements System.ICloneable.Clone
        ' With On Error Resume Next, an exception in DeepClone skips the Return, so Clone returns
        ' Nothing instead of throwing.
        On Error Resume Next : Return DeepClone(Of ClassProgetto)(Me)
    End Function
    Private Function myClone(pr As Object) As Object
        Using ms = New IO.MemoryStream()
            ' The Clone streaming context tells serialization callbacks that the graph is being
            ' copied, not persisted.
            Dim formatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, New System.Runtime.Serialization.StreamingContext(System.Runtime.Serialization.StreamingContextStates.Clone))
            'serializzo ossia scrivo l'oggetto
            formatter.Serialize(ms, pr)
            ' The stream must be rewound after writing, otherwise Deserialize would start reading
            ' at the end.
            ms.Seek(0, System.IO.SeekOrigin.Begin)
            'deserializo ossia riapro l'oggetto  
            Return formatter.Deserialize(ms)
        End Using
    End Function
    Public Overrides Function Equals(obj As Object) As Boolean
        ' Requires the exact same runtime type, so an instance of a derived class never equals a
        ' ClassProgetto.
        If IsNothing(obj) OrElse Not Me.GetType().Equals(obj.GetType()) Then Return False
        Dim p1 As ClassProgetto = CType(obj, ClassProgetto)
        Dim Binary1 As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
        Dim ms1 As New System.IO.MemoryStream
        Dim ms2 As New System.IO.MemoryStream
        ' Equality means byte-identical serialized graphs. Every serialized field counts, FileName
        ' included, and a non-serializable member makes Serialize throw.
        Binary1.Serialize(ms1, Me)
        Binary1.Serialize(ms2, p1)
        Dim b1() As Byte = ms1.ToArray()
        Dim b2() As Byte = ms2.ToArray()
        Dim areEqual As Boolean = True
        ' Different lengths return False at once; otherwise the loop stops at the first differing
        ' byte.
        If UBound(b1) <> UBound(b2) Then Return False
        For i = 0 To UBound(b1)
            If b1(i) <> b2(i) Then
                areEqual = False : Exit For
            End If
        Next
        Return areEqual
    End Function
    Public Property CategoriaSuolo As ClassCategoriaSuolo
        Get
            Return _CategoriaSuolo
        End Get
        Set(ByVal value As ClassCategoriaSuolo)
            _CategoriaSuolo = value
        End Set
    End Property
    Public Property Inversione As ClassInversion
        Get
            Return _ClassInversione
        End Get
        Set(ByVal value As ClassInversion)
            _ClassInversione = value
        End Set
    End Property
    Public Property Spettri As ClassSpettri
        Get
            Return _ClassSpettri
        End Get
        Set(ByVal value As ClassSpettri)
            _ClassSpettri = value
        End Set
    End Property
    Public Property InfoDisegno As ClassInfoDisegno
        Get
            Return _InfoDisegno
        End Get
        Set(ByVal value As ClassInfoDisegno)
            _InfoDisegno = value
        End Set
    End Property
    Public Property DatiStudioTecnico As ClassDatiStudioTecnico
        Get
            Return _DatiStudioTecnico
        End Get
        Set(ByVal value As ClassDatiStudioTecnico)
            _DatiStudioTecnico = value
        End Set
    End Property
    Public Property DatiGenerali As ClassDatiGenerali
        Get
            Return _DatiGenerali
        End Get
        Set(ByVal value As ClassDatiGenerali)
            Try
                _DatiGenerali = value
            Catch ex As Exception

            End Try
        End Set
    End Property
    Public Property InputDati As ClassInputDati
        Get
            Return _InputDati
        End Get
        Set(ByVal value As ClassInputDati)
            _InputDati = value
        End Set
    End Property

    Public ReadOnly Property ZippedName As String
        Get
            Dim fileNamed As String
            fileNamed = IO.Path.GetFileName(FileName)
            ' Joins the first character of FileName, the character ChrW(5103) and the bare file
            ' name. For example, "C:\dati\prova.x" gives "C" + ChrW(5103) + "prova.x". An empty
            ' FileName yields only the middle character.
            Return Mid(FileName, 1, 1) & ChrW(5103) & fileNamed
        End Get
    End Property
    Public Property OpzioniReport As ClassOpzioniReport
        Get
            Return _OpzioniReport
        End Get
        Set(value As ClassOpzioniReport)
            _OpzioniReport = value
        End Set
    End Property


    Public Property ModelloSintetico As ClassModelloSintetico
        Get
            Return _ModelloSintetico
        End Get
        Set(value As ClassModelloSintetico)
            _ModelloSintetico = value
        End Set
    End Property
    Public Property FunzioneTrasferimento As ClassTrasferimento
        Get
            Return _infoTrasferimento
        End Get
        Set(value As ClassTrasferimento)
            _infoTrasferimento = value
        End Set
    End Property


    Public Function XmlExport(fName As String) As Boolean
        Dim xdoc As New XmlDocument
        ' Starts from an empty newDataSet root; the children are attached later in a fixed order.
        xdoc.LoadXml("<?xml version=""1.0"" encoding=""utf-8""?>" & vbCrLf & "<newDataSet>" & vbCrLf & "</newDataSet>" & vbCrLf)

        Dim doc As XmlElement = xdoc.DocumentElement
        ' The tag strings, not the variable names, decide the output. parm_ID_PROVA writes
        ' "Comune" and parm_LIMITI_SX_FALDA writes "Profondita_for_falda".
        Dim parm_ID_PROVA As XmlElement = xdoc.CreateElement("Comune")
        Dim parm_DATA As XmlElement = xdoc.CreateElement("Data")
        Dim parm_LL As XmlElement = xdoc.CreateElement("Latitudine")
        Dim parm_LO As XmlElement = xdoc.CreateElement("Longitudine")
        Dim parm_QUOTA As XmlElement = xdoc.CreateElement("Quota")
        Dim parm_TIPO_PROVA As XmlElement = xdoc.CreateElement("Descrizione_prova")
        Dim parm_N_FALDE As XmlElement = xdoc.CreateElement("Falda")
        Dim parm_LIMITI_SX_FALDA As XmlElement = xdoc.CreateElement("Profondita_for_falda")
        Dim parm_ZONA As XmlElement = xdoc.CreateElement("Zona")
        Dim parm_denominazione As XmlElement = xdoc.CreateElement("NomeProva")
        Dim parm_CATEGORIA_DI_SUOLO As XmlElement = xdoc.CreateElement("CategoriaSuolo")


        parm_ZONA.InnerText = _DatiGenerali.Zona
        ' The date is written in ISO form, for example 2020-03-15.
        parm_DATA.InnerText = _DatiGenerali.DataProva.ToString("yyyy-MM-dd")
        parm_LL.InnerText = _DatiGenerali.latitudine
        parm_LO.InnerText = _DatiGenerali.longitudine
        ' Quota is always written as "0"; the numeric literal is converted to text.
        parm_QUOTA.InnerText = 0
        parm_denominazione.InnerText = _DatiGenerali.DescrizioneProva

        'gestione falda
        Dim falda As Boolean = False
        ' The flag turns on if any inversion layer has Falda set; the scan stops at the first one.
        For Each st As ClassInversion.ClassStratoInversione In Inversione.Strati
            If st.Falda Then falda = True : Exit For
        Next
        ' CInt(True) is -1 in Visual Basic, so this element holds "-1" or "0", not "1".
        parm_N_FALDE.InnerText = CInt(falda)
        parm_ID_PROVA.InnerText = 0   'numero progetto
        ' Despite its tag name, this element carries site, client, operator and manager joined by
        ' "|".
        parm_LIMITI_SX_FALDA.InnerText = _DatiGenerali.Cantiere + "|" + _DatiGenerali.Committente + "|" + _DatiGenerali.Operatore + "|" + _DatiGenerali.Responsabile
        ' The test type is written as the fixed value 5.
        parm_TIPO_PROVA.InnerText = 5  'eventualmente da definire in maschera dati generali
        Try
            ' The category is read from this instance. Any exception
            ' while reading it writes a single space.
            parm_CATEGORIA_DI_SUOLO.InnerText = Me.CategoriaSuolo.CategoriaSuolo
        Catch
            parm_CATEGORIA_DI_SUOLO.InnerText = " "
        End Try


        ' The order of these appends, not the order of creation, sets the element order in the
        ' saved file.
        doc.AppendChild(parm_ZONA)
        doc.AppendChild(parm_DATA)
        doc.AppendChild(parm_LL)
        doc.AppendChild(parm_LO)
        doc.AppendChild(parm_QUOTA)
        doc.AppendChild(parm_denominazione)
        doc.AppendChild(parm_TIPO_PROVA)
        doc.AppendChild(parm_ID_PROVA)
        doc.AppendChild(parm_N_FALDE)
        doc.AppendChild(parm_CATEGORIA_DI_SUOLO)
        doc.AppendChild(parm_LIMITI_SX_FALDA)

        'gestione strati
        Dim xstati As XmlElement
        xstati = xdoc.CreateElement("strati")
        For i = 0 To Inversione.Strati.Count - 1
            ' Each layer writes its own elements into the strati node. The cast assumes every item
            ' is a ClassStratoInversione.
            CType(Inversione.Strati.Item(i), ClassInversion.ClassStratoInversione).XMLExport(xdoc, xstati)
        Next

        doc.AppendChild(xstati)

        ' Save writes to fName; any I/O exception propagates, so a returned True means the file
        ' was written.
        xdoc.Save(fName)

        Return True
    End Function
End Class
