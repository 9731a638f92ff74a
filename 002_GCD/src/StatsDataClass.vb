' Histogram CSV layout (the one layout shared by every histogram file of the add-in: the raw and
' the thresholded DoD histograms written by the DoD analysis, and one file per mask category
' written by the budget segregation; all of them are written by StatsDataClass.WriteHistogramCsv):
'
'   ElevationChange,AreaErosion,AreaDeposition,VolumeErosion,VolumeDeposition,ErrorVolumeErosion,ErrorVolumeDeposition
'   -0.25,12,0,3,0,0.6,0
'   0.15,0,8,0,1.2,0,0.4
'
' * A header line, then one row per bin of elevation change, in ascending order of change.
' * ElevationChange: the bin centre, in the DEM's linear units. Bin k holds the changes v with
'   k * width <= v < (k + 1) * width, so no bin straddles zero and its centre is (k + 0.5) * width.
' * AreaErosion / AreaDeposition: summed cell area (units²) of the cells of the bin whose change is
'   negative (erosion) / positive (deposition). Cells with no change (exactly 0) are in neither.
' * VolumeErosion / VolumeDeposition: summed |change| × cell area (units³), same split.
' * ErrorVolumeErosion / ErrorVolumeDeposition: summed cell error × cell area (units³) of the same
'   cells where an error surface exists (NoData errors count 0), else 0.
' * Every value is non-negative; numbers use the invariant culture (point as decimal separator, no
'   thousands separator). Readers accept files without the two error columns (they read as 0).
' * Rows cover every bin from the lowest to the highest occupied one (empty bins are written as
'   zeros), unless that span exceeds MaxContiguousBins, in which case only occupied bins are written.

Imports System.Globalization
Imports System.IO

''' <summary>
''' Erosion and deposition statistics of a DoD, read from two histogram CSV files: the raw DoD
''' (or the whole DoD) and a thresholded DoD (or one mask category of it). Also holds the one
''' writer of that CSV layout (see the comment at the top of this file).
''' </summary>
Public Class StatsDataClass

#Region "Nested types"

    ''' <summary>
    ''' One bar of a histogram: the bin centre and the erosion and deposition amounts (area or
    ''' volume, always non-negative) of that bin, kept apart so a viewer can colour them.
    ''' </summary>
    Public Class HistogramBin
        Public Property ElevationChange As Double
        Public Property Erosion As Double
        Public Property Deposition As Double

        Public Sub New(ByVal fElevationChange As Double, ByVal fErosion As Double, ByVal fDeposition As Double)
            ElevationChange = fElevationChange
            Erosion = fErosion
            Deposition = fDeposition
        End Sub
    End Class

    ''' <summary>
    ''' One row of a histogram CSV file, all seven columns.
    ''' </summary>
    Public Class HistogramRow
        Public Property ElevationChange As Double
        Public Property AreaErosion As Double
        Public Property AreaDeposition As Double
        Public Property VolumeErosion As Double
        Public Property VolumeDeposition As Double
        Public Property ErrorVolumeErosion As Double
        Public Property ErrorVolumeDeposition As Double
    End Class

#End Region

#Region "Constants"

    ''' <summary>Header line of the histogram CSV layout.</summary>
    Public Const HistogramCsvHeader As String = "ElevationChange,AreaErosion,AreaDeposition,VolumeErosion,VolumeDeposition,ErrorVolumeErosion,ErrorVolumeDeposition"

    ''' <summary>Largest span of bins written contiguously (empty bins included).</summary>
    Public Const MaxContiguousBins As Integer = 100000

#End Region

