' Maps the UsersBid table onto a SqlClientEntity. Typed and string-valued properties read and
' write the current row by column name. Load methods and the insert, update and delete commands
' call stored procedures named with the SchemaStoredProcedure prefix. The nested WhereClause and
' AggregateClause register query parameters with the entity's Query; Where and Aggregate create
' them lazily and FlushData discards them. Names come from the nested ColumnNames, PropertyNames
' and Parameters classes, and parameter names must match what the stored procedures declare.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Collections
Imports System.Collections.Specialized

Imports MyGeneration.dOOdads

Namespace PelviVio
''' <summary>
''' Abstract base for the UsersBid entity; column values go to and from the underlying row through
''' SqlClientEntity helpers keyed by ColumnNames constants.
''' </summary>
Public MustInherit Class _UsersBid
    Inherits SqlClientEntity

#Region "Where Clause"
    ''' <summary>
    ''' Builds equality conditions for Where. Each property returns one WhereParameter per column,
    ''' created on first read and reused until WhereClauseReset, so setting its value twice changes
    ''' a single condition instead of adding two.
    ''' </summary>
    Public Class WhereClause

#Region "TearOff's"
        ''' <summary>
        ''' Unlike the cached properties of WhereClause, every read of a property here creates and
        ''' registers a new WhereParameter; this is how a caller puts two conditions on one column.
        ''' </summary>
        Public class TearOffWhereParameter

            Public Sub New(ByVal clause As WhereClause)
                Me._clause = clause
            End Sub
        
	
            Public ReadOnly Property UsersBidId() As WhereParameter
                Get
                    ' Built with the Equal operand and the column's SqlParameter, then registered
                    ' with the owning entity's Query before it is returned, so merely reading the
                    ' property registers it.
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.UsersBidId, Parameters.UsersBidId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property UserId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.UserId, Parameters.UserId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property BidId() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.BidId, Parameters.BidId, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CanRead() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CanRead, Parameters.CanRead, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CanUpdate() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CanUpdate, Parameters.CanUpdate, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property CanDelete() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.CanDelete, Parameters.CanDelete, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property

            Public ReadOnly Property IsOwner() As WhereParameter
                Get
                    Dim where As WhereParameter = New WhereParameter(ColumnNames.IsOwner, Parameters.IsOwner, WhereParameter.Operand.Equal)
                    Me._clause._entity.Query.AddWhereParemeter(where)
                    Return where
                End Get
            End Property


            ''' <summary>
            ''' The clause whose _entity receives the parameters; as a nested class this can reach
            ''' that private field.
            ''' </summary>
            Private _clause as WhereClause
        End Class
        #End Region	

        ''' <summary>
        ''' The first read registers a parameter through TearOff and keeps it; later reads return
        ''' that same object without registering another.
        ''' </summary>
        Public ReadOnly Property UsersBidId() As WhereParameter 
            Get
                If _UsersBidId_W Is Nothing Then
                    _UsersBidId_W = TearOff.UsersBidId
                End If
                Return _UsersBidId_W
            End Get
        End Property

        Public ReadOnly Property UserId() As WhereParameter 
            Get
                If _UserId_W Is Nothing Then
                    _UserId_W = TearOff.UserId
                End If
                Return _UserId_W
            End Get
        End Property

        Public ReadOnly Property BidId() As WhereParameter 
            Get
                If _BidId_W Is Nothing Then
                    _BidId_W = TearOff.BidId
                End If
                Return _BidId_W
            End Get
        End Property

        Public ReadOnly Property CanRead() As WhereParameter 
            Get
                If _CanRead_W Is Nothing Then
                    _CanRead_W = TearOff.CanRead
                End If
                Return _CanRead_W
            End Get
        End Property

        Public ReadOnly Property CanUpdate() As WhereParameter 
            Get
                If _CanUpdate_W Is Nothing Then
                    _CanUpdate_W = TearOff.CanUpdate
                End If
                Return _CanUpdate_W
            End Get
        End Property

        Public ReadOnly Property CanDelete() As WhereParameter 
            Get
                If _CanDelete_W Is Nothing Then
                    _CanDelete_W = TearOff.CanDelete
                End If
                Return _CanDelete_W
            End Get
        End Property

        Public ReadOnly Property IsOwner() As WhereParameter 
            Get
                If _IsOwner_W Is Nothing Then
                    _IsOwner_W = TearOff.IsOwner
                End If
                Return _IsOwner_W
            End Get
        End Property

        ''' <summary>
        ''' Nothing means the column has no cached parameter yet; WhereClauseReset sets every field
        ''' back to Nothing.
        ''' </summary>
        Private _UsersBidId_W As WhereParameter = Nothing
        Private _UserId_W As WhereParameter = Nothing
        Private _BidId_W As WhereParameter = Nothing
        Private _CanRead_W As WhereParameter = Nothing
        Private _CanUpdate_W As WhereParameter = Nothing
        Private _CanDelete_W As WhereParameter = Nothing
        Private _IsOwner_W As WhereParameter = Nothing

        ''' <summary>
        ''' Clears the cached parameters together with the Query's where parameters. If only the
        ''' Query were flushed, the next property read would return a parameter created before the
        ''' flush instead of building and registering a new one.
        ''' </summary>
        Public Sub WhereClauseReset()

        _UsersBidId_W = Nothing
        _UserId_W = Nothing
        _BidId_W = Nothing
        _CanRead_W = Nothing
        _CanUpdate_W = Nothing
        _CanDelete_W = Nothing
        _IsOwner_W = Nothing
            Me._entity.Query.FlushWhereParameters()

        End Sub
    
        ''' <summary>
        ''' The entity this clause was created for, set once by the constructor; Where passes Me.
        ''' </summary>
        Private _entity As BusinessEntity

        Public Sub New(ByVal entity As BusinessEntity)
            Me._entity = entity
        End Sub
        
        Private _tearOff As TearOffWhereParameter
        ''' <summary>
        ''' One tear-off is created lazily per clause. It keeps no parameter state, so reusing it
        ''' doesn't change what each read produces.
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

    ''' <summary>
    ''' Mirrors WhereClause for aggregates: cached properties register once per column until
    ''' AggregateClauseReset, while TearOff registers a new AggregateParameter on every read.
    ''' </summary>
    Public Class AggregateClause

