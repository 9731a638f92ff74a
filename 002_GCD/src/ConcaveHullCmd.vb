' Exposes an ArcMap command that opens a dialog for building a bounding polygon around survey
' points. The COM registration hooks add the class to, or remove it from, the MxCommands component
' category so ArcMap can find it. The constructor sets the caption, messages and bitmap. OnCreate
' keeps the application hook and enables the command only under ArcMap, and OnClick hands that
' hook to a ConcaveHullForm shown modally.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports ESRI.ArcGIS.SystemUI
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.DataSourcesFile
Imports ESRI.ArcGIS.DataSourcesRaster
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.ADF.CATIDs

Imports System

<ComClass(ConcaveHullCmd.ClassId, ConcaveHullCmd.InterfaceId, ConcaveHullCmd.EventsId), _
 ProgId("GCD.ConcaveHullCmd")> _
Public NotInheritable Class ConcaveHullCmd
    Inherits ESRI.ArcGIS.ADF.BaseClasses.BaseCommand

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

    Private Shared Sub ArcGISCategoryRegistration(ByVal registerType As Type)
        ' The doubled braces are escapes, so the GUID ends up in single braces, giving a key such
        ' as HKEY_CLASSES_ROOT\CLSID\{988f0c1e-b4de-4997-8255-09b77a46e320}.
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommands.Register(regKey)

    End Sub
    Private Shared Sub ArcGISCategoryUnregistration(ByVal registerType As Type)
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommands.Unregister(regKey)

    End Sub

#End Region

#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing clients will no 
    ' longer be able to access the class.
    Public Const ClassId As String = "988f0c1e-b4de-4997-8255-09b77a46e320"
    Public Const InterfaceId As String = "ed233523-2763-44ff-8c0f-9737985698da"
    Public Const EventsId As String = "da481606-e816-4346-91d2-ad469f737eb3"
#End Region

    Private m_application As IApplication


    Public Sub New()
        MyBase.New()

        m_category = "" 'localizable text
        m_caption = "Create Bounding Polygon"  'localizable text
        m_message = "Creates a bounding polygon around survey points for a TIN clipping boundary."  'localizable text
        m_toolTip = "Creates a bounding polygon around survey points for a TIN clipping boundary."  'localizable text
        m_name = "Create Bounding Polygon"    'unique id, non-localizable (e.g. "MyCategory_MyCommand")

        Try
            ' For this class the resource looked up is "ConcaveHullCmd.bmp". If it cannot be
            ' loaded, the exception is only traced, so the command is still created but without a
            ' bitmap.
            Dim bitmapResourceName As String = Me.GetType().Name + ".bmp"
            m_bitmap = New Bitmap(Me.GetType(), bitmapResourceName)
        Catch illArg As Exception
            Trace.WriteLine(illArg.Message, "Invalid Bitmap")
        End Try
    End Sub

    Public Overrides Sub OnCreate(ByVal hook As Object)
        If Not hook Is Nothing Then
            ' With Option Strict Off, the hook is converted to IApplication at run time. When the
            ' hook is Nothing, both m_application and m_enabled keep their defaults.
            m_application = hook

            'Disable if it is not ArcMap
            If TypeOf (hook) Is ESRI.ArcGIS.ArcMapUI.IMxApplication Then
                m_enabled = True
            Else
                m_enabled = False
            End If
        End If
    End Sub

    Public Overrides Sub OnClick()
        ' A new form is built on every click and disposed by Using as soon as the modal dialog
        ' closes, so no form state carries over between clicks.
        Using m_WatershedForm As New ConcaveHullForm(m_application)
            m_WatershedForm.ShowDialog()
        End Using
    End Sub


End Class
