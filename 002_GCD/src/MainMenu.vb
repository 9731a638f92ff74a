Imports System.Runtime.InteropServices

''' <summary>
''' A menu exposed to COM. It registers under MxCommandBars, so ArcMap can create it as a command
''' bar.
''' </summary>
<ComClass(MainMenu.ClassId, MainMenu.InterfaceId, MainMenu.EventsId), _
 ProgId("GCD.MainMenu")> _
Public NotInheritable Class MainMenu
    Inherits ESRI.ArcGIS.ADF.BaseClasses.BaseMenu

    'Setup COM registration for ArcGIS Categories.
    #Region "COM Registration GUIDs"
    ''' <summary>
    ''' GCDToolbar adds this menu through ClassId, so changing it removes the menu from the toolbar.
    ''' </summary>
    Public Const ClassId As String = "54028183-161b-41cc-800a-a20037be1ea0"
    Public Const InterfaceId As String = "defea200-7493-48cb-8937-30ddb51a5787"
    Public Const EventsId As String = "c2eb6ede-6487-432b-b46c-712c41f92bbf"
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
        ' The doubled braces are literal braces, giving "HKEY_CLASSES_ROOT\CLSID\{54028183-...}".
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
    ''' Calling BeginGroup again before the third item separates it from the first two. Items appear
    ''' in the order they are added.
    ''' </summary>
    Public Sub New()

        BeginGroup()
        AddItem("{726b34e2-e1e3-40ea-b7ef-a3c657c3ba79}")
        AddItem("{60a7b2dc-6baa-4267-b01b-2b7a17ef252b}")

        BeginGroup()
        AddItem("{bcf149f8-f94c-4bdd-b9a6-0fcafccc8429}")


    End Sub

    Public Overrides ReadOnly Property Caption() As String
        Get

            Return "GCD Analysis"

        End Get
    End Property

    ''' <summary>
    ''' Name is the same as Caption and differs from the class name MainMenu.
    ''' </summary>
    Public Overrides ReadOnly Property Name() As String
        Get
            Return "GCD Analysis"
        End Get
    End Property
End Class
