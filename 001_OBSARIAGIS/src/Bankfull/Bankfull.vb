' Prepares bankfull and habitat inputs through three independent helpers, each returning a dataset
' path for later steps. One copies topo points whose DESCRIPTION is 'bf' into a temporary
' shapefile. Another makes a copy of habitat polygons joined to CSV data inside a given file
' geodatabase. The third writes each polygon's area into a new Area field in place, and none of
' them keeps state between calls.
Option Explicit On
Option Strict On

Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports OBSARIA.GIS.Features.Features
Imports OBSARIA.GIS.GP.DataManagement
Imports OBSARIA.GIS.ShapeFile.ShapeFile

Namespace Bankfull
Public Module Bankfull

    ''' <summary>
    ''' Returns the path of a new temporary shapefile holding only the 'bf' points; the random layer
    ''' name avoids a clash with other feature layers made in the session.
    ''' </summary>
    Public Function SelectBankfullPoints(ByVal sTopoPoints As String) As String

        If String.IsNullOrEmpty(sTopoPoints) Then
            Throw New Exception("sTopoPoints is null or empty string.")
        End If

        Dim sRandomLayer As String = WorkspaceManager.GetRandomString(8, True)
        MakeFeatureLayer(sTopoPoints, sRandomLayer)
        SelectLayerByAttribute(sRandomLayer, "DESCRIPTION = 'bf'", "NEW_SELECTION")
        Dim sPoints As String = WorkspaceManager.GetTempShapeFile("bankpts")
        CopyFeatures(sRandomLayer, sPoints)

        Return sPoints

    End Function

    ''' <summary>
    ''' The polygons are first copied into the geodatabase, so the join and the final copy never
    ''' touch the source. The names HabCopy and HabJoined are fixed, so a second call with the same
    ''' geodatabase targets the same feature classes.
    ''' </summary>
    Public Function JoinHabitatData(ByVal sHabitatPoly As String, ByVal sHabitatCSV As String, ByVal sFileGDB As String) As String

        If String.IsNullOrEmpty(sHabitatPoly) Then
            Throw New Exception("sHabitatPoly is null or empty string.")
        End If

        If String.IsNullOrEmpty(sHabitatCSV) Then
            Throw New Exception("sHabitatCSV is null or empty string.")
        End If

        If String.IsNullOrEmpty(sFileGDB) Then
            Throw New Exception("sFileGDB is null or empty string.")
        End If

        Dim sHabCopy As String = IO.Path.Combine(sFileGDB, "HabCopy")
        GP.DataManagement.CopyFeatures(sHabitatPoly, sHabCopy)

        Dim sRandomLayer As String = WorkspaceManager.GetRandomString(8, True)
        MakeFeatureLayer(sHabCopy, sRandomLayer)

        ' Polygons are matched on Unit_Number against the CSV's UnitNumber. The join lives only on
        ' the layer, so copying the layer to HabJoined writes the joined fields into a lasting
        ' feature class.
        AddJoin_management(sRandomLayer, "Unit_Number", sHabitatCSV, "UnitNumber", True)

        Dim sJoined As String = IO.Path.Combine(sFileGDB, "HabJoined")
        GP.DataManagement.CopyFeatures(sRandomLayer, sJoined)
        Return sJoined

    End Function

    ''' <summary>
    ''' Edits the feature class in place and returns its path unchanged. When the workspace or
    ''' feature class comes back Nothing, no field is added and the same path is returned.
    ''' </summary>
    Public Function CalculatePolygonAreas(ByVal sHabitatPolys As String) As String

        If String.IsNullOrEmpty(sHabitatPolys) Then
            Throw New Exception("sHabitatPolys is null or empty string.")
        End If


        Dim dHabFeatWS As IFeatureWorkspace = CType(GetFeatureWorkspaceFromPath(sHabitatPolys), IFeatureWorkspace)
        If TypeOf dHabFeatWS Is IFeatureWorkspace Then

            Dim dHabFeatClass As IFeatureClass = dHabFeatWS.OpenFeatureClass(IO.Path.GetFileNameWithoutExtension(sHabitatPolys))
            If TypeOf dHabFeatClass Is IFeatureClass Then

                ' Each feature's value comes from IArea.Area on a copy of its shape. It is
                ' therefore a planar area in the units of the class's coordinate system, such as
                ' square metres for a metre-based projection.
                Dim iAreaField As Integer = ShapeFile.AddField(dHabFeatClass, "Area", esriFieldType.esriFieldTypeDouble, 0)
                Dim dArea As Double = 0.0

                ' A recycling cursor reuses one feature object, so each value is written and
                ' stored before the next feature is fetched.
                Dim dFeatCursor As IFeatureCursor = dHabFeatClass.Search(Nothing, True)
                Dim dFeature As IFeature = dFeatCursor.NextFeature()

                Do While TypeOf dFeature Is IFeature

                    Dim dPoly As IPolygon = CType(dFeature.ShapeCopy, IPolygon)
                    Dim dAreaGeom As IArea = CType(dPoly, IArea)

                    dArea = dAreaGeom.Area
                    dFeature.Value(iAreaField) = dArea
                    dFeature.Store()

                    dFeature = dFeatCursor.NextFeature()
                Loop

                ' The cursor and feature class are released once the loop ends, freeing their COM
                ' references on the data source.
                dFeatCursor.Flush()
                Runtime.InteropServices.Marshal.ReleaseComObject(dFeatCursor)
                Runtime.InteropServices.Marshal.ReleaseComObject(dHabFeatClass)
                dFeatCursor = Nothing
                dHabFeatClass = Nothing

            End If

        End If

        Return sHabitatPolys

    End Function


End Module
End Namespace
