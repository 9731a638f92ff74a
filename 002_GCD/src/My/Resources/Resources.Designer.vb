Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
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
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("GCD.Resources", GetType(Resources).Assembly)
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
        Friend ReadOnly Property Add() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Add", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property AddToMap() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("AddToMap", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BrowseFolder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BrowseFolder", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property cloudICON() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("cloudICON", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Copy() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Copy", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Delete() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Delete", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property density() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("density", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property DoD_Logo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("DoD_Logo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property DoDLogoICON() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("DoDLogoICON", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to No project directory is provided and a project name is not in memory. Please provide a project name..
        '''</summary>
        Friend ReadOnly Property errDirectory() As String
            Get
                Return ResourceManager.GetString("errDirectory", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to DoD name is empty. Please add a dataset name before calculating the DoD..
        '''</summary>
        Friend ReadOnly Property errDoDName() As String
            Get
                Return ResourceManager.GetString("errDoDName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Identification field is missing.  Please choose a field to use for identifying raster values for each selected polygon in the identify field combo box..
        '''</summary>
        Friend ReadOnly Property errIdentify() As String
            Get
                Return ResourceManager.GetString("errIdentify", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mask feature is empty.  Please add a minimum of 1 polygon(s) before calculating the budget..
        '''</summary>
        Friend ReadOnly Property errMaskSelection() As String
            Get
                Return ResourceManager.GetString("errMaskSelection", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Please provide the name of a DEM source layer for setting the survey properties..
        '''</summary>
        Friend ReadOnly Property errMissingDEMSource() As String
            Get
                Return ResourceManager.GetString("errMissingDEMSource", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The name is empty. Please add a project name and try again..
        '''</summary>
        Friend ReadOnly Property ErrMissingName() As String
            Get
                Return ResourceManager.GetString("ErrMissingName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Please specify the new DEM in the combo box above..
        '''</summary>
        Friend ReadOnly Property errMissingNewDEM() As String
            Get
                Return ResourceManager.GetString("errMissingNewDEM", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The old DEM is empty. Please add an old DEM and try again..
        '''</summary>
        Friend ReadOnly Property ErrMissingOldDEM() As String
            Get
                Return ResourceManager.GetString("ErrMissingOldDEM", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Please specify the DEM type in the combo box above..
        '''</summary>
        Friend ReadOnly Property errMissingType() As String
            Get
                Return ResourceManager.GetString("errMissingType", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Please specify the difference between the old and recent DEM..
        '''</summary>
        Friend ReadOnly Property errOldNewDEM() As String
            Get
                Return ResourceManager.GetString("errOldNewDEM", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The project directory is not valid. This directory is empty. Please select another project directory.
        '''</summary>
        Friend ReadOnly Property errProjectDir() As String
            Get
                Return ResourceManager.GetString("errProjectDir", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The project name has not been entered. Please enter a projct name and try again.
        '''</summary>
        Friend ReadOnly Property errProjectName() As String
            Get
                Return ResourceManager.GetString("errProjectName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The project name has not been entered. Please enter a projct name and try again.
        '''</summary>
        Friend ReadOnly Property errProjectXML() As String
            Get
                Return ResourceManager.GetString("errProjectXML", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to The old and new DEMs are the same. Please pick another set of DEMs and try again..
        '''</summary>
        Friend ReadOnly Property ErrSameDEM() As String
            Get
                Return ResourceManager.GetString("ErrSameDEM", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Mask(s) Feature set is empty.  Please add a minimum of 1 polygon(s) before calculating the DoD..
        '''</summary>
        Friend ReadOnly Property errSingleSelection() As String
            Get
                Return ResourceManager.GetString("errSingleSelection", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to There is no differencing summary XML file. Please relaunch the survey XML summary form through the &quot;Survey XML Summary Editor&quot; button..
        '''</summary>
        Friend ReadOnly Property errXML() As String
            Get
                Return ResourceManager.GetString("errXML", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to File already exists. Enter a new project name, or a new XML file, and try again..
        '''</summary>
        Friend ReadOnly Property errXMLExists() As String
            Get
                Return ResourceManager.GetString("errXMLExists", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Excel() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Excel", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property excel_logo_24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("excel_logo_24", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property GCD_SplashLogo_200() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("GCD_SplashLogo_200", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property GCD_SurveyLibrary_Logo() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("GCD_SurveyLibrary_Logo", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property GCD5_FISLibrary() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("GCD5_FISLibrary", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property GCDForumURL() As String
            Get
                Return ResourceManager.GetString("GCDForumURL", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property GCDHelpEmail() As String
            Get
                Return ResourceManager.GetString("GCDHelpEmail", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property GCDHelpWebSiteURL() As String
            Get
                Return ResourceManager.GetString("GCDHelpWebSiteURL", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property GCDWebSiteURL() As String
            Get
                Return ResourceManager.GetString("GCDWebSiteURL", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property HelpBaseURL() As String
            Get
                Return ResourceManager.GetString("HelpBaseURL", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ArcGIS10xHelp/#//0001000000qp000000.
        '''</summary>
        Friend ReadOnly Property HelpBatchChangeDetection() As String
            Get
                Return ResourceManager.GetString("HelpBatchChangeDetection", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ArcGIS10xHelp/#//0001000000s5000000.
        '''</summary>
        Friend ReadOnly Property HelpBudgetSegregation() As String
            Get
                Return ResourceManager.GetString("HelpBudgetSegregation", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ArcGIS10xHelp/#//0001000000rp000000.
        '''</summary>
        Friend ReadOnly Property HelpChangeDetection() As String
            Get
                Return ResourceManager.GetString("HelpChangeDetection", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ArcGIS10xHelp/#//0001000000r5000000.
        '''</summary>
        Friend ReadOnly Property HelpConcaveHull() As String
            Get
                Return ResourceManager.GetString("HelpConcaveHull", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ArcGIS10xHelp/#//00010000011r000000.
        '''</summary>
        Friend ReadOnly Property HelpCreateBoundingPolygon() As String
            Get
                Return ResourceManager.GetString("HelpCreateBoundingPolygon", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ArcGIS10xHelp/#//0001000000z4000000.
        '''</summary>
        Friend ReadOnly Property HelpCreateConcurrentGrids() As String
            Get
                Return ResourceManager.GetString("HelpCreateConcurrentGrids", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ArcGIS10xHelp/#//0001000000nr000000.
        '''</summary>
        Friend ReadOnly Property HelpCreateNewProject() As String
            Get
                Return ResourceManager.GetString("HelpCreateNewProject", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ArcGIS10xHelp/#//00010000006s000000.
        '''</summary>
        Friend ReadOnly Property HelpFISAdd() As String
            Get
                Return ResourceManager.GetString("HelpFISAdd", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ArcGIS10xHelp/#//00010000007s000000.
        '''</summary>
        Friend ReadOnly Property HelpFISEditor() As String
            Get
                Return ResourceManager.GetString("HelpFISEditor", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ArcGIS10xHelp/#//00010000006p000000.
        '''</summary>
        Friend ReadOnly Property HelpFISLibrary() As String
            Get
                Return ResourceManager.GetString("HelpFISLibrary", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ArcGIS10xHelp/#//0001000000rs000000.
        '''</summary>
        Friend ReadOnly Property HelpOptions() As String
            Get
                Return ResourceManager.GetString("HelpOptions", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ArcGIS10xHelp/#//0001000000r8000000.
        '''</summary>
        Friend ReadOnly Property HelpOrthogonality() As String
            Get
                Return ResourceManager.GetString("HelpOrthogonality", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ArcGIS10xHelp/#//0001000000n2000000.
        '''</summary>
        Friend ReadOnly Property HelpPointCloudToDEM() As String
            Get
                Return ResourceManager.GetString("HelpPointCloudToDEM", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ArcGIS10xHelp/#//00010000010q000000.
        '''</summary>
        Friend ReadOnly Property HelpSurveyLibrary() As String
            Get
                Return ResourceManager.GetString("HelpSurveyLibrary", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ArcGIS10xHelp/#//00010000000z000000.
        '''</summary>
        Friend ReadOnly Property HelpSurveyLibraryAssociatedSurface() As String
            Get
                Return ResourceManager.GetString("HelpSurveyLibraryAssociatedSurface", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ArcGIS10xHelp/#//000100000110000000.
        '''</summary>
        Friend ReadOnly Property HelpSurveyLibraryDEM() As String
            Get
                Return ResourceManager.GetString("HelpSurveyLibraryDEM", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ArcGIS10xHelp/#//00010000000000000000000001.
        '''</summary>
        Friend ReadOnly Property HelpSurveyLibraryError() As String
            Get
                Return ResourceManager.GetString("HelpSurveyLibraryError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Histogram() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Histogram", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property PRIRETIA_Logo_100() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("PRIRETIA_Logo_100", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property BriveVo_63height() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BriveVo_63height", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to GeoMorphic Change Detection (GCD).
        '''</summary>
        Friend ReadOnly Property idsApplicationLong() As String
            Get
                Return ResourceManager.GetString("idsApplicationLong", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to GeoMorphic Change Detection (GCD).
        '''</summary>
        Friend ReadOnly Property idsApplicationLong1() As String
            Get
                Return ResourceManager.GetString("idsApplicationLong1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to GCD.
        '''</summary>
        Friend ReadOnly Property idsApplicationShort() As String
            Get
                Return ResourceManager.GetString("idsApplicationShort", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to GCD.
        '''</summary>
        Friend ReadOnly Property idsApplicationShort1() As String
            Get
                Return ResourceManager.GetString("idsApplicationShort1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property idsManufacturer() As String
            Get
                Return ResourceManager.GetString("idsManufacturer", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Survey Library.
        '''</summary>
        Friend ReadOnly Property idsSurveyLibrary() As String
            Get
                Return ResourceManager.GetString("idsSurveyLibrary", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property Info() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Info", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property LibraryICON() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("LibraryICON", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property muICON() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("muICON", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property NewProjectICON() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("NewProjectICON", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property OpenProjectICON() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("OpenProjectICON", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Friend ReadOnly Property PeopleJoeCalvolixURL() As String
            Get
                Return ResourceManager.GetString("PeopleJaneDoeURL", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property polygonICON() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("polygonICON", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property ProjectICON() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ProjectICON", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Unknown error.
        '''</summary>
        Friend ReadOnly Property promptErrorComplete() As String
            Get
                Return ResourceManager.GetString("promptErrorComplete", resourceCulture)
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
        Friend ReadOnly Property Settings() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Settings", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property SettingsICON() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("SettingsICON", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property sigma() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sigma", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property slope() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("slope", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Friend ReadOnly Property SurveyLibraryICON() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("SurveyLibraryICON", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Add new surface folder to survey library.
        '''</summary>
        Friend ReadOnly Property ttpAddAS() As String
            Get
                Return ResourceManager.GetString("ttpAddAS", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Add selected surface layers to the map.
        '''</summary>
        Friend ReadOnly Property ttpAddAStoMap() As String
            Get
                Return ResourceManager.GetString("ttpAddAStoMap", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Add a new error to the DEM of Difference (DoD) calculation.
        '''</summary>
        Friend ReadOnly Property ttpAddError() As String
            Get
                Return ResourceManager.GetString("ttpAddError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Add new Fuzzy Inference System (FIS) for probability calculations.
        '''</summary>
        Friend ReadOnly Property ttpAddFIS() As String
            Get
                Return ResourceManager.GetString("ttpAddFIS", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Add a new uncertainty analysis to the DEM of Difference (DoD) calculation..
        '''</summary>
        Friend ReadOnly Property ttpAddUncertainty() As String
            Get
                Return ResourceManager.GetString("ttpAddUncertainty", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Check this option if a Bayesian probability is preferred.
        '''</summary>
        Friend ReadOnly Property ttpBayesian() As String
            Get
                Return ResourceManager.GetString("ttpBayesian", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Browse to clip location.
        '''</summary>
        Friend ReadOnly Property ttpBrowseClip() As String
            Get
                Return ResourceManager.GetString("ttpBrowseClip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Browse to DoD location.
        '''</summary>
        Friend ReadOnly Property ttpBrowseFile() As String
            Get
                Return ResourceManager.GetString("ttpBrowseFile", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Create error surface from summed variances grid.
        '''</summary>
        Friend ReadOnly Property ttpBrowseGrid() As String
            Get
                Return ResourceManager.GetString("ttpBrowseGrid", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Browse to the hard points location.
        '''</summary>
        Friend ReadOnly Property ttpBrowseHard() As String
            Get
                Return ResourceManager.GetString("ttpBrowseHard", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Set a mask to filter the area of calculation based on polygon features..
        '''</summary>
        Friend ReadOnly Property ttpBrowseMask() As String
            Get
                Return ResourceManager.GetString("ttpBrowseMask", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Browse to discrete points file layer.
        '''</summary>
        Friend ReadOnly Property ttpBrowsePoints() As String
            Get
                Return ResourceManager.GetString("ttpBrowsePoints", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Browse to the soft points location.
        '''</summary>
        Friend ReadOnly Property ttpBrowseSoft() As String
            Get
                Return ResourceManager.GetString("ttpBrowseSoft", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Select a mask feature to outline the area to be used in the DoD calculation.
        '''</summary>
        Friend ReadOnly Property ttpBudgetFormBtnBrowseMask() As String
            Get
                Return ResourceManager.GetString("ttpBudgetFormBtnBrowseMask", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Calculate the sediment budget.
        '''</summary>
        Friend ReadOnly Property ttpBudgetFormBtnCalculate() As String
            Get
                Return ResourceManager.GetString("ttpBudgetFormBtnCalculate", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Choose a field to identify the mask feature.
        '''</summary>
        Friend ReadOnly Property ttpBudgetFormCboIdentify() As String
            Get
                Return ResourceManager.GetString("ttpBudgetFormCboIdentify", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Choose a mask feature value to be included in the DoD calculation.
        '''</summary>
        Friend ReadOnly Property ttpBudgetFormCboMaskValues() As String
            Get
                Return ResourceManager.GetString("ttpBudgetFormCboMaskValues", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Optional: Choose to show the color ramp legend and any three-dimensional charts..
        '''</summary>
        Friend ReadOnly Property ttpBudgetFormChkLegend() As String
            Get
                Return ResourceManager.GetString("ttpBudgetFormChkLegend", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Click to generate excel spreadsheet results.
        '''</summary>
        Friend ReadOnly Property ttpBudgetSegregationFormBtnExcelResults() As String
            Get
                Return ResourceManager.GetString("ttpBudgetSegregationFormBtnExcelResults", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Click to reset the budget segregation analysis with a new set of selection criteria..
        '''</summary>
        Friend ReadOnly Property ttpBudgetSegregationFormBtnReset() As String
            Get
                Return ResourceManager.GetString("ttpBudgetSegregationFormBtnReset", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Click to view results.
        '''</summary>
        Friend ReadOnly Property ttpBudgetSegregationFormBtnResults() As String
            Get
                Return ResourceManager.GetString("ttpBudgetSegregationFormBtnResults", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Click to finish and close the menu.
        '''</summary>
        Friend ReadOnly Property ttpBudgetSegregatoinFormBtnDone() As String
            Get
                Return ResourceManager.GetString("ttpBudgetSegregatoinFormBtnDone", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Cancel this file operation.
        '''</summary>
        Friend ReadOnly Property ttpCancel() As String
            Get
                Return ResourceManager.GetString("ttpCancel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Select a survey clipping polygon layer.
        '''</summary>
        Friend ReadOnly Property ttpCboClip() As String
            Get
                Return ResourceManager.GetString("ttpCboClip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Select hard points layer. .
        '''</summary>
        Friend ReadOnly Property ttpCboHard() As String
            Get
                Return ResourceManager.GetString("ttpCboHard", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Select soft points layer..
        '''</summary>
        Friend ReadOnly Property ttpCboSoft() As String
            Get
                Return ResourceManager.GetString("ttpCboSoft", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Browse to output folder for DoD files.
        '''</summary>
        Friend ReadOnly Property ttpCDPanelBtnBrowseOutput() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelBtnBrowseOutput", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Generate the error surface to represent uncertainty ..
        '''</summary>
        Friend ReadOnly Property ttpCDPanelBtnCoherenceProperties() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelBtnCoherenceProperties", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Load a DoD layer.
        '''</summary>
        Friend ReadOnly Property ttpCDPanelBtnLoad() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelBtnLoad", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Reset the DoD form.
        '''</summary>
        Friend ReadOnly Property ttpCDPanelBtnReset() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelBtnReset", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Save the DoD layer(s) to the survey library. .
        '''</summary>
        Friend ReadOnly Property ttpCDPanelBtnSave() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelBtnSave", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Open the survey XML summary form to modify survey visualization properties..
        '''</summary>
        Friend ReadOnly Property ttpCDPanelBtnSummaryXML() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelBtnSummaryXML", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Combo box to select the new (Probability of detection) error layer..
        '''</summary>
        Friend ReadOnly Property ttpCDPanelCboNewError() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelCboNewError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Select the new survey for differencing..
        '''</summary>
        Friend ReadOnly Property ttpCDPanelCboNewSurvey() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelCboNewSurvey", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Combo box to select the old (Probability of detection) error..
        '''</summary>
        Friend ReadOnly Property ttpCDPanelCboOldError() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelCboOldError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Select the old elevation survey surface for differencing..
        '''</summary>
        Friend ReadOnly Property ttpCDPanelCboOldSurvey() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelCboOldSurvey", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Check this option if a Bayesian spatial probability is preferred.
        '''</summary>
        Friend ReadOnly Property ttpCDPanelchkBayesianProbability() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelchkBayesianProbability", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Set the probability detection threshold.
        '''</summary>
        Friend ReadOnly Property ttpCDPanelNudProbability() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelNudProbability", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Check this option if probability filtering is required..
        '''</summary>
        Friend ReadOnly Property ttpCDPanelRdoProbability() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelRdoProbability", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Check this option to place a propagated threshold of detectability on the remaining change..
        '''</summary>
        Friend ReadOnly Property ttpCDPanelRdoPropogated() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelRdoPropogated", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Check this option to place an uncertainty threshold on the DoD..
        '''</summary>
        Friend ReadOnly Property ttpCDPanelRdoSimple() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelRdoSimple", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Enter a name for the DEM of Difference (DoD)..
        '''</summary>
        Friend ReadOnly Property ttpCDPanelTxtName() As String
            Get
                Return ResourceManager.GetString("ttpCDPanelTxtName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Check this option to break lines.
        '''</summary>
        Friend ReadOnly Property ttpChkBreaks() As String
            Get
                Return ResourceManager.GetString("ttpChkBreaks", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Check this option to clip the survey to the defined region..
        '''</summary>
        Friend ReadOnly Property ttpChkClip() As String
            Get
                Return ResourceManager.GetString("ttpChkClip", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Path to survey clip polygon file..
        '''</summary>
        Friend ReadOnly Property ttpCliptxt() As String
            Get
                Return ResourceManager.GetString("ttpCliptxt", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Combo box to select the DEM of Difference (DoD)..
        '''</summary>
        Friend ReadOnly Property ttpComboDoD() As String
            Get
                Return ResourceManager.GetString("ttpComboDoD", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Combo box to select a mask feature set for filtering the DoD calculation..
        '''</summary>
        Friend ReadOnly Property ttpComboMask1() As String
            Get
                Return ResourceManager.GetString("ttpComboMask1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Combo box to select a mask feature set for filtering the DoD calculation..
        '''</summary>
        Friend ReadOnly Property ttpComboMask2() As String
            Get
                Return ResourceManager.GetString("ttpComboMask2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Select an existing Error layer..
        '''</summary>
        Friend ReadOnly Property ttpComboSimple() As String
            Get
                Return ResourceManager.GetString("ttpComboSimple", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Check this option to automatically approximate the concave hull..
        '''</summary>
        Friend ReadOnly Property ttpConcaveHullFormAuto() As String
            Get
                Return ResourceManager.GetString("ttpConcaveHullFormAuto", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Set the bounding method to derive the point cloud extent.
        '''</summary>
        Friend ReadOnly Property ttpConcaveHullFormBoundingMethod() As String
            Get
                Return ResourceManager.GetString("ttpConcaveHullFormBoundingMethod", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Browse to output folder..
        '''</summary>
        Friend ReadOnly Property ttpConcaveHullFormBPBrowseOutput() As String
            Get
                Return ResourceManager.GetString("ttpConcaveHullFormBPBrowseOutput", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Browse to point cloud .csv or .txt to be analyzed..
        '''</summary>
        Friend ReadOnly Property ttpConcaveHullFormBPBrowsePoints() As String
            Get
                Return ResourceManager.GetString("ttpConcaveHullFormBPBrowsePoints", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Output folder..
        '''</summary>
        Friend ReadOnly Property ttpConcaveHullFormBPOutput() As String
            Get
                Return ResourceManager.GetString("ttpConcaveHullFormBPOutput", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Path to input point cloud .csv or .txt file..
        '''</summary>
        Friend ReadOnly Property ttpConcaveHullFormBPPoints() As String
            Get
                Return ResourceManager.GetString("ttpConcaveHullFormBPPoints", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Enter the boundary approximation distance. Enter a small value to approximate the actual concave hull. Enter a large value to approximate a convex hull..
        '''</summary>
        Friend ReadOnly Property ttpConcaveHullFormDistance() As String
            Get
                Return ResourceManager.GetString("ttpConcaveHullFormDistance", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Optional: Check this option to allow the use of user defined discrete points as part of the analysis..
        '''</summary>
        Friend ReadOnly Property ttpConcaveHullFormInPoints() As String
            Get
                Return ResourceManager.GetString("ttpConcaveHullFormInPoints", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Check this option to allow for a user defined approximation distance to be used..
        '''</summary>
        Friend ReadOnly Property ttpConcaveHullFormUser() As String
            Get
                Return ResourceManager.GetString("ttpConcaveHullFormUser", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Delete selected surface folder from survey library.
        '''</summary>
        Friend ReadOnly Property ttpDeleteAS() As String
            Get
                Return ResourceManager.GetString("ttpDeleteAS", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Delete selected error surface(s).
        '''</summary>
        Friend ReadOnly Property ttpDeleteError() As String
            Get
                Return ResourceManager.GetString("ttpDeleteError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Delete selected Fuzzy Inference System (FIS).
        '''</summary>
        Friend ReadOnly Property ttpDeleteFIS() As String
            Get
                Return ResourceManager.GetString("ttpDeleteFIS", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Delete selected uncertainty analysis.
        '''</summary>
        Friend ReadOnly Property ttpDeleteUncertainty() As String
            Get
                Return ResourceManager.GetString("ttpDeleteUncertainty", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Select a DEM survey layer..
        '''</summary>
        Friend ReadOnly Property ttpDEMLayer() As String
            Get
                Return ResourceManager.GetString("ttpDEMLayer", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Load a Polygon Mask to filter the DoD calculation..
        '''</summary>
        Friend ReadOnly Property ttpDoDMask() As String
            Get
                Return ResourceManager.GetString("ttpDoDMask", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Name the DEM of Difference (DoD).
        '''</summary>
        Friend ReadOnly Property ttpDoDName() As String
            Get
                Return ResourceManager.GetString("ttpDoDName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Edit the selected Fuzzy Inference System (FIS) model.
        '''</summary>
        Friend ReadOnly Property ttpEditFIS() As String
            Get
                Return ResourceManager.GetString("ttpEditFIS", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Edit the Fuzzy Inference System (FIS) value or set of values..
        '''</summary>
        Friend ReadOnly Property ttpEditFISFormBtnEdit() As String
            Get
                Return ResourceManager.GetString("ttpEditFISFormBtnEdit", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Click to set the probability of detection..
        '''</summary>
        Friend ReadOnly Property ttpEditFISFormBtnOK() As String
            Get
                Return ResourceManager.GetString("ttpEditFISFormBtnOK", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Save the FIS model..
        '''</summary>
        Friend ReadOnly Property ttpEditFISFormBtnSave() As String
            Get
                Return ResourceManager.GetString("ttpEditFISFormBtnSave", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Save a copy of the FIS model to a specified location..
        '''</summary>
        Friend ReadOnly Property ttpEditFISFormBtnSaveAs() As String
            Get
                Return ResourceManager.GetString("ttpEditFISFormBtnSaveAs", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Set an elevation change threshold to detect change. All change below the threshold will be set to No Data..
        '''</summary>
        Friend ReadOnly Property ttpElevationThresh() As String
            Get
                Return ResourceManager.GetString("ttpElevationThresh", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Select a previously generated error surface to be associated with the DoD..
        '''</summary>
        Friend ReadOnly Property ttpErrorGrid() As String
            Get
                Return ResourceManager.GetString("ttpErrorGrid", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Enter a name for the survey. Name cannot be empty or contain spaces..
        '''</summary>
        Friend ReadOnly Property ttpErrorName() As String
            Get
                Return ResourceManager.GetString("ttpErrorName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Check this option to convert all results to an excel spreadsheet..
        '''</summary>
        Friend ReadOnly Property ttpExcel() As String
            Get
                Return ResourceManager.GetString("ttpExcel", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to If certain methods are more accurate than others, this method will continually update cell values based on the most accurate surface..
        '''</summary>
        Friend ReadOnly Property ttpFilter() As String
            Get
                Return ResourceManager.GetString("ttpFilter", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Select the way to calculate the final DoD..
        '''</summary>
        Friend ReadOnly Property ttpFISRadio() As String
            Get
                Return ResourceManager.GetString("ttpFISRadio", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Browse to hard points location..
        '''</summary>
        Friend ReadOnly Property ttpHardtxt() As String
            Get
                Return ResourceManager.GetString("ttpHardtxt", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Help.
        '''</summary>
        Friend ReadOnly Property ttpHelp() As String
            Get
                Return ResourceManager.GetString("ttpHelp", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Click on the checkbox to show the histogram of the selected uncertainty..
        '''</summary>
        Friend ReadOnly Property ttpHistogramUncertainty() As String
            Get
                Return ResourceManager.GetString("ttpHistogramUncertainty", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Click the checkbox to determine if a surface contains uncertainty..
        '''</summary>
        Friend ReadOnly Property ttpMapUncertainty() As String
            Get
                Return ResourceManager.GetString("ttpMapUncertainty", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Select if multiple surveys are to be used in the DoD calculation..
        '''</summary>
        Friend ReadOnly Property ttpMultiRadio() As String
            Get
                Return ResourceManager.GetString("ttpMultiRadio", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Combo box to select the new (Recent) DEM..
        '''</summary>
        Friend ReadOnly Property ttpNewDEM() As String
            Get
                Return ResourceManager.GetString("ttpNewDEM", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to &apos;New Error&apos; Combo-Box. Select a new error layer..
        '''</summary>
        Friend ReadOnly Property ttpNewError() As String
            Get
                Return ResourceManager.GetString("ttpNewError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Click to load an existing project.
        '''</summary>
        Friend ReadOnly Property ttpNewProjectFormBtnLoadProj() As String
            Get
                Return ResourceManager.GetString("ttpNewProjectFormBtnLoadProj", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Click to load an existing project xml file..
        '''</summary>
        Friend ReadOnly Property ttpNewProjectFormBtnLoadXML() As String
            Get
                Return ResourceManager.GetString("ttpNewProjectFormBtnLoadXML", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Click to create a new project..
        '''</summary>
        Friend ReadOnly Property ttpNewProjectFormBtnOk() As String
            Get
                Return ResourceManager.GetString("ttpNewProjectFormBtnOk", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Write a detailed description of the project..
        '''</summary>
        Friend ReadOnly Property ttpNewProjectFormTxtDescription() As String
            Get
                Return ResourceManager.GetString("ttpNewProjectFormTxtDescription", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Enter the project name..
        '''</summary>
        Friend ReadOnly Property ttpNewProjectFormTxtName() As String
            Get
                Return ResourceManager.GetString("ttpNewProjectFormTxtName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Enter a geospatial project path.
        '''</summary>
        Friend ReadOnly Property ttpNewProjectFormTxtProjectDir() As String
            Get
                Return ResourceManager.GetString("ttpNewProjectFormTxtProjectDir", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Enter a geospatial project path.
        '''</summary>
        Friend ReadOnly Property ttpNewProjectFormTxtXml() As String
            Get
                Return ResourceManager.GetString("ttpNewProjectFormTxtXml", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Check this option to generate a strict DEM of Difference with no uncertainty analysis..
        '''</summary>
        Friend ReadOnly Property ttpNoUncertainty() As String
            Get
                Return ResourceManager.GetString("ttpNoUncertainty", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Combo box to select the old (Antiquated) DEM..
        '''</summary>
        Friend ReadOnly Property ttpOldDEM() As String
            Get
                Return ResourceManager.GetString("ttpOldDEM", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to &apos;Old Error&apos; Combo-Box. Select an older error layer..
        '''</summary>
        Friend ReadOnly Property ttpOldError() As String
            Get
                Return ResourceManager.GetString("ttpOldError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Enter a new survey type given the select type.
        '''</summary>
        Friend ReadOnly Property ttpOptionsFormAddSurveyType() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormAddSurveyType", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Check this option to add the created layers to map upon the operation.
        '''</summary>
        Friend ReadOnly Property ttpOptionsFormAddSurveyTypeAddInLayersToMap() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormAddSurveyTypeAddInLayersToMap", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Check this option to add survey surface layers to map upon the operation.
        '''</summary>
        Friend ReadOnly Property ttpOptionsFormAddSurveyTypeAddLayersToMap() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormAddSurveyTypeAddLayersToMap", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Browse to the workspace to save shapefiles..
        '''</summary>
        Friend ReadOnly Property ttpOptionsFormBrowseWorkspace() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormBrowseWorkspace", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Choose a format for scientific notation in the survey library tree..
        '''</summary>
        Friend ReadOnly Property ttpOptionsFormCboFormat() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormCboFormat", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Check this option if the project and map document are to be saved upon closing ArcMap..
        '''</summary>
        Friend ReadOnly Property ttpOptionsFormClearOnStart() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormClearOnStart", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Workspace for auto-saving survey polygon footprints..
        '''</summary>
        Friend ReadOnly Property ttpOptionsFormClearWorkspace() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormClearWorkspace", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Enter a survey type to remove it from the available option list..
        '''</summary>
        Friend ReadOnly Property ttpOptionsFormDeleteSurveyType() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormDeleteSurveyType", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Specify the number of significant digits to be shown on normal notation..
        '''</summary>
        Friend ReadOnly Property ttpOptionsFormNumPrecision() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormNumPrecision", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Check this option if the project and map document are to be saved when a new project is created..
        '''</summary>
        Friend ReadOnly Property ttpOptionsFormRdoDefault() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormRdoDefault", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Check this option if the project and map document are to be saved when the ability to save upon closing is made available by the user..
        '''</summary>
        Friend ReadOnly Property ttpOptionsFormRdoUserDefined() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormRdoUserDefined", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Add new survey type option to the available option list..
        '''</summary>
        Friend ReadOnly Property ttpOptionsFormSettingSurveyType() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormSettingSurveyType", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Set which survey uncertainty surfaces to be used in the DoD calculation..
        '''</summary>
        Friend ReadOnly Property ttpOptionsFormSurveyTypeError() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormSurveyTypeError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Enter the survey type to be added or deleted to the list..
        '''</summary>
        Friend ReadOnly Property ttpOptionsFormSurveyTypeText() As String
            Get
                Return ResourceManager.GetString("ttpOptionsFormSurveyTypeText", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to  Browse to output location of the new DEM..
        '''</summary>
        Friend ReadOnly Property ttpPCBrowseOut() As String
            Get
                Return ResourceManager.GetString("ttpPCBrowseOut", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Optional: Enter a cell size in any of the given linear units to use as the bin for averaging. Otherwise, no-data cells are inserted according to profile spacing..
        '''</summary>
        Friend ReadOnly Property ttpPCCellsize() As String
            Get
                Return ResourceManager.GetString("ttpPCCellsize", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Set the field in the original data table that represents surface elevation..
        '''</summary>
        Friend ReadOnly Property ttpPCElevation() As String
            Get
                Return ResourceManager.GetString("ttpPCElevation", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Path to output location of the new DEM..
        '''</summary>
        Friend ReadOnly Property ttpPCOut() As String
            Get
                Return ResourceManager.GetString("ttpPCOut", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Path to the input point cloud of extracted profiles in the Profile Collection tool. The following fields are required:
        '''&gt;ID_GCD (Integer)
        '''&gt;FID (Integer of Long)
        '''&gt;POINTID (Integer or Long).
        '''</summary>
        Friend ReadOnly Property ttpPCPoints() As String
            Get
                Return ResourceManager.GetString("ttpPCPoints", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Path to discrete points file..
        '''</summary>
        Friend ReadOnly Property ttpPointstxt() As String
            Get
                Return ResourceManager.GetString("ttpPointstxt", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Select a polygon feature set to filter the DoD calculation.
        '''</summary>
        Friend ReadOnly Property ttpPolyMask() As String
            Get
                Return ResourceManager.GetString("ttpPolyMask", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Check this option to consider this survey the most accurate survey in the DoD calculation..
        '''</summary>
        Friend ReadOnly Property ttpPrimary() As String
            Get
                Return ResourceManager.GetString("ttpPrimary", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Browse to primary input data path..
        '''</summary>
        Friend ReadOnly Property ttpPrimIntxt() As String
            Get
                Return ResourceManager.GetString("ttpPrimIntxt", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Path to primary data..
        '''</summary>
        Friend ReadOnly Property ttpPrimtxt() As String
            Get
                Return ResourceManager.GetString("ttpPrimtxt", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Uncertainty propagation using a Monte Carlo and the below probability of detection threshold..
        '''</summary>
        Friend ReadOnly Property ttpProbability() As String
            Get
                Return ResourceManager.GetString("ttpProbability", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Enter a probability threshold (0 to 1) at which elevation change is reported..
        '''</summary>
        Friend ReadOnly Property ttpProbabilityThresh() As String
            Get
                Return ResourceManager.GetString("ttpProbabilityThresh", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Set a propagated threshold of dectectability. Leave blank to allow GCD to automatically propagate uncertainty..
        '''</summary>
        Friend ReadOnly Property ttpPropagatedThresh() As String
            Get
                Return ResourceManager.GetString("ttpPropagatedThresh", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Propagate error analysis and set a propagated threshold of detection..
        '''</summary>
        Friend ReadOnly Property ttpPropogated() As String
            Get
                Return ResourceManager.GetString("ttpPropogated", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Control to bring up the DoD calculation panel..
        '''</summary>
        Friend ReadOnly Property ttpRadioCod() As String
            Get
                Return ResourceManager.GetString("ttpRadioCod", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Check this option to set a simple uncertainty threshold to calculate the DoD..
        '''</summary>
        Friend ReadOnly Property ttpRadioSimple() As String
            Get
                Return ResourceManager.GetString("ttpRadioSimple", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Check this option if this survey is a secondary or comparative source..
        '''</summary>
        Friend ReadOnly Property ttpSecondary() As String
            Get
                Return ResourceManager.GetString("ttpSecondary", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Browse to section-integrated input file. This .txt or .csv file is required to have the following fields:
        '''&gt;Section
        '''&gt;area
        '''&gt;width
        '''&gt;depth.
        '''</summary>
        Friend ReadOnly Property ttpSectIntxt() As String
            Get
                Return ResourceManager.GetString("ttpSectIntxt", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Path to section integration table..
        '''</summary>
        Friend ReadOnly Property ttpSectxt() As String
            Get
                Return ResourceManager.GetString("ttpSectxt", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Define selected surface folder name and path in survey library.
        '''</summary>
        Friend ReadOnly Property ttpSettingsAS() As String
            Get
                Return ResourceManager.GetString("ttpSettingsAS", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Edit selected error surface(s) name or description.
        '''</summary>
        Friend ReadOnly Property ttpSettingsError() As String
            Get
                Return ResourceManager.GetString("ttpSettingsError", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Edit selected uncertainty analysis name or description.
        '''</summary>
        Friend ReadOnly Property ttpSettingsUncertainty() As String
            Get
                Return ResourceManager.GetString("ttpSettingsUncertainty", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Set a single (Simple) uncertainty threshold used to propagate uncertainty in the sediment budget..
        '''</summary>
        Friend ReadOnly Property ttpSimple() As String
            Get
                Return ResourceManager.GetString("ttpSimple", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Secondary data path..
        '''</summary>
        Friend ReadOnly Property ttpSofttxt() As String
            Get
                Return ResourceManager.GetString("ttpSofttxt", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Choose to create spatially distributed uncertainty surface.
        '''</summary>
        Friend ReadOnly Property ttpSpatialRadio() As String
            Get
                Return ResourceManager.GetString("ttpSpatialRadio", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Select a surface folder to add error dataset..
        '''</summary>
        Friend ReadOnly Property ttpSurfaceFolder() As String
            Get
                Return ResourceManager.GetString("ttpSurfaceFolder", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Select a surface to view its properties..
        '''</summary>
        Friend ReadOnly Property ttpSurfaceLayer() As String
            Get
                Return ResourceManager.GetString("ttpSurfaceLayer", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Click to show the slope distribution of the surface..
        '''</summary>
        Friend ReadOnly Property ttpSurfacePropertiesDensity() As String
            Get
                Return ResourceManager.GetString("ttpSurfacePropertiesDensity", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Click on slope to calculate the surface slope..
        '''</summary>
        Friend ReadOnly Property ttpSurfacePropertiesSlope() As String
            Get
                Return ResourceManager.GetString("ttpSurfacePropertiesSlope", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Select a surface type..
        '''</summary>
        Friend ReadOnly Property ttpSurfaceType() As String
            Get
                Return ResourceManager.GetString("ttpSurfaceType", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Add a survey to the survey library..
        '''</summary>
        Friend ReadOnly Property ttpSurveyLibraryAddSurvey() As String
            Get
                Return ResourceManager.GetString("ttpSurveyLibraryAddSurvey", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Add a survey component to the map document, given the survey type..
        '''</summary>
        Friend ReadOnly Property ttpSurveyLibraryAddtoMapSurvey() As String
            Get
                Return ResourceManager.GetString("ttpSurveyLibraryAddtoMapSurvey", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Copy associated surface to the clipboard..
        '''</summary>
        Friend ReadOnly Property ttpSurveyLibraryCopySurvey() As String
            Get
                Return ResourceManager.GetString("ttpSurveyLibraryCopySurvey", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Delete a selected survey from the library..
        '''</summary>
        Friend ReadOnly Property ttpSurveyLibraryDeleteSurvey() As String
            Get
                Return ResourceManager.GetString("ttpSurveyLibraryDeleteSurvey", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Edit the survey entry in the survey library..
        '''</summary>
        Friend ReadOnly Property ttpSurveyLibrarySettingsSurvey() As String
            Get
                Return ResourceManager.GetString("ttpSurveyLibrarySettingsSurvey", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Optional: add a new surface.
        '''</summary>
        Friend ReadOnly Property ttpSurveyPropertiesBrowseFile() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesBrowseFile", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Set a mask to filter the survey. Masked layers are exported to a .txt file.
        '''</summary>
        Friend ReadOnly Property ttpSurveyPropertiesBrowseMask() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesBrowseMask", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Enter the survey date..
        '''</summary>
        Friend ReadOnly Property ttpSurveyPropertiesDEMSurveyDate() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesDEMSurveyDate", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Enter the name of the DEM survey layer..
        '''</summary>
        Friend ReadOnly Property ttpSurveyPropertiesDEMSurveyName() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesDEMSurveyName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Combo-Box to select which field should be used to categorize errors..
        '''</summary>
        Friend ReadOnly Property ttpSurveyPropertiesIdentifierField() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesIdentifierField", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Choose the error uncertainty method (If more than 1 layer is to be associated with survey)..
        '''</summary>
        Friend ReadOnly Property ttpSurveyPropertiesMultiMethod() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesMultiMethod", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to ComboBox to select the layer to use for survey error..
        '''</summary>
        Friend ReadOnly Property ttpSurveyPropertiesSingleCombo() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesSingleCombo", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Choose the error uncertainty method (If only 1 layer is to be associated with survey)..
        '''</summary>
        Friend ReadOnly Property ttpSurveyPropertiesSingleMethod() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesSingleMethod", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Browse to DEM scratch folder..
        '''</summary>
        Friend ReadOnly Property ttpSurveyPropertiesTxtFolder() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesTxtFolder", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Name the mask to be stored in the scratch directory.
        '''</summary>
        Friend ReadOnly Property ttpSurveyPropertiesTxtMask() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesTxtMask", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Enter the error surface name..
        '''</summary>
        Friend ReadOnly Property ttpSurveyPropertiesTxtName() As String
            Get
                Return ResourceManager.GetString("ttpSurveyPropertiesTxtName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Select an error uncertainty layer..
        '''</summary>
        Friend ReadOnly Property ttpUncertaintyName() As String
            Get
                Return ResourceManager.GetString("ttpUncertaintyName", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to Choose this option if propagation of uncertainty is preferred..
        '''</summary>
        Friend ReadOnly Property ttpUserRadio() As String
            Get
                Return ResourceManager.GetString("ttpUserRadio", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property VELVATEC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("VELVATEC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Friend ReadOnly Property USUlogo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("USUlogo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
