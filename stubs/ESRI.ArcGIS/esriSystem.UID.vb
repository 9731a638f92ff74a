' Stand-in for the ArcObjects namespace ESRI.ArcGIS.esriSystem, the part about class identifiers (UID, UIDClass)
' and extensions (IExtension): only the members this project calls. The rest of the namespace is in esriSystem.vb.
Namespace ESRI.ArcGIS.esriSystem

    ''' <summary>A class identifier object: Value is a braced GUID string such as "{075cc730-...}" or a ProgID.
    ''' The code creates it both as New UID and as New UIDClass.</summary>
    Public Class UID
        Private m_value As Object

        Public Property Value As Object
            Get
                Return m_value
            End Get
            Set(value As Object)
                m_value = value
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return If(m_value Is Nothing, "", m_value.ToString())
        End Function
    End Class

    Public Class UIDClass
        Inherits UID
    End Class

    ''' <summary>An application extension: created and started by the host when it starts, shut down when it ends.</summary>
    Public Interface IExtension
        ReadOnly Property Name As String
        Sub Startup(ByRef initializationData As Object)
        Sub Shutdown()
    End Interface

End Namespace
