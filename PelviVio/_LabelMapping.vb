' Maps the LabelMapping table to a dOOdads SqlClientEntity. Typed and string properties read and
' write the current row by column name, and stored procedures load rows and supply the insert,
' update and delete commands. Queries are built through the Where and Aggregate clause objects,
' which add parameters to the entity's shared Query object; each clause caches one parameter per
' column until its reset method or FlushData clears it. The Parameters class hands out new
' SqlParameter objects to both the load methods and the command builders, and ColumnNames,
' PropertyNames and StringPropertyNames hold the name strings that tie properties, columns and
' lookups together.
Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

''' <summary>
''' Abstract base for the LabelMapping entity, so only a derived class can be created. All data
''' access goes through inherited SqlClientEntity members, and every column is reached through the
''' ColumnNames constants. A column rename therefore touches the constant, the Parameters entry and
''' the stored procedure parameter together.
''' </summary>
Public MustInherit Class _LabelMapping
    Inherits SqlClientEntity

    ''' <summary>
    ''' Sets both the query source and the mapping name to LabelMapping, so the base class's query
    ''' and mapping logic refer to that name.
    ''' </summary>
    Public Sub New()
        Me.QuerySource = "LabelMapping"
        Me.MappingName = "LabelMapping"
    End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Per-entity builder of where conditions. Reading a column property here returns the same
    ''' WhereParameter on every read until WhereClauseReset runs. The TearOff properties instead add
    ''' a new parameter on every read, which is the only way to put the same column into more than
    ''' one condition.
    ''' </summary>
    Public Class WhereClause

        ''' <summary>
        ''' Keeps the owning entity so that parameters created later can be added to its Query
        ''' object.
        ''' </summary>
        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

        ''' <summary>
        ''' Created on first read and then kept. The tear-off holds only a back reference to this
        ''' clause, so one instance serves every later read and survives WhereClauseReset unchanged.
        ''' </summary>
        Public ReadOnly Property TearOff() As TearOffWhereParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = New TearOffWhereParameter(Me)
                End If
                Return _tearOff
            End Get
        End Property

#Region "TearOff's"
        ''' <summary>
        ''' Factory for uncached where parameters. Each property read builds a new WhereParameter
        ''' from the column name and a new SqlParameter, and adds it to the entity's query at once.
        ''' Reading the same property twice therefore adds two conditions.
        ''' </summary>
        Public Class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub


            ''' <summary>
            ''' Example: reading TearOff.LabelMapId twice gives two distinct WhereParameter objects,
            ''' and both are registered on the query.
            ''' </summary>
            Public ReadOnly Property LabelMapId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.LabelMapId, Parameters.LabelMapId)
                    ' Registration happens inside the getter, so merely reading the property
                    ' changes the query even if the returned object is never configured.
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ItemContainer() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemContainer, Parameters.ItemContainer)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ItemName() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ItemName, Parameters.ItemName)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property SourceTable() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.SourceTable, Parameters.SourceTable)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property SourceField() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.SourceField, Parameters.SourceField)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property DefaultLabel() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.DefaultLabel, Parameters.DefaultLabel)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Preset1() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Preset1, Parameters.Preset1)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Preset2() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Preset2, Parameters.Preset2)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Preset3() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Preset3, Parameters.Preset3)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property FieldType() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.FieldType, Parameters.FieldType)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Description() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Description, Parameters.Description)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property


            ''' <summary>
            ''' Back reference used to reach the clause's entity and, through it, the shared Query.
            ''' </summary>
            Private _clause as WhereClause
        End Class
