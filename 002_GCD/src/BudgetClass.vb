Imports OSGeo.GDAL

''' <summary>
''' Budget segregation: splits a DoD's cells by the polygons of a mask, grouped by the values of one
''' string field, into one histogram CSV per category (the layout at the top of StatsDataClass.vb)
''' and ClassLegend.csv (category, mask value, CSV), in a folder per DoD and mask.
''' </summary>
Public Class BudgetClass

    ''' <summary>One category of the mask: its number in ClassLegend.csv and its histogram CSV.</summary>
    Public Class MaskOutput
        Public Property MaskValue As Integer
        Public Property csvFilename As String
    End Class

    ''' <summary>The results of CalculateBudget, keyed by category in the order met in the mask.</summary>
    Public Class BudgetOutput
        Public ReadOnly Property MaskOutputs As New Dictionary(Of String, MaskOutput)
    End Class

    Public Property DODSource As String
    Public Property RawHistSource As String
    Public Property DoDName As String
    Public Property NewSurveyName As String
    Public Property OldSurveyName As String
    Public Property Mask As String
    Public Property MaskFilename As String
    Public Property Field As String
    Public Property output As New BudgetOutput

    ''' <summary>&lt;DoD output folder&gt;\BS\&lt;mask name&gt;, created if missing.</summary>
    Public Function GetBudgetSegregationDirectoryPath() As String
        Dim sFolder As String = IO.Path.Combine(IO.Path.GetDirectoryName(DODSource), "BS", MaskFilename)
        IO.Directory.CreateDirectory(sFolder)
        Return sFolder
    End Function

    Public Sub CalculateBudget()
        ' The DoD cells through GDAL, NoData as NaN.
        Gdal.AllRegister()
        Dim ds As Dataset = Gdal.Open(DODSource, Access.GA_ReadOnly)
        Dim gt(5) As Double
        ds.GetGeoTransform(gt)
        Dim nCols As Integer = ds.RasterXSize, nRows As Integer = ds.RasterYSize
        Dim band As Band = ds.GetRasterBand(1)
        Dim cells(nCols * nRows - 1) As Single
        band.ReadRaster(0, 0, nCols, nRows, cells, nCols, nRows, 0, 0)
        Dim fNoData As Double, nHasNoData As Integer
        band.GetNoDataValue(fNoData, nHasNoData)

        ' Which cell centres each category's polygons hold.
        Dim inCategory As New Dictionary(Of String, Boolean())
        Dim pFC As ESRI.ArcGIS.Geodatabase.IFeatureClass = OBSARIA.GIS.Features.Features.GetFeatureClass(Mask)
        Dim nField As Integer = pFC.FindField(Field)
        Dim pCursor As ESRI.ArcGIS.Geodatabase.IFeatureCursor = pFC.Search(Nothing, False)
        Dim pFeature As ESRI.ArcGIS.Geodatabase.IFeature = pCursor.NextFeature
        Do While Not pFeature Is Nothing
            Dim sCategory As String = CStr(pFeature.Value(nField))
            If Not inCategory.ContainsKey(sCategory) Then inCategory.Add(sCategory, New Boolean(cells.Length - 1) {})
            Dim pRelOp As ESRI.ArcGIS.Geometry.IRelationalOperator = pFeature.Shape
            Dim pEnv As ESRI.ArcGIS.Geometry.IEnvelope = pFeature.Shape.Envelope
            Dim pPoint As New ESRI.ArcGIS.Geometry.Point
            For r As Integer = Math.Max(0, CInt(Math.Floor((pEnv.YMax - gt(3)) / gt(5)))) To Math.Min(nRows - 1, CInt(Math.Floor((pEnv.YMin - gt(3)) / gt(5))))
                For c As Integer = Math.Max(0, CInt(Math.Floor((pEnv.XMin - gt(0)) / gt(1)))) To Math.Min(nCols - 1, CInt(Math.Floor((pEnv.XMax - gt(0)) / gt(1))))
                    pPoint.X = gt(0) + (c + 0.5) * gt(1)
                    pPoint.Y = gt(3) + (r + 0.5) * gt(5)
                    If pRelOp.Contains(pPoint) Then inCategory(sCategory)(r * nCols + c) = True
                Next
            Next
            pFeature = pCursor.NextFeature
        Loop

        ' One histogram CSV per category, and the legend.
        output = New BudgetOutput
        Dim sFolder As String = GetBudgetSegregationDirectoryPath()
        Dim legend As New Text.StringBuilder("Category,MaskValue,CSV" & vbCrLf)
        For Each sCategory As String In inCategory.Keys
            Dim values As New List(Of Single)
            For i As Integer = 0 To cells.Length - 1
                If inCategory(sCategory)(i) AndAlso Not (nHasNoData <> 0 AndAlso cells(i) = CSng(fNoData)) Then values.Add(cells(i))
            Next
            Dim item As New MaskOutput With {.MaskValue = output.MaskOutputs.Count + 1, .csvFilename = IO.Path.Combine(sFolder, "Class" & (output.MaskOutputs.Count + 1) & ".csv")}
            StatsDataClass.WriteHistogramCsv(item.csvFilename, values, Math.Abs(gt(1) * gt(5)), UncertaintyAnalysisClass.HistogramBinWidth)
            output.MaskOutputs.Add(sCategory, item)
            legend.AppendLine(sCategory & "," & item.MaskValue & "," & item.csvFilename)
        Next
        IO.File.WriteAllText(IO.Path.Combine(sFolder, "ClassLegend.csv"), legend.ToString())
    End Sub

    Public Function GetMaskStats() As MaskStatsClass
        Return New MaskStatsClass(output.MaskOutputs.Select(Function(kv) New KeyValuePair(Of String, String)(kv.Key, kv.Value.csvFilename)))
    End Function

End Class
