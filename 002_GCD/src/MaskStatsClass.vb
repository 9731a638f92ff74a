''' <summary>
''' Per-category statistics of a budget segregation: for each mask category, the erosion and
''' deposition areas and volumes summed from that category's histogram CSV (the layout described
''' at the top of StatsDataClass.vb). Feeds the pie chart (MaskStats) and the statistics grid.
''' </summary>
Public Class MaskStatsClass

#Region "Nested types"

    ''' <summary>
    ''' The statistics of one mask category. Areas in units², volumes in units³.
    ''' </summary>
    Public Class CategoryStats
        Public Property Name As String
        Public Property AreaErosion As Double
        Public Property AreaDeposition As Double
        Public Property VolumeErosion As Double
        Public Property VolumeDeposition As Double

        ''' <summary>Area of erosion + area of deposition.</summary>
        Public ReadOnly Property TotalArea() As Double
            Get
                Return AreaErosion + AreaDeposition
            End Get
        End Property

        ''' <summary>Total volume of difference: erosion volume + deposition volume.</summary>
        Public ReadOnly Property TotalVolume() As Double
            Get
                Return VolumeErosion + VolumeDeposition
            End Get
        End Property

        ''' <summary>Net volume difference: deposition volume − erosion volume.</summary>
        Public ReadOnly Property NetVolume() As Double
            Get
                Return VolumeDeposition - VolumeErosion
            End Get
        End Property

        ''' <summary>
        ''' The value of one of the statistics offered by the budget form's statistics list:
        ''' "Total Area", "Total Volume Change", "Total Erosion Area", "Total Deposition Area",
        ''' "Total Erosion Volume" or "Total Deposition Volume" (any case).
        ''' </summary>
        Public Function GetStatistic(ByVal statistic As String) As Double
            Select Case If(statistic, String.Empty).Trim().ToLowerInvariant()
                Case "total area" : Return TotalArea
                Case "total volume change" : Return TotalVolume
                Case "total erosion area" : Return AreaErosion
                Case "total deposition area" : Return AreaDeposition
                Case "total erosion volume" : Return VolumeErosion
                Case "total deposition volume" : Return VolumeDeposition
                Case Else
                    Throw New ArgumentException("Unknown statistic '" & statistic & "'", "statistic")
            End Select
        End Function
    End Class

#End Region

    Private _MaskStats As Dictionary(Of String, CategoryStats)

    ''' <summary>
    ''' Reads the histogram CSV of every mask category.
    ''' </summary>
    ''' <param name="categoryCsvs">Category name → path of that category's histogram CSV. The
    ''' categories keep the order in which the map enumerates them.</param>
    Public Sub New(ByVal categoryCsvs As IEnumerable(Of KeyValuePair(Of String, String)))
        _MaskStats = New Dictionary(Of String, CategoryStats)
        For Each item As KeyValuePair(Of String, String) In categoryCsvs
            Dim stats As New CategoryStats
            stats.Name = item.Key
            For Each row As StatsDataClass.HistogramRow In StatsDataClass.ReadHistogramCsv(item.Value)
                stats.AreaErosion += row.AreaErosion
                stats.AreaDeposition += row.AreaDeposition
                stats.VolumeErosion += row.VolumeErosion
                stats.VolumeDeposition += row.VolumeDeposition
            Next
            _MaskStats.Add(item.Key, stats)
        Next
    End Sub

    ''' <summary>
    ''' Category name → statistics, in category order.
    ''' </summary>
    Public ReadOnly Property MaskStats() As Dictionary(Of String, CategoryStats)
        Get
            Return _MaskStats
        End Get
    End Property

End Class