#Region "AggregateParameter TearOff"
        Public class TearOffAggregateParameter

    		Public Sub New(ByVal clause As AggregateClause)
    			Me._clause = clause
    		End Sub
    	
    		Public ReadOnly Property UsersBidId() As AggregateParameter
    			Get
    				' Aggregate parameters take only the column name and SqlParameter, with no
    				' operand.
    				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UsersBidId, Parameters.UsersBidId)
    				Me._clause._entity.Query.AddAggregateParameter(where)
    				Return where
    			End Get
    		End Property

    		Public ReadOnly Property UserId() As AggregateParameter
    			Get
    				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.UserId, Parameters.UserId)
    				Me._clause._entity.Query.AddAggregateParameter(where)
    				Return where
    			End Get
    		End Property

    		Public ReadOnly Property BidId() As AggregateParameter
    			Get
    				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.BidId, Parameters.BidId)
    				Me._clause._entity.Query.AddAggregateParameter(where)
    				Return where
    			End Get
    		End Property

    		Public ReadOnly Property CanRead() As AggregateParameter
    			Get
    				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CanRead, Parameters.CanRead)
    				Me._clause._entity.Query.AddAggregateParameter(where)
    				Return where
    			End Get
    		End Property

    		Public ReadOnly Property CanUpdate() As AggregateParameter
    			Get
    				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CanUpdate, Parameters.CanUpdate)
    				Me._clause._entity.Query.AddAggregateParameter(where)
    				Return where
    			End Get
    		End Property

    		Public ReadOnly Property CanDelete() As AggregateParameter
    			Get
    				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.CanDelete, Parameters.CanDelete)
    				Me._clause._entity.Query.AddAggregateParameter(where)
    				Return where
    			End Get
    		End Property

    		Public ReadOnly Property IsOwner() As AggregateParameter
    			Get
    				Dim where As AggregateParameter = New AggregateParameter(ColumnNames.IsOwner, Parameters.IsOwner)
    				Me._clause._entity.Query.AddAggregateParameter(where)
    				Return where
    			End Get
    		End Property


    		Private _clause as AggregateClause
    	End Class
    	#End Region	

    	''' <summary>
    	''' Same lazy pattern as the where properties: the first read registers through TearOff and
    	''' caches the result.
    	''' </summary>
    	Public ReadOnly Property UsersBidId() As AggregateParameter 
    		Get
    			If _UsersBidId_W Is Nothing Then
    				_UsersBidId_W = TearOff.UsersBidId
    			End If
    			Return _UsersBidId_W
    		End Get
    	End Property

    	Public ReadOnly Property UserId() As AggregateParameter 
    		Get
    			If _UserId_W Is Nothing Then
    				_UserId_W = TearOff.UserId
    			End If
    			Return _UserId_W
    		End Get
    	End Property

    	Public ReadOnly Property BidId() As AggregateParameter 
    		Get
    			If _BidId_W Is Nothing Then
    				_BidId_W = TearOff.BidId
    			End If
    			Return _BidId_W
    		End Get
    	End Property

    	Public ReadOnly Property CanRead() As AggregateParameter 
    		Get
    			If _CanRead_W Is Nothing Then
    				_CanRead_W = TearOff.CanRead
    			End If
    			Return _CanRead_W
    		End Get
    	End Property

    	Public ReadOnly Property CanUpdate() As AggregateParameter 
    		Get
    			If _CanUpdate_W Is Nothing Then
    				_CanUpdate_W = TearOff.CanUpdate
    			End If
    			Return _CanUpdate_W
    		End Get
    	End Property

    	Public ReadOnly Property CanDelete() As AggregateParameter 
    		Get
    			If _CanDelete_W Is Nothing Then
    				_CanDelete_W = TearOff.CanDelete
    			End If
    			Return _CanDelete_W
    		End Get
    	End Property

    	Public ReadOnly Property IsOwner() As AggregateParameter 
    		Get
    			If _IsOwner_W Is Nothing Then
    				_IsOwner_W = TearOff.IsOwner
    			End If
    			Return _IsOwner_W
    		End Get
    	End Property

    	Private _UsersBidId_W As AggregateParameter = Nothing
    	Private _UserId_W As AggregateParameter = Nothing
    	Private _BidId_W As AggregateParameter = Nothing
    	Private _CanRead_W As AggregateParameter = Nothing
    	Private _CanUpdate_W As AggregateParameter = Nothing
    	Private _CanDelete_W As AggregateParameter = Nothing
    	Private _IsOwner_W As AggregateParameter = Nothing

    	''' <summary>
    	''' Resets the cached aggregate parameters and flushes the Query's aggregate parameters, for
    	''' the same reason WhereClauseReset does both.
    	''' </summary>
    	Public Sub AggregateClauseReset()

    	_UsersBidId_W = Nothing
    	_UserId_W = Nothing
    	_BidId_W = Nothing
    	_CanRead_W = Nothing
    	_CanUpdate_W = Nothing
    	_CanDelete_W = Nothing
    	_IsOwner_W = Nothing
    		Me._entity.Query.FlushAggregateParameters()

    	End Sub
    
    	Private _entity As BusinessEntity

    	Public Sub New(ByVal entity As BusinessEntity)
    		Me._entity = entity
    	End Sub
    	
    	Private _tearOff As TearOffAggregateParameter
    	Public ReadOnly Property TearOff As TearOffAggregateParameter
    		Get
    			If _tearOff Is Nothing Then
    				_tearOff = new TearOffAggregateParameter(Me)
    			End If

    			Return _tearOff
    		End Get
    	End Property

    End Class


