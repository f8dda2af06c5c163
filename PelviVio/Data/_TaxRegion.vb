' Maps the TaxRegion table onto a MyGeneration dOOdads SqlClientEntity, with typed and string
' accessors for four columns, query builders, and stored-procedure commands to load, insert,
' update and delete rows. Where and Aggregate each create one clause object per entity on first
' use. Reading a column on a clause adds a parameter to the entity's Query, so the order in which
' callers touch these properties decides the conditions sent with the next query. FlushData
' discards both clause objects so later reads start from fresh caches. The insert, update and
' delete commands bind parameters to row columns by name, and the nested name classes translate
' between column, property and string-property names.
#Region "Namespaces"
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads
#End Region

Namespace Data
''' <summary>
''' Base entity for TaxRegion rows; column access and persistence go through the SqlClientEntity
''' methods it inherits, and the nested classes supply the names and SqlParameters those calls use.
''' </summary>
Public MustInherit Class _TaxRegion
    Inherits SqlClientEntity

    ''' <summary>
    ''' Sets both the query source and the mapping name to the same "TaxRegion" name, so dynamic
    ''' queries and row mapping point at one table.
    ''' </summary>
    Public Sub New()
        Me.QuerySource = "TaxRegion"
        Me.MappingName = "TaxRegion"
    End Sub