#Region "Member variables"

    Private _RawAreaHist As List(Of HistogramBin)
    Private _ThresholdedAreaHist As List(Of HistogramBin)
    Private _RawVolumeHist As List(Of HistogramBin)
    Private _ThresholdedVolumeHist As List(Of HistogramBin)

    Private _TotalAreaOfErosionRaw As Double
    Private _TotalAreaOfDepositionRaw As Double
    Private _TotalVolumeOfErosionRaw As Double
    Private _TotalVolumeOfDepositionRaw As Double
    Private _TotalAreaOfErosionThresholded As Double
    Private _TotalAreaOfDepositionThresholded As Double
    Private _TotalVolumeOfErosionThresholded As Double
    Private _TotalVolumeOfDepositionThresholded As Double
    Private _ErrorVolumeOfErosion As Double
    Private _ErrorVolumeOfDeposition As Double

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Reads both histogram CSV files and sums their totals.
    ''' </summary>
    ''' <param name="rawHistCsv">Histogram CSV of the raw (or whole) DoD.</param>
    ''' <param name="thresholdedHistCsv">Histogram CSV of the thresholded DoD (or of one mask
    ''' category); its error columns give the Error* volumes.</param>
    Public Sub New(ByVal rawHistCsv As String, ByVal thresholdedHistCsv As String)
        Dim rawRows As List(Of HistogramRow) = ReadHistogramCsv(rawHistCsv)
        Dim thrRows As List(Of HistogramRow) = ReadHistogramCsv(thresholdedHistCsv)

        _RawAreaHist = New List(Of HistogramBin)
        _RawVolumeHist = New List(Of HistogramBin)
        For Each r As HistogramRow In rawRows
            _RawAreaHist.Add(New HistogramBin(r.ElevationChange, r.AreaErosion, r.AreaDeposition))
            _RawVolumeHist.Add(New HistogramBin(r.ElevationChange, r.VolumeErosion, r.VolumeDeposition))
            _TotalAreaOfErosionRaw += r.AreaErosion
            _TotalAreaOfDepositionRaw += r.AreaDeposition
            _TotalVolumeOfErosionRaw += r.VolumeErosion
            _TotalVolumeOfDepositionRaw += r.VolumeDeposition
        Next

        _ThresholdedAreaHist = New List(Of HistogramBin)
        _ThresholdedVolumeHist = New List(Of HistogramBin)
        For Each r As HistogramRow In thrRows
            _ThresholdedAreaHist.Add(New HistogramBin(r.ElevationChange, r.AreaErosion, r.AreaDeposition))
            _ThresholdedVolumeHist.Add(New HistogramBin(r.ElevationChange, r.VolumeErosion, r.VolumeDeposition))
            _TotalAreaOfErosionThresholded += r.AreaErosion
            _TotalAreaOfDepositionThresholded += r.AreaDeposition
            _TotalVolumeOfErosionThresholded += r.VolumeErosion
            _TotalVolumeOfDepositionThresholded += r.VolumeDeposition
            _ErrorVolumeOfErosion += r.ErrorVolumeErosion
            _ErrorVolumeOfDeposition += r.ErrorVolumeDeposition
        Next
    End Sub

#End Region

#Region "Histograms"

    Public ReadOnly Property RawAreaHist() As List(Of HistogramBin)
        Get
            Return _RawAreaHist
        End Get
    End Property

    Public ReadOnly Property ThresholdedAreaHist() As List(Of HistogramBin)
        Get
            Return _ThresholdedAreaHist
        End Get
    End Property

    Public ReadOnly Property RawVolumeHist() As List(Of HistogramBin)
        Get
            Return _RawVolumeHist
        End Get
    End Property

    Public ReadOnly Property ThresholdedVolumeHist() As List(Of HistogramBin)
        Get
            Return _ThresholdedVolumeHist
        End Get
    End Property

#End Region

#Region "Areal totals"

    Public ReadOnly Property TotalAreaOfErosionRaw() As Double
        Get
            Return _TotalAreaOfErosionRaw
        End Get
    End Property

    Public ReadOnly Property TotalAreaOfErosionThresholded() As Double
        Get
            Return _TotalAreaOfErosionThresholded
        End Get
    End Property

    Public ReadOnly Property TotalAreaOfDepositionRaw() As Double
        Get
            Return _TotalAreaOfDepositionRaw
        End Get
    End Property

    Public ReadOnly Property TotalAreaOfDepositionThresholded() As Double
        Get
            Return _TotalAreaOfDepositionThresholded
        End Get
    End Property

#End Region

#Region "Volumetric totals"

    Public ReadOnly Property TotalVolumeOfErosionRaw() As Double
        Get
            Return _TotalVolumeOfErosionRaw
        End Get
    End Property

    Public ReadOnly Property TotalVolumeOfErosionThresholded() As Double
        Get
            Return _TotalVolumeOfErosionThresholded
        End Get
    End Property

    Public ReadOnly Property TotalVolumeOfDepositionRaw() As Double
        Get
            Return _TotalVolumeOfDepositionRaw
        End Get
    End Property

    Public ReadOnly Property TotalVolumeOfDepositionThresholded() As Double
        Get
            Return _TotalVolumeOfDepositionThresholded
        End Get
    End Property

    ''' <summary>Erosion volume + deposition volume of the raw histogram.</summary>
    Public ReadOnly Property TotalRawVolumeOfDifference() As Double
        Get
            Return _TotalVolumeOfErosionRaw + _TotalVolumeOfDepositionRaw
        End Get
    End Property

    ''' <summary>Erosion volume + deposition volume of the thresholded histogram.</summary>
    Public ReadOnly Property TotalThresholdedVolumeOfDifference() As Double
        Get
            Return _TotalVolumeOfErosionThresholded + _TotalVolumeOfDepositionThresholded
        End Get
    End Property

    ''' <summary>Deposition volume − erosion volume of the raw histogram (negative = net loss).</summary>
    Public ReadOnly Property TotalRawNetVolumeDifference() As Double
        Get
            Return _TotalVolumeOfDepositionRaw - _TotalVolumeOfErosionRaw
        End Get
    End Property

    ''' <summary>Deposition volume − erosion volume of the thresholded histogram.</summary>
    Public ReadOnly Property TotalThresholdedNetVolumeDifference() As Double
        Get
            Return _TotalVolumeOfDepositionThresholded - _TotalVolumeOfErosionThresholded
        End Get
    End Property

