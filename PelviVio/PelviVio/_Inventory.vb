' Maps rows of the Inventory table to a dOOdads SqlClientEntity that a concrete subclass must
' supply. Rows are read through stored procedures and written through insert, update and delete
' stored-procedure commands whose parameters are bound to the entity's row columns. Typed
' properties read and write column values through the base class, while the s_ variants convert to
' and from strings, with an empty string standing for a database null. The Where and Aggregate
' builders are created on first access, add parameters to the entity's Query, and are dropped by
' FlushData so a later query starts from new builders. The nested Parameters, ColumnNames,
' PropertyNames and StringPropertyNames classes hold the parameter definitions and names the other
' members look up.
#Region "Using directives"
Imports System.Data.SqlClient
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads
#End Region

Namespace PelviVio
''' <summary>
''' Declared MustInherit, so callers work with a subclass that can override the Overridable loaders
''' and properties declared here.
''' </summary>
Public MustInherit Class _Inventory
    Inherits SqlClientEntity

    ''' <summary>
    ''' Both names are set to the table name here, so any instance, whichever subclass creates it,
    ''' reads from and maps to the Inventory object unless the subclass changes them afterwards.
    ''' </summary>
    Public Sub New()
        Me.QuerySource = "Inventory"
        Me.MappingName = "Inventory"
    End Sub

    Public Overrides Sub AddNew()
        MyBase.AddNew()
    End Sub

    ''' <summary>
    ''' The cached Where and Aggregate builders are cleared before the base flush runs, so the next
    ''' access to Where or Aggregate creates a new builder bound to this entity. Without this step,
    ''' an old builder would keep handing out its cached parameters after the entity's data had been
    ''' flushed.
    ''' </summary>
    Public Overrides Sub FlushData()
        Me._whereClause = Nothing
        Me._aggregateClause = Nothing
        MyBase.FlushData()
    End Sub

    ''' <summary>
    ''' Passes Nothing for the parameter dictionary because the load-all procedure takes no
    ''' arguments. The procedure name is built by placing SchemaStoredProcedure inside the square
    ''' brackets before the fixed procedure name, and the Boolean returned is whatever LoadFromSql
    ''' reports.
    ''' </summary>
    Public Function LoadAll() As Boolean

        Dim params As ListDictionary = Nothing

        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_InventoryLoadAll]", params, CommandType.StoredProcedure)

    End Function

    ''' <summary>
    ''' Loads a single row by key through the load-by-primary-key procedure. Overridable, so a
    ''' subclass can change how the key lookup is done.
    ''' </summary>
    Public Overridable Function LoadByPrimaryKey(ByVal InventoryID As Integer) As Boolean

        ' The dictionary key is a new SqlParameter from Parameters.InventoryID, which carries the
        ' name @InventoryID and the Int type, and the dictionary value is the key to search for.
        ' For example, LoadByPrimaryKey(42) sends @InventoryID = 42.
        Dim params As ListDictionary = New ListDictionary()
        params.Add(_Inventory.Parameters.InventoryID, InventoryID)

        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_InventoryLoadByPrimaryKey]", params, CommandType.StoredProcedure)

    End Function