#Region "Where Clause"
    ''' <summary>
    ''' Builds equality conditions on this entity's Query; each column property adds its
    ''' WhereParameter to the entity as a side effect of being read.
    ''' </summary>
    Public Class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub

        ''' <summary>
        ''' Created on first read and kept, so every cached column property below shares one
        ''' tear-off instance.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = new TearOffWhereParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

        Private _tearOff As TearOffWhereParameter

        ''' <summary>
        ''' Uncached condition builder: each property read makes a new WhereParameter and adds it to
        ''' the Query, so reading TaxRegionId twice adds two separate conditions on that column.
        ''' </summary>
        Public Class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
	
	
            Public ReadOnly Property TaxRegionId() As WhereParameter
                Get
                    ' Parameters.TaxRegionId returns a new SqlParameter on each call, so this
                    ' condition never shares a parameter object with another condition or command.
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.TaxRegionId, Parameters.TaxRegionId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property StateProvinceId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.StateProvinceId, Parameters.StateProvinceId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CountryId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CountryId, Parameters.CountryId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ZipPostalCode() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ZipPostalCode, Parameters.ZipPostalCode, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property


            Private _clause as WhereClause
        End Class

        ''' <summary>
        ''' Cached form: the first read adds one condition through TearOff and later reads return
        ''' that same object without adding another; use TearOff directly for a second condition on
        ''' the column.
        ''' </summary>
        Public ReadOnly Property TaxRegionId() As WhereParameter 
            Get
                If _TaxRegionId_W Is Nothing Then
                    _TaxRegionId_W = TearOff.TaxRegionId
                End If
                Return _TaxRegionId_W
            End Get
        End Property

        Public ReadOnly Property StateProvinceId() As WhereParameter 
            Get
                If _StateProvinceId_W Is Nothing Then
                    _StateProvinceId_W = TearOff.StateProvinceId
                End If
                Return _StateProvinceId_W
            End Get
        End Property

        Public ReadOnly Property CountryId() As WhereParameter 
            Get
                If _CountryId_W Is Nothing Then
                    _CountryId_W = TearOff.CountryId
                End If
                Return _CountryId_W
            End Get
        End Property

        Public ReadOnly Property ZipPostalCode() As WhereParameter 
            Get
                If _ZipPostalCode_W Is Nothing Then
                    _ZipPostalCode_W = TearOff.ZipPostalCode
                End If
                Return _ZipPostalCode_W
            End Get
        End Property

        Private _TaxRegionId_W As WhereParameter = Nothing
        Private _StateProvinceId_W As WhereParameter = Nothing
        Private _CountryId_W As WhereParameter = Nothing
        Private _ZipPostalCode_W As WhereParameter = Nothing

        ''' <summary>
        ''' Clears the cached parameters together with the Query's where list, so that a later read
        ''' adds a new condition instead of returning a parameter that is no longer in the query.
        ''' </summary>
        Public Sub WhereClauseReset()

            _TaxRegionId_W = Nothing
            _StateProvinceId_W = Nothing
            _CountryId_W = Nothing
            _ZipPostalCode_W = Nothing
                Me._entity.Query.FlushWhereParameters()

        End Sub
    
        Private _entity As BusinessEntity
    End Class

    ''' <summary>
    ''' Lazily creates the single WhereClause for this entity; FlushData sets it back to Nothing.
    ''' </summary>
    Public ReadOnly Property Where() As WhereClause
        Get
            If _whereClause Is Nothing Then
                _whereClause = New WhereClause(Me)
            End If
            Return _whereClause
        End Get
    End Property
	
    Private _whereClause As WhereClause = Nothing
#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Mirrors WhereClause for aggregate parameters, adding each one to the Query's aggregate list
    ''' instead of its where list.
    ''' </summary>
    Public Class AggregateClause

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
		
        Public ReadOnly Property TearOff As TearOffAggregateParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = new TearOffAggregateParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

        Private _tearOff As TearOffAggregateParameter

        ''' <summary>
        ''' Uncached builder: each property read adds a new AggregateParameter, so one column can
        ''' carry several aggregates.
        ''' </summary>
        Public Class TearOffAggregateParameter

            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub
		
        Public ReadOnly Property TaxRegionId() As AggregateParameter
            Get
                ' Unlike the where form, no operand is given; only the column name and a fresh
                ' SqlParameter are passed.
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.TaxRegionId, Parameters.TaxRegionId)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property StateProvinceId() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.StateProvinceId, Parameters.StateProvinceId)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property CountryId() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CountryId, Parameters.CountryId)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property

        Public ReadOnly Property ZipPostalCode() As AggregateParameter
            Get
                Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ZipPostalCode, Parameters.ZipPostalCode)
                Me._clause._entity.Query.AddAggregateParameter(where)
                Return where
            End Get
        End Property


            Private _clause as AggregateClause
        End Class

        ''' <summary>
        ''' The first read adds one aggregate through TearOff, and later reads return that cached
        ''' parameter unchanged.
        ''' </summary>
        Public ReadOnly Property TaxRegionId() As AggregateParameter 
            Get
                If _TaxRegionId_W Is Nothing Then
                    _TaxRegionId_W = TearOff.TaxRegionId
                End If
                Return _TaxRegionId_W
            End Get
        End Property

        Public ReadOnly Property StateProvinceId() As AggregateParameter 
            Get
                If _StateProvinceId_W Is Nothing Then
                    _StateProvinceId_W = TearOff.StateProvinceId
                End If
                Return _StateProvinceId_W
            End Get
        End Property

        Public ReadOnly Property CountryId() As AggregateParameter 
            Get
                If _CountryId_W Is Nothing Then
                    _CountryId_W = TearOff.CountryId
                End If
                Return _CountryId_W
            End Get
        End Property

        Public ReadOnly Property ZipPostalCode() As AggregateParameter 
            Get
                If _ZipPostalCode_W Is Nothing Then
                    _ZipPostalCode_W = TearOff.ZipPostalCode
                End If
                Return _ZipPostalCode_W
            End Get
        End Property

        Private _TaxRegionId_W As AggregateParameter = Nothing
        Private _StateProvinceId_W As AggregateParameter = Nothing
        Private _CountryId_W As AggregateParameter = Nothing
        Private _ZipPostalCode_W As AggregateParameter = Nothing

        ''' <summary>
        ''' Drops the cached aggregate parameters and flushes the Query's aggregate list, keeping
        ''' the two in step.
        ''' </summary>
        Public Sub AggregateClauseReset()

        _TaxRegionId_W = Nothing
        _StateProvinceId_W = Nothing
        _CountryId_W = Nothing
        _ZipPostalCode_W = Nothing
                Me._entity.Query.FlushAggregateParameters()

        End Sub
    
        Private _entity As BusinessEntity
    End Class

    ''' <summary>
    ''' Created once per entity on first access and reset to Nothing by FlushData.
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
    ''' Adds no behaviour beyond the base AddNew.
    ''' </summary>
    Public Overrides Sub AddNew()
        MyBase.AddNew()

    End Sub

    ''' <summary>
    ''' Discards both clause objects before the base flush, so no cached where or aggregate
    ''' parameter from earlier use survives into the next query.
    ''' </summary>
    Public Overrides Sub FlushData()
        Me._whereClause = nothing
        Me._aggregateClause = nothing		
        MyBase.FlushData()
    End Sub

    ''' <summary>
    ''' Passes Nothing for the parameter list because the load-all procedure takes no arguments; the
    ''' schema prefix goes inside the square brackets around the procedure name.
    ''' </summary>
    Public Function LoadAll() As Boolean
        Dim parameters As ListDictionary = Nothing

        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_TaxRegionLoadAll]", parameters, CommandType.StoredProcedure)
    End Function

    ''' <summary>
    ''' Loads a single row of via the primary key
    ''' </summary>
    ''' <param name="TaxRegionId">System.Int32</param>
    ''' <returns>Returns true on success, false on failure.</returns>
    Public Overridable Function LoadByPrimaryKey(ByVal TaxRegionId As Integer) As Boolean

        ' The key is keyed by a fresh @TaxRegionId SqlParameter (Int) whose value is the given id.
        Dim parameters As ListDictionary = New ListDictionary()
        parameters.Add(_TaxRegion.Parameters.TaxRegionId, TaxRegionId)

        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_TaxRegionLoadByPrimaryKey]", parameters, CommandType.StoredProcedure)

    End Function

    #Region "Column Properties"

        ''' <summary>
        ''' Typed accessor that reads and writes the TaxRegionId column of the current row through
        ''' the base integer helpers.
        ''' </summary>
        Public Overridable Property TaxRegionId As Integer
            Get
                Return MyBase.GetInteger(ColumnNames.TaxRegionId)
            End Get
            Set
                MyBase.SetInteger(ColumnNames.TaxRegionId, Value)
            End Set
        End Property
        
        ''' <summary>
        ''' Typed accessor for the StateProvinceId column of the current row.
        ''' </summary>
        Public Overridable Property StateProvinceId As Integer
            Get
                Return MyBase.GetInteger(ColumnNames.StateProvinceId)
            End Get
            Set
                MyBase.SetInteger(ColumnNames.StateProvinceId, Value)
            End Set
        End Property
        
        ''' <summary>
        ''' Typed accessor for the CountryId column of the current row.
        ''' </summary>
        Public Overridable Property CountryId As Integer
            Get
                Return MyBase.GetInteger(ColumnNames.CountryId)
            End Get
            Set
                MyBase.SetInteger(ColumnNames.CountryId, Value)
            End Set
        End Property
        
        ''' <summary>
        ''' Typed accessor for the ZipPostalCode column, read and written as a string through the
        ''' base helpers.
        ''' </summary>
        Public Overridable Property ZipPostalCode As String
            Get
                Return MyBase.GetString(ColumnNames.ZipPostalCode)
            End Get
            Set
                MyBase.SetString(ColumnNames.ZipPostalCode, Value)
            End Set
        End Property
        
    #End Region	

    #Region "String Properties"

        ''' <summary>
        ''' String view of TaxRegionId where an empty string stands for database null in both
        ''' directions: a null column reads as "" rather than going through the integer getter, and
        ''' assigning "" sets the column null.
        ''' </summary>
        Public Overridable Property s_TaxRegionId As String
            Get
                If Me.IsColumnNull(ColumnNames.TaxRegionId) Then
                    Return String.Empty
                Else
                    Return MyBase.GetIntegerAsString(ColumnNames.TaxRegionId)
                End If
            End Get
            Set
                If value = String.Empty Then
                   Me.SetColumnNull(ColumnNames.TaxRegionId)
                Else
                   ' The converted value is assigned through the typed property, so an override of
                   ' TaxRegionId also sees string assignments; for example "42" stores 42.
                   Me.TaxRegionId = MyBase.SetIntegerAsString(ColumnNames.TaxRegionId, value)
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Same null-as-empty rule as s_TaxRegionId, applied to StateProvinceId.
        ''' </summary>
        Public Overridable Property s_StateProvinceId As String
            Get
                If Me.IsColumnNull(ColumnNames.StateProvinceId) Then
                    Return String.Empty
                Else
                    Return MyBase.GetIntegerAsString(ColumnNames.StateProvinceId)
                End If
            End Get
            Set
                If value = String.Empty Then
                   Me.SetColumnNull(ColumnNames.StateProvinceId)
                Else
                   Me.StateProvinceId = MyBase.SetIntegerAsString(ColumnNames.StateProvinceId, value)
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Same null-as-empty rule, applied to CountryId.
        ''' </summary>
        Public Overridable Property s_CountryId As String
            Get
                If Me.IsColumnNull(ColumnNames.CountryId) Then
                    Return String.Empty
                Else
                    Return MyBase.GetIntegerAsString(ColumnNames.CountryId)
                End If
            End Get
            Set
                If value = String.Empty Then
                   Me.SetColumnNull(ColumnNames.CountryId)
                Else
                   Me.CountryId = MyBase.SetIntegerAsString(ColumnNames.CountryId, value)
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Because "" means null here, an empty postal code can't be stored through this property;
        ''' it becomes a null column.
        ''' </summary>
        Public Overridable Property s_ZipPostalCode As String
            Get
                If Me.IsColumnNull(ColumnNames.ZipPostalCode) Then
                    Return String.Empty
                Else
                    Return MyBase.GetStringAsString(ColumnNames.ZipPostalCode)
                End If
            End Get
            Set
                If value = String.Empty Then
                   Me.SetColumnNull(ColumnNames.ZipPostalCode)
                Else
                   Me.ZipPostalCode = MyBase.SetStringAsString(ColumnNames.ZipPostalCode, value)
                End If
            End Set
        End Property
        
    #End Region  

    ''' <summary>
    ''' Insert command for the base class's save path; all four columns are bound from the current
    ''' row values.
    ''' </summary>
    Protected Overrides Function GetInsertCommand() As IDbCommand

        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_TaxRegionInsert]"

        CreateParameters(cmd)

        ' The parameter is found again by its name "@TaxRegionId" because Parameters.TaxRegionId
        ' would return a new object, not the one already added; Output direction lets the value
        ' set by the procedure be written back into the row.
        cmd.Parameters(_TaxRegion.Parameters.TaxRegionId.ParameterName).Direction = ParameterDirection.Output

        Return cmd

    End Function

    ''' <summary>
    ''' Sends all four current column values, with TaxRegionId as a normal input parameter.
    ''' </summary>
    Protected Overrides Function GetUpdateCommand() As IDbCommand

        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_TaxRegionUpdate]"

        CreateParameters(cmd)

        Return cmd

    End Function

    ''' <summary>
    ''' Only the key is bound, taken from the row's current version.
    ''' </summary>
    Protected Overrides Function GetDeleteCommand() As IDbCommand

        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_TaxRegionDelete]"

        Dim p As SqlParameter
        p = cmd.Parameters.Add(_TaxRegion.Parameters.TaxRegionId)
        p.SourceColumn = ColumnNames.TaxRegionId
        p.SourceVersion = DataRowVersion.Current

        Return cmd

    End Function

    ''' <summary>
    ''' Adds the four column parameters in the order TaxRegionId, StateProvinceId, CountryId,
    ''' ZipPostalCode, each tied to its row column by SourceColumn so values are read from the row's
    ''' Current version at execution.
    ''' </summary>
    Private Sub CreateParameters(ByVal cmd As SqlCommand)

        Dim p As SqlParameter
        p = cmd.Parameters.Add(_TaxRegion.Parameters.TaxRegionId)
        p.SourceColumn = ColumnNames.TaxRegionId
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_TaxRegion.Parameters.StateProvinceId)
        p.SourceColumn = ColumnNames.StateProvinceId
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_TaxRegion.Parameters.CountryId)
        p.SourceColumn = ColumnNames.CountryId
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(_TaxRegion.Parameters.ZipPostalCode)
        p.SourceColumn = ColumnNames.ZipPostalCode
        p.SourceVersion = DataRowVersion.Current

    End Sub

