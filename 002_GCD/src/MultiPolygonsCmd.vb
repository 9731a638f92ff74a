Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.ADF.BaseClasses
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.ArcMapUI
Imports System.Drawing

''' <summary>
''' ComClass gives the class its Guid from ClassId below, which registration builds the registry key from.
''' </summary>
<ComClass(MultiPolygonsCmd.ClassId, MultiPolygonsCmd.InterfaceId, MultiPolygonsCmd.EventsId), _
ProgId("GCD.MultiPolygonsCmd")> _
Public NotInheritable Class MultiPolygonsCmd
    Inherits BaseCommand

#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "bf60e168-0119-42d7-a247-ed935b6cda40"
    Public Const InterfaceId As String = "300e4709-ac4e-481d-b861-960aa910098f"
    Public Const EventsId As String = "dd1a9801-8d15-44af-b82f-e08fc1d66da1"
#End Region

#Region "COM Registration Function(s)"
    <ComRegisterFunction(), ComVisible(False)> _
    Public Shared Sub RegisterFunction(ByVal registerType As Type)

        ' Required for ArcGIS Component Category Registrar support
        ArcGISCategoryRegistration(registerType)

    End Sub

    <ComUnregisterFunction(), ComVisible(False)> _
    Public Shared Sub UnregisterFunction(ByVal registerType As Type)

        ' Required for ArcGIS Component Category Registrar support
        ArcGISCategoryUnregistration(registerType)

    End Sub

#Region "ArcGIS Component Category Registrar generated code"
    Private Shared Sub ArcGISCategoryRegistration(ByVal registerType As Type)

        ' Doubled braces give literal braces, e.g.
        ' HKEY_CLASSES_ROOT\CLSID\{bf60e168-0119-42d7-a247-ed935b6cda40}.
        Dim strRegKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommands.Register(strRegKey)

    End Sub
    Private Shared Sub ArcGISCategoryUnregistration(ByVal registerType As Type)

        Dim strRegKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommands.Unregister(strRegKey)

    End Sub

#End Region
#End Region

    Private m_application As IApplication

    Public Sub New()
        MyBase.New()

        m_category = "" 'localizable text
        m_caption = "Create Multi-method Polygon"   'localizable text 
        m_message = "" 'localizable text 
        m_toolTip = "Create Multi-method Polygon" 'localizable text
        m_name = "Create Multi-method Polygon" 'unique id, non-localizable (e.g. "MyCategory_ArcMapCommand")

        Try
            ' The resource name comes from the type name, e.g. MultiPolygonsCmd.bmp. A missing
            ' image is only traced, so the command still loads without an icon.
            Dim bitmapResourceName As String = Me.GetType().Name + ".bmp"
            m_bitmap = New Bitmap(Me.GetType(), bitmapResourceName)
        Catch ex As Exception
            Trace.WriteLine(ex.Message, "Invalid Bitmap")
        End Try
    End Sub

    Public Overrides Sub OnCreate(ByVal hook As Object)
        ' OnClick needs the stored application, since the form reads its Document when
        ' constructed. A Nothing hook leaves it unset.
        If hook Is Nothing Then
            Exit Sub
        End If
        ' The cast throws unless the hook implements IApplication, so the ArcMap check below only
        ' runs for application hooks.
        m_application = CType(hook, IApplication)

        'Disable if it is not ArcMap
        If TypeOf hook Is IMxApplication Then
            m_enabled = True
        Else
            m_enabled = False
        End If

    End Sub

    Public Overrides Sub OnClick()

        Using f As New MultiPolygonsForm(m_application)
            ' Shown modally, so OnClick returns only after the dialog closes.
            f.ShowDialog()
        End Using
    End Sub

End Class
