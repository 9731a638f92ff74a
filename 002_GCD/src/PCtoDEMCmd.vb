Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.ADF.BaseClasses
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.ArcMapUI
Imports System.Drawing

''' <summary>
''' ComClass gives the class its Guid from ClassId below, which registration builds the registry key from.
''' </summary>
<ComClass(PCtoDEMCmd.ClassId, PCtoDEMCmd.InterfaceId, PCtoDEMCmd.EventsId), ProgId("GCD.PCtoDEMCmd")> _
Public NotInheritable Class PCtoDEMCmd
    Inherits BaseCommand

#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "f3ff01fc-b84e-490a-ae8f-5df70d668258"
    Public Const InterfaceId As String = "2f013a02-08b8-4be6-a5cb-9d875320e853"
    Public Const EventsId As String = "79eb736d-6cf0-48b5-8680-44e23281da5f"
#End Region

#Region "COM Registration Function(s)"
    <ComVisible(False), ComRegisterFunction()> _
    Public Shared Sub RegisterFunction(ByVal registerType As Type)

        ' Required for ArcGIS Component Category Registrar support
        ArcGISCategoryRegistration(registerType)

    End Sub

    <ComVisible(False), ComUnregisterFunction()> _
    Public Shared Sub UnregisterFunction(ByVal registerType As Type)

        ' Required for ArcGIS Component Category Registrar support
        ArcGISCategoryUnregistration(registerType)

    End Sub

#Region "ArcGIS Component Category Registrar generated code"
    Private Shared Sub ArcGISCategoryRegistration(ByVal registerType As Type)

        ' Doubled braces give literal braces, e.g.
        ' HKEY_CLASSES_ROOT\CLSID\{f3ff01fc-b84e-490a-ae8f-5df70d668258}.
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
        m_caption = "Point Cloud to DEM"   'localizable text 
        m_message = "Derives a DEM from a point cloud of XYZ topography data" 'localizable text 
        m_toolTip = "Derives a DEM from a point cloud of XYZ topography data" 'localizable text
        m_name = "Point Cloud to DEM" 'unique id, non-localizable (e.g. "MyCategory_ArcMapCommand")

        Try
            ' The embedded image must be named after the type, here PCtoDEMCmd.bmp. Failure is
            ' only written to the trace, leaving the command without an icon.
            Dim bitmapResourceName As String = Me.GetType().Name + ".bmp"
            m_bitmap = New Bitmap(Me.GetType(), bitmapResourceName)
        Catch ex As Exception
            Trace.WriteLine(ex.Message, "Invalid Bitmap")
        End Try
    End Sub

    Public Overrides Sub OnCreate(ByVal hook As Object)
        ' A Nothing hook leaves m_application unset, and OnClick still passes it to the form.
        If hook Is Nothing Then
            Exit Sub
        End If
        ' The cast throws for a hook that is not an IApplication, so only application hooks reach
        ' the ArcMap check.
        m_application = CType(hook, IApplication)

        'Disable if it is not ArcMap
        If TypeOf hook Is IMxApplication Then
            m_enabled = True
        Else
            m_enabled = False
        End If

    End Sub

    Public Overrides Sub OnClick()
        Using f As New PCtoDEMForm(m_application)
            ' ShowDialog blocks until the dialog closes.
            f.ShowDialog()
        End Using
    End Sub

End Class
