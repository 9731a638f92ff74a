Imports ESRI.ArcGIS.Geometry
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.DataSourcesFile

Namespace Concurrency
''' <summary>
''' Represents a TIN (Triangular Irregular Network) file.
''' </summary>
Public Class TINInfoClass
    Private m_sTINPath As String
    Private m_pTIN As ITin
    Private m_pEnvelope As IEnvelope
    Private m_nPrecision As Integer

    ''' <summary>
    ''' Gets the value of the TIN
    ''' </summary>
    Public ReadOnly Property TIN() As ITin
        Get
            Return m_pTIN
        End Get
    End Property

    ''' <summary>
    ''' Gets the envelope (extent rectangle).
    ''' </summary>
    Public ReadOnly Property Envelope() As IEnvelope
        Get
            Return m_pEnvelope
        End Get
    End Property

    ''' <summary>
    ''' Gets the left value of the envelope.
    ''' </summary>
    Public ReadOnly Property Left() As Double
        Get
            ' -1 returns the raw coordinate; 0 or more rounds to that many decimals. The
            ' constructor rejects values below -1.
            If m_nPrecision > -1 Then
                Return System.Math.Round(m_pEnvelope.LowerLeft.X, m_nPrecision)
            Else
                Return m_pEnvelope.LowerLeft.X
            End If
        End Get
    End Property

    ''' <summary>
    ''' Gets the right value of the envelope.
    ''' </summary>
    Public ReadOnly Property Right() As Double
        Get
            ' The envelope is axis-aligned, so the lower-right X is the right edge.
            If m_nPrecision > -1 Then
                Return System.Math.Round(m_pEnvelope.LowerRight.X, m_nPrecision)
            Else
                Return m_pEnvelope.LowerRight.X
            End If
        End Get
    End Property


    ''' <summary>
    ''' Gets the top value of the envelope.
    ''' </summary>
    Public ReadOnly Property Top() As Double
        Get
            If m_nPrecision > -1 Then
                Return System.Math.Round(m_pEnvelope.UpperLeft.Y, m_nPrecision)
            Else
                Return m_pEnvelope.UpperLeft.Y
            End If
        End Get
    End Property


    ''' <summary>
    ''' Gets the bottom value of the envelope.
    ''' </summary>
    Public ReadOnly Property Bottom() As Double
        Get
            If m_nPrecision > -1 Then
                Return System.Math.Round(m_pEnvelope.LowerLeft.Y, m_nPrecision)
            Else
                Return m_pEnvelope.LowerLeft.Y
            End If
        End Get
    End Property

    ''' <summary>
    ''' Gets the box in ESTIMATE Extent Format.
    ''' </summary>
    Public ReadOnly Property Extent() As String
        Get
            ' Seven slots, upper bound 6: "left bottom right top", space separated, with the
            ' Double values converted to text in the current culture.
            Dim _ext(6) As String
            _ext(0) = Left
            _ext(1) = " "
            _ext(2) = Bottom
            _ext(3) = " "
            _ext(4) = Right
            _ext(5) = " "
            _ext(6) = Top
            Return String.Concat(_ext)
        End Get
    End Property

    ''' <summary>
    ''' Opens the TIN and caches its extent once; every later coordinate read uses that cached
    ''' envelope.
    ''' </summary>
    Public Sub New(ByVal sTINPath As String, Optional ByVal nPrecision As Integer = -1)
        ' Check for null and empty TIN path.
        If String.IsNullOrEmpty(sTINPath) Then
            Throw New System.Exception("Null or empty TIN path")
        End If

        ' -1 means no rounding, so only smaller values are rejected, and the bad value is stored
        ' in Data under "Precision".
        If nPrecision < -1 Then
            Dim eInvalidPrecision As System.Exception = New System.Exception("Invalid precision value.")
            eInvalidPrecision.Data.Add("Precision", nPrecision)
            Throw eInvalidPrecision
        End If

        ' Get output variables.
        Try
            Dim pTinWorkspaceFactory As IWorkspaceFactory = New TinWorkspaceFactory()
            ' The workspace is the folder holding the TIN, and the TIN is opened by its own name
            ' inside it.
            Dim pWorkspace As IWorkspace = pTinWorkspaceFactory.OpenFromFile(System.IO.Path.GetDirectoryName(sTINPath), 0)
            Dim pTinWorkspace As ITinWorkspace = CType(pWorkspace, ITinWorkspace)
            m_pTIN = pTinWorkspace.OpenTin(System.IO.Path.GetFileName(sTINPath))
            Dim pGeoDS As IGeoDataset = m_pTIN
            m_pEnvelope = pGeoDS.Extent
            m_nPrecision = nPrecision

        Catch ex As System.Exception
            ' Any failure while opening is rethrown as one exception, with the path under "TIN
            ' Path" and the cause as InnerException.
            Dim eGeoInfo As New System.Exception("Failed to open TIN", ex)
            eGeoInfo.Data.Add("TIN Path", sTINPath)
            Throw eGeoInfo
        End Try


    End Sub
End Class
End Namespace
