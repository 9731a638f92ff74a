Option Strict Off
Option Explicit On

Partial Public Class ProjectDS
    Inherits Global.System.Data.DataSet
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class UncertaintyPropertiesDataTable
        Inherits Global.System.Data.TypedTableBase(Of UncertaintyPropertiesRow)
        
        Private columnUncertaintyID As Global.System.Data.DataColumn
        
        Private columnName As Global.System.Data.DataColumn
        
        Private columnProcess As Global.System.Data.DataColumn
        
        Private columnDoDID As Global.System.Data.DataColumn
        
        Private columnNewSurveyError As Global.System.Data.DataColumn
        
        Private columnOldSurveyError As Global.System.Data.DataColumn
        
        Private columnElevationTheshold As Global.System.Data.DataColumn
        
        Private columnPropagatedThreshold As Global.System.Data.DataColumn
        
        Private columnProbabilityThreshold As Global.System.Data.DataColumn
        
        Private columnBaysian As Global.System.Data.DataColumn
        
        Private columnFilter As Global.System.Data.DataColumn
        
        Private columnPercentLess As Global.System.Data.DataColumn
        
        Private columnPercentGreater As Global.System.Data.DataColumn
        
        Private columnLayerSource As Global.System.Data.DataColumn
        
        Private columnHistogramSource As Global.System.Data.DataColumn
        
        Private columnExcelSource As Global.System.Data.DataColumn
        
        Private columnTypeNone As Global.System.Data.DataColumn
        
        Private columnTypeElevation As Global.System.Data.DataColumn
        
        Private columnTypePropagation As Global.System.Data.DataColumn
        
        Private columnTypeProbability As Global.System.Data.DataColumn
        
        Private columnNewSurvey As Global.System.Data.DataColumn
        
        Private columnOldSurvey As Global.System.Data.DataColumn
        
        Private columnRawSource As Global.System.Data.DataColumn
        
        Private columnRawHistogramSource As Global.System.Data.DataColumn
        
        Private columnType As Global.System.Data.DataColumn
        
        Private columnThreshold As Global.System.Data.DataColumn
        
        Private columnTotalChange As Global.System.Data.DataColumn
        
        Private columnNetChange As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "UncertaintyProperties"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property UncertaintyIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUncertaintyID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProcessColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProcess
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property DoDIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDoDID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NewSurveyErrorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNewSurveyError
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OldSurveyErrorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOldSurveyError
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ElevationThesholdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnElevationTheshold
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PropagatedThresholdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPropagatedThreshold
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ProbabilityThresholdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProbabilityThreshold
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property BaysianColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBaysian
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property FilterColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PercentLessColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPercentLess
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property PercentGreaterColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPercentGreater
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property LayerSourceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLayerSource
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property HistogramSourceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHistogramSource
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ExcelSourceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExcelSource
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TypeNoneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypeNone
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TypeElevationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypeElevation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TypePropagationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypePropagation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TypeProbabilityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypeProbability
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NewSurveyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNewSurvey
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property OldSurveyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOldSurvey
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RawSourceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRawSource
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property RawHistogramSourceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRawHistogramSource
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnType
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ThresholdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnThreshold
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property TotalChangeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTotalChange
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property NetChangeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNetChange
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As UncertaintyPropertiesRow
            Get
                Return CType(Me.Rows(index),UncertaintyPropertiesRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event UncertaintyPropertiesRowChanging As UncertaintyPropertiesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event UncertaintyPropertiesRowChanged As UncertaintyPropertiesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event UncertaintyPropertiesRowDeleting As UncertaintyPropertiesRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event UncertaintyPropertiesRowDeleted As UncertaintyPropertiesRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddUncertaintyPropertiesRow(ByVal row As UncertaintyPropertiesRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddUncertaintyPropertiesRow(ByVal Name As String, ByVal Process As String, ByVal DoDID As Integer, ByVal NewSurveyError As String, ByVal OldSurveyError As String, ByVal ElevationTheshold As Single, ByVal PropagatedThreshold As Single, ByVal ProbabilityThreshold As Single, ByVal Baysian As Boolean, ByVal Filter As Integer, ByVal PercentLess As Single, ByVal PercentGreater As Single, ByVal LayerSource As String, ByVal HistogramSource As String, ByVal ExcelSource As String, ByVal TypeNone As Boolean, ByVal TypeElevation As Boolean, ByVal TypePropagation As Boolean, ByVal TypeProbability As Boolean, ByVal NewSurvey As String, ByVal OldSurvey As String, ByVal RawSource As String, ByVal RawHistogramSource As String, ByVal Type As String, ByVal Threshold As String, ByVal TotalChange As String, ByVal NetChange As String) As UncertaintyPropertiesRow
            Dim rowUncertaintyPropertiesRow As UncertaintyPropertiesRow = CType(Me.NewRow,UncertaintyPropertiesRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Name, Process, DoDID, NewSurveyError, OldSurveyError, ElevationTheshold, PropagatedThreshold, ProbabilityThreshold, Baysian, Filter, PercentLess, PercentGreater, LayerSource, HistogramSource, ExcelSource, TypeNone, TypeElevation, TypePropagation, TypeProbability, NewSurvey, OldSurvey, RawSource, RawHistogramSource, Type, Threshold, TotalChange, NetChange}
            rowUncertaintyPropertiesRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowUncertaintyPropertiesRow)
            Return rowUncertaintyPropertiesRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByUncertaintyID(ByVal UncertaintyID As Integer) As UncertaintyPropertiesRow
            Return CType(Me.Rows.Find(New Object() {UncertaintyID}),UncertaintyPropertiesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As UncertaintyPropertiesDataTable = CType(MyBase.Clone,UncertaintyPropertiesDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New UncertaintyPropertiesDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnUncertaintyID = MyBase.Columns("UncertaintyID")
            Me.columnName = MyBase.Columns("Name")
            Me.columnProcess = MyBase.Columns("Process")
            Me.columnDoDID = MyBase.Columns("DoDID")
            Me.columnNewSurveyError = MyBase.Columns("NewSurveyError")
            Me.columnOldSurveyError = MyBase.Columns("OldSurveyError")
            Me.columnElevationTheshold = MyBase.Columns("ElevationTheshold")
            Me.columnPropagatedThreshold = MyBase.Columns("PropagatedThreshold")
            Me.columnProbabilityThreshold = MyBase.Columns("ProbabilityThreshold")
            Me.columnBaysian = MyBase.Columns("Baysian")
            Me.columnFilter = MyBase.Columns("Filter")
            Me.columnPercentLess = MyBase.Columns("PercentLess")
            Me.columnPercentGreater = MyBase.Columns("PercentGreater")
            Me.columnLayerSource = MyBase.Columns("LayerSource")
            Me.columnHistogramSource = MyBase.Columns("HistogramSource")
            Me.columnExcelSource = MyBase.Columns("ExcelSource")
            Me.columnTypeNone = MyBase.Columns("TypeNone")
            Me.columnTypeElevation = MyBase.Columns("TypeElevation")
            Me.columnTypePropagation = MyBase.Columns("TypePropagation")
            Me.columnTypeProbability = MyBase.Columns("TypeProbability")
            Me.columnNewSurvey = MyBase.Columns("NewSurvey")
            Me.columnOldSurvey = MyBase.Columns("OldSurvey")
            Me.columnRawSource = MyBase.Columns("RawSource")
            Me.columnRawHistogramSource = MyBase.Columns("RawHistogramSource")
            Me.columnType = MyBase.Columns("Type")
            Me.columnThreshold = MyBase.Columns("Threshold")
            Me.columnTotalChange = MyBase.Columns("TotalChange")
            Me.columnNetChange = MyBase.Columns("NetChange")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnUncertaintyID = New Global.System.Data.DataColumn("UncertaintyID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUncertaintyID)
            Me.columnName = New Global.System.Data.DataColumn("Name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnName)
            Me.columnProcess = New Global.System.Data.DataColumn("Process", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProcess)
            Me.columnDoDID = New Global.System.Data.DataColumn("DoDID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDoDID)
            Me.columnNewSurveyError = New Global.System.Data.DataColumn("NewSurveyError", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNewSurveyError)
            Me.columnOldSurveyError = New Global.System.Data.DataColumn("OldSurveyError", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOldSurveyError)
            Me.columnElevationTheshold = New Global.System.Data.DataColumn("ElevationTheshold", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnElevationTheshold)
            Me.columnPropagatedThreshold = New Global.System.Data.DataColumn("PropagatedThreshold", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPropagatedThreshold)
            Me.columnProbabilityThreshold = New Global.System.Data.DataColumn("ProbabilityThreshold", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProbabilityThreshold)
            Me.columnBaysian = New Global.System.Data.DataColumn("Baysian", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBaysian)
            Me.columnFilter = New Global.System.Data.DataColumn("Filter", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilter)
            Me.columnPercentLess = New Global.System.Data.DataColumn("PercentLess", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPercentLess)
            Me.columnPercentGreater = New Global.System.Data.DataColumn("PercentGreater", GetType(Single), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPercentGreater)
            Me.columnLayerSource = New Global.System.Data.DataColumn("LayerSource", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLayerSource)
            Me.columnHistogramSource = New Global.System.Data.DataColumn("HistogramSource", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHistogramSource)
            Me.columnExcelSource = New Global.System.Data.DataColumn("ExcelSource", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExcelSource)
            Me.columnTypeNone = New Global.System.Data.DataColumn("TypeNone", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeNone)
            Me.columnTypeElevation = New Global.System.Data.DataColumn("TypeElevation", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeElevation)
            Me.columnTypePropagation = New Global.System.Data.DataColumn("TypePropagation", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypePropagation)
            Me.columnTypeProbability = New Global.System.Data.DataColumn("TypeProbability", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeProbability)
            Me.columnNewSurvey = New Global.System.Data.DataColumn("NewSurvey", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNewSurvey)
            Me.columnOldSurvey = New Global.System.Data.DataColumn("OldSurvey", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOldSurvey)
            Me.columnRawSource = New Global.System.Data.DataColumn("RawSource", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRawSource)
            Me.columnRawHistogramSource = New Global.System.Data.DataColumn("RawHistogramSource", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRawHistogramSource)
            Me.columnType = New Global.System.Data.DataColumn("Type", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnType)
            Me.columnThreshold = New Global.System.Data.DataColumn("Threshold", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnThreshold)
            Me.columnTotalChange = New Global.System.Data.DataColumn("TotalChange", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalChange)
            Me.columnNetChange = New Global.System.Data.DataColumn("NetChange", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNetChange)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnUncertaintyID}, true))
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint2", New Global.System.Data.DataColumn() {Me.columnName}, false))
            Me.columnUncertaintyID.AutoIncrement = true
            Me.columnUncertaintyID.AutoIncrementSeed = 1
            Me.columnUncertaintyID.AllowDBNull = false
            Me.columnUncertaintyID.ReadOnly = true
            Me.columnUncertaintyID.Unique = true
            Me.columnName.Unique = true
            Me.columnTypeNone.DefaultValue = CType(true,Boolean)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewUncertaintyPropertiesRow() As UncertaintyPropertiesRow
            Return CType(Me.NewRow,UncertaintyPropertiesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New UncertaintyPropertiesRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(UncertaintyPropertiesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent UncertaintyPropertiesRowChanged(Me, New UncertaintyPropertiesRowChangeEvent(CType(e.Row,UncertaintyPropertiesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent UncertaintyPropertiesRowChanging(Me, New UncertaintyPropertiesRowChangeEvent(CType(e.Row,UncertaintyPropertiesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent UncertaintyPropertiesRowDeleted(Me, New UncertaintyPropertiesRowChangeEvent(CType(e.Row,UncertaintyPropertiesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent UncertaintyPropertiesRowDeleting(Me, New UncertaintyPropertiesRowChangeEvent(CType(e.Row,UncertaintyPropertiesRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveUncertaintyPropertiesRow(ByVal row As UncertaintyPropertiesRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