#End Region

        ''' <summary>
        ''' Cached accessor. The first read goes through TearOff, which registers the parameter with
        ''' the query. Later reads return the stored object without adding another, so configuring
        ''' it across several statements affects a single condition.
        ''' </summary>
        Public ReadOnly Property LabelMapId() As WhereParameter 
            Get
                If _LabelMapId_W Is Nothing Then
                    ' Calling TearOff registers the parameter as a side effect; the cache stops
                    ' that from happening a second time.
                    _LabelMapId_W = TearOff.LabelMapId
                End If
                Return _LabelMapId_W
            End Get
        End Property

        Public ReadOnly Property ItemContainer() As WhereParameter 
            Get
                If _ItemContainer_W Is Nothing Then
                    _ItemContainer_W = TearOff.ItemContainer
                End If
                Return _ItemContainer_W
            End Get
        End Property

        Public ReadOnly Property ItemName() As WhereParameter 
            Get
                If _ItemName_W Is Nothing Then
                    _ItemName_W = TearOff.ItemName
                End If
                Return _ItemName_W
            End Get
        End Property

        Public ReadOnly Property SourceTable() As WhereParameter 
            Get
                If _SourceTable_W Is Nothing Then
                    _SourceTable_W = TearOff.SourceTable
                End If
                Return _SourceTable_W
            End Get
        End Property

        Public ReadOnly Property SourceField() As WhereParameter 
            Get
                If _SourceField_W Is Nothing Then
                    _SourceField_W = TearOff.SourceField
                End If
                Return _SourceField_W
            End Get
        End Property

        Public ReadOnly Property DefaultLabel() As WhereParameter 
            Get
                If _DefaultLabel_W Is Nothing Then
                    _DefaultLabel_W = TearOff.DefaultLabel
                End If
                Return _DefaultLabel_W
            End Get
        End Property

        Public ReadOnly Property Preset1() As WhereParameter 
            Get
                If _Preset1_W Is Nothing Then
                    _Preset1_W = TearOff.Preset1
                End If
                Return _Preset1_W
            End Get
        End Property

        Public ReadOnly Property Preset2() As WhereParameter 
            Get
                If _Preset2_W Is Nothing Then
                    _Preset2_W = TearOff.Preset2
                End If
                Return _Preset2_W
            End Get
        End Property

        Public ReadOnly Property Preset3() As WhereParameter 
            Get
                If _Preset3_W Is Nothing Then
                    _Preset3_W = TearOff.Preset3
                End If
                Return _Preset3_W
            End Get
        End Property

        Public ReadOnly Property FieldType() As WhereParameter 
            Get
                If _FieldType_W Is Nothing Then
                    _FieldType_W = TearOff.FieldType
                End If
                Return _FieldType_W
            End Get
        End Property

        Public ReadOnly Property Description() As WhereParameter 
            Get
                If _Description_W Is Nothing Then
                    _Description_W = TearOff.Description
                End If
                Return _Description_W
            End Get
        End Property

        ''' <summary>
        ''' One cache slot per column. Nothing means no where parameter has been requested for that
        ''' column since the clause was created or last reset.
        ''' </summary>
        Private _LabelMapId_W As WhereParameter = Nothing
        Private _ItemContainer_W As WhereParameter = Nothing
        Private _ItemName_W As WhereParameter = Nothing
        Private _SourceTable_W As WhereParameter = Nothing
        Private _SourceField_W As WhereParameter = Nothing
        Private _DefaultLabel_W As WhereParameter = Nothing
        Private _Preset1_W As WhereParameter = Nothing
        Private _Preset2_W As WhereParameter = Nothing
        Private _Preset3_W As WhereParameter = Nothing
        Private _FieldType_W As WhereParameter = Nothing
        Private _Description_W As WhereParameter = Nothing

        ''' <summary>
        ''' Clears every cached slot, then flushes the where parameters from the query. Both steps
        ''' are needed. Clearing only the slots would leave the old conditions in the query.
        ''' Flushing only the query would leave the accessors returning parameters the query no
        ''' longer holds. Aggregate parameters are not touched.
        ''' </summary>
        Public Sub WhereClauseReset()

        _LabelMapId_W = Nothing
        _ItemContainer_W = Nothing
        _ItemName_W = Nothing
        _SourceTable_W = Nothing
        _SourceField_W = Nothing
        _DefaultLabel_W = Nothing
        _Preset1_W = Nothing
        _Preset2_W = Nothing
        _Preset3_W = Nothing
        _FieldType_W = Nothing
        _Description_W = Nothing
            Me._entity.Query.FlushWhereParameters()

        End Sub

        ''' <summary>
        ''' Entity whose Query receives every parameter this clause creates; set once in the
        ''' constructor.
        ''' </summary>
        Private _entity As BusinessEntity
        Private _tearOff As TearOffWhereParameter
    End Class

    ''' <summary>
    ''' Created lazily and kept until FlushData sets it back to Nothing. Every Where read between
    ''' flushes therefore shares one clause and its cached parameters.
    ''' </summary>
    Public ReadOnly Property Where() As WhereClause
        Get
            If _whereClause Is Nothing Then
                _whereClause = New WhereClause(Me)
            End If
            Return _whereClause
        End Get
    End Property

    Private _whereClause As WhereClause = nothing
#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Follows the same caching scheme as WhereClause, but for AggregateParameter objects. They are
    ''' added with AddAggregateParameter and cleared by AggregateClauseReset, which leaves where
    ''' conditions in place.
    ''' </summary>
    Public Class AggregateClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

        ''' <summary>
        ''' Lazily created and kept for the clause's lifetime, like the where clause tear-off.
        ''' </summary>
        Public ReadOnly Property TearOff() As TearOffAggregateParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = New TearOffAggregateParameter(Me)
                End If
                Return _tearOff
            End Get
        End Property

#Region "AggregateParameter TearOff's"
        ''' <summary>
        ''' Uncached factory: every read adds a new AggregateParameter for the column, so the same
        ''' column can be aggregated more than once.
        ''' </summary>
        Public Class TearOffAggregateParameter

            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub

        Public ReadOnly Property LabelMapId() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.LabelMapId, Parameters.LabelMapId)
                ' Added to the query as soon as the getter runs, whether or not the caller uses
                ' the returned object.
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property ItemContainer() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ItemContainer, Parameters.ItemContainer)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property ItemName() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ItemName, Parameters.ItemName)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property SourceTable() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.SourceTable, Parameters.SourceTable)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property SourceField() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.SourceField, Parameters.SourceField)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property DefaultLabel() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.DefaultLabel, Parameters.DefaultLabel)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property Preset1() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Preset1, Parameters.Preset1)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property Preset2() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Preset2, Parameters.Preset2)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property Preset3() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Preset3, Parameters.Preset3)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property FieldType() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.FieldType, Parameters.FieldType)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property Description() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Description, Parameters.Description)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property


            ''' <summary>
            ''' Back reference used to reach the entity's Query.
            ''' </summary>
            Private _clause as AggregateClause
        End Class