#Region "Parameters"
    ''' <summary>
    ''' Each getter builds a new SqlParameter, so every command and condition gets its own instance;
    ''' ADO.NET refuses to add one SqlParameter to two parameter collections.
    ''' </summary>
    Protected class Parameters 
        
            Public Shared ReadOnly Property TaxRegionId As SqlParameter
                Get
                    ' Integer parameter created with size 0.
                    Return New SqlParameter("@TaxRegionId", SqlDbType.Int, 0)
                End Get
            End Property
			
            Public Shared ReadOnly Property StateProvinceId As SqlParameter
                Get
                    Return New SqlParameter("@StateProvinceId", SqlDbType.Int, 0)
                End Get
            End Property
			
            Public Shared ReadOnly Property CountryId As SqlParameter
                Get
                    Return New SqlParameter("@CountryId", SqlDbType.Int, 0)
                End Get
            End Property
			
            Public Shared ReadOnly Property ZipPostalCode As SqlParameter
                Get
                    ' NVarChar limited to 50 characters, matching the size used for the
                    ' ZipPostalCode column in every command here.
                    Return New SqlParameter("@ZipPostalCode", SqlDbType.NVarChar, 50)
                End Get
            End Property
			
    End Class
#End Region	

#Region "ColumnNames"
    ''' <summary>
    ''' Database column names for TaxRegion, used as keys for row access and parameter SourceColumn
    ''' bindings.
    ''' </summary>
    Public class ColumnNames
        
        Public Const TaxRegionId As String = "TaxRegionId"
        Public Const StateProvinceId As String = "StateProvinceId"
        Public Const CountryId As String = "CountryId"
        Public Const ZipPostalCode As String = "ZipPostalCode"

        ''' <summary>
        ''' Builds the column-to-property table once under a lock on the type, then looks the name
        ''' up; an unknown column name finds no entry and returns Nothing.
        ''' </summary>
        Shared Public Function ToPropertyName(ByVal columnName As String) As String

            SyncLock GetType(ColumnNames)
            If ht Is Nothing Then
                ht = new Hashtable
                
                    ' Column and property names are identical for all four entries, so the mapping
                    ' returns its input for these names.
                    ht(TaxRegionId) = _TaxRegion.PropertyNames.TaxRegionId
                    ht(StateProvinceId) = _TaxRegion.PropertyNames.StateProvinceId
                    ht(CountryId) = _TaxRegion.PropertyNames.CountryId
                    ht(ZipPostalCode) = _TaxRegion.PropertyNames.ZipPostalCode

            End If
            End SyncLock
            Return CType(ht(columnName), String)

        End Function
        
        Shared Private ht As Hashtable = nothing				
    End Class
