' Nested data-only classes describing a saved project file, with no behaviour of their own. The
' root object carries a format tag, a format version, an application version and a save time, and
' links to display, colour and project sections. The project section gathers one object per area,
' such as general site data, spectrum, inversion and input. The structure is made of public
' read-write properties for System.Text.Json serialization.
Imports System.Collections.Generic
Imports System.Text.Json.Serialization

Public Class MswxFileDto
''' <summary>
''' Format and FormatVersion start with defaults, so a new object already has a format tag and
''' version 1. On reading, System.Text.Json replaces them only when the stored data contains those
''' fields.
''' </summary>
Public Property Format As String = ah.ej(20218)
Public Property FormatVersion As Integer = 1
Public Property AppVersion As String
''' <summary>
''' The save time is kept as text, so its layout depends entirely on the code that fills it.
''' </summary>
Public Property SavedUtc As String

Public Property Display As MswxDisplayDto
Public Property Colors As MswxColorsDto
Public Property Project As MswxProjectDto
End Class

Public Class MswxDisplayDto
Public Property StepX As Double
Public Property StepY As Double
Public Property LineThickness As Integer = 1
End Class

Public Class MswxColorsDto
Public Property Palette As String
Public Property Low As Integer
Public Property High As Integer
''' <summary>
''' Modes is an array of integers, while each regression field holds a single integer.
''' </summary>
Public Property Modes As Integer()
Public Property RegressionIncluded As Integer
Public Property RegressionExcluded As Integer
Public Property RegressionLine As Integer
End Class

Public Class MswxProjectDto
Public Property FileName As String
Public Property InvestigationDepthFactor As Double
Public Property General As MswxGeneralDto
Public Property Studio As MswxStudioDto
Public Property Drawing As MswxDrawingDto
Public Property Report As MswxReportDto
Public Property SyntheticModel As MswxSyntheticModelDto
Public Property Spectrum As MswxSpectrumDto
Public Property Inversion As MswxInversionDto
Public Property SoilCategory As MswxSoilCategoryDto
Public Property TransferFunction As MswxTransferFunctionDto
Public Property Input As MswxInputDto
End Class

Public Class MswxGeneralDto
Public Property Client As String
Public Property Site As String
Public Property Locality As String
Public Property [Operator] As String
Public Property Responsible As String
Public Property Zone As String
''' <summary>
''' Latitude and Longitude are nullable, so missing coordinates stay distinct from a real 0,0
''' position. Altitude is a plain Double and falls back to 0.
''' </summary>
Public Property Latitude As Double?
Public Property Longitude As Double?
Public Property Altitude As Double
Public Property TestDate As String
Public Property ImageCaption As String
Public Property AttachPhotos As Boolean
Public Property TestDescription As String
Public Property Image As String
Public Property LocationMapImage As String
''' <summary>
''' The list is not created here, so it stays Nothing until it is assigned or deserialized.
''' </summary>
Public Property DrawingObjects As List(Of MswxDrawingObjectDto)
End Class
