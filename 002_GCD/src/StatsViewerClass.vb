' Shows DoD statistics from a StatsDataClass in a WinForms DataGridView and writes the same
' figures into an XML summary template. On the instance side, the caller passes the grid and
' application to the constructor, assigns Stats, then calls refresh. Each refresh rebuilds the
' rows, with the label in column 0, the raw value in column 1 and the thresholded value in column
' 2. The two shared export methods read SummaryTemplate.xml from a GCD folder under the user's
' application data folder, replace bracketed placeholders with values, and write the result to the
' given path. They differ only in where the four error-volume figures come from.
Imports System.Linq
Imports System.Text
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO
Imports System.Xml

Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.DataSourcesRaster
Imports ESRI.ArcGIS.DataSourcesFile
Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.DataSourcesGDB


Public Class StatsViewerClass

    ''' <summary>
    ''' refresh writes to cells 0, 1 and 2 of every row it adds, so this grid needs at least three
    ''' columns.
    ''' </summary>
    Private _grdDetails As DataGridView
    Private _Stats As StatsDataClass
    ''' <summary>
    ''' Used only in refresh, to look up the display unit label that goes into the row captions.
    ''' </summary>
    Private m_pArcMap As IApplication

    ''' <summary>
    ''' refresh reads every figure from this object, so it has to be assigned before refresh is
    ''' called.
    ''' </summary>
    Public Property Stats() As StatsDataClass
        Set(ByVal Value As StatsDataClass)
            _Stats = Value
        End Set
        Get
            Return _Stats
        End Get
    End Property

    ''' <summary>
    ''' Creates a new StatsViewer for the main GCD form
    ''' </summary>
    ''' <param name="pArcMap"></param>
    ''' <param name="grdDetails"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pArcMap As IApplication, ByVal grdDetails As DataGridView)
        _grdDetails = grdDetails
        m_pArcMap = pArcMap
    End Sub

    ''' <summary>
    ''' Clearing first means repeated calls replace the rows rather than append a second copy. Each
    ''' Rows.Add(1) returns the index of the new row, which is then used to fetch that row and fill
    ''' its cells.
    ''' </summary>
    Public Sub refresh()
        _grdDetails.Rows.Clear()

        Dim row As DataGridViewRow
        Dim rowIndex As Integer
        Dim cell As DataGridViewCell
        ' The same unit string is suffixed with ² for area rows and ³ for volume rows, so a unit
        ' of "m" gives captions such as "Total Area of Erosion (m²)".
        Dim sDisplayUnits As String = OBSARIA.GIS.ArcMap.ArcMap.GetArcMapDisplayUnitsAsString(m_pArcMap, False)
        ' Update datagridview with current stats

        ' AREAL
        rowIndex = _grdDetails.Rows.Add(1)
        row = _grdDetails.Rows(rowIndex)

        row.Cells(0).Value = "AREAL:"
        cell = row.Cells(0)
        ' Heading rows fill only column 0 and set it bold with a new Font based on the grid's
        ' font; their raw and thresholded cells stay empty.
        cell.Style.Font = New Font(_grdDetails.Font, FontStyle.Bold)

        ' Errosion Raw/Thresholded
        rowIndex = _grdDetails.Rows.Add(1)
        row = _grdDetails.Rows(rowIndex)
        row.Cells(0).Value = "Total Area of Erosion (" & sDisplayUnits & "²)"
        row.Cells(1).Value = Stats.TotalAreaOfErosionRaw
        row.Cells(2).Value = Stats.TotalAreaOfErosionThresholded

        ' Deposition Raw/Thresolded
        rowIndex = _grdDetails.Rows.Add(1)
        row = _grdDetails.Rows(rowIndex)
        row.Cells(0).Value = "Total Area of Deposition (" & sDisplayUnits & "²)"
        row.Cells(1).Value = Stats.TotalAreaOfDepositionRaw
        row.Cells(2).Value = Stats.TotalAreaOfDepositionThresholded

        ' VOLUMETRIC
        rowIndex = _grdDetails.Rows.Add(1)
        row = _grdDetails.Rows(rowIndex)
        row.Cells(0).Value = "VOLUMETRIC:"
        cell = row.Cells(0)
        cell.Style.Font = New Font(_grdDetails.Font, FontStyle.Bold)

        ' Volume of Erosion Raw/Thresholded
        rowIndex = _grdDetails.Rows.Add(1)
        row = _grdDetails.Rows(rowIndex)
        row.Cells(0).Value = "Total Volume of Erosion (" & sDisplayUnits & "³)"
        row.Cells(1).Value = Stats.TotalVolumeOfErosionRaw
        row.Cells(2).Value = Stats.TotalVolumeOfErosionThresholded

        ' Volume of Deposition Raw/Thresholded
        rowIndex = _grdDetails.Rows.Add(1)
        row = _grdDetails.Rows(rowIndex)
        row.Cells(0).Value = "Total Volume of Deposition (" & sDisplayUnits & "³)"
        row.Cells(1).Value = Stats.TotalVolumeOfDepositionRaw
        row.Cells(2).Value = Stats.TotalVolumeOfDepositionThresholded

        ' Total Volume of Difference
        rowIndex = _grdDetails.Rows.Add(1)
        row = _grdDetails.Rows(rowIndex)
        row.Cells(0).Value = "Total Volume of Difference (" & sDisplayUnits & "³)"
        ' Volume of difference and net volume difference are taken as computed by StatsDataClass;
        ' nothing is derived here.
        row.Cells(1).Value = Stats.TotalRawVolumeOfDifference
        row.Cells(2).Value = Stats.TotalThresholdedVolumeOfDifference


        ' Net Volume of Difference
        rowIndex = _grdDetails.Rows.Add(1)
        row = _grdDetails.Rows(rowIndex)
        row.Cells(0).Value = "Total Net Volume Difference (" & sDisplayUnits & "³)"
        row.Cells(1).Value = Stats.TotalRawNetVolumeDifference
        row.Cells(2).Value = Stats.TotalThresholdedNetVolumeDifference

        ' Percent Erosion/Deposition
        rowIndex = _grdDetails.Rows.Add(1)
        row = _grdDetails.Rows(rowIndex)
        row.Cells(0).Value = "PERCENTAGES (BY VOLUME)"
        cell = row.Cells(0)
        cell.Style.Font = New Font(_grdDetails.Font, FontStyle.Bold)


        ' Percent Erosion Raw/Thresholded
        rowIndex = _grdDetails.Rows.Add(1)
        row = _grdDetails.Rows(rowIndex)
        row.Cells(0).Value = "Percent Erosion"
        ' Percent properties hold fractions, so they are scaled by 100, rounded to a whole number
        ' and given a "%" suffix. For example, 0.456 becomes 45.6, then 46, then "46%". Math.Round
        ' rounds halves to even by default, so 0.125 shows as "12%".
        row.Cells(1).Value = Math.Round((Stats.RawPercentErosion * 100)) & "%"
        row.Cells(2).Value = Math.Round((Stats.ThresholdedPercentErosion * 100)) & "%"

        ' Percent Deposition Raw/Thresholded
        rowIndex = _grdDetails.Rows.Add(1)
        row = _grdDetails.Rows(rowIndex)
        row.Cells(0).Value = "Percent Deposition"
        row.Cells(1).Value = Math.Round((Stats.RawPercentDeposition * 100)) & "%"
        row.Cells(2).Value = Math.Round((Stats.ThresholdedPercentDeposition * 100)) & "%"

        ' Percent Imbalance
        rowIndex = _grdDetails.Rows.Add(1)
        row = _grdDetails.Rows(rowIndex)
        row.Cells(0).Value = "Percent Imbalance (departure from equilibrium)"
        row.Cells(1).Value = Math.Round((Stats.RawPercentImbalance * 100)) & "%"
        row.Cells(2).Value = Math.Round((Stats.ThresholdedPercentImbalance * 100)) & "%"
    End Sub

    Public Shared Sub ExportSummary(ByVal StatsData As StatsDataClass, ByVal DisplayUnits As String, ByVal SummaryPath As String)
        ' Output summary of stats to filename
        Dim sAppPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        ' Adds the separator only when the folder path lacks one, so appending "GCD\" never joins
        ' two folder names together.
        If Not sAppPath.EndsWith(System.IO.Path.DirectorySeparatorChar) Then sAppPath &= System.IO.Path.DirectorySeparatorChar
        sAppPath &= "GCD\"
        Dim sExcelTemplate As String = System.IO.Path.Combine(sAppPath, "Resources\ExcelTemplates")
        Dim sTemplateFile As String = System.IO.Path.Combine(sExcelTemplate, "SummaryTemplate.xml")
        ' A missing template stops the export before any output file is opened, and the message
        ' carries the full path that was looked for.
        If Not System.IO.File.Exists(sTemplateFile) Then
            Throw New Exception("Could not find required template '" & sTemplateFile & "'")
        End If

        Dim appReader As IO.StreamReader
        Try
            appReader = New IO.StreamReader(sTemplateFile)
        Catch IOEx As IO.IOException
            Dim sFilename As String = OBSARIA.GIS.FileSystem.FileSystem.TrimFilename(sTemplateFile, 80)
            IOEx.Data("UIMessage") = "Could not access the file '" & sFilename & "' because it is being used by another program."
            Throw IOEx
        End Try
        ' The whole template is read into memory and the reader closed before any substitution, so
        ' the output path may even be the template's own folder.
        Dim sTemplate As String = appReader.ReadToEnd
        appReader.Close()
        Dim builderTemplate As New StringBuilder(sTemplate)

        ' StringBuilder.Replace swaps every occurrence of each placeholder. Numeric values are
        ' turned into text by Visual Basic's implicit conversion, which follows the current
        ' culture. A placeholder the template lacks is simply skipped, and any template token not
        ' listed here stays in the output as literal text.
        builderTemplate.Replace("[LinearUnits]", DisplayUnits)
        builderTemplate.Replace("[TotalAreaOfErosionRaw]", StatsData.TotalAreaOfErosionRaw)
        builderTemplate.Replace("[TotalAreaOfErosionThresholded]", StatsData.TotalAreaOfErosionThresholded)
        builderTemplate.Replace("[TotalAreaOfDepositionRaw]", StatsData.TotalAreaOfDepositionRaw)
        builderTemplate.Replace("[TotalAreaOfDepositionThresholded]", StatsData.TotalAreaOfDepositionThresholded)
        builderTemplate.Replace("[TotalVolumeOfErosionRaw]", StatsData.TotalVolumeOfErosionRaw)
        builderTemplate.Replace("[TotalVolumeOfErosionThresholded]", StatsData.TotalVolumeOfErosionThresholded)
        builderTemplate.Replace("[TotalVolumeOfDepositionRaw]", StatsData.TotalVolumeOfDepositionRaw)
        builderTemplate.Replace("[TotalVolumeOfDepositionThresholded]", StatsData.TotalVolumeOfDepositionThresholded)
        builderTemplate.Replace("[TotalRawVolumeOfDifference]", StatsData.TotalRawVolumeOfDifference)
        builderTemplate.Replace("[TotalThresholdedVolumeOfDifference]", StatsData.TotalThresholdedVolumeOfDifference)
        builderTemplate.Replace("[TotalRawNetVolumeDifference]", StatsData.TotalRawNetVolumeDifference)
        builderTemplate.Replace("[TotalThresholdedNetVolumeDifference]", StatsData.TotalThresholdedNetVolumeDifference)
        ' In the template the percentages are rounded whole numbers without the "%" sign that the
        ' grid adds.
        builderTemplate.Replace("[RawPercentErosion]", Math.Round((StatsData.RawPercentErosion * 100)))
        builderTemplate.Replace("[ThresholdedPercentErosion]", Math.Round((StatsData.ThresholdedPercentErosion * 100)))
        builderTemplate.Replace("[RawPercentDeposition]", Math.Round((StatsData.RawPercentDeposition * 100)))
        builderTemplate.Replace("[ThresholdedPercentDeposition]", Math.Round((StatsData.ThresholdedPercentDeposition * 100)))
        builderTemplate.Replace("[RawPercentImbalance]", Math.Round((StatsData.RawPercentImbalance * 100)))
        builderTemplate.Replace("[ThresholdedPercentImbalance]", Math.Round((StatsData.ThresholdedPercentImbalance * 100)))
        ' Here the four error figures come straight from StatsData, unlike ExportSummarySimpleDod.
        builderTemplate.Replace("[ErrorVolumeOfErosion]", StatsData.ErrorVolumeOfErosion)
        builderTemplate.Replace("[ErrorVolumeOfDeposition]", StatsData.ErrorVolumeOfDeposition)
        builderTemplate.Replace("[ErrorVolumeOfDifference]", StatsData.ErrorVolumeOfDifference)
        builderTemplate.Replace("[ErrorNetVolumeOfDifference]", StatsData.ErrorNetVolumeOfDifference)

        ' StreamWriter creates the file at SummaryPath, or overwrites it if it exists, and writes
        ' the filled template text.
        Dim appWriter As New IO.StreamWriter(SummaryPath)
        appWriter.Write(builderTemplate)
        appWriter.Close()
    End Sub

    ''' <summary>
    ''' Follows the same template path, checks and substitutions as ExportSummary. The difference is
    ''' that the erosion and deposition error volumes are passed in by the caller, and the two
    ''' combined error figures are derived from them instead of being read from StatsData.
    ''' </summary>
    Public Shared Sub ExportSummarySimpleDod(ByVal StatsData As StatsDataClass, ByVal DisplayUnits As String, ByVal SummaryPath As String, ByVal fErrorVolumeOfErosion As Double, ByVal fErrorVolumeOfDeposition As Double)
        ' Output summary of stats to filename
        Dim sAppPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        If Not sAppPath.EndsWith(System.IO.Path.DirectorySeparatorChar) Then sAppPath &= System.IO.Path.DirectorySeparatorChar
        sAppPath &= "GCD\"
        Dim sExcelTemplate As String = System.IO.Path.Combine(sAppPath, "Resources\ExcelTemplates")
        Dim sTemplateFile As String = System.IO.Path.Combine(sExcelTemplate, "SummaryTemplate.xml")
        If Not System.IO.File.Exists(sTemplateFile) Then
            Throw New Exception("Could not find required template '" & sTemplateFile & "'")
        End If

        Dim appReader As IO.StreamReader
        Try
            appReader = New IO.StreamReader(sTemplateFile)
        Catch IOEx As IO.IOException
            Dim sFilename As String = OBSARIA.GIS.FileSystem.FileSystem.TrimFilename(sTemplateFile, 80)
            IOEx.Data("UIMessage") = "Could not access the file '" & sFilename & "' because it is being used by another program."
            Throw IOEx
        End Try
        Dim sTemplate As String = appReader.ReadToEnd
        appReader.Close()
        Dim builderTemplate As New StringBuilder(sTemplate)

        builderTemplate.Replace("[LinearUnits]", DisplayUnits)
        builderTemplate.Replace("[TotalAreaOfErosionRaw]", StatsData.TotalAreaOfErosionRaw)
        builderTemplate.Replace("[TotalAreaOfErosionThresholded]", StatsData.TotalAreaOfErosionThresholded)
        builderTemplate.Replace("[TotalAreaOfDepositionRaw]", StatsData.TotalAreaOfDepositionRaw)
        builderTemplate.Replace("[TotalAreaOfDepositionThresholded]", StatsData.TotalAreaOfDepositionThresholded)
        builderTemplate.Replace("[TotalVolumeOfErosionRaw]", StatsData.TotalVolumeOfErosionRaw)
        builderTemplate.Replace("[TotalVolumeOfErosionThresholded]", StatsData.TotalVolumeOfErosionThresholded)
        builderTemplate.Replace("[TotalVolumeOfDepositionRaw]", StatsData.TotalVolumeOfDepositionRaw)
        builderTemplate.Replace("[TotalVolumeOfDepositionThresholded]", StatsData.TotalVolumeOfDepositionThresholded)
        builderTemplate.Replace("[TotalRawVolumeOfDifference]", StatsData.TotalRawVolumeOfDifference)
        builderTemplate.Replace("[TotalThresholdedVolumeOfDifference]", StatsData.TotalThresholdedVolumeOfDifference)
        builderTemplate.Replace("[TotalRawNetVolumeDifference]", StatsData.TotalRawNetVolumeDifference)
        builderTemplate.Replace("[TotalThresholdedNetVolumeDifference]", StatsData.TotalThresholdedNetVolumeDifference)
        builderTemplate.Replace("[RawPercentErosion]", Math.Round((StatsData.RawPercentErosion * 100)))
        builderTemplate.Replace("[ThresholdedPercentErosion]", Math.Round((StatsData.ThresholdedPercentErosion * 100)))
        builderTemplate.Replace("[RawPercentDeposition]", Math.Round((StatsData.RawPercentDeposition * 100)))
        builderTemplate.Replace("[ThresholdedPercentDeposition]", Math.Round((StatsData.ThresholdedPercentDeposition * 100)))
        builderTemplate.Replace("[RawPercentImbalance]", Math.Round((StatsData.RawPercentImbalance * 100)))
        builderTemplate.Replace("[ThresholdedPercentImbalance]", Math.Round((StatsData.ThresholdedPercentImbalance * 100)))
        ' The caller's values go into the template as they are, with no rounding.
        builderTemplate.Replace("[ErrorVolumeOfErosion]", fErrorVolumeOfErosion)
        builderTemplate.Replace("[ErrorVolumeOfDeposition]", fErrorVolumeOfDeposition)
        ' The error volume of difference is the plain sum of the two errors, so 3 and 4 give 7.
        builderTemplate.Replace("[ErrorVolumeOfDifference]", fErrorVolumeOfErosion + fErrorVolumeOfDeposition)
        ' The net error combines the two errors in quadrature, as the square root of the sum of
        ' their squares, so 3 and 4 give Sqrt(9 + 16) = 5.
        builderTemplate.Replace("[ErrorNetVolumeOfDifference]", Math.Sqrt((Math.Pow(fErrorVolumeOfErosion, 2) + Math.Pow(fErrorVolumeOfDeposition, 2))))

        ' As in ExportSummary, an existing file at SummaryPath is replaced.
        Dim appWriter As New IO.StreamWriter(SummaryPath)
        appWriter.Write(builderTemplate)
        appWriter.Close()
    End Sub


End Class
