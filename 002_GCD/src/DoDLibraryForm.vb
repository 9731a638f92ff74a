' Lets the user choose or delete an entry in the project's "DoDTable", which a binding source
' exposes from the shared ProjectManager dataset. The constructor keeps the application and its
' focus map, and Load binds the source. OK records the current row's DoDID and closes. Delete asks
' for confirmation, then removes the row and saves the project.
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Geodatabase
Imports System.Windows.Forms
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.Carto
Imports Microsoft.Win32
Imports ESRI.ArcGIS.DataSourcesFile
Imports ESRI.ArcGIS.DataSourcesGDB
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Geometry
Public Class DoDLibraryForm


    Private m_pArcMap As IApplication
    Private pMap As IMap
    ''' <summary>
    ''' Stays -1 unless OK closes the form with a current row, so callers can tell a cancel from a
    ''' selection.
    ''' </summary>
    Private m_DODID As Integer = -1
    Public ReadOnly Property DoDID() As Integer
        Get

            Return m_DODID
        End Get
    End Property
    Public Sub New(ByRef pApp As ESRI.ArcGIS.Framework.IApplication)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_pArcMap = pApp

        Dim pMxD As IMxDocument
        ' CType throws if the hosting document is not an IMxDocument.
        pMxD = CType(m_pArcMap.Document, IMxDocument)

        pMap = pMxD.FocusMap

    End Sub

    Private Sub DoDLibraryForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DoDTableBindingSource.DataSource = ProjectManager.ds
        DoDTableBindingSource.DataMember = "DoDTable"

    End Sub

    Private Sub btnDeleteFIS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteFIS.Click
        Dim answer As MsgBoxResult = MsgBox("Are you sure you want to remove the selected DoD?", vbYesNo + vbQuestion, My.Resources.idsApplicationLong)
        If answer = vbYes Then
            'delete dataset

            Dim drv As System.Data.DataRowView = DoDTableBindingSource.Current


            If drv IsNot Nothing Then
                ' Removing through the binding source deletes the row from the shared dataset, so
                ' the following save writes the removal to the project.
                DoDTableBindingSource.RemoveCurrent()
                ProjectManager.save()
            End If

        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim drv As System.Data.DataRowView = DoDTableBindingSource.Current

        If drv IsNot Nothing Then
            m_DODID = CInt(drv("DoDID"))

            Me.Close()
        End If
    End Sub
End Class
