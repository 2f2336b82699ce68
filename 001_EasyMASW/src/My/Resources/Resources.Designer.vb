Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(StringTable.Lookup(20310), GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _33995031_ml() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(20105), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _3DExtrusionDepth36Classic() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(20101), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _3DLightingDimClassic() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(20130), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _3DLightingNormalClassic() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(19780), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property _New() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(19825), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(17473), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AddAccount() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(17082), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AddUserToPermissionGroup() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(16666), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property aggiornamentoDisponibile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(23742), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property aggiornamentoNegato() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(22916), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AnimationMoveEarlier() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(22952), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AnimationMoveLater() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(22417), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AppointmentColorDialog() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(22086), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property balls() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(22127), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Breakpoint() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(21515), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Breakpoint1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(26088), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ButtonTaskOfficeDiagnostic() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(26101), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ButtonTaskOfficeDiagnostic1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(26024), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CalculationOptionsMenu() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(25682), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property carattere() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(25720), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Categoria_di_suolo_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(25615), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property cerchio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(25618), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property check_ok() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(25659), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLViewDialogHelpID() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32509), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Colori() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32384), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property colors1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32409), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ColumnActionsRemove() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32401), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ConnectedToolSyncMenu() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32421), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ContactCardCopy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32079), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ContactCardPaste() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32095), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ContactCardShareNow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32108), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ContactCardShareNow1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32112), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ContainerLock() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32027), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Copy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32021), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Copy1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32040), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Copy2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32034), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CopyToFolder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32036), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DataTypeText() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32207), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DownArrow2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32218), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DownArrow21() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32227), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DropCapOptionsDialog() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32255), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property exclamation34() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32130), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ExportTextFile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32156), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Faq() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(32178), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property FileNew() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(31814), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property FontColorMoreColorsDialog() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(31850), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property gdbico__4_() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(30310), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property GridShowHide() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(30221), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property GroupContentTypeWorkflowsEdit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(30246), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property GroupDocumentLibraryNew() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(30427), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property GroupFormatText() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(30435), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property GroupSync() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(30365), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property IconPencilTool() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(30397), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property IconPencilTool1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(30091), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Immagine() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(30110), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property info_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(28679), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Inversione() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(28703), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property JotOOCRedoAutoNumbering() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(28710), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property JotOOCUndoAutoBullets() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(28865), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property LanguageCommands16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(3918), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property LanguageCommands32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(3923), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property LeftArrow2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(3965), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Legend() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(3853), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Legend1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(3846), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property linea() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(3903), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property logo_dormeto_white() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(4039), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property logo_dormeto_white_155() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(2830), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Masw() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(2852), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property Masw_principale() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(3022), resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property MeetingsToolAppointmentTimeZones() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(3055), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property NewXmlPage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(3002), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property NextArrow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(2627), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property NextArrow1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(2325), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ObjectRotateFree() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(2366), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property open_folder_main() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(2498), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property OpenAppointment() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(2542), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property OpenMainFolder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(2558), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property OpenSpecificFile() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(2447), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property OpenTargetURL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(2462), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property OpenTargetURL1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(2472), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property OutOfDateInvitation() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(1387), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PackAndGoPictures() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(1407), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PanAndZoomWindow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(1293), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PanAndZoomWindow1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(1308), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Paste() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(1314), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Pinned() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(1332), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PreviousArrow() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(1485), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PreviousArrow1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(1418), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PrintAttach() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(1425), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PrintPreviewFullScreen() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(346), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Redo1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(355), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RefreshMeetingDetailsRunning() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(256), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property reload30() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(291), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property rettangolo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(314), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Save() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(311), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SaveBusinessDataCatalogModel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(458), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SaveBusinessDataCatalogModel1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(469), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SaveObjectAs() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(503), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SendNotesAsAttachment() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(386), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Spettro32x32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(404), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property splash() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(423), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property splash_programmi() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(149), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property StopLtrDown() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(164), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property strada_campagna2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(182), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SuggestPivot() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(8079), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Table() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(8090), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property TableStyleRowHeaders() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(8124), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Tracce() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(7751), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Transparency1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(7726), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Undo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(4719), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property unnamed() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(4706), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property unnamed1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(4721), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property unnamed2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(4611), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property unnamed3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(4634), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Unpinned() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(4655), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property UpArrow2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(4737), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property UpArrow21() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(4793), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Updates() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(4791), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property upgrade_circle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(4432), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property upload() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(4449), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Warning() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(8723), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property XDMoreDetailsInfo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(8748), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ZoomDyn_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(8673), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ZoomFinestra() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(16219), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ZoomFinestra1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(14950), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ZoomIn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(14860), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ZoomIn1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(14660), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ZoomOut() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(14694), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ZoomOut1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(14603), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ZoomPrev() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(14594), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ZoomPrev_16() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(14634), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ZoomPrev_32() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(14652), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ZoomSelectedTasks() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(14790), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ZoomSelectedTasks1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject(StringTable.Lookup(14826), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to FontArialFamily.
        '''</summary>
        Friend ReadOnly Property FontArialFamily() As String
            Get
                Return ResourceManager.GetString("FontArialFamily", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to NameMaster.
        '''</summary>
        Friend ReadOnly Property NameMaster() As String
            Get
                Return ResourceManager.GetString("NameMaster", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to NameProdotto.
        '''</summary>
        Friend ReadOnly Property NameProdotto() As String
            Get
                Return ResourceManager.GetString("NameProdotto", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to PathProdotto.
        '''</summary>
        Friend ReadOnly Property PathProdotto() As String
            Get
                Return ResourceManager.GetString("PathProdotto", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Versione.
        '''</summary>
        Friend ReadOnly Property Versione() As String
            Get
                Return ResourceManager.GetString("Versione", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