#End Region

        ''' <summary>
        ''' The first read registers a parameter through TearOff and caches it. Reading
        ''' Aggregate.LabelMapId twice therefore yields one aggregate on LabelMapId, not two.
        ''' </summary>
        Public ReadOnly Property LabelMapId() As AggregateParameter 
            Get
                If _LabelMapId_W Is Nothing Then
                    _LabelMapId_W = TearOff.LabelMapId
                End If
                Return _LabelMapId_W
            End Get
        End Property

        Public ReadOnly Property ItemContainer() As AggregateParameter 
            Get
                If _ItemContainer_W Is Nothing Then
                    _ItemContainer_W = TearOff.ItemContainer
                End If
                Return _ItemContainer_W
            End Get
        End Property

        Public ReadOnly Property ItemName() As AggregateParameter 
            Get
                If _ItemName_W Is Nothing Then
                    _ItemName_W = TearOff.ItemName
                End If
                Return _ItemName_W
            End Get
        End Property

        Public ReadOnly Property SourceTable() As AggregateParameter 
            Get
                If _SourceTable_W Is Nothing Then
                    _SourceTable_W = TearOff.SourceTable
                End If
                Return _SourceTable_W
            End Get
        End Property

        Public ReadOnly Property SourceField() As AggregateParameter 
            Get
                If _SourceField_W Is Nothing Then
                    _SourceField_W = TearOff.SourceField
                End If
                Return _SourceField_W
            End Get
        End Property

        Public ReadOnly Property DefaultLabel() As AggregateParameter 
            Get
                If _DefaultLabel_W Is Nothing Then
                    _DefaultLabel_W = TearOff.DefaultLabel
                End If
                Return _DefaultLabel_W
            End Get
        End Property

        Public ReadOnly Property Preset1() As AggregateParameter 
            Get
                If _Preset1_W Is Nothing Then
                    _Preset1_W = TearOff.Preset1
                End If
                Return _Preset1_W
            End Get
        End Property

        Public ReadOnly Property Preset2() As AggregateParameter 
            Get
                If _Preset2_W Is Nothing Then
                    _Preset2_W = TearOff.Preset2
                End If
                Return _Preset2_W
            End Get
        End Property

        Public ReadOnly Property Preset3() As AggregateParameter 
            Get
                If _Preset3_W Is Nothing Then
                    _Preset3_W = TearOff.Preset3
                End If
                Return _Preset3_W
            End Get
        End Property

        Public ReadOnly Property FieldType() As AggregateParameter 
            Get
                If _FieldType_W Is Nothing Then
                    _FieldType_W = TearOff.FieldType
                End If
                Return _FieldType_W
            End Get
        End Property

        Public ReadOnly Property Description() As AggregateParameter 
            Get
                If _Description_W Is Nothing Then
                    _Description_W = TearOff.Description
                End If
                Return _Description_W
            End Get
        End Property

        ''' <summary>
        ''' Cache slots for aggregate parameters, using the same _W suffix as the where clause.
        ''' Nothing means the column has not been requested since creation or the last reset.
        ''' </summary>
        Private _LabelMapId_W As AggregateParameter = Nothing
        Private _ItemContainer_W As AggregateParameter = Nothing
        Private _ItemName_W As AggregateParameter = Nothing
        Private _SourceTable_W As AggregateParameter = Nothing
        Private _SourceField_W As AggregateParameter = Nothing
        Private _DefaultLabel_W As AggregateParameter = Nothing
        Private _Preset1_W As AggregateParameter = Nothing
        Private _Preset2_W As AggregateParameter = Nothing
        Private _Preset3_W As AggregateParameter = Nothing
        Private _FieldType_W As AggregateParameter = Nothing
        Private _Description_W As AggregateParameter = Nothing

        ''' <summary>
        ''' Drops all cached aggregate parameters and removes them from the query with
        ''' FlushAggregateParameters, in that pairing, so cache and query stay consistent.
        ''' </summary>
        Public Sub AggregateClauseReset()

        _LabelMapId_W = Nothing
        _ItemContainer_W = Nothing
        _ItemName_W = Nothing
        _SourceTable_W = Nothing
        _SourceField_W = Nothing
        _DefaultLabel_W = Nothing
        _Preset1_W = Nothing
        _Preset2_W = Nothing
        _Preset3_W = Nothing
        _FieldType_W = Nothing
        _Description_W = Nothing
            Me._entity.Query.FlushAggregateParameters()

        End Sub

        Private _entity As BusinessEntity
        Private _tearOff As TearOffAggregateParameter
    End Class

    ''' <summary>
    ''' Lazy clause kept until FlushData. It shares the entity's Query with the Where clause, so
    ''' both feed the same query.
    ''' </summary>
    Public ReadOnly Property Aggregate() As AggregateClause
        Get
            If _aggregateClause Is Nothing Then
                _aggregateClause = New AggregateClause(Me)
            End If
            Return _aggregateClause
        End Get
    End Property

    Private _aggregateClause As AggregateClause = Nothing
