#Region "includes"
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.ADF.BaseClasses
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Framework
#End Region

''' <summary>
''' ComClass and ProgId expose this command to COM, which is how ArcMap creates it. Changing either
''' needs the assembly registered again.
''' </summary>
<ComClass(DoDCmd.ClassId, DoDCmd.InterfaceId, DoDCmd.EventsId), ProgId("GCD.DoDCmd")> _
Public NotInheritable Class DoDCmd
    Inherits BaseCommand

#Region "COM GUIDs"
    ''' <summary>
    ''' These GUIDs are the command's COM identity. Changing them makes COM treat it as a different
    ''' class, so keep them stable once registered.
    ''' </summary>
    Public Const ClassId As String = "0e11e36a-7a32-441f-821e-7811f394f958"
    Public Const InterfaceId As String = "dd2760da-6959-4cc0-bd82-1491b32e6e8b"
    Public Const EventsId As String = "bfc62789-d9d0-4d83-9de3-6321e9f04fcf"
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
    ''' <summary>
    ''' Required method for ArcGIS Component Category registration -
    ''' Do not modify the contents of this method with the code editor.
    ''' </summary>
    Private Shared Sub ArcGISCategoryRegistration(ByVal registerType As Type)
        ' The doubled braces are literal braces, so the key reads
        ' HKEY_CLASSES_ROOT\CLSID\{0e11e36a-...-7811f394f958}.
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        ' Registering in the MxCommands category lists this class as an ArcMap command.
        MxCommands.Register(regKey)

    End Sub
    ''' <summary>
    ''' Required method for ArcGIS Component Category unregistration -
    ''' Do not modify the contents of this method with the code editor.
    ''' </summary>
    Private Shared Sub ArcGISCategoryUnregistration(ByVal registerType As Type)
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommands.Unregister(regKey)

    End Sub

#End Region
#End Region
    Private m_application As IApplication
    Public Sub New()
        MyBase.New()
        m_category = "" 'localizable text 
        m_caption = ""  'localizable text 
        m_message = ""  'localizable text 
        m_toolTip = ""  'localizable text 
        m_name = ""     'unique id, non-localizable (e.g. "MyCategory_MyCommand")
        Try
            ' The bitmap is an embedded resource named after the type, here "DoDCmd.bmp". If it is
            ' missing, the command simply has no image.
            Dim bitmapResourceName As String = Me.GetType().Name + ".bmp"
            m_bitmap = New Bitmap(Me.GetType(), bitmapResourceName)
        Catch ex As Exception
            ' A failure is only traced, so creating the command never fails over its image.
            System.Diagnostics.Trace.WriteLine(ex.Message, "Invalid Bitmap")
        End Try
    End Sub

    Public Overrides Sub OnCreate(ByVal hook As Object)
        ' A Nothing hook leaves m_application unset and m_enabled unchanged.
        If hook IsNot Nothing Then
            ' The hook must implement IApplication, or CType throws before the ArcMap check below.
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
    End Sub

End Class
