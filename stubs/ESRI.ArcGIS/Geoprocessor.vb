' Stand-in for the ArcObjects namespace ESRI.ArcGIS.Geoprocessor: only the members this project calls.
' The geoprocessor runs a tool object by handing it to the runner its table holds for the tool's type; a tool
' with no runner ends with an error-severity message naming it, as a failed tool does.

Imports ESRI.ArcGIS.esriSystem

Namespace ESRI.ArcGIS.Geoprocessor

    ''' <summary>A geoprocessing tool object: its parameters are the properties the code sets.</summary>
    Public Interface IGPProcess
        ReadOnly Property ToolName As String
        ReadOnly Property [Alias] As String
    End Interface

    ''' <summary>Base of the tool classes: the tool's name and its toolbox alias.</summary>
    Public MustInherit Class AbstractGPProcess
        Implements IGPProcess
        Private ReadOnly _name As String, _alias As String
        Protected Sub New(toolName As String, toolboxAlias As String)
            _name = toolName : _alias = toolboxAlias
        End Sub
        Public ReadOnly Property ToolName As String Implements IGPProcess.ToolName
            Get
                Return _name
            End Get
        End Property
        Public ReadOnly Property [Alias] As String Implements IGPProcess.Alias
            Get
                Return _alias
            End Get
        End Property
    End Class

    Public Class Geoprocessor
        ''' <summary>Severity of a message: 0 information, 1 warning, 2 error.</summary>
        Private ReadOnly _messages As New List(Of KeyValuePair(Of Integer, String))
        Private ReadOnly _environment As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>
        ''' The tools this stand-in runs, by the tool class, with their runners (Engine/Geoprocessor*Tools.vb).
        ''' A runner reads the tool's parameters, does the work and may add messages through AddMessage.
        ''' </summary>
        Private Shared ReadOnly Runners As New Dictionary(Of Type, Func(Of Object, Geoprocessor, Object)) From {
            {GetType(SpatialAnalystTools.SingleOutputMapAlgebra), AddressOf GeoprocessorRasterTools.RunMapAlgebra},
            {GetType(SpatialAnalystTools.FocalStatistics), AddressOf GeoprocessorFocalTools.RunFocalStatistics},
            {GetType(DataManagementTools.Delete), AddressOf GeoprocessorRasterTools.RunDelete}}

        Public Property TemporaryMapLayers As Boolean
        Public Property AddOutputsToMap As Boolean = True

        Public Sub SetEnvironmentValue(environmentName As String, value As Object)
            _environment(environmentName) = value
        End Sub
        Public Function GetEnvironmentValue(environmentName As String) As Object
            Dim v As Object = Nothing
            Return If(_environment.TryGetValue(environmentName, v), v, Nothing)
        End Function

        Public Sub ClearMessages()
            _messages.Clear()
        End Sub
        Public ReadOnly Property MessageCount As Integer
            Get
                Return _messages.Count
            End Get
        End Property
        Public Function GetMessage(index As Integer) As String
            Return _messages(index).Value
        End Function
        Public ReadOnly Property MaxSeverity As Integer
            Get
                Return If(_messages.Count = 0, 0, _messages.Max(Function(m) m.Key))
            End Get
        End Property
        Friend Sub AddMessage(severity As Integer, text As String)
            _messages.Add(New KeyValuePair(Of Integer, String)(severity, text))
        End Sub

        ''' <summary>Runs the tool; a tool that cannot run leaves an error message and throws.</summary>
        Public Function Execute(process As IGPProcess, trackCancel As ITrackCancel) As Object
            Dim name As String = process.ToolName & "_" & process.Alias
            AddMessage(0, "Executing: " & name)
            Dim runner As Func(Of Object, Geoprocessor, Object) = Nothing
            If Not Runners.TryGetValue(process.GetType(), runner) Then
                AddMessage(2, "ERROR 000000: The tool " & name & " is not available in this stand-in.")
                AddMessage(2, "Failed to execute (" & process.ToolName & ").")
                Throw New Runtime.InteropServices.COMException("Error HRESULT E_FAIL has been returned from a call to a COM component (tool " & name & " is not available).", &H80004005)
            End If
            Dim result As Object
            Try
                result = runner(process, Me)
            Catch ex As Exception When Not TypeOf ex Is Runtime.InteropServices.COMException
                AddMessage(2, "ERROR 999999: Error executing function " & name & ": " & ex.Message)
                AddMessage(2, "Failed to execute (" & process.ToolName & ").")
                Throw New Runtime.InteropServices.COMException("Error HRESULT E_FAIL has been returned from a call to a COM component (" & name & ": " & ex.Message & ")", &H80004005)
            End Try
            AddMessage(0, "Succeeded at " & DateTime.Now.ToString("ddd MMM dd HH:mm:ss yyyy", Globalization.CultureInfo.InvariantCulture))
            Return result
        End Function
    End Class

End Namespace