#End Region	

    ''' <summary>
    ''' Overrides only to call the base implementation; no LabelMapping-specific defaults are set on
    ''' the new row.
    ''' </summary>
    Public Overrides Sub AddNew()
        MyBase.AddNew()
    End Sub

    ''' <summary>
    ''' Drops both clause objects before the base flush. The next Where or Aggregate read then
    ''' builds a new clause with empty caches, instead of returning parameters cached before the
    ''' flush.
    ''' </summary>
    Public Overrides Sub FlushData()
        Me._whereClause = nothing
        Me._aggregateClause = nothing
        MyBase.FlushData()
    End Sub

    ''' <summary>
    ''' Loads every row through the LoadAll stored procedure and returns whatever LoadFromSql
    ''' reports. The name is the SchemaStoredProcedure prefix followed by the procedure name, all
    ''' inside one pair of brackets. For example, a prefix of dbo. gives
    ''' [dbo.proc_LabelMappingLoadAll].
    ''' </summary>
    Public Function LoadAll() As Boolean

        ' Left as Nothing, so no arguments are passed to the procedure from here.
        Dim parms As ListDictionary = nothing


        Return MyBase.LoadFromSql("[" & Me.SchemaStoredProcedure & "proc_LabelMappingLoadAll]", parms, CommandType.StoredProcedure)

    End Function

    ''' <summary>
    ''' Loads the row whose key matches, through the LoadByPrimaryKey procedure. It is overridable,
    ''' so a derived class can change how a row is fetched by key.
    ''' </summary>
    Public Overridable Function LoadByPrimaryKey(ByVal LabelMapId As Integer) As Boolean

        Dim parms As ListDictionary = New ListDictionary()
        ' The dictionary key is a new SqlParameter named @LabelMapId of type Int, and the value is
        ' the requested key. LoadByPrimaryKey(7), for example, passes @LabelMapId = 7.
        parms.Add(_LabelMapping.Parameters.LabelMapId, LabelMapId)

        Return MyBase.LoadFromSql("[" & Me.SchemaStoredProcedure & "proc_LabelMappingLoadByPrimaryKey]", parms, CommandType.StoredProcedure)

    End Function

    ''' <summary>
    ''' Typed accessor for the current row's LabelMapId column through the base GetInteger and
    ''' SetInteger. s_LabelMapId offers a string form that represents null as an empty string.
    ''' </summary>
    Public Overridable Property LabelMapId As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.LabelMapId)
        End Get
        Set(ByVal Value As Integer)
            MyBase.SetInteger(ColumnNames.LabelMapId, value)
        End Set
    End Property

    ''' <summary>
    ''' Every string column follows this pattern. The property reads and writes the current row
    ''' through the base class using the ColumnNames constant, so that string is the only link
    ''' between property and data.
    ''' </summary>
    Public Overridable Property ItemContainer As String
        Get
            Return MyBase.GetString(ColumnNames.ItemContainer)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.ItemContainer, value)
        End Set
    End Property

    Public Overridable Property ItemName As String
        Get
            Return MyBase.GetString(ColumnNames.ItemName)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.ItemName, value)
        End Set
    End Property

    Public Overridable Property SourceTable As String
        Get
            Return MyBase.GetString(ColumnNames.SourceTable)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.SourceTable, value)
        End Set
    End Property

    Public Overridable Property SourceField As String
        Get
            Return MyBase.GetString(ColumnNames.SourceField)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.SourceField, value)
        End Set
    End Property

    Public Overridable Property DefaultLabel As String
        Get
            Return MyBase.GetString(ColumnNames.DefaultLabel)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.DefaultLabel, value)
        End Set
    End Property

    Public Overridable Property Preset1 As String
        Get
            Return MyBase.GetString(ColumnNames.Preset1)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.Preset1, value)
        End Set
    End Property

    Public Overridable Property Preset2 As String
        Get
            Return MyBase.GetString(ColumnNames.Preset2)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.Preset2, value)
        End Set
    End Property

    Public Overridable Property Preset3 As String
        Get
            Return MyBase.GetString(ColumnNames.Preset3)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.Preset3, value)
        End Set
    End Property

    Public Overridable Property FieldType As String
        Get
            Return MyBase.GetString(ColumnNames.FieldType)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.FieldType, value)
        End Set
    End Property

    Public Overridable Property Description As String
        Get
            Return MyBase.GetString(ColumnNames.Description)
        End Get
        Set(ByVal Value As String)
            MyBase.SetString(ColumnNames.Description, value)
        End Set
    End Property


    ''' <summary>
    ''' String form of the key. A null column reads as String.Empty, and assigning String.Empty sets
    ''' the column null. VB's = operator treats Nothing as equal to an empty string, so assigning
    ''' Nothing also nulls it.
    ''' </summary>
    Public Overridable Property s_LabelMapId As String
        Get
            If Me.IsColumnNull(ColumnNames.LabelMapId) Then
                Return String.Empty
            Else
                ' Reached only for a non-null column, so GetIntegerAsString is not asked to format
                ' a null value here.
                Return MyBase.GetIntegerAsString(ColumnNames.LabelMapId)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.LabelMapId)
            Else
                ' The result of SetIntegerAsString is written through the typed LabelMapId
                ' property, so an override of that setter in a derived class is honored.
                Me.LabelMapId = MyBase.SetIntegerAsString(ColumnNames.LabelMapId, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Uses the same null and empty-string rules as s_LabelMapId. An empty ItemContainer cannot be
    ''' stored through this property, because assigning it becomes a database null.
    ''' </summary>
    Public Overridable Property s_ItemContainer As String
        Get
            If Me.IsColumnNull(ColumnNames.ItemContainer) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.ItemContainer)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.ItemContainer)
            Else
                ' Writes through the overridable ItemContainer property rather than straight to
                ' the column, the same way every s_ setter here does.
                Me.ItemContainer = MyBase.SetStringAsString(ColumnNames.ItemContainer, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_ItemName As String
        Get
            If Me.IsColumnNull(ColumnNames.ItemName) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.ItemName)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.ItemName)
            Else
                Me.ItemName = MyBase.SetStringAsString(ColumnNames.ItemName, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_SourceTable As String
        Get
            If Me.IsColumnNull(ColumnNames.SourceTable) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.SourceTable)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.SourceTable)
            Else
                Me.SourceTable = MyBase.SetStringAsString(ColumnNames.SourceTable, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_SourceField As String
        Get
            If Me.IsColumnNull(ColumnNames.SourceField) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.SourceField)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.SourceField)
            Else
                Me.SourceField = MyBase.SetStringAsString(ColumnNames.SourceField, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_DefaultLabel As String
        Get
            If Me.IsColumnNull(ColumnNames.DefaultLabel) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.DefaultLabel)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.DefaultLabel)
            Else
                Me.DefaultLabel = MyBase.SetStringAsString(ColumnNames.DefaultLabel, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Preset1 As String
        Get
            If Me.IsColumnNull(ColumnNames.Preset1) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.Preset1)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.Preset1)
            Else
                Me.Preset1 = MyBase.SetStringAsString(ColumnNames.Preset1, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Preset2 As String
        Get
            If Me.IsColumnNull(ColumnNames.Preset2) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.Preset2)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.Preset2)
            Else
                Me.Preset2 = MyBase.SetStringAsString(ColumnNames.Preset2, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Preset3 As String
        Get
            If Me.IsColumnNull(ColumnNames.Preset3) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.Preset3)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.Preset3)
            Else
                Me.Preset3 = MyBase.SetStringAsString(ColumnNames.Preset3, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Example: assigning "" to s_FieldType sets FieldType to null, and reading it back returns ""
    ''' again. A round trip through the string property cannot tell null from empty.
    ''' </summary>
    Public Overridable Property s_FieldType As String
        Get
            If Me.IsColumnNull(ColumnNames.FieldType) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.FieldType)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.FieldType)
            Else
                Me.FieldType = MyBase.SetStringAsString(ColumnNames.FieldType, Value)
            End If
        End Set
    End Property

    Public Overridable Property s_Description As String
        Get
            If Me.IsColumnNull(ColumnNames.Description) Then
                Return String.Empty
            Else
                Return MyBase.GetStringAsString(ColumnNames.Description)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.Description)
            Else
                Me.Description = MyBase.SetStringAsString(ColumnNames.Description, Value)
            End If
        End Set
    End Property


    Protected Overrides Function GetInsertCommand() As IDbCommand

    Dim cmd As SqlCommand = new SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_LabelMappingInsert]"

        CreateParameters(cmd)

        ' Looked up by name after CreateParameters, so this line depends on CreateParameters
        ' having added a parameter named @LabelMapId; the name in Parameters and this lookup must
        ' stay in step.
        cmd.Parameters(Parameters.LabelMapId.ParameterName).Direction = ParameterDirection.Output

        Return cmd

    End Function

    Protected Overrides Function GetUpdateCommand() As IDbCommand

    Dim cmd As SqlCommand = new SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_LabelMappingUpdate]"

        CreateParameters(cmd)

        Return cmd

    End Function

    ''' <summary>
    ''' Delete command. Only the key is bound, taken from the current row version, so the other
    ''' columns play no part in a delete.
    ''' </summary>
    Protected Overrides Function GetDeleteCommand() As IDbCommand

        Dim cmd As SqlCommand = new SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" & Me.SchemaStoredProcedure & "proc_LabelMappingDelete]"

        Dim p As SqlParameter
        p = cmd.Parameters.Add(Parameters.LabelMapId)
        p.SourceColumn = ColumnNames.LabelMapId
        p.SourceVersion = DataRowVersion.Current

        Return cmd

    End Function


    ''' <summary>
    ''' Adds one parameter per column, each mapped to its column and to the current row version, so
    ''' an adapter fills them from the row being saved. Each Parameters property returns a new
    ''' SqlParameter. That matters because one SqlParameter can belong to only one
    ''' SqlParameterCollection, and the insert and update commands each need their own.
    ''' </summary>
    Private Sub CreateParameters(ByVal cmd As SqlCommand)

        Dim p As SqlParameter
        p = cmd.Parameters.Add(Parameters.LabelMapId)
        p.SourceColumn = ColumnNames.LabelMapId
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemContainer)
        p.SourceColumn = ColumnNames.ItemContainer
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ItemName)
        p.SourceColumn = ColumnNames.ItemName
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.SourceTable)
        p.SourceColumn = ColumnNames.SourceTable
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.SourceField)
        p.SourceColumn = ColumnNames.SourceField
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.DefaultLabel)
        p.SourceColumn = ColumnNames.DefaultLabel
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Preset1)
        p.SourceColumn = ColumnNames.Preset1
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Preset2)
        p.SourceColumn = ColumnNames.Preset2
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Preset3)
        p.SourceColumn = ColumnNames.Preset3
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.FieldType)
        p.SourceColumn = ColumnNames.FieldType
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Description)
        p.SourceColumn = ColumnNames.Description
        p.SourceVersion = DataRowVersion.Current


    End Sub

    ''' <summary>
    ''' Factory of parameter definitions. Every read returns a new SqlParameter with the procedure
    ''' parameter name, SQL type and size, so a caller can change the result, for example its
    ''' Direction, without affecting other commands.
    ''' </summary>
    Protected class Parameters 

        Public Shared ReadOnly Property LabelMapId As SqlParameter
            Get
                ' The key is an Int with size 0; only the text parameters below carry a length.
                Return New SqlParameter("@LabelMapId", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property ItemContainer As SqlParameter
            Get
                ' Most text columns are NVarChar of 50 characters; FieldType and Description below
                ' use 25 and 100.
                Return New SqlParameter("@ItemContainer", SqlDbType.NVarChar, 50)
            End Get
        End Property

        Public Shared ReadOnly Property ItemName As SqlParameter
            Get
                Return New SqlParameter("@ItemName", SqlDbType.NVarChar, 50)
            End Get
        End Property

        Public Shared ReadOnly Property SourceTable As SqlParameter
            Get
                Return New SqlParameter("@SourceTable", SqlDbType.NVarChar, 50)
            End Get
        End Property

        Public Shared ReadOnly Property SourceField As SqlParameter
            Get
                Return New SqlParameter("@SourceField", SqlDbType.NVarChar, 50)
            End Get
        End Property

        Public Shared ReadOnly Property DefaultLabel As SqlParameter
            Get
                Return New SqlParameter("@DefaultLabel", SqlDbType.NVarChar, 50)
            End Get
        End Property

        Public Shared ReadOnly Property Preset1 As SqlParameter
            Get
                Return New SqlParameter("@Preset1", SqlDbType.NVarChar, 50)
            End Get
        End Property

        Public Shared ReadOnly Property Preset2 As SqlParameter
            Get
                Return New SqlParameter("@Preset2", SqlDbType.NVarChar, 50)
            End Get
        End Property

        Public Shared ReadOnly Property Preset3 As SqlParameter
            Get
                Return New SqlParameter("@Preset3", SqlDbType.NVarChar, 50)
            End Get
        End Property

        Public Shared ReadOnly Property FieldType As SqlParameter
            Get
                ' FieldType is limited to 25 characters, half the width of the other short text
                ' columns.
                Return New SqlParameter("@FieldType", SqlDbType.NVarChar, 25)
            End Get
        End Property

        Public Shared ReadOnly Property Description As SqlParameter
            Get
                ' Description is the widest text parameter at 100 characters.
                Return New SqlParameter("@Description", SqlDbType.NVarChar, 100)
            End Get
        End Property

    End Class


    ''' <summary>
    ''' Database column names. The constants serve as hashtable keys, as the names passed to the
    ''' base getters and setters, and as SqlParameter.SourceColumn values.
    ''' </summary>
    Public Class ColumnNames

        Public Const LabelMapId As String = "LabelMapId"
        Public Const ItemContainer As String = "ItemContainer"
        Public Const ItemName As String = "ItemName"
        Public Const SourceTable As String = "SourceTable"
        Public Const SourceField As String = "SourceField"
        Public Const DefaultLabel As String = "DefaultLabel"
        Public Const Preset1 As String = "Preset1"
        Public Const Preset2 As String = "Preset2"
        Public Const Preset3 As String = "Preset3"
        Public Const FieldType As String = "FieldType"
        Public Const Description As String = "Description"

        ''' <summary>
        ''' Translates a column name to its property name. The table is built once, under a lock on
        ''' the ColumnNames type, so two first callers cannot both build it; the lookup runs after
        ''' the lock, once the table is complete. Keys compare case-sensitively.
        ''' ToPropertyName("labelmapid") finds nothing and returns Nothing, and a Nothing argument
        ''' makes the Hashtable throw.
        ''' </summary>
        Shared Public Function ToPropertyName(ByVal columnName As String) As String

            SyncLock GetType(ColumnNames)
            If ht Is Nothing Then

                ht = new Hashtable

                ' Each column maps to the property of the same name; DefaultLabel, for example,
                ' maps to DefaultLabel.
                ht(LabelMapId) = PropertyNames.LabelMapId
                ht(ItemContainer) = PropertyNames.ItemContainer
                ht(ItemName) = PropertyNames.ItemName
                ht(SourceTable) = PropertyNames.SourceTable
                ht(SourceField) = PropertyNames.SourceField
                ht(DefaultLabel) = PropertyNames.DefaultLabel
                ht(Preset1) = PropertyNames.Preset1
                ht(Preset2) = PropertyNames.Preset2
                ht(Preset3) = PropertyNames.Preset3
                ht(FieldType) = PropertyNames.FieldType
                ht(Description) = PropertyNames.Description

            End If
            End SyncLock

            ' Read outside the lock; the table is written only while it is built inside the lock,
            ' and not changed afterwards.
            Return CStr(ht(columnName))

        End Function

        ''' <summary>
        ''' Lazily built column-to-property table shared by every instance; Nothing until the first
        ''' ToPropertyName call.
        ''' </summary>
        Shared Private ht As Hashtable = Nothing        
    End Class

    ''' <summary>
    ''' Property names of the typed accessors. Here they are identical to the column names, so
    ''' translating in either direction returns the same text.
    ''' </summary>
    Public Class PropertyNames

        Public Const LabelMapId As String = "LabelMapId"
        Public Const ItemContainer As String = "ItemContainer"
        Public Const ItemName As String = "ItemName"
        Public Const SourceTable As String = "SourceTable"
        Public Const SourceField As String = "SourceField"
        Public Const DefaultLabel As String = "DefaultLabel"
        Public Const Preset1 As String = "Preset1"
        Public Const Preset2 As String = "Preset2"
        Public Const Preset3 As String = "Preset3"
        Public Const FieldType As String = "FieldType"
        Public Const Description As String = "Description"


        ''' <summary>
        ''' Inverse of ToPropertyName, with its own table and a lock on the PropertyNames type. The
        ''' same rules apply: matching is case-sensitive and unknown names give Nothing.
        ''' </summary>
        Shared Public Function ToColumnName(ByVal propertyName As String) As String

            SyncLock GetType(PropertyNames)
            If ht Is Nothing Then

                ht = new Hashtable

                ht(LabelMapId) = ColumnNames.LabelMapId
                ht(ItemContainer) = ColumnNames.ItemContainer
                ht(ItemName) = ColumnNames.ItemName
                ht(SourceTable) = ColumnNames.SourceTable
                ht(SourceField) = ColumnNames.SourceField
                ht(DefaultLabel) = ColumnNames.DefaultLabel
                ht(Preset1) = ColumnNames.Preset1
                ht(Preset2) = ColumnNames.Preset2
                ht(Preset3) = ColumnNames.Preset3
                ht(FieldType) = ColumnNames.FieldType
                ht(Description) = ColumnNames.Description

            End If
            End SyncLock

            Return CStr(ht(propertyName))

        End Function

        ''' <summary>
        ''' Property-to-column table, built on the first ToColumnName call and shared by every
        ''' instance.
        ''' </summary>
        Shared Private ht As Hashtable = Nothing
    End Class

    ''' <summary>
    ''' Names of the s_ string properties, each the typed property name with an s_ prefix. No lookup
    ''' table is provided for them, so translating these names is left to callers.
    ''' </summary>
    Public Class StringPropertyNames

        Public Const LabelMapId As String = "s_LabelMapId"
        Public Const ItemContainer As String = "s_ItemContainer"
        Public Const ItemName As String = "s_ItemName"
        Public Const SourceTable As String = "s_SourceTable"
        Public Const SourceField As String = "s_SourceField"
        Public Const DefaultLabel As String = "s_DefaultLabel"
        Public Const Preset1 As String = "s_Preset1"
        Public Const Preset2 As String = "s_Preset2"
        Public Const Preset3 As String = "s_Preset3"
        Public Const FieldType As String = "s_FieldType"
        Public Const Description As String = "s_Description"

    End Class

End Class
