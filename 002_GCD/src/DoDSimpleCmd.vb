Imports System.Drawing
Imports System.Runtime.InteropServices

Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.ADF.BaseClasses
Imports ESRI.ArcGIS.esriSystem

''' <summary>
''' A simple DoD command for ArcMap.
''' </summary>
<ComClass(DoDSimpleCmd.ClassId, DoDSimpleCmd.InterfaceId, DoDSimpleCmd.EventsId)> _
<ProgId("GCD.DoDSimpleCmd")> _
Public NotInheritable Class DoDSimpleCmd
    Inherits BaseCommand

#Region "COM GUIDs"
    ''' <summary>
    ''' These GUIDs are the command's COM identity, and changing them registers it as a different
    ''' component.
    ''' </summary>
    Public Const ClassId As String = "181939f3-0e3a-43a3-a487-8224bd36599e"
    Public Const InterfaceId As String = "a7f6d2f1-5493-48ec-85d2-811bb8245dc4"
    Public Const EventsId As String = "2039d9c5-2c8b-49ff-9c2f-54b31c11fbda"
#End Region

#Region "COM Registration Function(s)"
    <ComRegisterFunction()> _
    <ComVisible(False)> _
    Public Shared Sub RegisterFunction(ByVal registerType As Type)
        ' Required for ArcGIS Component Category Registrar support
        ArcGISCategoryRegistration(registerType)
    End Sub

    <ComUnregisterFunction()> _
    <ComVisible(False)> _
    Public Shared Sub UnregisterFunction(ByVal registerType As Type)
        ' Required for ArcGIS Component Category Registrar support
        ArcGISCategoryUnregistration(registerType)
    End Sub

#Region "ArcGIS Component Category Registrar generated code"
    ''' <summary>
    ''' Required method for ArcGIS Component Category registration -
    '''  Do not modify the contents of this method with the code editor.
    ''' </summary>
    Private Shared Sub ArcGISCategoryRegistration(ByVal registerType As Type)
        ' Doubled braces are escapes in String.Format, so the key ends in the GUID wrapped in
        ' single braces.
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        ' Registers the class in the ArcMap commands category so it can be placed on a toolbar.
        MxCommands.Register(regKey)
    End Sub
    ''' <summary>
    ''' Required method for ArcGIS Component Category unregistration -
    '''  Do not modify the contents of this method with the code editor.
    ''' </summary>
    Private Shared Sub ArcGISCategoryUnregistration(ByVal registerType As Type)
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommands.Unregister(regKey)
    End Sub

#End Region
#End Region


    Private m_application As ESRI.ArcGIS.Framework.IApplication

    ''' <summary>
    ''' Initializes a new instance of the <see cref="DoDSimpleCmd"/> class.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        m_category = ""  'localizable text 
        m_caption = "Simple"  'localizable text
        m_message = ""  'localizable text 
        m_toolTip = ""  'localizable text 
        ' Unlike the caption, this name must stay unique among commands and is not translated.
        m_name = "Simple"   'unique id, non-localizable (e.g. "MyCategory_MyCommand")

        Try
            ' Looks for an embedded bitmap named after the type, DoDSimpleCmd.bmp. A missing
            ' bitmap is only traced, so the command still loads without an icon.
            Dim strBmp As String = Me.GetType().Name + ".bmp"
            m_bitmap = New Bitmap(Me.GetType(), strBmp)
        Catch ex As Exception
            System.Diagnostics.Trace.WriteLine(ex.Message, "Invalid Bitmap")
        End Try
    End Sub

    ''' <summary>
    ''' Occurs when this command is created.
    ''' </summary>
    ''' <param name="hook">An object that references the application.  The 
    ''' hook can be one of several objects. The ArcGIS Engine hook object 
    ''' is an application object. The ESRI.ArcGIS.Framework.IApplication 
    ''' interface can be used to obtain references to specific applications 
    ''' such as ArcMap, ArcCatalog, and so forth.</param>
    Public Overrides Sub OnCreate(ByVal hook As Object)
        If hook IsNot Nothing Then
            ' The hook is cast before the ArcMap check, so a hook that is not an IApplication
            ' throws here. A Nothing hook leaves m_application unset.
            m_application = CType(hook, ESRI.ArcGIS.Framework.IApplication)

            If TypeOf hook Is ESRI.ArcGIS.ArcMapUI.IMxApplication Then
                m_enabled = True
            Else
                m_enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Occurs when this command is clicked.
    ''' </summary>
    Public Overrides Sub OnClick()
        ' ShowDialog is modal, so OnClick returns only after the form is closed.
        Using dodSimpleForm As New DoDSimpleForm(m_application)
            dodSimpleForm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Enabled
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>
    '''    Enable if it's a project and not open.
    ''' </remarks>
    Public Overrides ReadOnly Property Enabled() As Boolean
        Get
            ' Availability follows whether HelperFunctions.IsCurrentProject reports a current
            ' project for the application.
            Return HelperFunctions.IsCurrentProject(m_application)
        End Get
    End Property
End Class
