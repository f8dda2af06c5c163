' Maps the LinkedProduct table onto a dOOdads SqlClientEntity: typed and string-valued properties
' read and write the current row by column name, and the load, insert, update and delete commands
' defined here all call stored procedures whose names carry the SchemaStoredProcedure prefix.
' Parameters hands out SqlParameter objects shared by LoadByPrimaryKey, the command builders and
' the query clauses, while ColumnNames and PropertyNames translate between the two naming schemes.
' Where and Aggregate are built lazily per entity and register parameters on the entity's Query
' when their properties are read. FlushData drops both cached clauses, and each clause's Reset
' method clears its own cache together with Query's matching list.
#Region "Namespaces"

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads
#End Region

''' <summary>
''' Declared MustInherit, so it is used through a derived class that can override the Overridable
''' properties and LoadByPrimaryKey.
''' </summary>
Public MustInherit Class _LinkedProduct
    Inherits SqlClientEntity
    ''' <summary>
    ''' QuerySource and MappingName both name the LinkedProduct table, so dynamic queries and row
    ''' mapping target the same table.
    ''' </summary>
    Public Sub New() 
        Me.QuerySource = "LinkedProduct"
        Me.MappingName = "LinkedProduct"
    End Sub

	Public Overrides Sub AddNew()
		MyBase.AddNew()
				
	End Sub
	
	''' <summary>
	''' Clears the cached Where and Aggregate clause objects before the base flush, so the next
	''' access to Where or Aggregate builds a new clause instead of handing back parameter objects
	''' cached before the flush.
	''' </summary>
	Public Overrides Sub FlushData()
		Me._whereClause = nothing
		Me._aggregateClause = nothing		
		MyBase.FlushData()
	End Sub
		
	
	#Region "Parameters"
	''' <summary>
	''' Each property builds a new SqlParameter on every read. ADO.NET lets a parameter belong to
	''' only one command's collection, so sharing one instance between the insert, update and delete
	''' commands would throw.
	''' </summary>
	Protected class Parameters 
		
		''' <summary>
		''' Size 0 is passed for fixed-length types (Int, Float, SmallInt, Bit); only the NVarChar
		''' parameters give a real length.
		''' </summary>
		Public Shared ReadOnly Property ItemId As SqlParameter
			Get
				Return New SqlParameter("@ItemId", SqlDbType.Int, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property MstModel As SqlParameter
			Get
				Return New SqlParameter("@MstModel", SqlDbType.NVarChar, 50)
			End Get
		End Property
		
		Public Shared ReadOnly Property LinkModel As SqlParameter
			Get
				Return New SqlParameter("@LinkModel", SqlDbType.NVarChar, 50)
			End Get
		End Property
		
		''' <summary>
		''' The size of 500 gives the parameter's maximum length in characters for NVarChar.
		''' </summary>
		Public Shared ReadOnly Property Description As SqlParameter
			Get
				Return New SqlParameter("@Description", SqlDbType.NVarChar, 500)
			End Get
		End Property
		
		Public Shared ReadOnly Property Quantity As SqlParameter
			Get
				Return New SqlParameter("@Quantity", SqlDbType.Float, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property SortOrder As SqlParameter
			Get
				Return New SqlParameter("@SortOrder", SqlDbType.SmallInt, 0)
			End Get
		End Property
		
		Public Shared ReadOnly Property IsHide As SqlParameter
			Get
				Return New SqlParameter("@IsHide", SqlDbType.Bit, 0)
			End Get
		End Property
		
	End Class
	#End Region	

	#Region "ColumnNames"
	''' <summary>
	''' The constants are the database column names and are the keys the typed properties use to
	''' reach the row.
	''' </summary>
	Public class ColumnNames
		
		Public Const ItemId As String = "ItemId"
		Public Const MstModel As String = "MstModel"
		Public Const LinkModel As String = "LinkModel"
		Public Const Description As String = "Description"
		Public Const Quantity As String = "Quantity"
		Public Const SortOrder As String = "SortOrder"
		Public Const IsHide As String = "IsHide"

		''' <summary>
		''' Returns Nothing for a name that is not one of the seven columns, because the Hashtable
		''' indexer yields Nothing for a missing key. The default Hashtable compares keys
		''' case-sensitively, so ToPropertyName("Quantity") returns "Quantity" but
		''' ToPropertyName("quantity") returns Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName as String) As String

			' The table is built once, under a lock on the type, so two first callers cannot both
			' populate it. After it is built it is only read.
			SyncLock GetType(ColumnNames)
			If ht Is Nothing then
					
				ht = new Hashtable
				
				ht(ItemId) = PropertyNames.ItemId
				ht(MstModel) = PropertyNames.MstModel
				ht(LinkModel) = PropertyNames.LinkModel
				ht(Description) = PropertyNames.Description
				ht(Quantity) = PropertyNames.Quantity
				ht(SortOrder) = PropertyNames.SortOrder
				ht(IsHide) = PropertyNames.IsHide

			End If
			End SyncLock
			
			Return CType(ht(columnName), String)
			
		End Function
		
		''' <summary>
		''' Stays Nothing until the first ToPropertyName call fills it.
		''' </summary>
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "PropertyNames"
	''' <summary>
	''' Column and property names are identical in this table, so both maps send each name to
	''' itself. Code that needs to translate should still use them instead of assuming the names
	''' match.
	''' </summary>
	Public class PropertyNames
		
		Public Const ItemId As String = "ItemId"
		Public Const MstModel As String = "MstModel"
		Public Const LinkModel As String = "LinkModel"
		Public Const Description As String = "Description"
		Public Const Quantity As String = "Quantity"
		Public Const SortOrder As String = "SortOrder"
		Public Const IsHide As String = "IsHide"

		''' <summary>
		''' Mirrors ColumnNames.ToPropertyName, with its own lazily built table and lock. Unknown or
		''' differently cased names return Nothing.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName as String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing then
					
				ht = new Hashtable
				
				ht(ItemId) = ColumnNames.ItemId
				ht(MstModel) = ColumnNames.MstModel
				ht(LinkModel) = ColumnNames.LinkModel
				ht(Description) = ColumnNames.Description
				ht(Quantity) = ColumnNames.Quantity
				ht(SortOrder) = ColumnNames.SortOrder
				ht(IsHide) = ColumnNames.IsHide

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
			
		End Function
		
		Shared Private ht As Hashtable = Nothing		
	End Class
	#End Region	
	
	#Region "StringPropertyNames"
	''' <summary>
	''' Names of the s_ string properties below, each the property name with an "s_" prefix.
	''' </summary>
	Public class StringPropertyNames
		
		Public Const ItemId As String = "s_ItemId"
		Public Const MstModel As String = "s_MstModel"
		Public Const LinkModel As String = "s_LinkModel"
		Public Const Description As String = "s_Description"
		Public Const Quantity As String = "s_Quantity"
		Public Const SortOrder As String = "s_SortOrder"
		Public Const IsHide As String = "s_IsHide"

	End Class
	#End Region		
	
	#Region "Properties"
		''' <summary>
		''' Each typed property reads or writes the current row through the base class's Get/Set
		''' helpers, keyed by the column name instead of the property name.
		''' </summary>
		Public Overridable Property ItemId As Integer
			Get
				Return Me.GetInteger(ColumnNames.ItemId)
			End Get
			Set(ByVal Value As Integer)
				Me.SetInteger(ColumnNames.ItemId, Value)
			End Set
		End Property
		
		Public Overridable Property MstModel As String
			Get
				Return Me.GetString(ColumnNames.MstModel)
			End Get
			Set(ByVal Value As string)
				Me.SetString(ColumnNames.MstModel, Value)
			End Set
		End Property
		
		Public Overridable Property LinkModel As String
			Get
				Return Me.GetString(ColumnNames.LinkModel)
			End Get
			Set(ByVal Value As string)
				Me.SetString(ColumnNames.LinkModel, Value)
			End Set
		End Property
		
		Public Overridable Property Description As String
			Get
				Return Me.GetString(ColumnNames.Description)
			End Get
			Set(ByVal Value As string)
				Me.SetString(ColumnNames.Description, Value)
			End Set
		End Property
		
		Public Overridable Property Quantity As Double
			Get
				Return Me.GetDouble(ColumnNames.Quantity)
			End Get
			Set(ByVal Value As Double)
				Me.SetDouble(ColumnNames.Quantity, Value)
			End Set
		End Property
		
		Public Overridable Property SortOrder As Short
			Get
				Return Me.GetShort(ColumnNames.SortOrder)
			End Get
			Set(ByVal Value As Short)
				Me.SetShort(ColumnNames.SortOrder, Value)
			End Set
		End Property
		
		Public Overridable Property IsHide As Boolean
			Get
				Return Me.GetBoolean(ColumnNames.IsHide)
			End Get
			Set(ByVal Value As Boolean)
				Me.SetBoolean(ColumnNames.IsHide, Value)
			End Set
		End Property
		
	#End Region  
	
	#Region "String Properties"

		''' <summary>
		''' The s_ properties expose each column as text: a null column reads back as an empty
		''' string, and assigning an empty string stores a null in the column.
		''' </summary>
		Public Overridable Property s_ItemId As String
			Get
				If Me.IsColumnNull(ColumnNames.ItemId) Then
					Return String.Empty
				Else
					Return Me.GetIntegerAsString(ColumnNames.ItemId)
				End If
			End Get
			Set(ByVal Value As String)
				' VB string equality treats Nothing and "" as equal, so assigning Nothing also
				' nulls the column. For example, s_ItemId = Nothing and s_ItemId = "" both leave
				' ItemId null.
				If Value = string.Empty Then
					Me.SetColumnNull(ColumnNames.ItemId)
				Else
					' SetIntegerAsString returns a typed value, and that value is written through
					' the ItemId property. A derived class that overrides ItemId therefore also
					' sees writes made through s_ItemId.
					Me.ItemId = Me.SetIntegerAsString(ColumnNames.ItemId, Value)
				End If
			End Set
		End Property
		
		Public Overridable Property s_MstModel As String
			Get
				If Me.IsColumnNull(ColumnNames.MstModel) Then
					Return String.Empty
				Else
					Return Me.GetStringAsString(ColumnNames.MstModel)
				End If
			End Get
			Set(ByVal Value As String)
				If Value = string.Empty Then
					Me.SetColumnNull(ColumnNames.MstModel)
				Else
					Me.MstModel = Me.SetStringAsString(ColumnNames.MstModel, Value)
				End If
			End Set
		End Property
		
		Public Overridable Property s_LinkModel As String
			Get
				If Me.IsColumnNull(ColumnNames.LinkModel) Then
					Return String.Empty
				Else
					Return Me.GetStringAsString(ColumnNames.LinkModel)
				End If
			End Get
			Set(ByVal Value As String)
				If Value = string.Empty Then
					Me.SetColumnNull(ColumnNames.LinkModel)
				Else
					Me.LinkModel = Me.SetStringAsString(ColumnNames.LinkModel, Value)
				End If
			End Set
		End Property
		
		Public Overridable Property s_Description As String
			Get
				If Me.IsColumnNull(ColumnNames.Description) Then
					Return String.Empty
				Else
					Return Me.GetStringAsString(ColumnNames.Description)
				End If
			End Get
			Set(ByVal Value As String)
				If Value = string.Empty Then
					Me.SetColumnNull(ColumnNames.Description)
				Else
					Me.Description = Me.SetStringAsString(ColumnNames.Description, Value)
				End If
			End Set
		End Property
		
		''' <summary>
		''' Reading s_Quantity after s_Quantity = "" gives "" rather than a number, because the
		''' getter checks for a null column before it formats the value.
		''' </summary>
		Public Overridable Property s_Quantity As String
			Get
				If Me.IsColumnNull(ColumnNames.Quantity) Then
					Return String.Empty
				Else
					Return Me.GetDoubleAsString(ColumnNames.Quantity)
				End If
			End Get
			Set(ByVal Value As String)
				If Value = string.Empty Then
					Me.SetColumnNull(ColumnNames.Quantity)
				Else
					Me.Quantity = Me.SetDoubleAsString(ColumnNames.Quantity, Value)
				End If
			End Set
		End Property
		
		Public Overridable Property s_SortOrder As String
			Get
				If Me.IsColumnNull(ColumnNames.SortOrder) Then
					Return String.Empty
				Else
					Return Me.GetShortAsString(ColumnNames.SortOrder)
				End If
			End Get
			Set(ByVal Value As String)
				If Value = string.Empty Then
					Me.SetColumnNull(ColumnNames.SortOrder)
				Else
					Me.SortOrder = Me.SetShortAsString(ColumnNames.SortOrder, Value)
				End If
			End Set
		End Property
		
		Public Overridable Property s_IsHide As String
			Get
				If Me.IsColumnNull(ColumnNames.IsHide) Then
					Return String.Empty
				Else
					Return Me.GetBooleanAsString(ColumnNames.IsHide)
				End If
			End Get
			Set(ByVal Value As String)
				If Value = string.Empty Then
					Me.SetColumnNull(ColumnNames.IsHide)
				Else
					Me.IsHide = Me.SetBooleanAsString(ColumnNames.IsHide, Value)
				End If
			End Set
		End Property
		

	#End Region  	

    ''' <summary>
    ''' Passes Nothing as the parameter list because the load-all procedure takes no arguments. The
    ''' result is whatever LoadFromSql reports.
    ''' </summary>
    Public Function LoadAll() As Boolean
        Dim parameterList As ListDictionary = nothing
		' The schema prefix is placed inside the brackets, directly in front of the procedure
		' name.
		Return MyBase.LoadFromSql("[" + MyBase.SchemaStoredProcedure + "proc_LinkedProductLoadAll]", parameterList, CommandType.StoredProcedure)
    End Function

    ''' <summary>
    ''' Overridable so that a derived entity can change how a single row is found.
    ''' </summary>
    Public Overridable Function LoadByPrimaryKey(ByVal ItemId As Integer) As Boolean

        Dim parameterList As ListDictionary = New ListDictionary
        ' The ListDictionary key is a new SqlParameter from Parameters, which carries the name and
        ' type, and the entry's value is the key being searched for.
        parameterList.Add(_LinkedProduct.Parameters.ItemId, ItemId)

		Return MyBase.LoadFromSql("[" + MyBase.SchemaStoredProcedure + "proc_LinkedProductLoadByPrimaryKey]", parameterList, CommandType.StoredProcedure)
    End Function

	#Region "Where Clause"
    ''' <summary>
    ''' Builds equality filters on the owning entity's Query. It is created lazily by the entity's
    ''' Where property and keeps the entity reference it was given.
    ''' </summary>
    Public Class WhereClause

        Public Sub New(ByVal entity As BusinessEntity)  
            Me._entity = entity
        End Sub
		
		''' <summary>
		''' The tear-off is created once per clause and reused.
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
		''' Every property read here creates a new WhereParameter, registers it on Query and returns
		''' it. Reading TearOff.ItemId twice therefore adds two separate filters on ItemId, for
		''' example one for each end of a range.
		''' </summary>
		Public Class TearOffWhereParameter

			Public Sub New(ByVal clause As WhereClause)  
				Me._clause = clause
			End Sub
	
		
			''' <summary>
			''' Equal is the operand set at creation. The caller can change the operand or value on
			''' the returned object.
			''' </summary>
			Public ReadOnly Property ItemId() As WhereParameter
				Get
					Dim whereParam As WhereParameter = New WhereParameter(ColumnNames.ItemId, Parameters.ItemId, WhereParameter.Operand.Equal)
					' The nested class reaches the clause's private _entity field through _clause;
					' the parameter is registered at the moment the property is read, before any
					' value is set.
					Me._clause._entity.Query.AddWhereParemeter(whereParam)
					Return whereParam
				End Get
			End Property

			Public ReadOnly Property MstModel() As WhereParameter
				Get
					Dim whereParam As WhereParameter = New WhereParameter(ColumnNames.MstModel, Parameters.MstModel, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(whereParam)
					Return whereParam
				End Get
			End Property

			Public ReadOnly Property LinkModel() As WhereParameter
				Get
					Dim whereParam As WhereParameter = New WhereParameter(ColumnNames.LinkModel, Parameters.LinkModel, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(whereParam)
					Return whereParam
				End Get
			End Property

			Public ReadOnly Property Description() As WhereParameter
				Get
					Dim whereParam As WhereParameter = New WhereParameter(ColumnNames.Description, Parameters.Description, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(whereParam)
					Return whereParam
				End Get
			End Property

			Public ReadOnly Property Quantity() As WhereParameter
				Get
					Dim whereParam As WhereParameter = New WhereParameter(ColumnNames.Quantity, Parameters.Quantity, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(whereParam)
					Return whereParam
				End Get
			End Property

			Public ReadOnly Property SortOrder() As WhereParameter
				Get
					Dim whereParam As WhereParameter = New WhereParameter(ColumnNames.SortOrder, Parameters.SortOrder, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(whereParam)
					Return whereParam
				End Get
			End Property

			Public ReadOnly Property IsHide() As WhereParameter
				Get
					Dim whereParam As WhereParameter = New WhereParameter(ColumnNames.IsHide, Parameters.IsHide, WhereParameter.Operand.Equal)
					Me._clause._entity.Query.AddWhereParemeter(whereParam)
					Return whereParam
				End Get
			End Property


			Private _clause as WhereClause
		End Class
	
        ''' <summary>
        ''' Unlike the tear-off, this caches the first WhereParameter, so repeated reads of
        ''' Where.ItemId return the same object and register it on Query only once.
        ''' </summary>
        Public ReadOnly Property ItemId() As WhereParameter 
            Get
                If _ItemId_W Is Nothing Then
                    _ItemId_W = TearOff.ItemId
                End If
                Return _ItemId_W
            End Get
        End Property

        Public ReadOnly Property MstModel() As WhereParameter 
            Get
                If _MstModel_W Is Nothing Then
                    _MstModel_W = TearOff.MstModel
                End If
                Return _MstModel_W
            End Get
        End Property

        Public ReadOnly Property LinkModel() As WhereParameter 
            Get
                If _LinkModel_W Is Nothing Then
                    _LinkModel_W = TearOff.LinkModel
                End If
                Return _LinkModel_W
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

        Public ReadOnly Property Quantity() As WhereParameter 
            Get
                If _Quantity_W Is Nothing Then
                    _Quantity_W = TearOff.Quantity
                End If
                Return _Quantity_W
            End Get
        End Property

        Public ReadOnly Property SortOrder() As WhereParameter 
            Get
                If _SortOrder_W Is Nothing Then
                    _SortOrder_W = TearOff.SortOrder
                End If
                Return _SortOrder_W
            End Get
        End Property

        Public ReadOnly Property IsHide() As WhereParameter 
            Get
                If _IsHide_W Is Nothing Then
                    _IsHide_W = TearOff.IsHide
                End If
                Return _IsHide_W
            End Get
        End Property


        ''' <summary>
        ''' One cache slot per column. A slot stays Nothing until its property is first read, and is
        ''' reset by WhereClauseReset.
        ''' </summary>
        Private _ItemId_W As WhereParameter = Nothing
        Private _MstModel_W As WhereParameter = Nothing
        Private _LinkModel_W As WhereParameter = Nothing
        Private _Description_W As WhereParameter = Nothing
        Private _Quantity_W As WhereParameter = Nothing
        Private _SortOrder_W As WhereParameter = Nothing
        Private _IsHide_W As WhereParameter = Nothing

			''' <summary>
			''' Clears the seven cached parameters and then flushes the where parameters held by
			''' Query. Clearing only the cache would leave earlier filters registered on Query, so
			''' the two steps belong together.
			''' </summary>
			Public Sub WhereClauseReset()

			_ItemId_W = Nothing
			_MstModel_W = Nothing
			_LinkModel_W = Nothing
			_Description_W = Nothing
			_Quantity_W = Nothing
			_SortOrder_W = Nothing
			_IsHide_W = Nothing
				Me._entity.Query.FlushWhereParameters()

			End Sub
	
        Private _entity As BusinessEntity
    End Class

    ''' <summary>
    ''' Creates the WhereClause on first access and returns the same instance afterwards, until
    ''' FlushData sets the field back to Nothing.
    ''' </summary>
    Public ReadOnly Property Where() As WhereClause
        Get
            If _whereClause Is Nothing Then
                _whereClause = New WhereClause(Me)
            End If
            Return _whereClause
        End Get
    End Property

    ''' <summary>
    ''' Shared by Where and FlushData; Nothing means the next Where access builds a new clause.
    ''' </summary>
    Private _whereClause As WhereClause = Nothing
	#End Region	

	#Region "Aggregate Clause"
    ''' <summary>
    ''' Same structure as WhereClause, but registers AggregateParameter objects on Query through
    ''' AddAggregateParameter.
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
		''' Every property read creates and registers a new AggregateParameter, so the same column
		''' can be aggregated more than once.
		''' </summary>
		Public Class TearOffAggregateParameter

			Public Sub New(ByVal clause As AggregateClause)  
				Me._clause = clause
			End Sub
		
	
			Public ReadOnly Property ItemId() As AggregateParameter
				Get
					' No operand is given here, unlike the where parameters; the parameter carries
					' only the column name and the SqlParameter.
					Dim aggregateParam As AggregateParameter = New AggregateParameter(ColumnNames.ItemId, Parameters.ItemId)
					Me._clause._entity.Query.AddAggregateParameter(aggregateParam)
					Return aggregateParam
				End Get
			End Property

			Public ReadOnly Property MstModel() As AggregateParameter
				Get
					Dim aggregateParam As AggregateParameter = New AggregateParameter(ColumnNames.MstModel, Parameters.MstModel)
					Me._clause._entity.Query.AddAggregateParameter(aggregateParam)
					Return aggregateParam
				End Get
			End Property

			Public ReadOnly Property LinkModel() As AggregateParameter
				Get
					Dim aggregateParam As AggregateParameter = New AggregateParameter(ColumnNames.LinkModel, Parameters.LinkModel)
					Me._clause._entity.Query.AddAggregateParameter(aggregateParam)
					Return aggregateParam
				End Get
			End Property

			Public ReadOnly Property Description() As AggregateParameter
				Get
					Dim aggregateParam As AggregateParameter = New AggregateParameter(ColumnNames.Description, Parameters.Description)
					Me._clause._entity.Query.AddAggregateParameter(aggregateParam)
					Return aggregateParam
				End Get
			End Property

			Public ReadOnly Property Quantity() As AggregateParameter
				Get
					Dim aggregateParam As AggregateParameter = New AggregateParameter(ColumnNames.Quantity, Parameters.Quantity)
					Me._clause._entity.Query.AddAggregateParameter(aggregateParam)
					Return aggregateParam
				End Get
			End Property

			Public ReadOnly Property SortOrder() As AggregateParameter
				Get
					Dim aggregateParam As AggregateParameter = New AggregateParameter(ColumnNames.SortOrder, Parameters.SortOrder)
					Me._clause._entity.Query.AddAggregateParameter(aggregateParam)
					Return aggregateParam
				End Get
			End Property

			Public ReadOnly Property IsHide() As AggregateParameter
				Get
					Dim aggregateParam As AggregateParameter = New AggregateParameter(ColumnNames.IsHide, Parameters.IsHide)
					Me._clause._entity.Query.AddAggregateParameter(aggregateParam)
					Return aggregateParam
				End Get
			End Property


			Private _clause as AggregateClause
		End Class
	
        ''' <summary>
        ''' Caches the first aggregate parameter for the column. Repeated reads return that object
        ''' without registering it again.
        ''' </summary>
        Public ReadOnly Property ItemId() As AggregateParameter 
            Get
                If _ItemId_W Is Nothing Then
                    _ItemId_W = TearOff.ItemId
                End If
                Return _ItemId_W
            End Get
        End Property

        Public ReadOnly Property MstModel() As AggregateParameter 
            Get
                If _MstModel_W Is Nothing Then
                    _MstModel_W = TearOff.MstModel
                End If
                Return _MstModel_W
            End Get
        End Property

        Public ReadOnly Property LinkModel() As AggregateParameter 
            Get
                If _LinkModel_W Is Nothing Then
                    _LinkModel_W = TearOff.LinkModel
                End If
                Return _LinkModel_W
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

        Public ReadOnly Property Quantity() As AggregateParameter 
            Get
                If _Quantity_W Is Nothing Then
                    _Quantity_W = TearOff.Quantity
                End If
                Return _Quantity_W
            End Get
        End Property

        Public ReadOnly Property SortOrder() As AggregateParameter 
            Get
                If _SortOrder_W Is Nothing Then
                    _SortOrder_W = TearOff.SortOrder
                End If
                Return _SortOrder_W
            End Get
        End Property

        Public ReadOnly Property IsHide() As AggregateParameter 
            Get
                If _IsHide_W Is Nothing Then
                    _IsHide_W = TearOff.IsHide
                End If
                Return _IsHide_W
            End Get
        End Property


        Private _ItemId_W As AggregateParameter = Nothing
        Private _MstModel_W As AggregateParameter = Nothing
        Private _LinkModel_W As AggregateParameter = Nothing
        Private _Description_W As AggregateParameter = Nothing
        Private _Quantity_W As AggregateParameter = Nothing
        Private _SortOrder_W As AggregateParameter = Nothing
        Private _IsHide_W As AggregateParameter = Nothing

			''' <summary>
			''' Clears the cached aggregate parameters and then flushes the aggregate parameters
			''' held by Query, pairing the two for the same reason as WhereClauseReset.
			''' </summary>
			Public Sub AggregateClauseReset()

			_ItemId_W = Nothing
			_MstModel_W = Nothing
			_LinkModel_W = Nothing
			_Description_W = Nothing
			_Quantity_W = Nothing
			_SortOrder_W = Nothing
			_IsHide_W = Nothing
				Me._entity.Query.FlushAggregateParameters()

			End Sub
	
        Private _entity As BusinessEntity
    End Class

    ''' <summary>
    ''' Built lazily like Where and dropped by FlushData.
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
	''' Gets the same seven parameters as the update command, but ItemId is then switched to an
	''' output parameter.
	''' </summary>
	Protected Overrides Function GetInsertCommand() As IDbCommand

		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + MyBase.SchemaStoredProcedure + "proc_LinkedProductInsert]"
	
		CreateParameters(cmd)
    
		' With ItemId as an output parameter, the value the insert procedure sets for @ItemId can
		' flow back into the row's ItemId column through its SourceColumn mapping. The parameter
		' is looked up by name because CreateParameters added new instances.
		cmd.Parameters(Parameters.ItemId.ParameterName).Direction = ParameterDirection.Output


		Return cmd   
  
	End Function
	
	''' <summary>
	''' Sends all seven columns, including ItemId as an input, to the update procedure.
	''' </summary>
	Protected Overrides Function GetUpdateCommand() As IDbCommand
		
 		Dim cmd As SqlCommand = new SqlCommand  
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + MyBase.SchemaStoredProcedure + "proc_LinkedProductUpdate]"
	
		CreateParameters(cmd)
		
		Return cmd

	End Function
	
	''' <summary>
	''' Only the key is sent, because the delete procedure needs nothing but ItemId to identify the
	''' row.
	''' </summary>
	Protected Overrides Function GetDeleteCommand() As IDbCommand
		
		Dim cmd As SqlCommand = new SqlCommand
		cmd.CommandType = CommandType.StoredProcedure
		cmd.CommandText = "[" + MyBase.SchemaStoredProcedure + "proc_LinkedProductDelete]"
		
		Dim p As SqlParameter
		' The Add overload that takes a parameter object returns that same object, so SourceColumn
		' and SourceVersion are set on the parameter that is now in the command.
		p = cmd.Parameters.Add(Parameters.ItemId)
		p.SourceColumn = ColumnNames.ItemId
		p.SourceVersion = DataRowVersion.Current

		Return cmd
	
	End Function	
	
	''' <summary>
	''' Adds one parameter per column in a fixed order, binding each to its column through
	''' SourceColumn so that values are taken from the row being saved. Insert and update both rely
	''' on the full set.
	''' </summary>
	Private Sub CreateParameters(ByVal cmd As SqlCommand)
	
		Dim p As SqlParameter
		p = cmd.Parameters.Add(Parameters.ItemId)
		p.SourceColumn = ColumnNames.ItemId
		' DataRowVersion.Current sends the row's edited values instead of the values it had when
		' it was loaded.
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.MstModel)
		p.SourceColumn = ColumnNames.MstModel
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.LinkModel)
		p.SourceColumn = ColumnNames.LinkModel
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Description)
		p.SourceColumn = ColumnNames.Description
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.Quantity)
		p.SourceColumn = ColumnNames.Quantity
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.SortOrder)
		p.SourceColumn = ColumnNames.SortOrder
		p.SourceVersion = DataRowVersion.Current

		p = cmd.Parameters.Add(Parameters.IsHide)
		p.SourceColumn = ColumnNames.IsHide
		p.SourceVersion = DataRowVersion.Current

	End Sub
	
End Class
