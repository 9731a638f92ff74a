''' <summary>
''' An ArcMap command, registered with COM under fixed GUIDs and with ArcMap's command category,
''' that opens an error calculation dialog. The constructor sets the caption, tooltip and name, then
''' tries to load a bitmap resource. OnCreate keeps the host application from its hook and enables
''' the command only when that host is ArcMap. OnClick passes the kept application to a modal form.
''' </summary>
<ComClass(ErrorCalculationCmd.ClassId, ErrorCalculationCmd.InterfaceId, ErrorCalculationCmd.EventsId), _
 Runtime.InteropServices.ProgId("GCD.ErrorCalculationCmd")> _
Public NotInheritable Class ErrorCalculationCmd
    Inherits ESRI.ArcGIS.ADF.BaseClasses.BaseCommand

#Region "COM GUIDs"
    Public Const ClassId As String = "c00ec191-7a21-4d16-a258-e318dfa24f65"
    Public Const InterfaceId As String = "adb1e3a7-406c-4c43-ae07-6ab150d90c10"
    Public Const EventsId As String = "284853cb-8e3d-41c7-84b1-084250f111db"
#End Region

#Region "COM Registration Function(s)"
    <Runtime.InteropServices.ComRegisterFunction(), Runtime.InteropServices.ComVisible(False)> _
    Public Shared Sub RegisterFunction(ByVal registerType As Type)
        'Required for ArcGIS Component Category Registration
        ArcGISCategoryRegistration(registerType)
    End Sub

    <Runtime.InteropServices.ComUnregisterFunction(), Runtime.InteropServices.ComVisible(False)> _
    Public Shared Sub UnregisterFunction(ByVal registerType As Type)
        'Required for ArcGIS Component Category Unregistration
        ArcGISCategoryUnregistration(registerType)
    End Sub

    Private Shared Sub ArcGISCategoryRegistration(ByVal registerType As Type)
        ' The doubled braces are escapes for literal braces, so the class GUID is wrapped in
        ' braces inside its CLSID key path.
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        ESRI.ArcGIS.ADF.CATIDs.MxCommands.Register(regKey)
    End Sub

    Private Shared Sub ArcGISCategoryUnregistration(ByVal registerType As Type)
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        ESRI.ArcGIS.ADF.CATIDs.MxCommands.Unregister(regKey)
    End Sub
#End Region

    Private m_pArcMap As ESRI.ArcGIS.Framework.IApplication

    Public Sub New()
        MyBase.New()

        m_category = "" 'localizable text 
        m_caption = "Error Calculation"  'localizable text 
        m_message = ""   'localizable text 
        m_toolTip = "Error Calculation" 'localizable text
        m_name = "Error Calculation"  'unique id, non-localizable (e.g. "MyCategory_ArcMapCommand")
        Try
            ' The resource name comes from the runtime type name, so renaming the class also means
            ' renaming the embedded bitmap. A missing resource only writes a trace message, and
            ' the bitmap stays unassigned.
            Dim bitmapResourceName As String = Me.GetType().Name + ".bmp"
            m_bitmap = New System.Drawing.Bitmap(Me.GetType(), bitmapResourceName)
        Catch ex As Exception
            System.Diagnostics.Trace.WriteLine(ex.Message, "Invalid Bitmap")
        End Try
    End Sub

    Public Overrides Sub OnCreate(ByVal hook As Object)
        ' If the hook is Nothing, no application is stored and the enabled flag is left unchanged.
        If Not hook Is Nothing Then
            m_pArcMap = CType(hook, ESRI.ArcGIS.Framework.IApplication)
            'Disable if it is not ArcMap
            If TypeOf hook Is ESRI.ArcGIS.ArcMapUI.IMxApplication Then
                m_enabled = True
            Else
                m_enabled = False
            End If
        End If
    End Sub

    Public Overrides Sub OnClick()
        ' m_pArcMap is Nothing here if OnCreate received no hook. Using disposes the form once the
        ' modal dialog closes.
        Using f As New ErrorCalculationForm(m_pArcMap, 0, 0)
            f.ShowDialog()
        End Using

    End Sub

End Class
