Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Imports ESRI.ArcGIS.ADF
Imports ESRI.ArcGIS.ADF.BaseClasses
Imports ESRI.ArcGIS.ADF.CATIDs

Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.DataSourcesFile
Imports ESRI.ArcGIS.DataSourcesRaster
Imports ESRI.ArcGIS.esriSystem

Imports GCD.ImportSurvey
Imports GCD.Utility

<ComClass(SurveyLibraryCmd.ClassId, SurveyLibraryCmd.InterfaceId, SurveyLibraryCmd.EventsId), _
    ProgId("GCD.SurveyLibraryCmd")> _
Public NotInheritable Class SurveyLibraryCmd
    Inherits BaseCommand

#Region "COM GUIDs"
    ' These  GUIDs provide the COM identity for this class 
    ' and its COM interfaces. If you change them, existing 
    ' clients will no longer be able to access the class.
    Public Const ClassId As String = "314ed17e-3663-4036-8f81-406bd33c1f2c"
    Public Const InterfaceId As String = "e068108a-31df-4f93-b5bc-b6c6f442264c"
    Public Const EventsId As String = "c9510bfb-0d24-4c7a-a904-ec94847e6044"
#End Region

    ' A creatable COM class must have a Register Function to allow 
    ' ArcGIS to register the class with its Component Category. 
#Region "COM Registration Function"
    <ComRegisterFunction(), ComVisible(False)> _
    Public Shared Sub RegisterFunction(ByVal registerType As Type)
        ArcGISCategoryRegistration(registerType)
    End Sub

    <ComUnregisterFunction(), ComVisible(False)> _
    Public Shared Sub UnregisterFunction(ByVal registerType As Type)
        ' ArcGIS Component Category Registrar generated code
        ArcGISCategoryUnregistration(registerType)
    End Sub

    Private Shared Sub ArcGISCategoryRegistration(ByVal registerType As Type)
        ' Doubled braces are escaped in String.Format, giving HKEY_CLASSES_ROOT\CLSID\{guid}.
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        ' This registers the class in ArcMap's commands category so it appears in the Customize
        ' dialog.
        MxCommands.Register(regKey)
    End Sub
    Private Shared Sub ArcGISCategoryUnregistration(ByVal registerType As Type)
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommands.Unregister(regKey)
    End Sub

#End Region
    Private m_application As IApplication

    Public Sub New()
        MyBase.New()

        Dim bitmapResourceName As String
        m_category = ""    ' localizable text 
        m_caption = My.Resources.idsSurveyLibrary    ' localizable text 
        m_message = "Load Surveys for GCD Analysis here."    ' localizable text 
        m_toolTip = "Load Surveys for GCD Analysis here."    ' localizable text 
        m_name = My.Resources.idsApplicationShort & " " & My.Resources.idsSurveyLibrary ' unique id, non-localizable (e.g. "MyCategory_ArcMapCommand") 
        Try
            ' The icon is an embedded resource named after the class, for example
            ' "SurveyLibraryCmd.bmp", and it must be embedded under that exact name.
            bitmapResourceName = Me.GetType().Name + ".bmp"
            m_bitmap = New System.Drawing.Bitmap(Me.GetType(), bitmapResourceName)
        Catch ex As Exception
            System.Diagnostics.Trace.WriteLine(ex.Message, "Invalid Bitmap")
        End Try
    End Sub

    Public Overrides Sub OnCreate(ByVal hook As Object)
        If Not hook Is Nothing Then
            m_application = CType(hook, IApplication)

            'Disable if it is not ArcMap
            If TypeOf hook Is IMxApplication Then
                m_enabled = True
            Else
                m_enabled = False
            End If
        End If
    End Sub

    Public Overrides Sub OnClick()
        'code to load library of surveys
        Using surveyLibraryForm As SurveyLibraryForm = New SurveyLibraryForm(m_application)
            ' The dialog is modal and blocks ArcMap until it closes.
            surveyLibraryForm.ShowDialog()
        End Using
    End Sub

    Public Overrides ReadOnly Property Enabled() As Boolean
        Get
            ' The toolbar polls this property, so it is re-evaluated whenever ArcMap refreshes its
            ' commands. It overrides the base property, so the result depends only on whether a
            ' GCD project is current.
            Return HelperFunctions.IsCurrentProject(m_application)
        End Get
    End Property
End Class
