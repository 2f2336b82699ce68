' Declares, as one part of the partial class MDI, the ribbon form's controls and the state fields
' its other parts share. The Friend WithEvents fields can be wired to handlers through Handles
' clauses. The Public fields hold the drawing and browser controls, print settings and load flags,
' so any code in the assembly can reach them through the form. Private fields hold per-form values
' that start at their defaults.
Imports System.Drawing.Printing
Imports System.Threading
Imports Dormeto.Report
Imports Dormeto.xDirectCad
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MDI
    Inherits C1.Win.Ribbon.C1RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in any part of this class handle these buttons' events with Handles
    ''' clauses, and Friend exposes them to the whole assembly.
    ''' </summary>
    Friend WithEvents ButtonRotXpiu As C1.Win.Ribbon.RibbonButton
    Friend WithEvents ButtonRotXmeno As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonMenu1 As C1.Win.Ribbon.RibbonMenu
    ''' <summary>
    ''' Each toggle button keeps its own pressed state, so nothing here stops several of these from
    ''' being pressed at once.
    ''' </summary>
    Friend WithEvents ButtonArcobaleno As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents ButtonArcobalenoInv As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents ButtonNeroBianco As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents ButtonBiancoNero As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents ButtonVerdeBlu As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents ButtonRossoBianco As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents ButtonBlueRosa As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents ButtonBlueBiancoRosso As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents ButtonNeroRossoGiallo As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents ButtonVerdeViolaGiallo As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents ButtonRuota3D As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonSeparator7 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents ToggleButtonPan3D As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents ButtonZoom3D1 As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents ButtonAdatta As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator5 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents ButtonGrid As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonSeparator6 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents ButtonEspandi As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonSeparator26 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonSeparator29 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonSeparator30 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonSeparator11 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents ControlSpettri1 As ControlSpettri
    Friend WithEvents RibbonBottomToolBar1 As C1.Win.Ribbon.RibbonBottomToolBar
    Friend WithEvents RibbonTopToolBar1 As C1.Win.Ribbon.RibbonTopToolBar
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handlers can touch these controls
    ''' directly.
    ''' </summary>
    Friend WithEvents TimerDemo As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon2 As NotifyIcon
    Friend WithEvents RibbonButtonLingua As C1.Win.Ribbon.RibbonButton
    Friend WithEvents PaneInformazioniVersione As C1.Win.Ribbon.RibbonButton
    Friend WithEvents PaneInformazioniVersioneWarning As C1.Win.Ribbon.RibbonButton
    Friend WithEvents GsControlWebBrowser1 As Dormeto.WebBrowser.GSControlWebBrowser

    ''' <summary>
    ''' Holds Nothing until a value is assigned.
    ''' </summary>
    Public printSettings As GCadPrint.GCadPrintSettings
    ''' <summary>
    ''' Starts at 0 until first set.
    ''' </summary>
    Private _oldw As Integer
    ''' <summary>
    ''' Declared without WithEvents, so Handles clauses cannot bind to this field's events, unlike
    ''' GsControlWebBrowser1.
    ''' </summary>
    Public ControlWebBrowser As Dormeto.WebBrowser.GSControlWebBrowser
    Public ControlDrawTracce As ControlDrawTracce
    Public ControlDrawSpettri As ControlDrawSpettri
    Public ControlDrawInversione As ControlDrawInversione
    Public ControlCategoriaTerrenoEdit As ControlCategoriaTerrenoEdit
    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Private FreezeEvents As Boolean
    ''' <summary>
    ''' Public and False until set, so outside code can read it.
    ''' </summary>
    Public LoadComplete As Boolean

    Public AutoDescription As Boolean

    ''' <summary>
    ''' Typed by the interface, so any ICheckVersion implementation can be assigned. It is Nothing
    ''' until then.
    ''' </summary>
    Private checkUpd As ICheckVersion

    ''' <summary>
    ''' Shows the update warning when the pointer enters its pane.
    ''' </summary>
    Private ToolTipStatus As New ToolTip

End Class