#End Region	

#Region "Where Clause Properties"	

    ''' <summary>
    ''' Created on first use and bound to this entity; FlushData discards it, so the next read
    ''' starts with empty caches.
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
    ''' Same lifetime as Where: created lazily and dropped by FlushData.
    ''' </summary>
    Public ReadOnly Property Aggregate() As AggregateClause
        Get
            If _aggregateClause Is Nothing Then
                _aggregateClause = New AggregateClause(Me)
            End If
    	
            Return _aggregateClause
        End Get
    End Property
	
    Private _whereClause As WhereClause = Nothing
    Private _aggregateClause As AggregateClause = Nothing
#End Region	

    ''' <summary>
    ''' Sets both the query source and the mapping name to UsersBid, the same table the procedure
    ''' names below embed.
    ''' </summary>
    Public Sub New() 
        Me.QuerySource = "UsersBid"
        Me.MappingName = "UsersBid"
    End Sub

    Public Overrides Sub AddNew()
        MyBase.AddNew()
    End Sub
	
    ''' <summary>
    ''' Drops both clause objects before the base flush, so the next Where or Aggregate read builds
    ''' a new clause with empty caches instead of returning parameters cached earlier.
    ''' </summary>
    Public Overrides Sub FlushData()
        Me._whereClause = nothing
        Me._aggregateClause = nothing
        MyBase.FlushData()
    End Sub
		
#Region "Load Methods"
    	
    ''' <summary>
    ''' Calls the load-all procedure with no parameters and returns LoadFromSql's result. The
    ''' SchemaStoredProcedure prefix is placed inside the brackets, ahead of the procedure name.
    ''' </summary>
    Public Function LoadAll() As Boolean
    
        Dim params As ListDictionary = Nothing

    
        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_UsersBidLoadAll]", params, CommandType.StoredProcedure)
        
    End Function

    Public Overridable Function LoadByPrimaryKey(ByVal UsersBidId As Integer) As Boolean

        Dim params As ListDictionary = New ListDictionary()
        ' The key is a fresh SqlParameter named @UsersBidId from Parameters; the dictionary pairs
        ' it with the requested id for the primary-key procedure.
        params.Add(_UsersBid.Parameters.UsersBidId, UsersBidId)

        Return MyBase.LoadFromSql("[" + Me.SchemaStoredProcedure + "proc_UsersBidLoadByPrimaryKey]", params, CommandType.StoredProcedure)

    End Function

#End Region		
	
#Region "Properties"
    ''' <summary>
    ''' Typed properties read and write the current row by column name through the base Get and Set
    ''' helpers; the string counterparts below add null handling.
    ''' </summary>
    Public Overridable Property UsersBidId As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.UsersBidId)
        End Get
        Set(ByVal Value As Integer)
            MyBase.SetInteger(ColumnNames.UsersBidId, Value)
        End Set
    End Property
	
    Public Overridable Property UserId As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.UserId)
        End Get
        Set(ByVal Value As Integer)
            MyBase.SetInteger(ColumnNames.UserId, Value)
        End Set
    End Property
	
    Public Overridable Property BidId As Integer
        Get
            Return MyBase.GetInteger(ColumnNames.BidId)
        End Get
        Set(ByVal Value As Integer)
            MyBase.SetInteger(ColumnNames.BidId, Value)
        End Set
    End Property
	
    Public Overridable Property CanRead As Boolean
        Get
            Return MyBase.GetBoolean(ColumnNames.CanRead)
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean(ColumnNames.CanRead, Value)
        End Set
    End Property
	
    Public Overridable Property CanUpdate As Boolean
        Get
            Return MyBase.GetBoolean(ColumnNames.CanUpdate)
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean(ColumnNames.CanUpdate, Value)
        End Set
    End Property
	
    Public Overridable Property CanDelete As Boolean
        Get
            Return MyBase.GetBoolean(ColumnNames.CanDelete)
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean(ColumnNames.CanDelete, Value)
        End Set
    End Property
	
    Public Overridable Property IsOwner As Boolean
        Get
            Return MyBase.GetBoolean(ColumnNames.IsOwner)
        End Get
        Set(ByVal Value As Boolean)
            MyBase.SetBoolean(ColumnNames.IsOwner, Value)
        End Set
    End Property
	

#End Region  

#Region "String Properties"

    ''' <summary>
    ''' Text view of UsersBidId: a null column reads as an empty string, and writing an empty string
    ''' sets the column to null.
    ''' </summary>
    Public Overridable Property s_UsersBidId As String
        Get
            ' Checked first, so GetIntegerAsString is reached only for a column holding a value.
            If Me.IsColumnNull(ColumnNames.UsersBidId) Then
                Return String.Empty
            Else
                Return MyBase.GetIntegerAsString(ColumnNames.UsersBidId)
            End If
        End Get
        Set(ByVal Value As String)
            ' VB string equality treats Nothing as equal to an empty string, so assigning Nothing
            ' also sets the column to null.
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.UsersBidId)
            Else
                ' The value SetIntegerAsString returns for the text is written through the typed
                ' property, landing in the same column as a direct UsersBidId assignment.
                Me.UsersBidId = MyBase.SetIntegerAsString(ColumnNames.UsersBidId, value)
            End If
        End Set
    End Property

    Public Overridable Property s_UserId As String
        Get
            If Me.IsColumnNull(ColumnNames.UserId) Then
                Return String.Empty
            Else
                Return MyBase.GetIntegerAsString(ColumnNames.UserId)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.UserId)
            Else
                Me.UserId = MyBase.SetIntegerAsString(ColumnNames.UserId, value)
            End If
        End Set
    End Property

    Public Overridable Property s_BidId As String
        Get
            If Me.IsColumnNull(ColumnNames.BidId) Then
                Return String.Empty
            Else
                Return MyBase.GetIntegerAsString(ColumnNames.BidId)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.BidId)
            Else
                Me.BidId = MyBase.SetIntegerAsString(ColumnNames.BidId, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Boolean columns follow the same pattern with the Boolean string helpers; an empty string
    ''' maps to null, not to False.
    ''' </summary>
    Public Overridable Property s_CanRead As String
        Get
            If Me.IsColumnNull(ColumnNames.CanRead) Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString(ColumnNames.CanRead)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.CanRead)
            Else
                ' As with the integer properties, the helper's result goes through the typed
                ' CanRead setter.
                Me.CanRead = MyBase.SetBooleanAsString(ColumnNames.CanRead, value)
            End If
        End Set
    End Property

    Public Overridable Property s_CanUpdate As String
        Get
            If Me.IsColumnNull(ColumnNames.CanUpdate) Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString(ColumnNames.CanUpdate)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.CanUpdate)
            Else
                Me.CanUpdate = MyBase.SetBooleanAsString(ColumnNames.CanUpdate, value)
            End If
        End Set
    End Property

    Public Overridable Property s_CanDelete As String
        Get
            If Me.IsColumnNull(ColumnNames.CanDelete) Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString(ColumnNames.CanDelete)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.CanDelete)
            Else
                Me.CanDelete = MyBase.SetBooleanAsString(ColumnNames.CanDelete, value)
            End If
        End Set
    End Property

    Public Overridable Property s_IsOwner As String
        Get
            If Me.IsColumnNull(ColumnNames.IsOwner) Then
                Return String.Empty
            Else
                Return MyBase.GetBooleanAsString(ColumnNames.IsOwner)
            End If
        End Get
        Set(ByVal Value As String)
            If String.Empty = value Then
                Me.SetColumnNull(ColumnNames.IsOwner)
            Else
                Me.IsOwner = MyBase.SetBooleanAsString(ColumnNames.IsOwner, value)
            End If
        End Set
    End Property


#End Region  	

#Region "Source Functions"
    	
    ''' <summary>
    ''' Insert command for the data adapter; the insert procedure receives all seven columns from
    ''' the row's current values.
    ''' </summary>
    Protected Overrides Function GetInsertCommand() As IDbCommand
	
        Dim cmd As SqlCommand = New SqlCommand()
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_UsersBidInsert]" 
  
        ' Create the parameters for the sproc
        CreateParameters(cmd)
	
        ' Parameters.UsersBidId builds a throwaway SqlParameter only to supply the name
        ' @UsersBidId, and the lookup finds the one CreateParameters added. Marking it Output lets
        ' the value the procedure sets flow back into the row's UsersBidId through its
        ' SourceColumn mapping.
        cmd.Parameters(Parameters.UsersBidId.ParameterName).Direction = ParameterDirection.Output 

        Return cmd
    	
    End Function
	
    ''' <summary>
    ''' Update passes all seven columns as inputs, UsersBidId among them, taken from each row's
    ''' current values.
    ''' </summary>
    Protected Overrides Function GetUpdateCommand() As IDbCommand
	
        Dim cmd As SqlCommand = New SqlCommand
        cmd.CommandType = CommandType.StoredProcedure
        cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_UsersBidUpdate]" 
  
        ' Create the parameters for the sproc
        CreateParameters(cmd)

        Return cmd
	
    End Function	
	
    Protected Overrides Function GetDeleteCommand() As IDbCommand

            Dim cmd As SqlCommand = New SqlCommand, p As SqlParameter
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "[" + Me.SchemaStoredProcedure + "proc_UsersBidDelete]" 

            p = cmd.Parameters.Add(Parameters.UsersBidId)
            p.SourceColumn = ColumnNames.UsersBidId
            p.SourceVersion = DataRowVersion.Current



        Return cmd
	
    End Function	
	
    ''' <summary>
    ''' Adds one parameter per column, each tied to its column by SourceColumn and reading the
    ''' current row version. Each Parameters property returns a new SqlParameter. This matters
    ''' because ADO.NET throws when one SqlParameter is added to a second collection, and insert and
    ''' update each build their own command.
    ''' </summary>
    Private Sub CreateParameters(ByVal cmd As SqlCommand)
    
        Dim p As SqlParameter
        p = cmd.Parameters.Add(Parameters.UsersBidId)
        p.SourceColumn = ColumnNames.UsersBidId
        p.SourceVersion = DataRowVersion.Current
	
        p = cmd.Parameters.Add(Parameters.UserId)
        p.SourceColumn = ColumnNames.UserId
        p.SourceVersion = DataRowVersion.Current
	
        p = cmd.Parameters.Add(Parameters.BidId)
        p.SourceColumn = ColumnNames.BidId
        p.SourceVersion = DataRowVersion.Current
	
        p = cmd.Parameters.Add(Parameters.CanRead)
        p.SourceColumn = ColumnNames.CanRead
        p.SourceVersion = DataRowVersion.Current
	
        p = cmd.Parameters.Add(Parameters.CanUpdate)
        p.SourceColumn = ColumnNames.CanUpdate
        p.SourceVersion = DataRowVersion.Current
	
        p = cmd.Parameters.Add(Parameters.CanDelete)
        p.SourceColumn = ColumnNames.CanDelete
        p.SourceVersion = DataRowVersion.Current
	
        p = cmd.Parameters.Add(Parameters.IsOwner)
        p.SourceColumn = ColumnNames.IsOwner
        p.SourceVersion = DataRowVersion.Current
	

    End Sub
	
#End Region	

#Region "Parameters"
    ''' <summary>
    ''' Every property read builds a new SqlParameter, and its name must match the one the stored
    ''' procedures declare. Size 0 is passed because Int and Bit are fixed-size types.
    ''' </summary>
    Protected class Parameters 
		
        Public Shared ReadOnly Property UsersBidId As SqlParameter
            Get
                Return New SqlParameter("@UsersBidId", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property UserId As SqlParameter
            Get
                Return New SqlParameter("@UserId", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property BidId As SqlParameter
            Get
                Return New SqlParameter("@BidId", SqlDbType.Int, 0)
            End Get
        End Property

        Public Shared ReadOnly Property CanRead As SqlParameter
            Get
                Return New SqlParameter("@CanRead", SqlDbType.Bit, 0)
            End Get
        End Property

        Public Shared ReadOnly Property CanUpdate As SqlParameter
            Get
                Return New SqlParameter("@CanUpdate", SqlDbType.Bit, 0)
            End Get
        End Property

        Public Shared ReadOnly Property CanDelete As SqlParameter
            Get
                Return New SqlParameter("@CanDelete", SqlDbType.Bit, 0)
            End Get
        End Property

        Public Shared ReadOnly Property IsOwner As SqlParameter
            Get
                Return New SqlParameter("@IsOwner", SqlDbType.Bit, 0)
            End Get
        End Property

    End Class
#End Region	

#Region "ColumnNames"
    ''' <summary>
    ''' Database column names, used as the key for every row access and as each parameter's
    ''' SourceColumn in this class.
    ''' </summary>
    Public class ColumnNames
		
        Public Const UsersBidId As String = "UsersBidId"
        Public Const UserId As String = "UserId"
        Public Const BidId As String = "BidId"
        Public Const CanRead As String = "CanRead"
        Public Const CanUpdate As String = "CanUpdate"
        Public Const CanDelete As String = "CanDelete"
        Public Const IsOwner As String = "IsOwner"

        ''' <summary>
        ''' Maps a column name to its property name through a Hashtable built on the first call.
        ''' Each column name here maps to the identical string, so "CanRead" returns "CanRead"; a
        ''' name not in the table, such as "s_CanRead", returns Nothing.
        ''' </summary>
        Shared Public Function ToPropertyName(ByVal columnName As String) As String

            ' Locking on the type object keeps two first callers from building the table at once;
            ' the lookup runs after the lock is released, once the table exists.
            SyncLock GetType(ColumnNames)
            If ht Is Nothing Then

                ht = new Hashtable
				
                ht(UsersBidId) = _UsersBid.PropertyNames.UsersBidId
                ht(UserId) = _UsersBid.PropertyNames.UserId
                ht(BidId) = _UsersBid.PropertyNames.BidId
                ht(CanRead) = _UsersBid.PropertyNames.CanRead
                ht(CanUpdate) = _UsersBid.PropertyNames.CanUpdate
                ht(CanDelete) = _UsersBid.PropertyNames.CanDelete
                ht(IsOwner) = _UsersBid.PropertyNames.IsOwner

            End If
            End SyncLock

            Return CType(ht(columnName),String)

        End Function

        ''' <summary>
        ''' Nothing until the first ToPropertyName call fills it; nothing in this class changes it
        ''' after that.
        ''' </summary>
        Shared Private ht As Hashtable = nothing			
    End Class
