Imports System.Runtime.InteropServices

''' <summary>
''' The toolbar itself registers under MxCommandBars, so ArcMap lists it among its toolbars.
''' </summary>
<ComClass(GCDToolbar.ClassId, GCDToolbar.InterfaceId, GCDToolbar.EventsId), _
 ProgId("GCD.GCDToolbar")> _
Public NotInheritable Class GCDToolbar
    Inherits ESRI.ArcGIS.ADF.BaseClasses.BaseToolbar

    'Setup COM registration for ArcGIS Categories.
    #Region "COM GUIDs"
    ' These GUIDs provide the COM identity for this class
    ' and its COM interfaces. If you change them, existing
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "05c8eed4-dd48-4a61-be01-97b397afef7a"
    Public Const InterfaceId As String = "c1cbba08-5eaa-4836-965f-418b8297ac59"
    Public Const EventsId As String = "0663a267-507a-4a72-9fee-a583da553a18"
    #End Region

#Region "COM Registration Function(s)"
    <ComRegisterFunction(), ComVisibleAttribute(False)> _
    Public Shared Sub RegisterFunction(ByVal registerType As Type)
        ' Required for ArcGIS Component Category Registrar support
        ArcGISCategoryRegistration(registerType)
    End Sub

    <ComUnregisterFunction(), ComVisibleAttribute(False)> _
    Public Shared Sub UnregisterFunction(ByVal registerType As Type)
        ' Required for ArcGIS Component Category Registrar support
        ArcGISCategoryUnregistration(registerType)
    End Sub

#Region "ArcGIS Component Category Registrar generated code"
    ''' <summary>
    ''' Required method for ArcGIS Component Category registration -
    ''' Do not modify the contents of this method with the code editor.
    ''' </summary>
    ''' <param name="registerType"></param>
    ''' <remarks></remarks>
    Private Shared Sub ArcGISCategoryRegistration(ByVal registerType As Type)
        ' The doubled braces are literal braces, giving "HKEY_CLASSES_ROOT\CLSID\{05c8eed4-...}".
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        ESRI.ArcGIS.ADF.CATIDs.MxCommandBars.Register(regKey)

    End Sub
    ''' <summary>
    ''' Required method for ArcGIS Component Category unregistration -
    ''' Do not modify the contents of this method with the code editor.
    ''' </summary>
    ''' <param name="registerType"></param>
    ''' <remarks></remarks>
    Private Shared Sub ArcGISCategoryUnregistration(ByVal registerType As Type)
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        ESRI.ArcGIS.ADF.CATIDs.MxCommandBars.Unregister(regKey)

    End Sub

#End Region
#End Region


    ''' <summary>
    ''' Items appear on the toolbar in the order they are added. This add-in's own menus and the
    ''' command are referenced through their ClassId constants, which hold no braces, so the braces
    ''' are added here. Changing a ClassId therefore needs no edit in this list.
    ''' </summary>
    Public Sub New()

        AddItem("{d37b1443-3d36-45e3-b99c-bb393579dc1d}")
        AddItem("{" + ProjectMenu.ClassId.ToString() + "}")

        ' The project name box sits between the project menu and the data preparation menu.
        AddItem("{" + CurrentProjectUserControlCmd.ClassId.ToString() + "}")

        AddItem("{" + DataPreparationMenu.ClassId.ToString() + "}")
        AddItem("{" + MainMenu.ClassId.ToString() + "}")

        AddItem("{" + CustomizeMenu.ClassId.ToString() + "}")
        AddItem("{56387dd5-5c6c-43f3-a11b-00418829d969}")

    End Sub

    Public Overrides ReadOnly Property Caption() As String
        Get

            Return "Geomorphic Change Detection (GCD) 5"

        End Get
    End Property

    ''' <summary>
    ''' Name is the same as Caption, so renaming the caption also changes the toolbar's identifying
    ''' name.
    ''' </summary>
    Public Overrides ReadOnly Property Name() As String
        Get
            Return "Geomorphic Change Detection (GCD) 5"
        End Get
    End Property

End Class
