Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "17.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("norteRen.Resources", GetType(Resources).Assembly)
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
        Friend ReadOnly Property A15_EctMotor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_EctMotor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_ExAdj() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_ExAdj", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Fun_AFR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Fun_AFR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Fun_Bak() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Fun_Bak", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Fun_BakSW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Fun_BakSW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Fun_EctIgn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Fun_EctIgn", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Fun_EctInj() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Fun_EctInj", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Fun_Idle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Fun_Idle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Fun_IgnAngle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Fun_IgnAngle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Fun_IgnTime() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Fun_IgnTime", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Fun_Info() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Fun_Info", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Fun_InjAngle() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Fun_InjAngle", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Fun_InjVE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Fun_InjVE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Fun_Map() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Fun_Map", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Fun_Option() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Fun_Option", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Fun_Parameter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Fun_Parameter", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_IatInj() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_IatInj", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_MapMotor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_MapMotor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Menu_COM_NO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Menu_COM_NO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Menu_COM_OFF() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Menu_COM_OFF", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Menu_COM_ON() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Menu_COM_ON", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Menu_Downdoad() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Menu_Downdoad", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Menu_DownLoadAll() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Menu_DownLoadAll", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Menu_Help() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Menu_Help", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Menu_More() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Menu_More", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Menu_Open() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Menu_Open", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Menu_Reset() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Menu_Reset", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Menu_Save() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Menu_Save", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Menu_SaveAs() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Menu_SaveAs", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Menu_Upload() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Menu_Upload", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Menu_UploadAll() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Menu_UploadAll", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Number_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Number_1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Number_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Number_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Number_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Number_3", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Number_4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Number_4", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Number_Bak() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Number_Bak", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Number_BakSW() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Number_BakSW", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_StrtAdd() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_StrtAdd", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Test_Back() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Test_Back", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Test_Close() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Test_Close", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Test_Start() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Test_Start", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Test_Stop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Test_Stop", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Tsp_AFR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Tsp_AFR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Tsp_BT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Tsp_BT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Tsp_ECT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Tsp_ECT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Tsp_IAT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Tsp_IAT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Tsp_IGN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Tsp_IGN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Tsp_INJ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Tsp_INJ", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Tsp_MAP() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Tsp_MAP", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Tsp_RPM() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Tsp_RPM", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_Tsp_TPS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_Tsp_TPS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_TspBack_BT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_TspBack_BT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_TspBack_ECT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_TspBack_ECT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_TspBack_INJ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_TspBack_INJ", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_txtCharge() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_txtCharge", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_txtRpm() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_txtRpm", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15_txtTps() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15_txtTps", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property A15Pointer() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("A15Pointer", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Add() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Add", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFR_AUTO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFR_AUTO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFR_Execute() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFR_Execute", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFR_NO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFR_NO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFR_Number() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFR_Number", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFR_Pause() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFR_Pause", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFR_Record() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFR_Record", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFR_RUN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFR_RUN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AFR_YES() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AFR_YES", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Background_AFR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Background_AFR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BackImage() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BackImage", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property bgEvvirio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bgEvvirio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_TORVIVIK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_TORVIVIK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_SOLRAVEL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_SOLRAVEL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_ATE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_ATE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_LANVAREX() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_LANVAREX", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_TALDAREN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_TALDAREN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_RalroTro() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_RalroTro", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_ZENVITO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_ZENVITO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_General() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_General", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_General_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_General_2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_GHOST() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_GHOST", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_GSM() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_GSM", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_DORREDOR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_DORREDOR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_RALNEVAN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_RALNEVAN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_DALTETRO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_DALTETRO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_GarlaTec() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_GarlaTec", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_Bralevel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_Bralevel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_GARREREL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_GARREREL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_LEO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_LEO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_SyroRel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_SyroRel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_CALRIREN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_CALRIREN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_Naito() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_Naito", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_SOLNENO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_SOLNENO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_VELVELIO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_VELVELIO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_GALVOFEN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_GALVOFEN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_Dalrivio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_Dalrivio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_JalveRio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_JalveRio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_EVVIRIO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_EVVIRIO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_CALNONIX() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_CALNONIX", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_RPS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_RPS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_SKS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_SKS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_DORMEVIO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_DORMEVIO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_ZENVEREL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_ZENVEREL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_TDR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_TDR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_IXVIREX() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_IXVIREX", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property btnBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btnBack", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property btnBackNo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btnBackNo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property btnOk() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btnOk", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLOSE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLOSE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CLR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CLR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property CodeOK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CodeOK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property COM_NO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("COM_NO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property COM_NOEvvirio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("COM_NOEvvirio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property COM_OFF() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("COM_OFF", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property COM_OFFEvvirio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("COM_OFFEvvirio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property COM_ON() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("COM_ON", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property COM_ONEvvirio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("COM_ONEvvirio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property comBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("comBack", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property FunNoLeftEvvirio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FunNoLeftEvvirio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property FunNoMidEvvirio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FunNoMidEvvirio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property FunNoRightEvvirio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FunNoRightEvvirio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property FunYesLeftEvvirio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FunYesLeftEvvirio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property FunYesMidEvvirio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FunYesMidEvvirio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property FunYesRightEvvirio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("FunYesRightEvvirio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property HELP() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("HELP", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_TORVIVIK() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_TORVIVIK", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_SOLRAVEL() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_SOLRAVEL", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_ATE() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_ATE", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_LANVAREX() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_LANVAREX", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_TALDAREN() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_TALDAREN", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_RalroTro() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_RalroTro", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_ZENVITO() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_ZENVITO", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_General() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_General", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_GHOST() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_GHOST", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_GSM() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_GSM", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_DORREDOR() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_DORREDOR", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_RALNEVAN() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_RALNEVAN", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_DALTETRO() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_DALTETRO", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_GarlaTec() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_GarlaTec", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_BRALEVEL() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_BRALEVEL", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_GARREREL() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_GARREREL", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_LEO() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_LEO", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_SyroRel() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_SyroRel", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_CALRIREN() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_CALRIREN", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_Naito() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_Naito", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_SOLNENO() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_SOLNENO", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_VELVELIO() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_VELVELIO", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_GALVOFEN() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_GALVOFEN", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_Dalrivio() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_Dalrivio", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_JalveRio() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_JalveRio", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_Evvirio() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_Evvirio", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_CALNONIX() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_CALNONIX", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_RPS() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_RPS", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_SKS() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_SKS", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_DORMEVIO() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_DORMEVIO", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_ZENVEREL() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_ZENVEREL", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_TDR() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_TDR", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_IXVIREX() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_IXVIREX", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property imgBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgBack", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property imgLogo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgLogo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property imgMenuBg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgMenuBg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property imgTspMainBg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgTspMainBg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property jpgMain() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("jpgMain", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property jpgPoor() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("jpgPoor", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property jpgRecord() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("jpgRecord", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property NumberBackground() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("NumberBackground", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property numberNo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("numberNo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property numberNoEvvirio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("numberNoEvvirio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property numberNoEvvirio1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("numberNoEvvirio1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property numberYes() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("numberYes", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property numberYesEvvirio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("numberYesEvvirio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property numberYesEvvirio1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("numberYesEvvirio1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property O2S_OFF() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("O2S_OFF", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property O2S_ON() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("O2S_ON", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property OPEN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OPEN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property OpenAFR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OpenAFR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property OpenOK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OpenOK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property OpenEvvirio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OpenEvvirio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ReadAfrDat() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ReadAfrDat", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ReadAll() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ReadAll", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ReadAllEvvirio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ReadAllEvvirio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ReadCur() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ReadCur", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ReadCurEvvirio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ReadCurEvvirio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EvvirioImgAFR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EvvirioImgAFR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EvvirioImgAFR_Ex() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EvvirioImgAFR_Ex", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EvvirioImgIdleimg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EvvirioImgIdleimg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EvvirioImgPointer() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EvvirioImgPointer", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EvvirioImgRPM() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EvvirioImgRPM", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EvvirioImgRPM1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EvvirioImgRPM1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EvvirioImgSquareBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EvvirioImgSquareBack", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EvvirioImgSquareBackLeft() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EvvirioImgSquareBackLeft", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EvvirioImgSquareBackMid() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EvvirioImgSquareBackMid", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EvvirioImgSquareBackRight() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EvvirioImgSquareBackRight", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EvvirioImgSquareRT() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EvvirioImgSquareRT", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property EvvirioImgTPS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EvvirioImgTPS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property reset() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("reset", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property ResetEvvirio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ResetEvvirio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property RPM_Number() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RPM_Number", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Save() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Save", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SaveAS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SaveAS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SaveASEvvirio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SaveASEvvirio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SaveOK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SaveOK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SaveEvvirio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SaveEvvirio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SendAll() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SendAll", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SendAllEvvirio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SendAllEvvirio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SendCur() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SendCur", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SendCurEvvirio() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SendCurEvvirio", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property SubJpg() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("SubJpg", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property TEST_INJ_ready() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TEST_INJ_ready", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property TEST_INJ_STOP() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TEST_INJ_STOP", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property TEST_INJ_WORK() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TEST_INJ_WORK", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property TestInj_Start() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TestInj_Start", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property TestInj_Stop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TestInj_Stop", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property textcsrc() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("textcsrc", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property textcsrc_A15() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("textcsrc_A15", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property TPS_Number() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("TPS_Number", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Twin1No() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Twin1No", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Twin1Yes() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Twin1Yes", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Twin2No() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Twin2No", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Twin2Yes() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Twin2Yes", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property WaitBack() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("WaitBack", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property 取消() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("取消", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property 确定() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("确定", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property 重新() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("重新", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_MB_Performance() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_MB_Performance", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_MB_Performance() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_MB_Performance", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_FENRIFEN() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_FENRIFEN", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_FENRIFEN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_FENRIFEN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_VALMEMEX() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_VALMEMEX", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_VALMEMEX() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_VALMEMEX", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ICON_MELTENEX() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ICON_MELTENEX", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Brand_MELTENEX() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Brand_MELTENEX", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
