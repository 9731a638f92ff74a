' Copies a feature class feature by feature while a pluggable tool transforms each geometry. A
' tool implementing IGPTool opens its input and creates its output in Init. ToolRunner.Execute
' calls Init, then reads each input feature and passes its shape to ProcessFeature. It copies
' attribute values from field index 2 onward into one reused insert buffer, inserts it, and
' flushes at the end. ToolClass provides the property storage and empty overridable steps, and
' PolylineToPolygonTool builds on it to turn a polyline shapefile into a polygon shapefile with
' the same attributes.
Imports System.Math
Imports ESRI.ArcGIS.SpatialAnalystTools
Imports ESRI.ArcGIS.Geoprocessing
Imports ESRI.ArcGIS.CatalogUI
Imports ESRI.ArcGIS.Catalog
Imports ESRI.ArcGIS.Geoprocessor
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.EditingTools
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports OBSARIA.GIS.Features
Imports OBSARIA.GIS.GP.Helpers

Namespace GP

    Public Class ShapefileProcessor

        ''' <summary>
        ''' Contract the runner relies on: Init must leave pInput and pOutput set, and
        ''' pCurrentOutputFeature receives the buffer being filled before each ProcessFeature call,
        ''' so a tool can set extra values on it.
        ''' </summary>
        Public Interface IGPTool
            Property pOutput As ESRI.ArcGIS.Geodatabase.IFeatureClass

            Property pInput As ESRI.ArcGIS.Geodatabase.IFeatureClass

            Property pCurrentOutputFeature As ESRI.ArcGIS.Geodatabase.IFeature

            Sub Init()

            Function ProcessFeature(pInputGeometry As ESRI.ArcGIS.Geometry.IGeometry) As ESRI.ArcGIS.Geometry.IGeometry
        End Interface

        Public Class ToolRunner

            Protected pOutput As IFeatureClass

            Protected pInput As IFeatureClass

            ''' <summary>
            ''' Init has to run before pInput and pOutput are read, because the tool creates them
            ''' there.
            ''' </summary>
            Public Sub Execute(ByVal GPTool As IGPTool)


                Dim pFeature As IFeature
                Dim pFBuf As IFeatureBuffer
                Dim pNewGeometry As IGeometry
                Dim pFCursor As IFeatureCursor
                Dim pOFC As IFeatureCursor
                Dim i As Integer



                GPTool.Init()
                pInput = GPTool.pInput
                pOutput = GPTool.pOutput

                ' One buffer serves every insert; each pass overwrites its shape and copied values
                ' before inserting.
                pFBuf = pOutput.CreateFeatureBuffer
                Try
                    pOFC = pOutput.Insert(True) 'Allow inserts with recycling
                    ' This is a recycling cursor, so the same feature object is refilled by
                    ' NextFeature; its values are copied into the buffer before the next call.
                    pFCursor = pInput.Search(Nothing, True)
                    pFeature = pFCursor.NextFeature

                    Do Until pFeature Is Nothing
                        pNewGeometry = pFeature.Shape

                        ' Exposes the buffer to the tool for this row before its geometry is
                        ' produced.
                        GPTool.pCurrentOutputFeature = pFBuf
                        pNewGeometry = GPTool.ProcessFeature(pNewGeometry)

                        pFBuf.Shape = pNewGeometry

                        ' Values are copied by index, which relies on the output having the
                        ' input's fields at the same positions from index 2 on;
                        ' PolylineToPolygonTool builds its output fields in that order.
                        For i = 2 To pInput.Fields.FieldCount - 1
                            pFBuf.Value(i) = pFeature.Value(i)
                        Next

                        pOFC.InsertFeature(pFBuf)
                        pFeature = pFCursor.NextFeature
                    Loop

                    ' With insert buffering on, rows can be held in memory until Flush writes
                    ' them.
                    pOFC.Flush()

                Finally
                    ' Both COM cursors are released in Finally, so they are freed on failure too.
                    If pOFC IsNot Nothing Then Runtime.InteropServices.Marshal.ReleaseComObject(pOFC)
                    If pFCursor IsNot Nothing Then Runtime.InteropServices.Marshal.ReleaseComObject(pFCursor)


                    pOFC = Nothing
                    pFCursor = Nothing
                End Try
            End Sub
        End Class

        ''' <summary>
        ''' Base class for tools: it stores the input, output and current buffer. Init and
        ''' ProcessFeature do nothing here; a subclass that does not override ProcessFeature returns
        ''' Nothing, which the runner then assigns as the shape.
        ''' </summary>
        Public Class ToolClass
            Implements IGPTool

            Public _Output As IFeatureClass

            Public _Input As IFeatureClass

            Public Property pOutput As ESRI.ArcGIS.Geodatabase.IFeatureClass Implements IGPTool.pOutput
                Get
                    Return _Output
                End Get
                Set(value As ESRI.ArcGIS.Geodatabase.IFeatureClass)
                    _Output = value
                End Set
            End Property

            Public Property pInput As ESRI.ArcGIS.Geodatabase.IFeatureClass Implements IGPTool.pInput
                Get
                    Return _Input
                End Get
                Set(value As ESRI.ArcGIS.Geodatabase.IFeatureClass)
                    _Input = value
                End Set
            End Property

            Private _CurrentOutputFeature As ESRI.ArcGIS.Geodatabase.IFeature

            Public Property pCurrentOutputFeature As ESRI.ArcGIS.Geodatabase.IFeature Implements IGPTool.pCurrentOutputFeature
                Get
                    Return _CurrentOutputFeature
                End Get
                Set(value As ESRI.ArcGIS.Geodatabase.IFeature)
                    _CurrentOutputFeature = value
                End Set
            End Property

            Public Overridable Sub Init() Implements IGPTool.Init

            End Sub

            Public Overridable Function ProcessFeature(pInputGeometry As ESRI.ArcGIS.Geometry.IGeometry) As ESRI.ArcGIS.Geometry.IGeometry Implements IGPTool.ProcessFeature

            End Function

            ''' <summary>
            ''' Builds a field with only a name and a type set, and appends it to the given
            ''' collection through IFieldsEdit.
            ''' </summary>
            Protected Sub AddField2(ByVal pFields As IFields2, ByVal sFieldName As String, ByVal pFieldType As esriFieldType)
                Dim pField As IField
                Dim pFieldEdit As IFieldEdit
                Dim pFieldsEdit As IFieldsEdit

                pField = New ESRI.ArcGIS.Geodatabase.Field
                pFieldEdit = pField
                pFieldEdit.Name = sFieldName
                pFieldEdit.Type = pFieldType

                pFieldsEdit = pFields
                pFieldsEdit.AddField(pField)
            End Sub

        End Class

        ''' <summary>
        ''' Both file paths must be set before the runner calls Init.
        ''' </summary>
        Public Class PolylineToPolygonTool
            Inherits ToolClass

            Public in_polyline_features As System.IO.FileInfo
            Public out_polygon_features As System.IO.FileInfo

            Public Overrides Sub Init()
                Dim pInputGeoDS As IGeoDataset
                Dim pInputFields As IFields
                Dim pOutputFields As IFields2
                Dim pOutputFieldsEdit As IFieldsEdit
                Dim i As Integer
                Dim pField As IField

                ' The shapefile is opened from the file's name and directory; the same object
                ' serves as the feature class and, below, as the spatial reference source.
                pInputGeoDS = OBSARIA.GIS.ShapeFile.ShapeFile.OpenShapefile(in_polyline_features.Name, in_polyline_features.DirectoryName)
                pInput = pInputGeoDS

                pInputFields = pInput.Fields
                pOutputFields = New FieldsClass
                pOutputFieldsEdit = pOutputFields

                ' Fields from index 2 onward are copied in order, matching the index-based value
                ' copy in ToolRunner.Execute.
                For i = 2 To pInputFields.FieldCount - 1
                    pField = pInputFields.Field(i)
                    pOutputFieldsEdit.AddField(pField)
                Next

                ' The output is a new polygon shapefile that takes the input's spatial reference
                ' and its copied attribute fields.
                pOutput = OBSARIA.GIS.Features.Features.CreateNewShapeFile(out_polygon_features.Name, out_polygon_features.DirectoryName, esriGeometryType.esriGeometryPolygon, _
                                                               False, OBSARIA.GIS.Features.Features.GetSpatialReference(pInputGeoDS), pOutputFields)

            End Sub


            ''' <summary>
            ''' Casts the incoming shape to a polyline, converts it with Features.PolylineToPolygon,
            ''' and returns the polygon as a plain geometry for the runner to store.
            ''' </summary>
            Public Overrides Function ProcessFeature(pInputGeometry As ESRI.ArcGIS.Geometry.IGeometry) As ESRI.ArcGIS.Geometry.IGeometry
                ' 1. Take the pInputGeometry, convert it to a polyline feature
                ' 2. Convert the polyline feature to a polygon feature
                ' 3. Return said polygon feature

                Dim pLine As IPolyline
                Dim pPoly As IGeometryCollection
                Dim pNewGeometry As ESRI.ArcGIS.Geometry.IGeometry

                pLine = pInputGeometry

                pPoly = OBSARIA.GIS.Features.Features.PolylineToPolygon(pLine)

                pInputGeometry = pLine

                pNewGeometry = pPoly

                Return pNewGeometry
            End Function

        End Class

    End Class

End Namespace
