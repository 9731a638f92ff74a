' An ArcMap toolbar command that opens a modal ConcurrencyForm for making two raster grids
' concurrent. The COM registration functions file the class under the ArcMap commands category so
' ArcMap can list it. OnCreate receives the host application and enables the command only in
' ArcMap. OnClick passes that stored application to the form, so OnCreate must run first.
Option Strict On
Option Explicit On
Imports System.Runtime.InteropServices

Imports ESRI.ArcGIS.ADF.BaseClasses
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.ArcMapUI

''' <summary>
''' COM clients identify the class and its interfaces by the GUID constants defined below.
''' </summary>
<ComClass(ConcurrencyCmd.ClassId, ConcurrencyCmd.InterfaceId, ConcurrencyCmd.EventsId), _
  ProgId("GCD.ConcaveHullCmd")> _
Public NotInheritable Class ConcurrencyCmd
    Inherits BaseCommand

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
        ' The doubled braces produce literal braces, so a GUID g yields
        ' HKEY_CLASSES_ROOT\CLSID\{g}.
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        ' Places the class under the ArcMap commands component category.
        MxCommands.Register(regKey)
    End Sub
    Private Shared Sub ArcGISCategoryUnregistration(ByVal registerType As Type)
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommands.Unregister(regKey)
    End Sub
#End Region

#Region "COM GUIDs"
    Public Const ClassId As String = "16a5aab4-254e-49bf-a4df-ed60333fec09"
    Public Const InterfaceId As String = "8a5330ed-6760-4c21-a3c7-29c9a7df2350"
    Public Const EventsId As String = "2cd1a210-9357-44ad-9813-c7836915f138"
#End Region

    ''' <summary>
    ''' Set by OnCreate from the hook and handed to the form by OnClick. It stays Nothing if the
    ''' hook was Nothing.
    ''' </summary>
    Private m_application As IApplication

    'class constructor.  Best practice used is to initialize all member variables, even if to null
    Public Sub New()

        MyBase.New()

        m_category = ""  'Possibly specific for the library or application.
        m_caption = "Create Concurrent Grids" 'Localizable text.
        m_message = "Makes two raster grids concurrent with each other and enforces survey library orthogonality settings."
        m_toolTip = "Makes two raster grids concurrent with each other" 'Localizable text.
        m_name = "Create Concurrent Grids" 'Unique id, non-localizable (e.g. "MyCategory_ArcMapCommand")
        Try
            ' The resource name follows the class name, here "ConcurrencyCmd.bmp". A failed load
            ' is only traced, and the command then has no image.
            Dim bitmapResourceName As String = Me.GetType().Name & ".bmp"
            m_bitmap = New Bitmap(Me.GetType(), bitmapResourceName)
        Catch ex As Exception
            System.Diagnostics.Trace.WriteLine(ex.Message, "Invalid Bitmap")
        End Try
    End Sub

    Public Overrides Sub OnCreate(ByVal hook As Object)
        If hook Is Nothing Then
            Return
        End If
        ' CType raises an InvalidCastException if the hook does not implement IApplication.
        Me.m_application = CType(hook, IApplication)
        'Disable if it is not ArcMap
        If TypeOf hook Is IMxApplication Then
            ' Only an IMxApplication host, meaning ArcMap, enables the command.
            m_enabled = True
        Else
            m_enabled = False
        End If

    End Sub

    Public Overrides Sub OnClick()
        Dim ConcurrencyForm As New ConcurrencyForm(m_application)
        ' ShowDialog blocks until the user closes the form.
        ConcurrencyForm.ShowDialog()
    End Sub

End Class