#Region "Properties"

        ''' <summary>
        ''' Each typed property reads and writes its column through the base class by the name held
        ''' in ColumnNames. Renaming a column therefore means changing only the constant, as long as
        ''' the stored procedures still return a column by that name.
        ''' </summary>
        Public Overridable Property InventoryID As Integer
            Get
                Return MyBase.GetInteger(ColumnNames.InventoryID)
            End Get
            Set(ByVal Value As Integer )
                MyBase.SetInteger(ColumnNames.InventoryID, Value)
            End Set
        End Property

        Public Overridable Property Location As String
            Get
                Return MyBase.GetString(ColumnNames.Location)
            End Get
            Set(ByVal Value As String )
                MyBase.SetString(ColumnNames.Location, Value)
            End Set
        End Property

        Public Overridable Property Model As String
            Get
                Return MyBase.GetString(ColumnNames.Model)
            End Get
            Set(ByVal Value As String )
                MyBase.SetString(ColumnNames.Model, Value)
            End Set
        End Property

        Public Overridable Property ProductId As Integer
            Get
                Return MyBase.GetInteger(ColumnNames.ProductId)
            End Get
            Set(ByVal Value As Integer )
                MyBase.SetInteger(ColumnNames.ProductId, Value)
            End Set
        End Property

        ''' <summary>
        ''' The four quantity columns that follow are read and written as Double, which matches the
        ''' SqlDbType.Float declared for their parameters in the Parameters class.
        ''' </summary>
        Public Overridable Property QtyOnHand As Double
            Get
                Return MyBase.GetDouble(ColumnNames.QtyOnHand)
            End Get
            Set(ByVal Value As Double )
                MyBase.SetDouble(ColumnNames.QtyOnHand, Value)
            End Set
        End Property

        Public Overridable Property QtyOnPO As Double
            Get
                Return MyBase.GetDouble(ColumnNames.QtyOnPO)
            End Get
            Set(ByVal Value As Double )
                MyBase.SetDouble(ColumnNames.QtyOnPO, Value)
            End Set
        End Property

        Public Overridable Property QtyAllocated As Double
            Get
                Return MyBase.GetDouble(ColumnNames.QtyAllocated)
            End Get
            Set(ByVal Value As Double )
                MyBase.SetDouble(ColumnNames.QtyAllocated, Value)
            End Set
        End Property

        Public Overridable Property QtyShipped As Double
            Get
                Return MyBase.GetDouble(ColumnNames.QtyShipped)
            End Get
            Set(ByVal Value As Double )
                MyBase.SetDouble(ColumnNames.QtyShipped, Value)
            End Set
        End Property

        Public Overridable Property QtyInstalled As Double
            Get
                Return MyBase.GetDouble(ColumnNames.QtyInstalled)
            End Get
            Set(ByVal Value As Double )
                MyBase.SetDouble(ColumnNames.QtyInstalled, Value)
            End Set
        End Property


#End Region  
	
#Region "String Properties"

        ''' <summary>
        ''' The s_ properties give a string view of each column. Reading a null column returns
        ''' String.Empty instead of going through the typed getter. Writing String.Empty sets the
        ''' column to null. Any other text is converted by the base class and then assigned through
        ''' the typed property, so an override of the typed setter still runs.
        ''' </summary>
        Public Overridable Property s_InventoryID As String
            Get
                If Me.IsColumnNull(ColumnNames.InventoryID) Then
                    Return String.Empty
                Else
                    Return MyBase.GetIntegerAsString(ColumnNames.InventoryID)
                End If
            End Get
            Set(ByVal Value As String)
                ' The VB string = operator treats Nothing as equal to String.Empty, so assigning
                ' Nothing to this property also nulls the column rather than attempting a
                ' conversion.
                If String.Empty = value Then
                    Me.SetColumnNull(ColumnNames.InventoryID)
                Else
                    Me.InventoryID = MyBase.SetIntegerAsString(ColumnNames.InventoryID, Value)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Location is already a string column, but it keeps the same rule: an empty string is
        ''' stored as null, so an empty Location cannot be saved through this property.
        ''' </summary>
        Public Overridable Property s_Location As String
            Get
                If Me.IsColumnNull(ColumnNames.Location) Then
                    Return String.Empty
                Else
                    Return MyBase.GetStringAsString(ColumnNames.Location)
                End If
            End Get
            Set(ByVal Value As String)
                If String.Empty = value Then
                    Me.SetColumnNull(ColumnNames.Location)
                Else
                    Me.Location = MyBase.SetStringAsString(ColumnNames.Location, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_Model As String
            Get
                If Me.IsColumnNull(ColumnNames.Model) Then
                    Return String.Empty
                Else
                    Return MyBase.GetStringAsString(ColumnNames.Model)
                End If
            End Get
            Set(ByVal Value As String)
                If String.Empty = value Then
                    Me.SetColumnNull(ColumnNames.Model)
                Else
                    Me.Model = MyBase.SetStringAsString(ColumnNames.Model, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_ProductId As String
            Get
                If Me.IsColumnNull(ColumnNames.ProductId) Then
                    Return String.Empty
                Else
                    Return MyBase.GetIntegerAsString(ColumnNames.ProductId)
                End If
            End Get
            Set(ByVal Value As String)
                If String.Empty = value Then
                    Me.SetColumnNull(ColumnNames.ProductId)
                Else
                    Me.ProductId = MyBase.SetIntegerAsString(ColumnNames.ProductId, Value)
                End If
            End Set
        End Property

        ''' <summary>
        ''' For example, setting s_QtyOnHand to "" makes the column null, and reading it back gives
        ''' "" again. Setting it to "12.5" is converted by SetDoubleAsString and stored through
        ''' QtyOnHand.
        ''' </summary>
        Public Overridable Property s_QtyOnHand As String
            Get
                If Me.IsColumnNull(ColumnNames.QtyOnHand) Then
                    Return String.Empty
                Else
                    Return MyBase.GetDoubleAsString(ColumnNames.QtyOnHand)
                End If
            End Get
            Set(ByVal Value As String)
                If String.Empty = value Then
                    Me.SetColumnNull(ColumnNames.QtyOnHand)
                Else
                    Me.QtyOnHand = MyBase.SetDoubleAsString(ColumnNames.QtyOnHand, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_QtyOnPO As String
            Get
                If Me.IsColumnNull(ColumnNames.QtyOnPO) Then
                    Return String.Empty
                Else
                    Return MyBase.GetDoubleAsString(ColumnNames.QtyOnPO)
                End If
            End Get
            Set(ByVal Value As String)
                If String.Empty = value Then
                    Me.SetColumnNull(ColumnNames.QtyOnPO)
                Else
                    Me.QtyOnPO = MyBase.SetDoubleAsString(ColumnNames.QtyOnPO, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_QtyAllocated As String
            Get
                If Me.IsColumnNull(ColumnNames.QtyAllocated) Then
                    Return String.Empty
                Else
                    Return MyBase.GetDoubleAsString(ColumnNames.QtyAllocated)
                End If
            End Get
            Set(ByVal Value As String)
                If String.Empty = value Then
                    Me.SetColumnNull(ColumnNames.QtyAllocated)
                Else
                    Me.QtyAllocated = MyBase.SetDoubleAsString(ColumnNames.QtyAllocated, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_QtyShipped As String
            Get
                If Me.IsColumnNull(ColumnNames.QtyShipped) Then
                    Return String.Empty
                Else
                    Return MyBase.GetDoubleAsString(ColumnNames.QtyShipped)
                End If
            End Get
            Set(ByVal Value As String)
                If String.Empty = value Then
                    Me.SetColumnNull(ColumnNames.QtyShipped)
                Else
                    Me.QtyShipped = MyBase.SetDoubleAsString(ColumnNames.QtyShipped, Value)
                End If
            End Set
        End Property

        Public Overridable Property s_QtyInstalled As String
            Get
                If Me.IsColumnNull(ColumnNames.QtyInstalled) Then
                    Return String.Empty
                Else
                    Return MyBase.GetDoubleAsString(ColumnNames.QtyInstalled)
                End If
            End Get
            Set(ByVal Value As String)
                If String.Empty = value Then
                    Me.SetColumnNull(ColumnNames.QtyInstalled)
                Else
                    Me.QtyInstalled = MyBase.SetDoubleAsString(ColumnNames.QtyInstalled, Value)
                End If
            End Set
        End Property


#End Region  

#Region "Where Clause"
    ''' <summary>
    ''' Builds filter conditions for dynamic queries on the owning entity. The named properties each
    ''' create one WhereParameter on first access through the tear-off and then return that same
    ''' object, so repeated access to Where.Model refers to a single condition. Each one starts with
    ''' an Equal operand.
    ''' </summary>
    Public Class WhereClause

#Region "TearOff's"
        ''' <summary>
        ''' Every property read here creates a new WhereParameter and registers it with the entity's
        ''' Query. Reading Where.TearOff.QtyOnHand twice therefore adds two separate conditions on
        ''' the same column, for example a lower and an upper bound.
        ''' </summary>
        Public class TearOffWhereParameter

    
            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
        
    
            Public ReadOnly Property InventoryID() As WhereParameter
                Get
                    ' The parameter pairs the column name with a new SqlParameter definition for
                    ' that column, so each condition keeps its own parameter object and type.
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.InventoryID, Parameters.InventoryID, WhereParameter.Operand.Equal)
                    ' Registration happens inside the getter, so merely reading the property adds
                    ' a condition to the query, even if the returned object is never used.
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Location() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Location, Parameters.Location, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Model() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.Model, Parameters.Model, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ProductId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.ProductId, Parameters.ProductId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property QtyOnHand() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.QtyOnHand, Parameters.QtyOnHand, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property QtyOnPO() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.QtyOnPO, Parameters.QtyOnPO, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property QtyAllocated() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.QtyAllocated, Parameters.QtyAllocated, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property QtyShipped() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.QtyShipped, Parameters.QtyShipped, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property QtyInstalled() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.QtyInstalled, Parameters.QtyInstalled, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property


            ''' <summary>
            ''' Gives the tear-off access to the owning clause's private entity reference, which is
            ''' where the Query that receives the parameters lives.
            ''' </summary>
            Private _clause as WhereClause
        End Class
        #End Region	

        ''' <summary>
        ''' The first read goes through TearOff, which both creates and registers the condition.
        ''' Later reads return the cached object without adding another condition to the query.
        ''' </summary>
        Public ReadOnly Property InventoryID() As WhereParameter 
            Get
                If _InventoryID_W Is Nothing Then
                    _InventoryID_W = TearOff.InventoryID
                End If
                Return _InventoryID_W
            End Get
        End Property

        Public ReadOnly Property Location() As WhereParameter 
            Get
                If _Location_W Is Nothing Then
                    _Location_W = TearOff.Location
                End If
                Return _Location_W
            End Get
        End Property

        Public ReadOnly Property Model() As WhereParameter 
            Get
                If _Model_W Is Nothing Then
                    _Model_W = TearOff.Model
                End If
                Return _Model_W
            End Get
        End Property

        Public ReadOnly Property ProductId() As WhereParameter 
            Get
                If _ProductId_W Is Nothing Then
                    _ProductId_W = TearOff.ProductId
                End If
                Return _ProductId_W
            End Get
        End Property

        Public ReadOnly Property QtyOnHand() As WhereParameter 
            Get
                If _QtyOnHand_W Is Nothing Then
                    _QtyOnHand_W = TearOff.QtyOnHand
                End If
                Return _QtyOnHand_W
            End Get
        End Property

        Public ReadOnly Property QtyOnPO() As WhereParameter 
            Get
                If _QtyOnPO_W Is Nothing Then
                    _QtyOnPO_W = TearOff.QtyOnPO
                End If
                Return _QtyOnPO_W
            End Get
        End Property

        Public ReadOnly Property QtyAllocated() As WhereParameter 
            Get
                If _QtyAllocated_W Is Nothing Then
                    _QtyAllocated_W = TearOff.QtyAllocated
                End If
                Return _QtyAllocated_W
            End Get
        End Property

        Public ReadOnly Property QtyShipped() As WhereParameter 
            Get
                If _QtyShipped_W Is Nothing Then
                    _QtyShipped_W = TearOff.QtyShipped
                End If
                Return _QtyShipped_W
            End Get
        End Property

        Public ReadOnly Property QtyInstalled() As WhereParameter 
            Get
                If _QtyInstalled_W Is Nothing Then
                    _QtyInstalled_W = TearOff.QtyInstalled
                End If
                Return _QtyInstalled_W
            End Get
        End Property

        ''' <summary>
        ''' Cache for the condition handed out by each named property. Nothing means the condition
        ''' has not been created yet, or has been cleared by WhereClauseReset.
        ''' </summary>
        Private _InventoryID_W As WhereParameter = Nothing
        Private _Location_W As WhereParameter = Nothing
        Private _Model_W As WhereParameter = Nothing
        Private _ProductId_W As WhereParameter = Nothing
        Private _QtyOnHand_W As WhereParameter = Nothing
        Private _QtyOnPO_W As WhereParameter = Nothing
        Private _QtyAllocated_W As WhereParameter = Nothing
        Private _QtyShipped_W As WhereParameter = Nothing
        Private _QtyInstalled_W As WhereParameter = Nothing

    
        ''' <summary>
        ''' Clears both the local cache and the parameters already registered with the Query. Both
        ''' steps are needed: clearing only the cache would leave the old conditions in the query,
        ''' and flushing only the query would leave cached objects that are no longer part of it.
        ''' </summary>
        Public Sub WhereClauseReset()

        _InventoryID_W = Nothing
        _Location_W = Nothing
        _Model_W = Nothing
        _ProductId_W = Nothing
        _QtyOnHand_W = Nothing
        _QtyOnPO_W = Nothing
        _QtyAllocated_W = Nothing
        _QtyShipped_W = Nothing
        _QtyInstalled_W = Nothing
            ' Runs after the cache fields are cleared. It reaches the Query through _entity, so
            ' the clause must have been built with a non-null entity.
            Me._entity.Query.FlushWhereParameters()

        End Sub
    
        ''' <summary>
        ''' The entity passed in is the one whose Query collects the conditions; the Where property
        ''' passes the owning _Inventory instance.
        ''' </summary>
        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
        
        Private _entity As BusinessEntity
        Private _tearOff As TearOffWhereParameter

        ''' <summary>
        ''' Created on first use and then kept, so every named property of this clause shares one
        ''' tear-off. WhereClauseReset does not replace it.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffWhereParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = new TearOffWhereParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

    End Class


    Private _whereClause As WhereClause = Nothing
    ''' <summary>
    ''' Created on first access with this entity as owner, and set back to Nothing by FlushData, so
    ''' the next access after a flush starts with an empty cache.
    ''' </summary>
    Public ReadOnly Property Where As WhereClause
        Get
            If _whereClause Is Nothing Then
                _whereClause = New WhereClause(Me)
            End If
            Return _whereClause
        End Get
    End Property

#End Region	

#Region "Aggregate Clause"
    ''' <summary>
    ''' Builds aggregate column parameters for dynamic queries the same way WhereClause builds
    ''' conditions. Named properties cache one parameter per column, while the tear-off adds a new
    ''' one on every read. AggregateParameter takes no operand, only the column name and the
    ''' parameter definition.
    ''' </summary>
    Public Class AggregateClause

#Region "TearOff's"
        Public class TearOffAggregateParameter

    
            Public Sub New(ByVal clause As AggregateClause)
                Me._clause = clause
            End Sub
        
    
            Public ReadOnly Property InventoryID() As AggregateParameter
                Get
                    ' The local is named where, but it holds an AggregateParameter. It is added to
                    ' the Query's aggregate list, not to its conditions.
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.InventoryID, Parameters.InventoryID)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Location() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Location, Parameters.Location)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property Model() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.Model, Parameters.Model)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property ProductId() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.ProductId, Parameters.ProductId)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property QtyOnHand() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.QtyOnHand, Parameters.QtyOnHand)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property QtyOnPO() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.QtyOnPO, Parameters.QtyOnPO)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property QtyAllocated() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.QtyAllocated, Parameters.QtyAllocated)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property QtyShipped() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.QtyShipped, Parameters.QtyShipped)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property QtyInstalled() As AggregateParameter
                Get
                    Dim where As AggregateParameter = New AggregateParameter(ColumnNames.QtyInstalled, Parameters.QtyInstalled)
                    Me._clause._entity.Query.AddAggregateParameter(where)
                    Return where
                End Get
            End Property


            Private _clause as AggregateClause
        End Class
        #End Region	

        ''' <summary>
        ''' The first read creates and registers the aggregate parameter through TearOff. Later
        ''' reads return the same object, so at most one aggregate per column comes from these
        ''' properties until AggregateClauseReset runs.
        ''' </summary>
        Public ReadOnly Property InventoryID() As AggregateParameter 
            Get
                If _InventoryID_W Is Nothing Then
                    _InventoryID_W = TearOff.InventoryID
                End If
                Return _InventoryID_W
            End Get
        End Property

        Public ReadOnly Property Location() As AggregateParameter 
            Get
                If _Location_W Is Nothing Then
                    _Location_W = TearOff.Location
                End If
                Return _Location_W
            End Get
        End Property

        Public ReadOnly Property Model() As AggregateParameter 
            Get
                If _Model_W Is Nothing Then
                    _Model_W = TearOff.Model
                End If
                Return _Model_W
            End Get
        End Property

        Public ReadOnly Property ProductId() As AggregateParameter 
            Get
                If _ProductId_W Is Nothing Then
                    _ProductId_W = TearOff.ProductId
                End If
                Return _ProductId_W
            End Get
        End Property

        Public ReadOnly Property QtyOnHand() As AggregateParameter 
            Get
                If _QtyOnHand_W Is Nothing Then
                    _QtyOnHand_W = TearOff.QtyOnHand
                End If
                Return _QtyOnHand_W
            End Get
        End Property

        Public ReadOnly Property QtyOnPO() As AggregateParameter 
            Get
                If _QtyOnPO_W Is Nothing Then
                    _QtyOnPO_W = TearOff.QtyOnPO
                End If
                Return _QtyOnPO_W
            End Get
        End Property

        Public ReadOnly Property QtyAllocated() As AggregateParameter 
            Get
                If _QtyAllocated_W Is Nothing Then
                    _QtyAllocated_W = TearOff.QtyAllocated
                End If
                Return _QtyAllocated_W
            End Get
        End Property

        Public ReadOnly Property QtyShipped() As AggregateParameter 
            Get
                If _QtyShipped_W Is Nothing Then
                    _QtyShipped_W = TearOff.QtyShipped
                End If
                Return _QtyShipped_W
            End Get
        End Property

        Public ReadOnly Property QtyInstalled() As AggregateParameter 
            Get
                If _QtyInstalled_W Is Nothing Then
                    _QtyInstalled_W = TearOff.QtyInstalled
                End If
                Return _QtyInstalled_W
            End Get
        End Property

        Private _InventoryID_W As AggregateParameter = Nothing
        Private _Location_W As AggregateParameter = Nothing
        Private _Model_W As AggregateParameter = Nothing
        Private _ProductId_W As AggregateParameter = Nothing
        Private _QtyOnHand_W As AggregateParameter = Nothing
        Private _QtyOnPO_W As AggregateParameter = Nothing
        Private _QtyAllocated_W As AggregateParameter = Nothing
        Private _QtyShipped_W As AggregateParameter = Nothing
        Private _QtyInstalled_W As AggregateParameter = Nothing

    
        ''' <summary>
        ''' Clears the cached aggregate parameters and flushes those already registered with the
        ''' Query, for the same reason as WhereClauseReset. Where conditions are left untouched.
        ''' </summary>
        Public Sub AggregateClauseReset()

        _InventoryID_W = Nothing
        _Location_W = Nothing
        _Model_W = Nothing
        _ProductId_W = Nothing
        _QtyOnHand_W = Nothing
        _QtyOnPO_W = Nothing
        _QtyAllocated_W = Nothing
        _QtyShipped_W = Nothing
        _QtyInstalled_W = Nothing
            Me._entity.Query.FlushAggregateParameters()

        End Sub
    
        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
        
        Private _entity As BusinessEntity
        Private _tearOff As TearOffAggregateParameter

        ''' <summary>
        ''' Created once per clause and reused by all the named aggregate properties.
        ''' </summary>
        Public ReadOnly Property TearOff As TearOffAggregateParameter
            Get
                If _tearOff Is Nothing Then
                    _tearOff = new TearOffAggregateParameter(Me)
                End If

                Return _tearOff
            End Get
        End Property

    End Class


    Private _aggregateClause As AggregateClause = Nothing
    ''' <summary>
    ''' Created on first access and cleared by FlushData, like the Where builder.
    ''' </summary>
    Public ReadOnly Property Aggregate As AggregateClause
        Get
            If _aggregateClause Is Nothing Then
                _aggregateClause = New AggregateClause(Me)
            End If

            Return _aggregateClause
        End Get
    End Property

#End Region	
	
    Protected Overrides Function GetInsertCommand() As IDbCommand

        Dim cmd As SqlCommand = New SqlCommand

        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_InventoryInsert]"
        
        CreateParameters(cmd)

        ' The lookup by ParameterName relies on CreateParameters having already added
        ' @InventoryID. Calling this line before CreateParameters would fail because the parameter
        ' would not yet be in the collection.
        cmd.Parameters(Parameters.InventoryID.ParameterName).Direction = ParameterDirection.Output

        Return cmd

    End Function
	
    ''' <summary>
    ''' Unlike the insert command, the key stays an input parameter here, so the procedure receives
    ''' the row's current InventoryID along with the other eight column values.
    ''' </summary>
    Protected Overrides Function GetUpdateCommand() As IDbCommand

        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_InventoryUpdate]"
        
        CreateParameters(cmd)
        
        Return cmd
    
    End Function	
    
    ''' <summary>
    ''' Sends only the key. It is bound to the row's Current version, so the procedure receives the
    ''' key value held in the row at the time the command runs.
    ''' </summary>
    Protected Overrides Function GetDeleteCommand() As IDbCommand

        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_InventoryDelete]"

        Dim p As SqlParameter
        p = cmd.Parameters.Add(Parameters.InventoryID)
        p.SourceColumn = ColumnNames.InventoryID
        p.SourceVersion = DataRowVersion.Current

        Return cmd
    
    End Function	
    
    Private Sub CreateParameters(ByVal cmd As SqlCommand)
    
        Dim p As SqlParameter
        p = cmd.Parameters.Add(Parameters.InventoryID)
        p.SourceColumn = ColumnNames.InventoryID
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Location)
        p.SourceColumn = ColumnNames.Location
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.Model)
        p.SourceColumn = ColumnNames.Model
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.ProductId)
        p.SourceColumn = ColumnNames.ProductId
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.QtyOnHand)
        p.SourceColumn = ColumnNames.QtyOnHand
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.QtyOnPO)
        p.SourceColumn = ColumnNames.QtyOnPO
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.QtyAllocated)
        p.SourceColumn = ColumnNames.QtyAllocated
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.QtyShipped)
        p.SourceColumn = ColumnNames.QtyShipped
        p.SourceVersion = DataRowVersion.Current

        p = cmd.Parameters.Add(Parameters.QtyInstalled)
        p.SourceColumn = ColumnNames.QtyInstalled
        p.SourceVersion = DataRowVersion.Current


    End Sub	
	
	''' <summary>
	''' Each property returns a newly constructed SqlParameter, so every command and every where or
	''' aggregate parameter gets its own instance. An SqlParameter cannot be added to two parameter
	''' collections at once, so a single shared instance could not serve several commands.
	''' </summary>
	Protected class Parameters 
		
        Public Shared ReadOnly Property InventoryID As SqlParameter
            Get
                ' A size of 0 is passed for the fixed-size Int and Float types, where the type
                ' alone determines the length.
                Return New SqlParameter("@InventoryID", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property Location As SqlParameter
            Get
                ' Location and Model are declared as NVarChar with a size of 25, the parameter
                ' size used whenever these columns are sent to a procedure.
                Return New SqlParameter("@Location", SqlDbType.NVarChar, 25)
            End Get
        End Property

        Public Shared ReadOnly Property Model As SqlParameter
            Get
                Return New SqlParameter("@Model", SqlDbType.NVarChar, 25)
            End Get
        End Property

        Public Shared ReadOnly Property ProductId As SqlParameter
            Get
                Return New SqlParameter("@ProductId", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property QtyOnHand As SqlParameter
            Get
                Return New SqlParameter("@QtyOnHand", SqlDbType.Float, 0)
            End Get
        End Property

        Public Shared ReadOnly Property QtyOnPO As SqlParameter
            Get
                Return New SqlParameter("@QtyOnPO", SqlDbType.Float, 0)
            End Get
        End Property

        Public Shared ReadOnly Property QtyAllocated As SqlParameter
            Get
                Return New SqlParameter("@QtyAllocated", SqlDbType.Float, 0)
            End Get
        End Property

        Public Shared ReadOnly Property QtyShipped As SqlParameter
            Get
                Return New SqlParameter("@QtyShipped", SqlDbType.Float, 0)
            End Get
        End Property

        Public Shared ReadOnly Property QtyInstalled As SqlParameter
            Get
                Return New SqlParameter("@QtyInstalled", SqlDbType.Float, 0)
            End Get
        End Property


	End Class
	
	''' <summary>
	''' Column names used by the property accessors, the where and aggregate parameters and the
	''' command bindings, plus a reverse lookup to property names.
	''' </summary>
	Public Class ColumnNames
		
        Public Const InventoryID As String = "InventoryID"
        Public Const Location As String = "Location"
        Public Const Model As String = "Model"
        Public Const ProductId As String = "ProductId"
        Public Const QtyOnHand As String = "QtyOnHand"
        Public Const QtyOnPO As String = "QtyOnPO"
        Public Const QtyAllocated As String = "QtyAllocated"
        Public Const QtyShipped As String = "QtyShipped"
        Public Const QtyInstalled As String = "QtyInstalled"

		''' <summary>
		''' Builds the lookup table once, under a lock on the ColumnNames type, so two threads
		''' calling at the same time cannot both build it. An unknown column name is not in the
		''' Hashtable, so the lookup returns Nothing. Keys are compared case-sensitively, so
		''' "qtyonhand" also gives Nothing.
		''' </summary>
		Shared Public Function ToPropertyName(ByVal columnName As String) As String

			SyncLock GetType(ColumnNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
                ' The column and property names are identical strings here, so
                ' ToPropertyName("QtyOnPO") returns "QtyOnPO". The table matters only if a column
                ' constant is changed so that it differs from its property name.
                ht(InventoryID) = _Inventory.PropertyNames.InventoryID
                ht(Location) = _Inventory.PropertyNames.Location
                ht(Model) = _Inventory.PropertyNames.Model
                ht(ProductId) = _Inventory.PropertyNames.ProductId
                ht(QtyOnHand) = _Inventory.PropertyNames.QtyOnHand
                ht(QtyOnPO) = _Inventory.PropertyNames.QtyOnPO
                ht(QtyAllocated) = _Inventory.PropertyNames.QtyAllocated
                ht(QtyShipped) = _Inventory.PropertyNames.QtyShipped
                ht(QtyInstalled) = _Inventory.PropertyNames.QtyInstalled

			End If
			End SyncLock
			
			Return CType(ht(columnName), String)
			
		End Function
		
		''' <summary>
		''' Shared by every caller and filled on the first call to ToPropertyName. It stays Nothing
		''' until then.
		''' </summary>
		Shared Private ht As Hashtable = Nothing		 
	
	End Class
		
	''' <summary>
	''' Property names paired with ToColumnName, the reverse of ColumnNames.ToPropertyName. It has
	''' its own lazily built table, guarded by a lock on the PropertyNames type.
	''' </summary>
	Public Class PropertyNames
		
        Public Const InventoryID As String = "InventoryID"
        Public Const Location As String = "Location"
        Public Const Model As String = "Model"
        Public Const ProductId As String = "ProductId"
        Public Const QtyOnHand As String = "QtyOnHand"
        Public Const QtyOnPO As String = "QtyOnPO"
        Public Const QtyAllocated As String = "QtyAllocated"
        Public Const QtyShipped As String = "QtyShipped"
        Public Const QtyInstalled As String = "QtyInstalled"

		''' <summary>
		''' Returns Nothing for a name that is not one of the nine constants, for example an s_ name
		''' such as "s_Model", since those names are not keys in this table.
		''' </summary>
		Shared Public Function ToColumnName(ByVal propertyName As String) As String

			SyncLock GetType(PropertyNames)
			If ht Is Nothing Then
			
				ht = new Hashtable
				
                ht(InventoryID) = _Inventory.ColumnNames.InventoryID
                ht(Location) = _Inventory.ColumnNames.Location
                ht(Model) = _Inventory.ColumnNames.Model
                ht(ProductId) = _Inventory.ColumnNames.ProductId
                ht(QtyOnHand) = _Inventory.ColumnNames.QtyOnHand
                ht(QtyOnPO) = _Inventory.ColumnNames.QtyOnPO
                ht(QtyAllocated) = _Inventory.ColumnNames.QtyAllocated
                ht(QtyShipped) = _Inventory.ColumnNames.QtyShipped
                ht(QtyInstalled) = _Inventory.ColumnNames.QtyInstalled

			End If
			End SyncLock
			
			Return CType(ht(propertyName), String)
			
		End Function

		Shared Private ht As Hashtable = Nothing		

	End Class
	
	''' <summary>
	''' Names of the s_ string properties, each the property name with an s_ prefix. They let
	''' callers refer to those properties by name, and no mapping table is kept for them.
	''' </summary>
	Public Class StringPropertyNames
		
        Public Const InventoryID As String = "s_InventoryID"
        Public Const Location As String = "s_Location"
        Public Const Model As String = "s_Model"
        Public Const ProductId As String = "s_ProductId"
        Public Const QtyOnHand As String = "s_QtyOnHand"
        Public Const QtyOnPO As String = "s_QtyOnPO"
        Public Const QtyAllocated As String = "s_QtyAllocated"
        Public Const QtyShipped As String = "s_QtyShipped"
        Public Const QtyInstalled As String = "s_QtyInstalled"

	End Class
End Class
End Namespace
