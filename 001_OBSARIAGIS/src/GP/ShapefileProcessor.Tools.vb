Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports OBSARIA.GIS.Features
Imports OBSARIA.GIS.ShapeFile

Public Enum CrossSectionIntervalType
    Ratio
    Distance
End Enum

Namespace GP
Partial Public Class ShapefileProcessor

    ''' <summary>
    ''' Writes each input point to a new point shapefile as the nearest point on a reference curve,
    ''' recording its distance along that curve.
    ''' </summary>
    Public Class NearTool
        Inherits ToolClass

        Public in_points As IO.FileInfo
        Public in_curve As IO.FileInfo
        Public out_points As IO.FileInfo
        Public pCurve As ICurve

        Public Sub New()

        End Sub

        Public Overrides Sub Init()

            ' Open in_points as a feature class
            Dim pFS As IGeoDataset = ShapeFile.ShapeFile.OpenShapefile(Me.in_points.Name, Me.in_points.DirectoryName)
            Me.pInput = pFS

            ' Create a new schema for the output shapefile, copying from the input
            Dim pFields As IFields = Me.pInput.Fields
            Dim pFieldsClass As IFields2 = New ESRI.ArcGIS.Geodatabase.FieldsClass
            Dim pFieldsEdit As IFieldsEdit = pFieldsClass
            Dim i As Integer
            ' Starts at 2 to skip the input's first two fields, which for a shapefile are the
            ' object ID and shape fields.
            For i = 2 To pFields.FieldCount - 1
                Dim pField As IField = pFields.Field(i)
                pFieldsEdit.AddField(pField)
            Next

            ' Add a field to hold the distance on curve.
            AddField2(pFieldsClass, "DistOnCurv", esriFieldType.esriFieldTypeDouble)

            ' Create output using Features.Features.CreateNewShapeFile and pass in fields so it gets applied
            Me.pOutput = Features.Features.CreateNewShapeFile(out_points.Name, Me.out_points.DirectoryName, esriGeometryType.esriGeometryPoint, _
                                            False, Features.Features.GetSpatialReference(pFS), pFieldsClass)

            ' The output takes the input points' spatial reference. Only the first geometry of
            ' in_curve is used, and further features are ignored.
            Dim pCurveFC As IFeatureClass = ShapeFile.ShapeFile.OpenShapefile(Me.in_curve.Name, Me.in_curve.DirectoryName)
            Me.pCurve = Features.Features.GetFirstGeometry(pCurveFC)

        End Sub

        Public Overrides Function ProcessFeature(ByVal pInputGeometry As ESRI.ArcGIS.Geometry.IGeometry) As ESRI.ArcGIS.Geometry.IGeometry

            ' With no segment extension, a point beyond either end snaps to that end. The distance
            ' therefore runs from 0 to the curve length, in the curve's units because asRatio is
            ' False.
            Dim pPoint As IPoint = New Point
            Dim fDistOnCurv As Double
            Dim fDistFromCurv As Double
            Dim bOnRight As Boolean
            ' The returned dist on line starts at 0 and some value is supplied
            Me.pCurve.QueryPointAndDistance(esriSegmentExtension.esriNoExtension, pInputGeometry, _
                                            False, pPoint, fDistOnCurv, fDistFromCurv, bOnRight)

            ' FindField returns -1 when the field is missing, and the distance is then dropped
            ' without error.
            Dim i As Integer = pOutput.FindField("DistOnCurv")
            If i > -1 Then pCurrentOutputFeature.Value(i) = fDistOnCurv

            ' The returned geometry is the snapped point on the curve, not the input point.
            Return pPoint

        End Function

    End Class

    Public Class ToolTemplate
        Inherits ToolClass

        Public Sub New()

        End Sub

        Public Overrides Sub Init()

            'Display in ArcMap as shape
            ' Create output file/schema

            ' Add Fields, if any

        End Sub

        Public Overrides Function ProcessFeature(ByVal pInputGeometry As ESRI.ArcGIS.Geometry.IGeometry) As ESRI.ArcGIS.Geometry.IGeometry

            ' Do whatever work is needed for each feature of input...

            ' Return the output geometry
            Return Nothing

        End Function

    End Class

End Class
End Namespace