#End Region	
	
#Region "PropertyNames"
    Public Class PropertyNames
		
        Public Const UsersBidId As String = "UsersBidId"
        Public Const UserId As String = "UserId"
        Public Const BidId As String = "BidId"
        Public Const CanRead As String = "CanRead"
        Public Const CanUpdate As String = "CanUpdate"
        Public Const CanDelete As String = "CanDelete"
        Public Const IsOwner As String = "IsOwner"

        ''' <summary>
        ''' Reverse of ToPropertyName, built lazily under a lock on the PropertyNames type; an
        ''' unknown property name returns Nothing.
        ''' </summary>
        Shared Public Function ToColumnName(ByVal propertyName As String) As String

            SyncLock GetType(PropertyNames)
            If ht Is Nothing Then

                ht = new Hashtable
				
                ht(UsersBidId) = _UsersBid.ColumnNames.UsersBidId
                ht(UserId) = _UsersBid.ColumnNames.UserId
                ht(BidId) = _UsersBid.ColumnNames.BidId
                ht(CanRead) = _UsersBid.ColumnNames.CanRead
                ht(CanUpdate) = _UsersBid.ColumnNames.CanUpdate
                ht(CanDelete) = _UsersBid.ColumnNames.CanDelete
                ht(IsOwner) = _UsersBid.ColumnNames.IsOwner

            End If
            End SyncLock

            Return CType(ht(propertyName),String)

        End Function

        Shared Private ht As Hashtable = nothing
    End Class
#End Region	
	
#Region "StringPropertyNames"
    ''' <summary>
    ''' Names of the s_ string properties; neither lookup table includes them, so ToColumnName
    ''' returns Nothing for these.
    ''' </summary>
    Public Class StringPropertyNames
		
        Public Const UsersBidId As String = "s_UsersBidId"
        Public Const UserId As String = "s_UserId"
        Public Const BidId As String = "s_BidId"
        Public Const CanRead As String = "s_CanRead"
        Public Const CanUpdate As String = "s_CanUpdate"
        Public Const CanDelete As String = "s_CanDelete"
        Public Const IsOwner As String = "s_IsOwner"

    End Class
#End Region		
	
End Class
End Namespace