#End Region

#Region "Percentages (fractions 0..1 of the total volume of difference)"

    Public ReadOnly Property RawPercentErosion() As Double
        Get
            Return Fraction(_TotalVolumeOfErosionRaw, TotalRawVolumeOfDifference)
        End Get
    End Property

    Public ReadOnly Property ThresholdedPercentErosion() As Double
        Get
            Return Fraction(_TotalVolumeOfErosionThresholded, TotalThresholdedVolumeOfDifference)
        End Get
    End Property

    Public ReadOnly Property RawPercentDeposition() As Double
        Get
            Return Fraction(_TotalVolumeOfDepositionRaw, TotalRawVolumeOfDifference)
        End Get
    End Property

    Public ReadOnly Property ThresholdedPercentDeposition() As Double
        Get
            Return Fraction(_TotalVolumeOfDepositionThresholded, TotalThresholdedVolumeOfDifference)
        End Get
    End Property

    ''' <summary>
    ''' Departure from equilibrium: net volume / total volume of difference, from −1 (all erosion)
    ''' through 0 (balanced) to +1 (all deposition).
    ''' </summary>
    Public ReadOnly Property RawPercentImbalance() As Double
        Get
            Return Fraction(TotalRawNetVolumeDifference, TotalRawVolumeOfDifference)
        End Get
    End Property

    Public ReadOnly Property ThresholdedPercentImbalance() As Double
        Get
            Return Fraction(TotalThresholdedNetVolumeDifference, TotalThresholdedVolumeOfDifference)
        End Get
    End Property

#End Region

