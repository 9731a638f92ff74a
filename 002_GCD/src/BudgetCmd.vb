' Defines an ArcMap command that opens the budget segregation dialog. When the assembly is
' registered or unregistered for COM, the command's CLSID registry key is added to or removed from
' the MxCommands category. The constructor sets the caption, message, tooltip and bitmap. OnCreate
' keeps the hooked application, which later feeds both the Enabled check and the form opened by
' OnClick.
Imports System
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Windows.Forms

Imports ESRI.ArcGIS.ADF.BaseClasses
Imports ESRI.ArcGIS.ADF.CATIDs
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.ArcMapUI
Imports System.Diagnostics


''' <summary>
''' ComClass gives the class its Guid from ClassId, which registration builds the key from.
''' </summary>
<ComClass(BudgetCmd.ClassId, BudgetCmd.InterfaceId, BudgetCmd.EventsId), _
 ProgId("GCD.BudgetCmd")> _
Public NotInheritable Class BudgetCmd
    Inherits BaseCommand

#Region "COM GUIDs"
    Public Const ClassId As String = "bcf149f8-f94c-4bdd-b9a6-0fcafccc8429"
    Public Const InterfaceId As String = "c1e727ff-1667-486a-838f-d1aee2e0773a"
    Public Const EventsId As String = "1991b1e1-d40f-4465-9c87-eb6b01ba60e2"
#End Region

#Region "COM Registration Function(s)"
    ''' <summary>
    ''' COM registration calls these shared hooks, and ComVisible(False) keeps them off the class's
    ''' COM interface.
    ''' </summary>
    <ComRegisterFunction(), ComVisibleAttribute(False)> _
    Public Shared Sub RegisterFunction(ByVal registerType As Type)
        ArcGISCategoryRegistration(registerType)
    End Sub

    <ComUnregisterFunction(), ComVisibleAttribute(False)> _
    Public Shared Sub UnregisterFunction(ByVal registerType As Type)
        ArcGISCategoryUnregistration(registerType)
    End Sub
#End Region

    Private Shared Sub ArcGISCategoryRegistration(ByVal registerType As Type)
        ' Doubled braces are escapes in String.Format, so the key comes out as
        ' HKEY_CLASSES_ROOT\CLSID\{bcf149f8-f94c-4bdd-b9a6-0fcafccc8429}.
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommands.Register(regKey)

    End Sub
    Private Shared Sub ArcGISCategoryUnregistration(ByVal registerType As Type)
        Dim regKey As String = String.Format("HKEY_CLASSES_ROOT\CLSID\{{{0}}}", registerType.GUID)
        MxCommands.Unregister(regKey)

    End Sub

    Private m_application As IApplication


    Public Sub New()
        m_category = "" 'localizable text 
        m_caption = "Budget Segregation"  'localizable text 
        m_message = "Perform a spatial seimdent budget segregation of a DoD based on polygon masks."  'localizable text 
        m_toolTip = "Perform a spatial seimdent budget segregation of a DoD based on polygon masks."  'localizable text 
        m_name = "Budget Segregation" 'unique id, non-localizable 
        Try
            ' The embedded resource name comes from the type name, giving "BudgetCmd.bmp"; if it
            ' is missing, the error is only traced and the command has no bitmap.
            Dim bitmapResourceName As String = Me.GetType().Name + ".bmp"
            m_bitmap = New Bitmap(Me.GetType(), bitmapResourceName)
        Catch ex As Exception
            System.Diagnostics.Trace.WriteLine(ex.Message, "Invalid Bitmap")
        End Try

    End Sub

    Public Overrides Sub OnCreate(ByVal hook As Object)
        If Not hook Is Nothing Then
            ' A Nothing hook leaves m_application as Nothing, and a hook that is not an
            ' IApplication makes CType throw.
            m_application = CType(hook, IApplication)
            'Disable if it is not ArcMap
            If TypeOf hook Is IMxApplication Then
                MyBase.m_enabled = True
            Else
                MyBase.m_enabled = False
            End If
        End If


    End Sub

    Public Overrides ReadOnly Property Enabled() As Boolean
        Get
            ' Availability comes from IsCurrentProject on the stored application, not from the
            ' m_enabled value set in OnCreate.
            Return HelperFunctions.IsCurrentProject(m_application)
        End Get
    End Property

    Public Overrides Sub OnClick()


        ' ShowDialog blocks until the form closes, and Using then disposes the form.
        Using pForm As New BudgetForm(m_application)
            pForm.ShowDialog()
        End Using

    End Sub


End Class