#End Region	
	
#Region "PropertyNames"
    Public class PropertyNames
        
        Public Const TaxRegionId As String = "TaxRegionId"
        Public Const StateProvinceId As String = "StateProvinceId"
        Public Const CountryId As String = "CountryId"
        Public Const ZipPostalCode As String = "ZipPostalCode"

        ''' <summary>
        ''' Inverse of ColumnNames.ToPropertyName, with its own lazily built table; unknown property
        ''' names return Nothing.
        ''' </summary>
        Shared Public Function ToColumnName(ByVal propertyName As String) As String

            SyncLock GetType(PropertyNames)
            If ht Is Nothing Then
                ht = new Hashtable
                
                    ht(TaxRegionId) = _TaxRegion.ColumnNames.TaxRegionId
                    ht(StateProvinceId) = _TaxRegion.ColumnNames.StateProvinceId
                    ht(CountryId) = _TaxRegion.ColumnNames.CountryId
                    ht(ZipPostalCode) = _TaxRegion.ColumnNames.ZipPostalCode

            End If
            End SyncLock
            Return CType(ht(propertyName), String)

        End Function
        
        Shared Private ht As Hashtable = nothing				
    End Class
#End Region	
	
#Region "StringPropertyNames"
    ''' <summary>
    ''' Names of the s_ string properties, kept apart from PropertyNames because each one carries
    ''' the "s_" prefix.
    ''' </summary>
    Public class StringPropertyNames
        
        Public Const TaxRegionId As String = "s_TaxRegionId"
        Public Const StateProvinceId As String = "s_StateProvinceId"
        Public Const CountryId As String = "s_CountryId"
        Public Const ZipPostalCode As String = "s_ZipPostalCode"

    End Class
#End Region		
	
End Class
End Namespace