#Region "Error volumes (from the thresholded CSV)"

    Public ReadOnly Property ErrorVolumeOfErosion() As Double
        Get
            Return _ErrorVolumeOfErosion
        End Get
    End Property

    Public ReadOnly Property ErrorVolumeOfDeposition() As Double
        Get
            Return _ErrorVolumeOfDeposition
        End Get
    End Property

    ''' <summary>Error of the volume of difference: the two error volumes added.</summary>
    Public ReadOnly Property ErrorVolumeOfDifference() As Double
        Get
            Return _ErrorVolumeOfErosion + _ErrorVolumeOfDeposition
        End Get
    End Property

    ''' <summary>
    ''' Error of the net volume: the two error volumes combined in quadrature, as
    ''' StatsViewerClass.ExportSummarySimpleDod does.
    ''' </summary>
    Public ReadOnly Property ErrorNetVolumeOfDifference() As Double
        Get
            Return Math.Sqrt(_ErrorVolumeOfErosion * _ErrorVolumeOfErosion + _ErrorVolumeOfDeposition * _ErrorVolumeOfDeposition)
        End Get
    End Property

#End Region

#Region "CSV reading and writing"

    ''' <summary>
    ''' Writes the histogram CSV of a set of cells (layout at the top of this file).
    ''' </summary>
    ''' <param name="path">File to create or overwrite.</param>
    ''' <param name="values">Elevation change per cell; NaN (or infinity) = NoData, skipped.</param>
    ''' <param name="cellArea">Area of one cell, in units².</param>
    ''' <param name="binWidth">Width of a bin of elevation change, in units; must be positive.</param>
    ''' <param name="errors">Optional error per cell, same length and order as values; NaN counts 0.</param>
    Public Shared Sub WriteHistogramCsv(ByVal path As String, ByVal values As Single(), ByVal cellArea As Double, ByVal binWidth As Double, Optional ByVal errors As Single() = Nothing)
        If values Is Nothing Then Throw New ArgumentNullException("values")
        If Not (binWidth > 0) OrElse Double.IsInfinity(binWidth) Then Throw New ArgumentOutOfRangeException("binWidth", binWidth, "The bin width must be a positive number.")
        If errors IsNot Nothing AndAlso errors.Length <> values.Length Then Throw New ArgumentException("The error array must have as many cells as the value array.", "errors")

        cellArea = Math.Abs(cellArea)
        ' Per occupied bin: area erosion, area deposition, volume erosion, volume deposition,
        ' error volume erosion, error volume deposition.
        Dim bins As New Dictionary(Of Long, Double())
        For i As Integer = 0 To values.Length - 1
            Dim v As Double = values(i)
            If Double.IsNaN(v) OrElse Double.IsInfinity(v) OrElse v = 0 Then Continue For
            Dim k As Long = CLng(Math.Floor(v / binWidth))
            Dim acc As Double() = Nothing
            If Not bins.TryGetValue(k, acc) Then
                acc = New Double(5) {}
                bins.Add(k, acc)
            End If
            Dim e As Double = 0
            If errors IsNot Nothing Then
                e = errors(i)
                If Double.IsNaN(e) OrElse Double.IsInfinity(e) Then e = 0
                e = Math.Abs(e)
            End If
            Dim side As Integer = If(v < 0, 0, 1)
            acc(side) += cellArea
            acc(2 + side) += Math.Abs(v) * cellArea
            acc(4 + side) += e * cellArea
        Next

        Dim keys As New List(Of Long)(bins.Keys)
        keys.Sort()
        If keys.Count > 0 AndAlso keys(keys.Count - 1) - keys(0) < MaxContiguousBins Then
            Dim first As Long = keys(0)
            Dim last As Long = keys(keys.Count - 1)
            keys.Clear()
            For k As Long = first To last
                keys.Add(k)
            Next
        End If

        Dim inv As CultureInfo = CultureInfo.InvariantCulture
        Using writer As New StreamWriter(path, False, New System.Text.UTF8Encoding(False))
            writer.WriteLine(HistogramCsvHeader)
            Dim empty As Double() = New Double(5) {}
            For Each k As Long In keys
                Dim acc As Double() = Nothing
                If Not bins.TryGetValue(k, acc) Then acc = empty
                Dim centre As Double = (k + 0.5) * binWidth
                writer.Write(centre.ToString("G15", inv))
                For j As Integer = 0 To 5
                    writer.Write(","c)
                    writer.Write(acc(j).ToString("G15", inv))
                Next
                writer.WriteLine()
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Writes the histogram CSV of a sequence of cells without errors (see the array overload).
    ''' </summary>
    Public Shared Sub WriteHistogramCsv(ByVal path As String, ByVal values As IEnumerable(Of Single), ByVal cellArea As Double, ByVal binWidth As Double)
        If values Is Nothing Then Throw New ArgumentNullException("values")
        WriteHistogramCsv(path, values.ToArray(), cellArea, binWidth, Nothing)
    End Sub

    ''' <summary>
    ''' Reads a histogram CSV file (layout at the top of this file). The header line is skipped,
    ''' as are blank lines; missing trailing columns read as 0.
    ''' </summary>
    Public Shared Function ReadHistogramCsv(ByVal path As String) As List(Of HistogramRow)
        If String.IsNullOrEmpty(path) Then Throw New ArgumentException("No histogram file was given.", "path")
        If Not File.Exists(path) Then Throw New FileNotFoundException("Could not find the histogram file '" & path & "'", path)

        Dim rows As New List(Of HistogramRow)
        Dim inv As CultureInfo = CultureInfo.InvariantCulture
        Dim lineNumber As Integer = 0
        For Each line As String In File.ReadAllLines(path)
            lineNumber += 1
            If lineNumber = 1 OrElse String.IsNullOrWhiteSpace(line) Then Continue For
            Dim fields As String() = line.Split(","c)
            Dim numbers(6) As Double
            For j As Integer = 0 To Math.Min(fields.Length, 7) - 1
                If Not Double.TryParse(fields(j).Trim(), NumberStyles.Float, inv, numbers(j)) Then
                    Throw New FormatException("Line " & lineNumber & " of the histogram file '" & path & "' has a value that is not a number: '" & fields(j) & "'")
                End If
            Next
            Dim row As New HistogramRow
            row.ElevationChange = numbers(0)
            row.AreaErosion = numbers(1)
            row.AreaDeposition = numbers(2)
            row.VolumeErosion = numbers(3)
            row.VolumeDeposition = numbers(4)
            row.ErrorVolumeErosion = numbers(5)
            row.ErrorVolumeDeposition = numbers(6)
            rows.Add(row)
        Next
        Return rows
    End Function

#End Region

    ''' <summary>part / total, or 0 when the total is 0.</summary>
    Private Shared Function Fraction(ByVal part As Double, ByVal total As Double) As Double
        If total = 0 Then Return 0
        Return part / total
    End Function

End Class
