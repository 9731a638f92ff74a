' Stand-in for the ArcObjects namespace ESRI.ArcGIS.esriSystem: only the members this project calls.
' (UID and UIDClass live in esriSystem.UID.vb.)

Namespace ESRI.ArcGIS.esriSystem

    Public Interface IClone
        Function Clone() As IClone
    End Interface

    Public Interface IName
        Function Open() As Object
    End Interface

    Public Interface IArray
        ReadOnly Property Count As Integer
        ReadOnly Property Element(index As Integer) As Object
        Sub RemoveAll()
    End Interface

    Public Interface IPropertySet
    End Interface

    Public Interface ITrackCancel
    End Interface

    Public Structure tagRECT
        Public left As Integer
        Public top As Integer
        Public right As Integer
        Public bottom As Integer
    End Structure

    ''' <summary>A list of objects handed out as an IArray (identify results and the like).</summary>
    Friend Class ObjectArray
        Implements IArray
        Private ReadOnly _items As New List(Of Object)
        Public ReadOnly Property Count As Integer Implements IArray.Count
            Get
                Return _items.Count
            End Get
        End Property
        Public ReadOnly Property Element(index As Integer) As Object Implements IArray.Element
            Get
                Return _items(index)
            End Get
        End Property
        Public Sub Add(unk As Object)
            _items.Add(unk)
        End Sub
        Public Sub RemoveAll() Implements IArray.RemoveAll
            _items.Clear()
        End Sub
    End Class

End Namespace
