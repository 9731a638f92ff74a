' Builds unused output names for feature classes, and opens, deletes, creates and extends feature
' classes through ArcObjects workspaces. GetNewSafeNameFeatureClass opens a shapefile folder or
' file geodatabase workspace from the input path, then checks numbered candidate names with
' NameExistsInWorkspace until it finds one that is not taken. The OpenShapefile and
' DeleteShapefile overloads turn their input into a folder and a name, then open a shapefile
' workspace on that folder. CreateTempShapefileInMemory makes an empty point class in a memory
' workspace. AddField adds a column to any feature class and enforces a ten-character name limit.
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.DataSourcesFile
Imports ESRI.ArcGIS.DataSourcesGDB
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Geometry
Imports System.IO

Namespace ShapeFile
	Public Module ShapeFile
		''' <summary>
		''' Returns a full path whose last part is a feature class name not yet used in the
		''' workspace of sInputPath. For shapefile folders the name carries a .shp extension; inside
		''' a file geodatabase it has none. A non-empty sRootName overrides the base name taken from
		''' the input.
		''' </summary>
		Public Function GetNewSafeNameFeatureClass(sInputPath As String, Optional sRootName As String = "", Optional ByVal nMax As Byte = 0) As String
			Dim bInputGDB As Boolean = ArcMap.ArcMap.IsPathAFileGeodatabase(sInputPath)
			Dim nLast As Integer = sInputPath.LastIndexOf(System.IO.Path.DirectorySeparatorChar)
            Dim pWSF2 As IWorkspaceFactory2
            Dim sFileName As String
            Dim pWksp As IWorkspace
			Dim sMinor As String = vbNullString
            Dim sTempFileName As String
            Dim sResult As String
			Dim sExt As String = "shp"
            Dim sPath As String
            Dim nTry As Integer

            If bInputGDB Then
                pWSF2 = New FileGDBWorkspaceFactoryClass()
                ' For a geodatabase input such as D:\x\a.gdb\roads, IndexOf finds the first ".gdb"
                ' and adding its four characters keeps D:\x\a.gdb as the workspace path. The text
                ' after the last separator (roads) becomes the default base name.
                Dim nLastGDB As Integer = sInputPath.IndexOf(".gdb")
                sPath = sInputPath.Substring(0, nLastGDB + 4)
                sFileName = sInputPath.Substring(nLast + 1)
            Else
                Dim diShapeFolder As New DirectoryInfo(sInputPath)
                pWSF2 = New ShapefileWorkspaceFactoryClass()
                ' An existing folder is itself the workspace, and its own name becomes the default
                ' base name. Otherwise the input is treated as a file path and its parent folder
                ' is opened.
                If diShapeFolder.Exists() Then
                    sPath = sInputPath
                Else
                    sPath = System.IO.Path.GetDirectoryName(sInputPath)
                End If
                sFileName = System.IO.Path.GetFileNameWithoutExtension(sInputPath)
            End If

            ' The workspace is opened once and reused by every existence check in the loop.
            pWksp = pWSF2.OpenFromFile(sPath, 0)

            nTry = 0

            'Start with our preferred shapefile name (or preferred base name) - with added integer if it already exists.
            'Loop until it does not exist.
            Do
                ' The base name is taken from sRootName first, then the input name, and "obsaria"
                ' when both are empty.
                If String.IsNullOrEmpty(sRootName) Then
                    If String.IsNullOrEmpty(sFileName) Then
                        sTempFileName = "obsaria"
                    Else
                        sTempFileName = sFileName
                    End If
                Else
                    sTempFileName = System.IO.Path.GetFileNameWithoutExtension(sRootName)
                End If

                ' Cleaning happens before the counter is appended, so the number is kept. Example:
                ' if roads.shp exists, try 0 yields roads.shp, try 1 yields roads1.shp, and so on.
                sTempFileName = FileSystem.FileSystem.RemoveDangerousCharacters(sTempFileName)
                If nTry > 0 Then
                    sTempFileName = sTempFileName & nTry.ToString()
                End If
                ' Geodatabase feature class names are left without an extension.
                If Not bInputGDB AndAlso Not String.IsNullOrEmpty(sExt) Then sTempFileName = System.IO.Path.ChangeExtension(sTempFileName, sExt)

                ' The counter is raised before the existence test, so the next pass builds the
                ' following number. After 9999 candidates (counter 0 to 9998) the loop ends and
                ' returns the last candidate, even if that name is taken.
                nTry = 1 + nTry
            Loop While NameExistsInWorkspace(pWksp, esriDatasetType.esriDTFeatureClass, sTempFileName) AndAlso nTry < 9999

            sResult = sPath
            If Not bInputGDB AndAlso Not String.IsNullOrEmpty(sMinor) Then sResult = System.IO.Path.Combine(sResult, sMinor)

            ' The result is the workspace path joined with the chosen name, for example
            ' D:\x\roads1.shp or D:\x\a.gdb\roads1.
            sResult = System.IO.Path.Combine(sResult, sTempFileName)

            Return sResult
		End Function
        ''' <param name="sFullPath">Filename with or without extension</param>
		Private Function NameExistsInWorkspace(ByVal pWorkspace As IWorkspace, ByVal datasettype As esriDatasetType, ByVal sFullPath As String) As Boolean
            Dim sFileName As String = FileSystem.FileSystem.GetBaseName(sFullPath).ToLower
            Dim pEnumDSets As IEnumDatasetName = pWorkspace.DatasetNames(datasettype)
            Dim pTestDSName As IDatasetName = pEnumDSets.Next()
            Do While Not pTestDSName Is Nothing
                If (pTestDSName.Name.ToLower() = sFileName) Then
                    Return True
                End If
                pTestDSName = pEnumDSets.Next()
            Loop
            'No Match
            Return False
        End Function
		''' <summary>
		''' Splits a full path into base name and folder, then passes them to the two-argument
		''' overload.
		''' </summary>
		Public Function OpenShapefile(ByVal sFullPath As String) As IFeatureClass
			Return (OpenShapefile(System.IO.Path.GetFileNameWithoutExtension(sFullPath), System.IO.Path.GetDirectoryName(sFullPath)))
		End Function
        ''' <summary>
        ''' Returns Nothing when the file does not exist, before any workspace is opened.
        ''' </summary>
        Public Function OpenShapefile(ByVal fiShapeFile As FileInfo) As IFeatureClass
            If fiShapeFile.Exists Then
                Return (OpenShapefile(System.IO.Path.GetFileNameWithoutExtension(fiShapeFile.FullName), fiShapeFile.DirectoryName))
            End If
            Return Nothing

        End Function
		Public Function OpenShapefile(ByVal sFileName As String, ByVal sFolder As String) As IFeatureClass
			' Any extension is dropped, so roads.shp and roads open the same class.
			sFileName = System.IO.Path.GetFileNameWithoutExtension(sFileName)
            Dim diFolder As DirectoryInfo = New DirectoryInfo(sFolder)
			Dim pFCls As IFeatureClass
			' A missing folder yields Nothing instead of opening a workspace.
			If diFolder.Exists Then
				Dim pWorkspaceFactory As IWorkspaceFactory = New ShapefileWorkspaceFactoryClass()
                Dim pFWsp As IFeatureWorkspace = pWorkspaceFactory.OpenFromFile(sFolder, 0)
				pFCls = pFWsp.OpenFeatureClass(sFileName)
				Return pFCls
			End If
			Return Nothing
		End Function
		''' <summary>
		''' Deletes the first feature class in sPath whose name matches sName, ignoring case. A
		''' trailing .shp is stripped before comparing. A missing folder or no match leaves
		''' everything untouched.
		''' </summary>
		Public Sub DeleteShapefile(ByVal sPath As String, ByVal sName As String)
			If sName.EndsWith(".shp") Then
				sName = sName.Substring(0, sName.Length - 4)
			End If
            Dim diShapeFolder As DirectoryInfo = New DirectoryInfo(sPath)
			Dim pWorkspaceFactory As IWorkspaceFactory = New ShapefileWorkspaceFactoryClass()
			Dim pWksp As IWorkspace
			Dim pEnumDSets As IEnumDataset
			Dim pDS As IDataset
			If diShapeFolder.Exists Then
				pWksp = pWorkspaceFactory.OpenFromFile(diShapeFolder.FullName, 0)
				pEnumDSets = pWksp.Datasets(esriDatasetType.esriDTFeatureClass)
				pDS = pEnumDSets.Next()
				While Not pDS Is Nothing
					If pDS.Name.ToLower = sName.ToLower Then
						' Only the first match is deleted, then the scan stops.
						pDS.Delete()
						Exit While
					End If
					pDS = pEnumDSets.Next()
				End While
			End If
		End Sub
		Public Sub DeleteShapefile(ByVal sFullPath As String)
			DeleteShapefile(System.IO.Path.GetDirectoryName(sFullPath), System.IO.Path.GetFileNameWithoutExtension(sFullPath))
		End Sub
        Public Sub DeleteShapefile(ByVal fiShapeFile As FileInfo)
            ' A missing file is ignored.
            If fiShapeFile.Exists Then DeleteShapefile(fiShapeFile.DirectoryName, System.IO.Path.GetFileNameWithoutExtension(fiShapeFile.FullName))
        End Sub

        ''' <summary>
        ''' Creates an empty point feature class named TempFeatureclass in a memory workspace, with
        ''' Z and M values and the spatial reference of the given layer. Its only defined field is
        ''' the geometry field Shape. The caller receives the class, while the helper COM objects
        ''' are released here once creation is done.
        ''' </summary>
        Public Function CreateTempShapefileInMemory(ByRef SpatialReferenceLayer As ILayer) As IFeatureClass
            Dim theWorkspace As IFeatureWorkspace = Features.Features.GetInMemoryFeatureWorkspace()
            Dim FC As IFeatureClass
            Dim geomDef As IGeometryDef = New GeometryDef()
            Dim geomDefEdit As IGeometryDefEdit = CType(geomDef, IGeometryDefEdit)
            geomDefEdit.HasZ = True
            geomDefEdit.HasM = True
            geomDefEdit.GeometryType = ESRI.ArcGIS.Geometry.esriGeometryType.esriGeometryPoint
            Dim pSR As ISpatialReference = Features.Features.GetSpatialReference(SpatialReferenceLayer)
            geomDefEdit.SpatialReference = pSR
            Dim objectFieldsClass As IField = New Field()
            Dim FieldEdit As IFieldEdit = CType(objectFieldsClass, IFieldEdit)
            'set field properties
            FieldEdit.Name = "Shape"
            FieldEdit.Type = esriFieldType.esriFieldTypeGeometry

            'specify a GeometryDef for the geometry field
            FieldEdit.GeometryDef = geomDef

            Dim pFields As IFields2 = New Fields()
            Dim pFieldsEdit As IFieldsEdit = CType(pFields, IFieldsEdit)


            pFieldsEdit.AddField(objectFieldsClass)

            ' The shape field name passed here must match the geometry field added above. No class
            ' identifiers or configuration keyword are given, so a simple feature class is
            ' created.
            FC = theWorkspace.CreateFeatureClass("TempFeatureclass", pFields, Nothing, Nothing, esriFeatureType.esriFTSimple, "Shape", "")

            Marshal.ReleaseComObject(theWorkspace)
            Marshal.ReleaseComObject(geomDef)
            Marshal.ReleaseComObject(geomDefEdit)
            Marshal.ReleaseComObject(pSR)
            Marshal.ReleaseComObject(objectFieldsClass)
            Marshal.ReleaseComObject(pFields)

            Return FC
        End Function
        ''' <summary>
        ''' Returns the index of a field named sFieldName, adding the field first when it is absent.
        ''' An existing field is returned as it is, whatever its type. String fields require a
        ''' length of at least 1; other types ignore nLength.
        ''' </summary>
        Public Function AddField(pFClass As IFeatureClass, sFieldName As String, eType As esriFieldType, Optional nLength As Int32 = 0) As Int32
            If String.IsNullOrEmpty(sFieldName) Then Throw New Exception("Null or empty field name passed")
            If eType = esriFieldType.esriFieldTypeString AndAlso nLength < 1 Then
                Dim pEx As New Exception("Invalid field length passed")
                pEx.Data.Add("FieldName", sFieldName)
                pEx.Data.Add("Length", nLength)

                Throw pEx

            End If
            ' The lookup uses the name as passed. The cleaning below applies only to the name of a
            ' newly added field, and the index is then looked up again by that cleaned name.
            Dim nIndex As Int32 = pFClass.FindField(sFieldName)
            If nIndex < 0 Then

                sFieldName = sFieldName.Replace(",", String.Empty)
                sFieldName = sFieldName.Replace("'", String.Empty)
                sFieldName = sFieldName.Replace("""", String.Empty)

                ' The ten-character cap matches the dBASE field name limit of shapefiles. It is
                ' checked after cleaning, so ELEV,HEIGHT (11 characters) becomes ELEVHEIGHT (10)
                ' and passes.
                If sFieldName.Length > 10 Then
                    Throw New Exception("OBSARIA.GIS.GP.ShapeFile(): The field name specified '" & sFieldName & "' is more than 10 characters long.")
                End If


                Dim pField As IField = New Field()
                Dim pFieldEdit As IFieldEdit = pField
                pFieldEdit.Name = sFieldName
                pFieldEdit.Type = eType
                If eType = esriFieldType.esriFieldTypeString AndAlso nLength > 0 Then pFieldEdit.Length = nLength
                pFClass.AddField(pField)

                nIndex = pFClass.FindField(sFieldName)
            End If
            Return nIndex
        End Function


        ''' <summary>
        ''' Get shapefile coordinate extent
        ''' </summary>
        ''' <param name="ExtentLeft">X Minimum</param>
        ''' <param name="ExtentBottom">Y Minimum</param>
        ''' <param name="ExtentRight">X Maximum</param>
        ''' <param name="ExtentTop">Y Maximum</param>
        Public Sub GetShapefileProperties(sShapefilePath As String, ByRef ExtentLeft As Double, ByRef ExtentBottom As Double, ByRef ExtentRight As Double, ByRef ExtentTop As Double)
            ' An empty path returns at once and leaves all four ByRef values as the caller set
            ' them. Otherwise they receive the corners of the feature class extent.
            If String.IsNullOrEmpty(sShapefilePath) Then Return
            Dim pEnv As IEnvelope
            Dim pFC As IFeatureClass = Features.Features.GetFeatureClass(sShapefilePath)

            Dim pGDS As IGeoDataset = pFC
            pEnv = pGDS.Extent
            Dim pPrjCoordSys As IProjectedCoordinateSystem = TryCast(pGDS.SpatialReference, IProjectedCoordinateSystem)
            Dim sSRName As String = vbNullString

            ' Lower-left supplies the minimums and upper-right the maximums, in the units of the
            ' class's spatial reference.
            ExtentTop = pEnv.UpperRight.Y
            ExtentLeft = pEnv.LowerLeft.X
            ExtentRight = pEnv.UpperRight.X
            ExtentBottom = pEnv.LowerLeft.Y

		End Sub


    End Module
End Namespace
